Namespace Calleza
Module offsetberechnung
    Public Function Offset_2P(ByVal L As _Linie.Segment2, ByVal R As Double, Optional ByVal D As Double = 1) As _Punkt.Point4D
        Return Offset_2P(L.Start, L.End, R, D)
    End Function
    ''' <summary>
    ''' Moves P sideways from line PQ by distance R. t scales the vector (dy, -dx), which is as long
    ''' as PQ, so the shift is exactly R. D = 1 shifts right of P→Q and D = -1 shifts left. Example:
    ''' P=(0,0), Q=(2,0), R=1 gives (0,-1).
    ''' </summary>
    Public Function Offset_2P(ByVal P As _Punkt.Point4D, ByVal Q As _Punkt.Point4D, ByVal R As Double, Optional ByVal D As Double = 1) As _Punkt.Point4D
        Dim t As Double
        t = R / _Punkt.Distance2D(Q, P)
        Return New _Punkt.Point4D(P.X + t * (Q.Y - P.Y) * D, P.Y - t * (Q.X - P.X) * D)
    End Function
    ''' <summary>
    ''' Shifts both endpoints by the same vector that Offset_2P uses with D = 1, giving a parallel
    ''' segment R to the right.
    ''' </summary>
    Public Function Offset(ByVal L As Line_XY.LineSegment, ByVal R As Double) As Line_XY.LineSegment
        Dim t As Double = R / Line_XY.Länge(L)
        Return New Line_XY.LineSegment(L.Start2.X + t * (L.End2.Y - L.Start2.Y), L.Start2.Y - t * (L.End2.X - L.Start2.X), L.End2.X + t * (L.End2.Y - L.Start2.Y), L.End2.Y - t * (L.End2.X - L.Start2.X))
    End Function
    ''' <summary>
    ''' Offsets both legs of the path A→B→C to the left for D = 1 and returns where they meet.
    ''' Example: A=(0,0), B=(2,0), C=(2,2), R=1 gives the lines y=1 and x=1, which meet at (1,1). R
    ''' = 0 or D = 0 returns Nothing.
    ''' </summary>
    Public Function Offset_3P(ByVal A As _Punkt.Point4D, ByVal B As _Punkt.Point4D, ByVal C As _Punkt.Point4D, ByVal R As Double, ByVal D As Double) As _Punkt.Point4D
        Dim t1 As Double
        Dim t2 As Double
        t1 = R / _Punkt.Distance2D(A, B) * D
        If t1 = 0 Then Return Nothing
        t2 = R / _Punkt.Distance2D(B, C) * D
        If t2 = 0 Then Return Nothing
        Dim L1 As _Linie.Segment2
        Dim L2 As _Linie.Segment2
        L1 = New _Linie.Segment2(B.X + t1 * (A.X - B.X), B.Y + t1 * (A.Y - B.Y), A.X + t1 * (B.X - A.X), A.Y + t1 * (B.Y - A.Y))
        L2 = New _Linie.Segment2(B.X + t2 * (C.X - B.X), B.Y + t2 * (C.Y - B.Y), C.X + t2 * (B.X - C.X), C.Y + t2 * (B.Y - C.Y))
        Dim h As Double
        ' Turns each leg point 90° about its own end, so it lies R·D beside that leg.
        h = L1.End.X - A.X : t2 = L1.End.Y - A.Y
        L1.End.X = A.X - t2 : L1.End.Y = A.Y + h
        h = L1.Start.X - B.X : t2 = L1.Start.Y - B.Y
        L1.Start.X = B.X + t2 : L1.Start.Y = B.Y - h
        h = L2.End.X - C.X : t2 = L2.End.Y - C.Y
        L2.End.X = C.X + t2 : L2.End.Y = C.Y - h
        h = L2.Start.X - B.X : t2 = L2.Start.Y - B.Y
        L2.Start.X = B.X - t2 : L2.Start.Y = B.Y + h
        ' Stores the ends as direction vectors, the start-plus-direction form that Schnittpunkt
        ' expects.
        L1.End -= L1.Start : L2.End -= L2.Start
        ' Equal slope ratios mean the legs are parallel, so the offset point at B is returned.
        If (A.X - B.X) / (A.Y - B.Y) = (B.X - C.X) / (B.Y - C.Y) Then
            Return L1.Start
        End If
        Return Schnittpunkt(L1, L2)
    End Function
    Private Function Determinante(ByVal P As _Punkt.Point4D, ByVal Q As _Punkt.Point4D) As Double
        Return P.X * -Q.Y - P.Y * -Q.X
    End Function
    ''' <summary>
    ''' Solves L.Start + t·L.End = M.Start + u·M.End for t as a ratio of cross products. A zero
    ''' determinant falls back to L.Start + L.End.
    ''' </summary>
    Private Function Schnittpunkt(ByVal L As _Linie.Segment2, ByVal M As _Linie.Segment2) As _Punkt.Point4D
        ' determinante aus den richtungsvektoren
        Dim DA As Double = Determinante(M.Start - L.Start, M.End)
        Dim DN As Double = Determinante(L.End, M.End)
        ' Schnittpunktskalar
        If DA = 0 Or DN = 0 Then Return New _Punkt.Point4D(L.End.X + L.Start.X, L.End.Y + L.Start.Y)
        Dim t As Double = DA / DN
        ' Schnittpunkt ermitteln
        Return L.Start + L.End * t
    End Function
End Module
End Namespace
