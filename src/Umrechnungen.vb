' Converts between world coordinates and screen pixels using the pan offset S, Center and
' ZoomLevel held in modul_paint.Screen. Visibility tests, pixel-based distances and click
' tolerances are built on these conversions. World Y points up while screen Y points down, so
' every Y conversion flips the sign.
Namespace Calleza
Module Umrechnungen

'#######################################################################################################################
'# World to Screen

#Region "Umrechnungen_001_World2Screen"

    Function WorldXToScreenFloat(X As Double) As Single
        ' Screen X = Center.X − S.X + X × ZoomLevel; with Center (400,300), S (0,0) and zoom 2,
        ' world point (10,5) maps to (420,290).
        Return modul_paint.Screen.Center.X - modul_paint.Screen.S.X + X * modul_paint.Screen.ZoomLevel
    End Function

    Function WorldXToScreenInt(X As Double) As Integer
        ' The formula is the same, but the Double result is narrowed to Integer by VB's rounding
        ' to nearest even, not by truncation.
        Return modul_paint.Screen.Center.X - modul_paint.Screen.S.X + X * modul_paint.Screen.ZoomLevel
    End Function

    Function WorldYToScreenFloat(Y As Double) As Single
        ' Y is subtracted because screen rows grow downward.
        Return modul_paint.Screen.Center.Y - modul_paint.Screen.S.Y - Y * modul_paint.Screen.ZoomLevel
    End Function

    Function WorldYToScreenInt(Y As Double) As Integer
        Return modul_paint.Screen.Center.Y - modul_paint.Screen.S.Y - Y * modul_paint.Screen.ZoomLevel
    End Function

    Function PointToScreenF(P As _Punkt.Point4D) As PointF
        Return New PointF(WorldXToScreenFloat(P.X), WorldYToScreenFloat(P.Y))
    End Function

    Function PointToScreenF(P As Point_XY.Point2D) As PointF
        Return New PointF(WorldXToScreenFloat(P.X), WorldYToScreenFloat(P.Y))
    End Function

    Function PointsToScreenF(P() As _Punkt.Point4D) As PointF()
        ' The array is dimensioned with upper bound CNT(P), the same bound the loop walks, so each
        ' input point gets one output.
        Dim PF(CNT(P)) As PointF
        For A = 0 To CNT(P)
            PF(A) = PointToScreenF(P(A))
        Next
        Return PF
    End Function

    Function PointToScreen(P As _Punkt.Point4D) As _Punkt.Point4D
        ' Only X and Y are converted; the other two components are set to 0.
        Return New _Punkt.Point4D(WorldXToScreenInt(P.X), WorldYToScreenInt(P.Y), 0, 0)
    End Function

#End Region

'#######################################################################################################################
'# Screen to World

#Region "Umrechnungen_002_Screen2World"

    Function ScreenToPoint(P As _Punkt.Point4D) As _Punkt.Point4D
        Return New _Punkt.Point4D(ScreenToWorldX(P.X), ScreenToWorldY(P.Y), 0, 0)
    End Function

    Function ScreenToWorldX(X As Double) As Double
        ' Inverse of WorldXToScreen: pixel 420 in the example above gives (420 − 400 + 0) / 2 =
        ' 10.
        Return (X - modul_paint.Screen.Center.X + modul_paint.Screen.S.X) / modul_paint.Screen.ZoomLevel
    End Function

    Function ScreenToWorldY(Y As Double) As Double
        ' Pixel 290 gives (300 − 0 − 290) / 2 = 5, which undoes the Y flip.
        Return (modul_paint.Screen.Center.Y - modul_paint.Screen.S.Y - Y) / modul_paint.Screen.ZoomLevel
    End Function

    Function MouseToPoint(e As MouseEventArgs) As _Punkt.Point4D
        
        ' In STL preview the raw pixel position is returned without conversion.
        If PM = ProcessingMode.STL_PREVIEW Then Return New _Punkt.Point4D(e.X, e.Y, 0, 0)

            Return New _Punkt.Point4D(ScreenToWorldX(e.X), ScreenToWorldY(e.Y), 0, 0)
        
    End Function

#End Region

'#######################################################################################################################
'# Punkte auf bildschirmfähig

#Region "Umrechnungen_003_Punkte_auf_den_Schirm"

    Function IsOnScreen(P As _Punkt.Point4D) As Boolean
        Return I_Range(WorldXToScreenInt(P.X), 0, modul_paint.Screen.Width) AndAlso I_Range(WorldYToScreenInt(P.Y), 0, modul_paint.Screen.Height)
    End Function

    'Testet, ob die Punkte auf dem Bildschirm sind (Mit toleranz im Radius drumherum)
    Function IsOnScreen(P As _Punkt.Point4D, R As Double) As Boolean
        ' R widens the accepted window by R pixels on every side.
        Return I_Range(WorldXToScreenInt(P.X), CInt(-R), CInt(modul_paint.Screen.Width + R)) AndAlso I_Range(WorldYToScreenInt(P.Y), CInt(-R), CInt(modul_paint.Screen.Height + R))
    End Function

    'Testet, ob die Punkte auf dem Bildschirm sind
    Function IsBoundsOnScreen(B As BoundingBox) As Boolean
        Dim MI As _Punkt.Point4D = PointToScreen(B.MinPoint)
        Dim MA As _Punkt.Point4D = PointToScreen(B.MaxPoint)
        ' The box counts as off screen only when both corners lie beyond the same edge, so a box
        ' that crosses or covers the screen still returns True. Comparing both corners also covers
        ' the Y flip, which swaps which corner is on top.
        If MI.X < 0 AndAlso MA.X < 0 Then Return False
        If MI.Y < 0 AndAlso MA.Y < 0 Then Return False
        If MI.X > modul_paint.Screen.Width AndAlso MA.X > modul_paint.Screen.Width Then Return False
        If MI.Y > modul_paint.Screen.Height AndAlso MA.Y > modul_paint.Screen.Height Then Return False
        Return True

    End Function

#End Region

'#######################################################################################################################
'# Umrechnen von Distanzen

#Region "Umrechnungen_004_Distanz"

    Function SCR_Dist(V As Double) As Single
        Return V * modul_paint.Screen.ZoomLevel
    End Function

    Function Dist_SCR(V As Double) As Single
        Return V / modul_paint.Screen.ZoomLevel
    End Function

    Function SCR_Dist_ABS(V As Double) As Double
        Return Math.Abs(V * modul_paint.Screen.ZoomLevel)
    End Function

    Function SCR_Dist(P As _Punkt.Point4D, Q As _Punkt.Point4D) As Double
        Return SCR_Dist(_Punkt.Distance2D(P, Q))
    End Function

    Function Click_OK(P As _Punkt.Point4D, Q As _Punkt.Point4D, Optional Abstand As Double = 20) As Boolean
        ' Two points are treated as one click when they are less than Abstand pixels apart on
        ' screen, whatever the zoom.
        Return SCR_Dist(P, Q) < Abstand
    End Function

    Function Click_OK(V As Double) As Boolean
        Return SCR_Dist(V) < 25
    End Function

    Function Klicktoleranz_mm() As Double
        ' The 25-pixel click tolerance expressed in world units; at zoom 5 this is 5.
        Return 25 / modul_paint.Screen.ZoomLevel
    End Function

#End Region

'#######################################################################################################################
'# Testen, ob sich etwas zu zeichnen lohnt.

#Region "Umrechnungen_005_Testen_ob_sich_etwas_zu_zeichnen_lohnt"

    Function Do_Paint(P As _Punkt.Point4D, Q As _Punkt.Point4D) As Boolean
        ' Uses the 3D distance but scales it like a screen length, so segments of 2 pixels or less
        ' are not worth drawing.
        Return _Punkt.Distance3D(P, Q) * modul_paint.Screen.ZoomLevel > 2
    End Function

#End Region

'#######################################################################################################################
'# Abstand zur Maus

#Region "Umrechnungen_006_Klick_Tolerenz"

    Function Maus_Dist(P As _Punkt.Point4D) As Double
        Return _Punkt.Distance2D(P, Maus.End) * modul_paint.Screen.ZoomLevel
    End Function

    Function Maus_Close(P As _Punkt.Point4D) As Boolean
        ' Uses the same 25-pixel threshold as Click_OK(V), measured from Maus.End.
        Return _Punkt.Distance2D(P, Maus.End) * modul_paint.Screen.ZoomLevel < 25
    End Function

#End Region

End Module
End Namespace
