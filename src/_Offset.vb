Namespace Calleza
''' <summary>
''' Offsets a point contour by R to the side its kind asks for, relative to the direction of
''' travel: parts to the right (outside of a counter-clockwise contour), holes to the left,
''' engravings to their Direction (Direct: no offset). Umdrehen takes the other side; Fase (chamfer
''' contours) follows the same rules. The work is
''' done arc-aware by Contour.Offset.
''' </summary>
Public Class _Offset
    Private ReadOnly Kind As SelectionKind
    Private ReadOnly Richtung As Direction
    Private ReadOnly R As Double
    Private ReadOnly K As Contour2
    Private ReadOnly Umdrehen As Boolean

    Public Sub New(Kind As SelectionKind, Richtung As Direction, R As Double, K As Contour2, Umdrehen As Boolean, Fase As Boolean)
        Me.Kind = Kind
        Me.Richtung = Richtung
        Me.R = R
        Me.K = K
        Me.Umdrehen = Umdrehen
    End Sub

    ''' <summary>
    ''' +1 for the right of the direction of travel, -1 for the left, 0 for none.
    ''' </summary>
    Private Function Seite() As Integer
        Dim S As Integer
        Select Case Kind
            Case SelectionKind.Part : S = 1
            Case SelectionKind.Hole : S = -1
            Case Else
                If Richtung = Direction.Right Then
                    S = 1
                ElseIf Richtung = Direction.Left Then
                    S = -1
                End If
        End Select
        Return If(Umdrehen, -S, S)
    End Function

    ''' <summary>
    ''' The offset contour, running the same way as K; the longest loop when the offset falls
    ''' apart, an empty contour when nothing is left. An open contour is closed first.
    ''' </summary>
    Public Function Offset() As Contour2
        Dim S As Integer = Seite()
        If S = 0 OrElse R = 0 Then Return K.Copy(False, False)

        Dim KX As Contour2 = K.Copy(False, Not K.Is_Closed(0.01))
        Dim C As New Contour
        For I As Integer = 0 To KX.Count - 2
            If _Punkt.Distance2D(KX.Points(I), KX.Points(I + 1)) > 0.000001 Then
                C.Segments.Add(New PathSegment(New _Linie.Segment2(KX.Points(I), KX.Points(I + 1))))
            End If
        Next
        Dim Result As New Contour2 With {.Kind = K.Kind}
        If C.Segments.Count = 0 Then Return Result

        ' Contour.Offset turns the contour counter-clockwise, where a positive radius goes right.
        Dim CW As Boolean = C.IsClockwise()
        Dim Loops As List(Of Contour) = C.Offset(If(CW, -S, S) * R, Kind)
        If Loops.Count = 0 Then Return Result

        Dim Best As Contour = Loops(0)
        For Each L As Contour In Loops
            If L.TotalLength > Best.TotalLength Then Best = L
        Next
        Result.Add(New _Punkt.Point4D(Best.P_Start))
        For Each B As PathSegment In Best.Segments
            Dim Pkte As List(Of Point_XY.Point2D) = B.Points()
            For I As Integer = 1 To Pkte.Count - 1
                Result.Add(New _Punkt.Point4D(Pkte(I)))
            Next
        Next
        If CW Then Result.Umdrehen_Me()
        Return Result
    End Function
End Class
End Namespace
