' Holds an ordered chain of path segments and derives offset contours from it. Offset makes the
' chain non-clockwise by IsClockwise's test, offsets every segment and every joint, and keeps
' pieces lying at least the offset distance, less a small margin, from the source. Close pieces
' are first split where they cross each other. Surviving pieces are sorted back into path order
' and chained end to end by Add, which flips each appended segment to continue from the chain's
' end.
Namespace Calleza
Public Class Contour
    Public Segments As New List(Of PathSegment)
    Public Function Offset(R As Double, KT As SelectionKind) As List(Of Contour)
        If IsClockwise() Then Me.Umdrehen()

        Dim RL As New List(Of PathSegment)
        For I As Integer = 0 To Me.Segments.Count - 1
            ' Even numbers tag segment offsets and odd numbers tag joint pieces, so sorting by
            ' Number later restores path order; Mod wraps the last joint onto segment 0.
            Lists.AddIfNotNull(RL, Me.Segments(I).Offset(R, I * 2))
            Lists.AddIfNotNull(RL, Me.Segments(I).Offset(R, Me.Segments((I + 1) Mod Me.Segments.Count), I * 2 + 1))
        Next

        ' The margin keeps pieces at exactly the offset distance from being dropped by rounding: R
        ' = 5 gives Min = 4.998.
        Dim Min As Double = mathematik.Abs(R) - 0.002
        Dim NO As New List(Of PathSegment)
        Dim NO_Kreuz As New List(Of PathSegment)
        Dim BM_ME As New SpatialIndex(Me.Segments, RL) : For Each B1 As PathSegment In RL
            ' Abstand stops early once a distance falls below Min, so the result only decides
            ' which side of Min a piece lies on.
            If BM_ME.Abstand(B1, Min) >= Min Then
                Lists.AddIfNotNull(NO, B1)
            Else
                Lists.AddIfNotNull(NO_Kreuz, B1)
            End If
        Next
        Dim BM_O As New SpatialIndex(NO_Kreuz, Nothing) : For Each B1 As PathSegment In NO_Kreuz
            Dim PL As New List(Of Point_XY.Point2D)
            ' Only pieces sharing a spatial index cell are tested for intersections.
            For Each BMC1 As IndexCell In BM_O.Get_Cells(B1)
                For I As Integer = 0 To BMC1.Items.Count - 1
                    PL.AddRange(B1.CutWith(BM_O.Items(BMC1.Items(I))))
                Next
            Next
            ' Split parts still too close are discarded; kept parts inherit the parent's Number.
            For Each B2 As PathSegment In B1.Split(PL) : If BM_ME.Abstand(B2, Min) >= Min Then
                    B2.Number = B1.Number
                    Lists.AddIfNotNull(NO, B2)
                End If
            Next
        Next
        ' A stable sort, so split parts of one piece keep their path order.
        NO = NO.OrderBy(Function(x As PathSegment) x.Number).ToList()

        AddDebug(NO, Color.Green, 2, "")

        Dim Result As New List(Of Contour), B_T As PathSegment
        While NO.Count > 0
            Dim BK As New Contour
            ' Number -1 marks pieces already used, so RemoveAll can drop them after each chain.
            BK.Add(NO(0)) : NO(0).Number = -1
            For II As Integer = 1 To NO.Count - 1
                ' A single forward pass with a 0.0001 tolerance; it relies on the sort placing
                ' neighbouring pieces in order.
                B_T = BK.Segments.Last.Connectable(NO(II), 0.0001)
                If B_T IsNot Nothing Then BK.Add(B_T) : NO(II).Number = -1
            Next
            ' Open chains are kept only for engraving.
            If BK.Is_Closed() OrElse KT = SelectionKind.Engraving Then Result.Add(BK)
            NO.RemoveAll(Function(x As PathSegment) x.Number = -1)

            AddDebug(BK, Color.Violet, 3, "")
        End While
        Return Result
    End Function

    Public Sub New()
    End Sub
    Public Sub New(B As PathSegment)
        Me.Segments.Add(B)
    End Sub
    Public Function CNT() As Integer
        Return Me.Segments.Count
    End Function

    Public Sub Add(B As PathSegment)
        If Me.Segments.Count = 0 Then Me.Segments.Add(B) : Exit Sub

        Dim BF As PathSegment = Me.Segments.Last
        ' A chain ending at (0,0) given B from (5,0) to (0,0) compares 25 against 0, so B is
        ' reversed first.
        If Point_XY.SquaredDistance(BF.P_Last, B.P_First) > Point_XY.SquaredDistance(BF.P_Last, B.P_Last) Then B.Umdrehen_ME()
        Me.Segments.Add(B)
    End Sub

    Public Function TotalLength() As Double
        Dim R As Double = 0.0
        For Each B In Segments
            R += B.Length
        Next
        Return R
    End Function
    Public Function Is_Closed(Optional Toleranz As Double = 0.0001) As Boolean
        ' Segments.First throws on an empty contour.
        Return Point_XY.Distance(Me.Segments.First.P_First, Me.Segments.Last.P_Last) < Toleranz
    End Function

    Public Function P_Start() As Point_XY.Point2D
        ' When empty, the function ends without Return and yields the type's default value.
        If Me.Segments.Count > 0 Then Return Segments.First.P_First
    End Function
    Public Function P_Last() As Point_XY.Point2D
        If Me.Segments.Count > 0 Then Return Segments.Last.P_Last
    End Function
    Public Function B_Start() As PathSegment
        If Me.Segments.Count > 0 Then Return Segments.First Else Return Nothing
    End Function
    Public Function B_Last() As PathSegment
        If Me.Segments.Count > 0 Then Return Segments.Last Else Return Nothing
    End Function

    Public Sub Paint(G As Graphics, P As Pen)
        For Each B In Me.Segments
            B.Paint(G, P)
        Next
    End Sub
    ''' <summary>
    ''' Reverses both the segment order and each segment's direction.
    ''' </summary>
    Public Sub Umdrehen()
        Me.Segments.Reverse()
        For Each B In Me.Segments
            B.Umdrehen_ME()
        Next
    End Sub
    Public Sub Clear()
        Me.Segments.Clear()
    End Sub

    Public Function Abstand(B As PathSegment, Optional Min As Double = Double.MaxValue) As Double
        Dim R As Double = Double.MaxValue
        For Each B1 In Me.Segments
            Double_Extensions.SetIfLower(R, B1.Abstand(B, Min))
            ' Returns as soon as any distance is below Min, so only results of at least Min are
            ' true minima.
            If R < Min Then Return R
        Next
        Return R
    End Function

    Public Function SegmentAt(I As Integer) As PathSegment
        If Me.Segments.Count = 0 Then Return New PathSegment
        ' Wraps one count either way: with 4 segments, -1 gives 3 and 4 gives 0.
        If I < 0 Then I += Me.Segments.Count
        If I >= Me.Segments.Count Then I -= Me.Segments.Count
        Return Segments(I)
    End Function
    Public Function IsClockwise() As Boolean
        Dim W As Double = 0
        Dim B0 As PathSegment = SegmentAt(0)
        ' Running to Count pairs the last segment with SegmentAt(Count), the first, closing the
        ' loop.
        For I As Integer = 1 To Me.Segments.Count
            Dim B1 As PathSegment = SegmentAt(I)
            If B0.IsArc Then W += B0.Sweep
            ' Turn at the joint, folded into -180..180 so the turns of a closed path add up to
            ' +-360.
            W += _B_EXT.A180(B1.TAN_Start - B0.TAN_End)
            B0 = B1
        Next
        Return W < 0
    End Function

    Public Sub DB_Paint(G As Graphics, T As DB_Tag)
        For Each B In Me.Segments
            B.DB_Paint(G, T)
        Next
    End Sub
End Class
End Namespace
