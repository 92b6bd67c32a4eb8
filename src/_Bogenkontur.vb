Namespace Calleza
''' <summary>
''' A path of lines and arcs (c_Bogen) from a start point, each move starting where the one
''' before ends.
''' </summary>
Public Class _Bogenkontur
    Implements Interfaces.i_Transformable

    Public L As New List(Of c_Bogen)
    Private Start As _Punkt.Point4D

    Public Sub New(P As _Punkt.Point4D)
        Start = P
    End Sub
    Public Sub New(F As BinaryFile, Close As Boolean, Small As Boolean)
        OS(F, Close, Small)
    End Sub

    ''' <summary>
    ''' Reads or writes the contour as one point array: the start, then per move its end point and
    ''' its centre, whose R holds 0 for a line, 1 for a counter-clockwise and -1 for a clockwise
    ''' arc. Small stores the coordinates as Single. Close closes the file afterwards.
    ''' </summary>
    Public Sub OS(F As BinaryFile, Close As Boolean, Small As Boolean)
        Dim N As Integer = 0
        Dim Pkt() As _Punkt.Point4D = Nothing
        If F.IsWriting Then
            N = 1 + L.Count * 2
            ReDim Pkt(N - 1)
            Pkt(0) = Start
            For I As Integer = 0 To L.Count - 1
                Pkt(1 + I * 2) = L(I).P
                Pkt(2 + I * 2) = New _Punkt.Point4D(L(I).C, L(I).C.Z, If(L(I).B, If(L(I).CW, -1, 1), 0))
            Next
        End If
        If Small Then F.I_P_Small(Pkt, N) Else F.IoPointArray(Pkt, N)
        If F.IsReading Then
            L.Clear()
            Start = Pkt(0)
            For I As Integer = 1 To N - 2 Step 2
                Dim M As _Punkt.Point4D = Pkt(I + 1)
                If M.R = 0 Then
                    Add(Pkt(I))
                Else
                    Add(Pkt(I), New _Punkt.Point4D(M, M.Z), M.R < 0)
                End If
            Next
        End If
        If Close Then F.Close()
    End Sub

    Public Function Count() As Integer
        Return L.Count
    End Function
    Public Function First() As _Punkt.Point4D
        Return Start
    End Function
    Public Function Last() As _Punkt.Point4D
        If L.Count = 0 Then Return Start
        Return L(L.Count - 1).P
    End Function

    ''' <summary>
    ''' Adds a line to P.
    ''' </summary>
    Public Sub Add(P As _Punkt.Point4D)
        L.Add(New c_Bogen(Last(), P))
    End Sub
    ''' <summary>
    ''' Adds an arc around M to P.
    ''' </summary>
    Public Sub Add(P As _Punkt.Point4D, M As _Punkt.Point4D, CW As Boolean)
        L.Add(New c_Bogen(Last(), P, M, CW))
    End Sub

    Public Function Länge() As Double
        Dim R As Double = 0
        For Each B As c_Bogen In L
            R += B.Länge
        Next
        Return R
    End Function

    ''' <summary>
    ''' Cuts the moves at depth Z with the XY feed.
    ''' </summary>
    Public Sub Prog(Z As Double)
        For Each B As c_Bogen In L
            B.Prog(Z, True)
        Next
    End Sub

    Public Function Copy() As _Bogenkontur
        Dim K As New _Bogenkontur(Start)
        For Each B As c_Bogen In L
            K.L.Add(B.Copy)
        Next
        Return K
    End Function

    ''' <summary>
    ''' The same path run backwards.
    ''' </summary>
    Public Function Umdrehen() As _Bogenkontur
        Dim K As New _Bogenkontur(Last())
        For I As Integer = L.Count - 1 To 0 Step -1
            K.L.Add(L(I).Umdrehen)
        Next
        Return K
    End Function

    ''' <summary>
    ''' The path as a point contour; arcs become short lines.
    ''' </summary>
    Public Function To_Kontur(Kind As SelectionKind) As Contour2
        Dim K As New Contour2(Start)
        K.Kind = Kind
        For Each B As c_Bogen In L
            If B.B Then
                Dim Pkte As List(Of _Punkt.Point4D) = Bögen.Bogen(B.LP, B.P, B.C, Not B.CW)
                For I As Integer = 1 To Pkte.Count - 1
                    K.Add(Pkte(I))
                Next
            Else
                K.Add(B.P)
            End If
        Next
        Return K
    End Function

    ''' <summary>
    ''' Direction of travel at the start, in degrees.
    ''' </summary>
    Public Function Startrichtung() As Double
        If L.Count = 0 Then Return 0
        Dim B As c_Bogen = L(0)
        If B.B Then Return Winkel(B.C, B.LP) + If(B.CW, -90, 90)
        Return Winkel(B.LP, B.P)
    End Function

    Public Sub Paint(G As Graphics, P As Pen)
        To_Kontur(SelectionKind.Engraving).Paint(G, P, False)
    End Sub

#Region "i_Transformable"
    Private Sub Each_Point(F As Func(Of _Punkt.Point4D, _Punkt.Point4D))
        Start = F(Start)
        For Each B As c_Bogen In L
            B.LP = F(B.LP)
            B.P = F(B.P)
            B.C = F(B.C)
        Next
    End Sub
    Public Sub T_Shift(DX As Double, DY As Double) Implements Interfaces.i_Transformable.T_Shift
        Each_Point(Function(P) New _Punkt.Point4D(P.X + DX, P.Y + DY, P.Z, P.R))
    End Sub
    Public Sub T_Rotate(RM As Rotation2D) Implements Interfaces.i_Transformable.T_Rotate
        Each_Point(Function(P) RM.Rotate(P, True))
    End Sub
    Public Sub T_Scale(F As Double, Ref As _Punkt.Point4D) Implements Interfaces.i_Transformable.T_Scale
        Each_Point(Function(P) New _Punkt.Point4D((P.X - Ref.X) * F + Ref.X, (P.Y - Ref.Y) * F + Ref.Y, P.Z, P.R))
    End Sub
    Public Sub T_Mirror(DX As Double, DY As Double, Ref As _Punkt.Point4D) Implements Interfaces.i_Transformable.T_Mirror
        Each_Point(Function(P) _Punkt.Scale_Mirror(P, DX, DY, Ref))
        ' A mirror on one axis turns every arc the other way.
        If DX * DY < 0 Then
            For Each B As c_Bogen In L
                B.CW = Not B.CW
            Next
        End If
    End Sub
#End Region
End Class
End Namespace
