' Builds a polyline of points along a circular or elliptical arc around centre C, with Z
' interpolated linearly from the start height to the end height. The point-based overload passes
' the radius |CA| as both RX and RY.
Namespace Calleza
Public Module Bögen

    Function Bogen(A As _Punkt.Point4D, B As _Punkt.Point4D, C As _Punkt.Point4D, Optional CW As Boolean = True) As List(Of _Punkt.Point4D)
        Return Bogen(Winkel(C, A), Winkel(C, B), C, Distance2D(C, A), Distance2D(C, A), CW, A.Z, B.Z)
    End Function
    Function Bogen(A As Double, B As Double, C As _Punkt.Point4D, RX As Double, RY As Double,
                   Optional CW As Boolean = True, Optional Z_A As Double = 0, Optional Z_B As Double = 0, Optional L_Limit As Double = 5) As List(Of _Punkt.Point4D)
        Dim L As New List(Of _Punkt.Point4D)
        ' If either radius fails the I_Range check against 0.01 to 1000000, an empty list is
        ' returned.
        If Not RX.I_Range(0.01, 1000000) OrElse Not RY.I_Range(0.01, 1000000) Then Return L

        Winkelkorrektur(A, B, CW)
        ' D is the step angle, with 360 as a full turn, and it is capped so that each step covers
        ' at most L_Limit of arc. For example, at radius 100 the first formula gives 1.1 and the
        ' cap gives 360/(200π/5)≈2.86, so D=1.1. A 90 sweep then gives N=ceil(81.8/4)*4=84 steps.
        Dim D As Double = Min(11 * (Max(RX, RY) ^ (-1 / 2)), 18)
        D = Min(D, 360 / (Max(RX, RY) * 2 * Math.PI / L_Limit))
        If RX < 3 AndAlso RY < 3 Then D /= 2
        If RX < 1 AndAlso RY < 1 Then D /= 2

        Dim N As Integer = Math.Ceiling(Math.Abs(B - A) / D / 4) * 4
        Dim WD As Double = (B - A) / N
        Dim ZD As Double = (Z_B - Z_A) / N
        ' Only the N start points are generated here. The exact end point is appended afterwards,
        ' so the arc ends on B without rounding error.
        For W As Integer = 0 To N - 1
            L.Add(New _Punkt.Point4D(C.X + Cos(A + W * WD) * RX, C.Y + Sin(A + W * WD) * RY, Z_A + ZD * W, 0))
        Next W
        L.Add(New _Punkt.Point4D(C.X + Cos(B) * RX, C.Y + Sin(B) * RY, Z_B, 0))
        Return L
    End Function

End Module
End Namespace
