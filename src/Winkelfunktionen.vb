' Wraps the Math trigonometric functions so they take and return degrees instead of radians.
' Winkel gives the direction angle between two points or along a segment. The Kugel functions
' relate depth and cut radius of a sphere. Winkelkorrektur unwraps arc start and end angles.
Imports System.Runtime.CompilerServices
Namespace Calleza
Module Winkelfunktionen

    Public DegToRadFactor As Double = Math.PI / 180
    Public RadToDegFactor As Double = 180 / Math.PI
    Public Function DegreesToRadians(V As Double) As Double
        Return V * DegToRadFactor
    End Function
    Public Function RadiansToDegrees(V As Double) As Double
        Return V * RadToDegFactor
    End Function
    Public Function Cos(V As Double) As Double
        Return Math.Cos(DegreesToRadians(V))
    End Function
    Public Function Sin(V As Double) As Double
        Return Math.Sin(DegreesToRadians(V))
    End Function
    Public Function Tan(V As Double) As Double
        Return Math.Tan(DegreesToRadians(V))
    End Function
    Public Function Atan(V As Double) As Double
        Return RadiansToDegrees(Math.Atan(V))
    End Function
    Public Function Atan2(DY As Double, DX As Double) As Double
        Return RadiansToDegrees(Math.Atan2(DY, DX))
    End Function
    Public Function Acos(V As Double) As Double
        Return RadiansToDegrees(Math.Acos(V))
    End Function
    Public Function Asin(V As Double) As Double
        Return RadiansToDegrees(Math.Asin(V))
    End Function

    Public Function Winkel(P As _Punkt.Point4D, Q As _Punkt.Point4D) As Double
        Return RadiansToDegrees(Math.Atan2(Q.Y - P.Y, Q.X - P.X))
    End Function
    <Extension>
    Public Function Winkel(L As _Linie.Segment2) As Double
        Return RadiansToDegrees(Math.Atan2(L.[End].Y - L.Start.Y, L.[End].X - L.Start.X))
    End Function
    Public Function Winkel(P As Point_XY.Point2D, Q As Point_XY.Point2D) As Double
        Return RadiansToDegrees(Math.Atan2(Q.Y - P.Y, Q.X - P.X))
    End Function

    Public Function Kugel_R2Z(Z As Double, R As Double) As Double
        ' Inverse of Kugel_Z2R: a cut radius Z gives the depth, for example R=5, Z=3:
        ' acos(0.6)=53.13°, sin=0.8, 5 - 4 = 1.
        Return R - Sin(Acos(Z / R)) * R
    End Function

    Public Function Kugel_Z2R(Z As Double, R As Double) As Double
        ' Cut radius at depth Z, equal to sqrt(R² - (R-Z)²). For example R=5, Z=1:
        ' acos(0.8)=36.87°, sin=0.6, times 5 gives 3. Z is clamped to 0..R first.
        Return Sin(Acos(1 - Clamp(Z, 0, R) / R)) * R
    End Function

    Public Sub Winkelkorrektur(ByRef ST As Double, ByRef ED As Double, CW As Boolean)
        ' Adds 360 so the sweep runs forward, for example clockwise ST=350, ED=10 gives ED=370.
        ' Counter-clockwise with ST < ED raises ST instead.
        If CW AndAlso ED < ST Then ED += 360 : Exit Sub
        If Not CW AndAlso ST < ED Then ST += 360 : Exit Sub
    End Sub

End Module
End Namespace
