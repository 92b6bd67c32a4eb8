' Builds a variable-width carving path along one contour: each output point is the centre of the
' largest circle fitting on one side of it against surrounding lines, with that radius in R,
' capped at half the width. Carve runs a coarse pass with CP over PL to find the largest fitting
' radius and may lower the cap from it. It then samples densely with CC over the grid M and thins
' the result. CP and CC cache the lines near their last circle, and PR carries fitted points from
' one call into the next.
Namespace Calleza
Public Class c_Carve


    ''' <summary>
    ''' The radius cap, half of Breite, possibly lowered after the coarse pass; CC starts every
    ''' search from it.
    ''' </summary>
    Private R As Double
    Private M As New _Lima
    Private PL As New List(Of _Linie.Segment2)

    ''' <summary>
    ''' CP cache: centre, reach and nearby lines of the last full search; CP_R at -1 forces a full
    ''' search first.
    ''' </summary>
    Private CP_P As _Punkt.Point4D
    Private CP_R As Double = -1
    Private CP_L As New List(Of _Linie.Segment2)

    Private CC_P As _Punkt.Point4D
    Private CC_R As Double = -1
    Private CC_L As New List(Of _Linie.Segment2)


    Public Function Carve(K As Contour2, Breite As Double, STP As Double, Walls As List(Of Contour2), Inc_Drw As Boolean, ByRef PR As Contour2) As Contour2
        If m_Tastatur.EscapePressed Then Return New Contour2

        Dim R0 As Double

        Dim C As New Contour2


        K.Set_R(0)

        ' The dense-pass sampling step is never coarser than 0.075.
        STP = mathematik.Min(STP, 0.075)


        Dim Geschlossen As Boolean = K.Is_Closed(0.01)
        Dim Innen As Boolean = Not K.Is_Uhrzeigersinn()

        R = Breite / 2

        Dim PK_Check As _Punkt.Point4D

        If Geschlossen AndAlso Innen Then
            PK_Check = K.Is_Vollkreis(0.025, 0.1, False)
            If PK_Check.R <> Double.MinValue Then
                Dim WN_OK As Boolean = True

                If Walls IsNot Nothing Then
                    For Each W In Walls
                        If PK_Check.R > _Punkt.Distance2D(PK_Check, W.Nearest_P(PK_Check)) * 1.01 Then WN_OK = False
                    Next
                End If

                ' A full circle counts only if no wall or drawing line lies nearer its centre than
                ' its radius, with 1 percent slack.
                If WN_OK AndAlso PK_Check.R < _Punkt.Distance2D(PK_Check, DXF.Matrix.Nearest_Point(PK_Check, False)) * 1.01 Then
                    ' Up to the cap plus 0.02 the circle becomes two diameter ends around its
                    ' centre; larger ones give a concentric path, e.g. circle radius 5 with Breite
                    ' 4 gives radius 3.
                    If PK_Check.R <= R + 0.02 Then
                        C.Add({New _Punkt.Point4D(PK_Check.X - PK_Check.R, PK_Check.Y), PK_Check, New _Punkt.Point4D(PK_Check.X + PK_Check.R, PK_Check.Y)})
                    Else
                        C.Tag_I = 1

                        Dim rz As Double = PK_Check.R - R

                        C.Add(Bögen.Bogen(0, 360, PK_Check, rz, rz, True, 0, 0, 5))
                        C.Set_R(R)
                    End If
                    Return C
                End If
            End If
        End If

        K = K.Copy(False, False)

        ' Repeating the second point lets the last segment close the loop, so the start vertex
        ' also gets corner handling, which needs i > 0.
        If Geschlossen Then K.Add(K.Second()) ' muss so.

        If PR Is Nothing Then PR = New Contour2


        R0 = 500

        If Inc_Drw Then
            If Geschlossen Then
                PL.AddRange(DXF.Matrix.Get_Lines(K, Innen))
            Else
                PL.AddRange(DXF.Get_Active_Lines())
            End If
        End If

        If Walls IsNot Nothing Then
            For Each W In Walls
                PL.AddRange(W.Lines(True))
            Next
        Else
            AddUniqueSegments(PL, K, False)
        End If

        ' Coarse spacing is 1 percent of the contour length, at most 5: a contour of length 200 is
        ' sampled about every 2.
        Dim SNT As Double = mathematik.Min(K.Länge() / 100, 5)
        Dim Letzter_P As New _Punkt.Point4D(-10000)
        Dim CPR As Double = 0

        ' Reaching Double.MaxValue in CPR means no line bounds a circle there, and sampling stops.
        mathematik.AssignIfHigher(CP(K.First(), Winkel(K.Line_Old(0))).R, CPR)
        mathematik.AssignIfHigher(CP(K.Last(), Winkel(K.Line_Old(K.Count - 2))).R, CPR)

        For i = 0 To K.Count - 2

            If m_Tastatur.EscapePressed Then Return New Contour2

            With K.Line_Old(i)

                Dim D1 As Double = 0

                If i > 0 Then D1 = _Punkt.P_Linienwinkel(K.Points(i - 1), .Start, .End)

                Dim Wi As Double = Calleza.Winkel(K.Line_Old(i))

                ' Turns with D1 above 20 are swept from Wi plus D1 back to Wi in 10-degree steps.
                If D1 > 20 Then
                    Dim WE As Double = Wi + D1
                    For j = WE To Wi Step -10
                        mathematik.AssignIfHigher(CP(.Start, j).R, CPR)
                        If CPR = Double.MaxValue Then Exit For
                    Next
                End If

                If _Punkt.Distance2D(.Start, Letzter_P) >= SNT Then
                    mathematik.AssignIfHigher(CP(_Linie.Mitte(K.Line_Old(i)), Calleza.Winkel(K.Line_Old(i))).R, CPR)

                    Letzter_P = .Start

                    If CPR = Double.MaxValue Then Exit For
                End If

                If _Linie.L2D(K.Line_Old(i)) > SNT Then ' Zwischenpunkte prüfen
                    For j = 0 To mathematik.Clamp(CInt(_Linie.L2D(K.Line_Old(i)) / SNT), 1, Integer.MaxValue) - 1
                        mathematik.AssignIfHigher(CP(_Linie.Interp_2D(K.Line_Old(i), (j + 0.5) / mathematik.Clamp(CInt(_Linie.L2D(K.Line_Old(i)) / SNT), 1, Integer.MaxValue)), Winkel(K.Line_Old(i))).R, CPR)
                        If CPR = Double.MaxValue Then Exit For
                    Next
                End If
            End With
        Next

        ' With no width limit and an unbounded coarse pass the cap becomes the tool radius;
        ' otherwise CPR 1 with R 2 lowers R to 1.5.
        If CPR > R0 AndAlso Breite = Double.MaxValue Then
            R = Tool_Wrapper.T_R(TLS.Tool)
        ElseIf CPR * 1.5 < R Then
            R = CPR * 1.5
        End If

        If Inc_Drw Then
            Dim BB As BoundingBox = K.Bereich()

            ' nur Ränder hinzufügen, wenn To_Inside, also selber Kontur gleich oder negativ
            If Not Geschlossen OrElse Not Innen Then BB.Add_Rand(R * 2.05)

            If Geschlossen Then
                For Each AL In DXF.Matrix.Get_Lines(K, Innen)
                    M.AddIf(BB.Inside_or_Touching(AL), AL)
                Next

            Else
                For Each AL In DXF.Get_Active_Lines()
                    M.AddIf(BB.Inside_or_Touching(AL), AL)
                Next
            End If
        End If

        If Walls IsNot Nothing Then ' Walls wurden vorberechnet
            M.Add(Walls, True)
        Else
            M.AddContourUnique(K)
        End If



        Dim C0 As New Contour2

        ' Init runs after all lines are added, because CC reads M.Buckets and M.Lines.
        M.Init(R * 2.05, -1)
        ' PK_Index must visit samples in the same order as the call that filled PR so stored
        ' points line up.
        Dim PK_Index As Integer = 0

        For i = 0 To K.Count - 2

            If m_Tastatur.EscapePressed Then Return New Contour2

            With K.Line_Old(i)

                Dim D1 As Double = 0

                If i > 0 Then D1 = _Punkt.P_Linienwinkel(K.Points(i - 1), .Start, .End)

                Dim Wi As Double = Calleza.Winkel(K.Line_Old(i))

                If D1 > 20 Then
                    Dim WE As Double = Wi + D1
                    For j = WE To Wi Step -0.5
                        ' A stored point bounded below the current cap is reused; otherwise CC
                        ' fits a new one.
                        If PK_Index < PR.Count AndAlso PR.Points(PK_Index).R <> Double.MinValue AndAlso PR.Points(PK_Index).R < R Then
                            C0.Add(PR.Points(PK_Index))
                        Else
                            C0.Add(CC(.Start, j))
                        End If
                        PK_Index += 1
                    Next
                End If

                ' an Ecken Punkte einsetzen. Spitze Ecken immer, runde Ecken nach Bedarf

                If D1 < -45 Then

                    If PK_Index < PR.Count AndAlso PR.Points(PK_Index).R <> Double.MinValue AndAlso PR.Points(PK_Index).R < R Then ' nicht Double.Max. Also Werkzeug wird zu groß
                        C0.Add(PR.Points(PK_Index))
                    Else
                        C0.Add(.Start)
                    End If
                    PK_Index += 1
                End If

                ' At least 3 samples per segment at part midpoints: length 1 with STP 0.075 gives
                ' 13 parts at (j + 0.5) / 13.
                For j = 0 To mathematik.Clamp(CInt(_Linie.L2D(K.Line_Old(i)) / STP), 3, Integer.MaxValue) - 1
                    If PK_Index < PR.Count AndAlso PR.Points(PK_Index).R <> Double.MinValue AndAlso PR.Points(PK_Index).R < R Then
                        C0.Add(PR.Points(PK_Index))
                    Else
                        C0.Add(CC(_Linie.Interp_2D(K.Line_Old(i), (j + 0.5) / mathematik.Clamp(CInt(_Linie.L2D(K.Line_Old(i)) / STP), 3, Integer.MaxValue)), Wi))
                    End If
                    PK_Index += 1
                Next
            End With
        Next

        ' Unbounded samples get a Double.MinValue placeholder so PR indices stay aligned with the
        ' sample order.
        PR = New Contour2

        For i = 0 To C0.Count - 1
            If C0.Points(i).R < R Then
                PR.Add(C0.Points(i))
            Else
                PR.Add(New _Punkt.Point4D(0, 0, 0, Double.MinValue))
            End If

            If C0.Points(i).R > R Then C0.Points(i).R = R
        Next


        ' Entfernt Punkte sehr nah beieinander
        Dim C1 As New Contour2(C0.First())
        Dim PD As _Punkt.Point4D = C0.First()

        For i = 1 To C0.Count - 1
            With C0.Points(i)
                Dim AD As Double = _Punkt.Distance2D(PD, C0.Points(i))
                Dim RD As Double = AD + C0.Points(i).R - PD.R

                If Geschlossen AndAlso K.Is_Inside(C0.Points(i)) <> Innen Then Continue For

                ' Kept only if over 0.025 from the last kept point and the distance plus radius
                ' change exceeds 5 percent of the larger radius or 1.5 STP, or if its radius is 0.
                If AD > 0.025 Then
                    If RD > 0.05 * mathematik.Max(.R, PD.R) OrElse RD > 1.5 * STP OrElse .R = 0 Then
                        C1.Add(C0.Points(i))
                        PD = C0.Points(i)
                    End If
                End If
            End With
        Next


        Dim C2 As Contour2

        If C1.Count < 3 Then
            C2 = C1.Copy(False, False) ' Sonderfall Kreis kleiner Werkzeug
        Else
            C2 = New Contour2

            Dim D(C1.Count) As Double

            For i = 1 To C1.Count - 1
                D(i) = _Punkt.Distance4D(C1.Points(i), C1.Points(i - 1))
            Next

            Dim Index_Von As Integer = 0

            Dim Index_Bis As Integer = 2


            ' The window grows while summed 4D steps exceed the chord by under 0.001 percent or
            ' total under 0.02; then inner points except the one before Index_Bis are marked.
            ' Points 0 to 4 in line with 5 off removes 1 to 3.
            Do
                Dim D2P As Double = _Punkt.Distance4D(C1.Points(Index_Von), C1.Points(Index_Bis))
                Dim D2PP As Double = 0

                For i = Index_Von + 1 To Index_Bis
                    D2PP += D(i)
                Next


                If D2PP / D2P < 1.00001 OrElse D2PP < 0.02 Then
                    If Index_Bis < C1.Count - 1 Then
                        Index_Bis += 1
                        Continue Do
                    End If
                End If

                For i = Index_Von + 1 To Index_Bis - 2
                    C1.Points(i).R = Double.MinValue
                Next
                Index_Von = Index_Bis - 1
                Index_Bis = Index_Von + 2
                If Index_Bis >= C1.Count - 1 Then Exit Do
            Loop

            For i = 0 To C1.Count - 1
                If C1.Points(i).R <> Double.MinValue Then C2.Add(C1.Points(i))
            Next
        End If


        ' Tag_I 1 flags an unbounded coarse pass or a widest point within 0.01 of half Breite.
        If CPR > R0 OrElse C2.P_Max().R > Breite / 2 - 0.01 Then C2.Tag_I = 1 ' sehr kurze Segmente

        Return C2

    End Function


    ''' <summary>
    ''' Rotates by -A about P so the direction lies on X, takes the smallest Max_R and returns that
    ''' circle's centre mapped back, with R as its radius.
    ''' </summary>
    Private Function CP(P As _Punkt.Point4D, A As Double) As _Punkt.Point4D ' Biegt gedrehtes System gerade und schneidet Breite bei Y=0. Konkave Breite
        Dim RM As New Rotation2D(-A, P)
        Dim RG As Double = Double.MaxValue

        If CP_L.Count > 0 Then
            For Each L In CP_L
                mathematik.AssignIfLower(Max_R(RM.Rotate(L, False)), RG)
            Next
            CP = RM.InverseRotate(New _Punkt.Point4D(0, RG, 0, RG), False)
        End If
        ' lohnt wiederholen erst, wenn Radius nicht mehr passend ist

        If CP_R - _Punkt.Distance2D(CP, CP_P) - RG < 0.1 Then

            ' A full search runs when the circle may reach within 0.1 of the cached zone's edge;
            ' the new zone spans four times the radius plus 10.
            For Each L In PL
                mathematik.AssignIfLower(Max_R(RM.Rotate(L, False)), RG)
            Next
            CP = RM.InverseRotate(New _Punkt.Point4D(0, RG, 0, RG), False)
            CP_P = CP
            CP_R = RG * 4 + 10
            CP_L = New List(Of _Linie.Segment2)
            Dim BB As BoundingBox = New Contour2(CP_P).Bereich()
            BB.Add_Rand(CP_R)
            For Each L In PL
                If BB.Inside_or_Touching(L) Then CP_L.Add(L)
            Next

        End If


    End Function

    ' Convex Breite
    Private Function CC(P As _Punkt.Point4D, A As Double) As _Punkt.Point4D ' Biegt gedrehtes System gerade und schneidet Breite bei Y=0. Konvexe Breite

        Dim RM As New Rotation2D(-A, P)
        Dim RG As Double = R


        If CC_L.Count > 0 Then
            For Each L In CC_L
                mathematik.AssignIfLower(Max_R(RM.Rotate(L, False)), RG)
            Next
            CC = RM.InverseRotate(New _Punkt.Point4D(0, RG, 0, RG), False)
        End If
        ' lohnt wiederholen erst, wenn Radius nicht mehr passend ist


        If CC_R - _Punkt.Distance2D(CC, CC_P) - RG < 0.1 Then


            ' Starting from R keeps the result within the cap; only M's cells neighbouring P are
            ' searched.
            For x = M.ColumnOffset(P.X, -1) To M.ColumnOffset(P.X, 1)
                For yi = M.RowOffset(P.Y, -1) To M.RowOffset(P.Y, 1)
                    For Each Nr In M.Buckets(x)(yi)
                        mathematik.AssignIfLower(Max_R(RM.Rotate(M.Lines(Nr), False)), RG) ' ohne Umwandeln. Radius bleibt...
                    Next
                Next
            Next
            CC = RM.InverseRotate(New _Punkt.Point4D(0, RG, 0, RG), False)
            CC_P = CC
            CC_R = RG * 4 + 5
            CC_L = M.Get_Umfeld(CC_P, CC_R)
        End If
    End Function

    ''' <summary>
    ''' In the rotated frame the circle touches the X axis at the origin with centre (0, r); the
    ''' smallest r reaching the segment is returned, Double.MaxValue if none.
    ''' </summary>
    Private Function Max_R(L As _Linie.Segment2) As Double ' Konvex
        ' Sonderfälle:  Beide Punkt unter y=0 Achse, keine Schnittpunkte
        ' Nur einer über der Achse, kein Schnitt
        ' Senkrechte, kein Radius, abstand

        Dim e As Double = 0.001
        If L.Start.Y <= e AndAlso L.End.Y <= e Then Return Double.MaxValue ' Beide Punkte unter der Achse
        Dim Ergebnis As Double = Double.MaxValue



        ' An endpoint (x, y) lies on the circle when r = (x² + y²) / (2y): (2, 2) gives 2.
        If L.Start.Y > e Then mathematik.AssignIfLower((L.Start.X * L.Start.X + L.Start.Y * L.Start.Y) / (2 * L.Start.Y), Ergebnis)
        If L.End.Y > e Then mathematik.AssignIfLower((L.End.X * L.End.X + L.End.Y * L.End.Y) / (2 * L.End.Y), Ergebnis)
        Dim DX As Double = L.End.X - L.Start.X
        Dim DY As Double = L.End.Y - L.Start.Y

        Dim DK As Double = Double.MaxValue
        If Math.Abs(DY) > 0 Then DK = Math.Abs(DX / DY)

        ' A vertical segment at x = a is touched at r = |a| when it spans height |a|.
        If DK < 0.0001 Then
            If mathematik.Max(L.Start.Y, L.End.Y) >= Math.Abs(L.Start.X) AndAlso mathematik.Min(L.Start.Y, L.End.Y) <= Math.Abs(L.Start.X) AndAlso Math.Abs(L.Start.X) < Ergebnis Then
                Return Math.Abs(L.Start.X)
            Else
                Return Ergebnis
            End If
        End If
        ' A near-horizontal segment at height h crossing x = 0 is reached by the circle's top at r
        ' = h / 2.
        If DK > 10000 Then
            Dim T1 As Double = L.Start.Y / 2 ' Tiefster Punkt

            If mathematik.Max(L.Start.X, L.End.X) > 0 AndAlso mathematik.Min(L.Start.X, L.End.X) < 0 AndAlso L.Start.Y > 0 AndAlso T1 < Ergebnis Then
                Return T1
            Else
                Return Ergebnis
            End If
        End If

        'A2, B2, C2, muss mit Ergebnis > -marke +R

        Dim Steigung As Double = DY / DX
        Dim t As Double = L.Start.Y - Steigung * L.Start.X

        ' For y = m x + t the tangent point satisfies r = o x + t; substituting into the circle
        ' gives A x² + B x + C = 0, and roots inside the X range give candidates.
        Dim o As Double = Steigung + 1 / Steigung

        Dim A As Double = 1 + Steigung * Steigung - 2 * Steigung * o
        Dim B As Double = -2 * t * o
        Dim C As Double = -t * t

        Dim D As Double = Math.Sqrt(B * B - 4 * A * C)
        Dim D1 As Double = (-B + D) / (2 * A)

        If D1 >= mathematik.Min(L.Start.X, L.End.X) AndAlso D1 <= mathematik.Max(L.Start.X, L.End.X) Then
            Dim Y As Double = D1 * o + t
            If Y >= 0 AndAlso Y < Ergebnis Then Ergebnis = Y
        End If

        Dim D2 As Double = (-B - D) / (2 * A)

        If D2 >= mathematik.Min(L.Start.X, L.End.X) AndAlso D2 <= mathematik.Max(L.Start.X, L.End.X) Then
            Dim Y As Double = D2 * o + t
            If Y >= 0 AndAlso Y < Ergebnis Then Ergebnis = Y
        End If

        Return Ergebnis

    End Function

End Class
End Namespace
