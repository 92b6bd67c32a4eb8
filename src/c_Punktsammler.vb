' Turns mouse positions into snap points for drawing and machining operations. Maus_Move picks a
' SnapPoint according to the mode, Mausklick decides whether a click completes a pick, and Paint
' draws the result. In Auto mode, candidates are tried in a fixed priority order, and Check_Valid
' both tests a candidate and stores it in SnapPoint, so the first hit wins. Intersection and
' Center modes build their result over several clicks, sharing Schritt, Punkte and Linien between
' Maus_Move, Mausklick and Paint, and Reset_PL clears these after a completed pick. LP remembers
' the last drawn snap, so an unchanged position skips the overlay redraw.
Namespace Calleza
Public Class c_Punktsammler

    ''' <summary>
    ''' Result read by Paint and by callers; its R keeps a radius when the snap came from a circle
    ''' or a midpoint, and Check_Center sets it to a Double.MinValue point while no center exists
    ''' yet.
    ''' </summary>
    Public SnapPoint As _Punkt.Point4D
    Public Gerade As _Linie.Segment2
    ''' <summary>
    ''' True when SnapPoint sits on geometry; False means SnapPoint is only the raw mouse position
    ''' or the pick is not valid.
    ''' </summary>
    Public Eingerastet As Boolean = False
    Public Konturpunkt As Boolean = False
    ''' <summary>
    ''' True while Intersection, Center, Gerade or Linie mode still needs another click before
    ''' Mausklick accepts.
    ''' </summary>
    Public Zwischenschritt As Boolean = False
    ''' <summary>
    ''' Extra candidates, tried early in Auto mode and drawn as gray crosses by Paint.
    ''' </summary>
    Public Präferenzpunkte As New List(Of _Punkt.Point4D)

    Private LP As _Punkt.Point4D
    ''' <summary>
    ''' Index of the pick being collected, used for Punkte in Center mode and Linien in Intersection
    ''' mode; Mausklick advances it through Loop_Through, and AM_Reset sets it back to 0.
    ''' </summary>
    Private Schritt As Integer = 0
    Private Punkte(2) As _Punkt.Point4D
    Private Linien(1) As _Linie.Segment2
    Private _Modus As SnapMode = SnapMode.None

    Public Property Modus() As SnapMode
        Get
            Return _Modus
        End Get
        Set(ByVal PS As SnapMode)
            ' The stored mode is changed only through the Is_Diff call; on a change the view is
            ' redrawn, and any mode other than None recomputes the snap at Maus.End so SnapPoint
            ' matches the new mode at once.
            If _Modus.Is_Diff(PS) Then
                Neuzeichnen(RenderQuality.Normal, "")
                If PS <> SnapMode.None Then Maus_Move(Maus.End)
            End If
        End Set
    End Property

    Public Sub AM_Reset()
        ' Assigning through the property first triggers its redraw; the flags and collected
        ' geometry are cleared afterwards.
        Modus = SnapMode.None
        Eingerastet = False
        Konturpunkt = False
        Zwischenschritt = False
        Schritt = 0
        Reset_PL()
        Präferenzpunkte.Clear()
    End Sub

    Private Sub Reset_PL()
        ' A Double.MinValue point or line marks a slot that has not been collected yet.
        For N As Integer = 0 To 2 : Punkte(N) = New _Punkt.Point4D(Double.MinValue) : Next N
        For N As Integer = 0 To 1 : Linien(N) = New _Linie.Segment2(Double.MinValue) : Next N
    End Sub

#Region "Mauspositionscheck"
    Private Function Check_Valid(ByVal P_Test As _Punkt.Point4D, ByVal P_Maus As _Punkt.Point4D, Optional ByVal Abstand As Double = 20, Optional ByVal Kill_R As Boolean = True) As Boolean
        ' Dropping R means only candidates passed with Kill_R False, such as midpoints and fitted
        ' circle centers, keep their radius in SnapPoint.
        If Kill_R Then P_Test.R = 0
        If Umrechnungen.Click_OK(P_Maus, P_Test, Abstand) Then
            SnapPoint = P_Test
            Return True
        End If
    End Function
    ''' <summary>
    ''' Returns the nearest preference point to Q; with an empty list the result stays the default
    ''' Point4D value.
    ''' </summary>
    Private Function Nearest_Präferenzpunkt(ByVal Q As _Punkt.Point4D) As _Punkt.Point4D
        Dim DMin As Double = Double.MaxValue
        For Each P In Präferenzpunkte
            ReplaceIfCloser(Nearest_Präferenzpunkt, Q, P, DMin)
        Next
    End Function
    Public Sub Maus_Move(ByVal Q As _Punkt.Point4D)
        ' Without lines, a mode or the line matrix there is nothing to snap to, so SnapPoint and
        ' the redraw state stay as they were.
        If DXF.C_Lines = 0 Then Exit Sub
        If Modus = SnapMode.None Then Exit Sub
        If DXF.Matrix Is Nothing Then Exit Sub

        Select Case Modus

            Case SnapMode.Auto
                Konturpunkt = False
                Eingerastet = True
                ' Ctrl bypasses snapping but still counts as locked.
                If KEY_CTRL() Then
                    SnapPoint = Q
                ElseIf CurrentMode = MachiningOperation.T_Stamp AndAlso KEY_SHIFT() AndAlso Check_Valid(DXF.Matrix.Nearest_Point(Q, True), Q, 75, True) Then
                    Konturpunkt = True
                ElseIf TK.Count > 0 AndAlso Check_Valid(TK.First, Q, 30, True) Then
                    Konturpunkt = True
                ElseIf Not Check_Valid(Nearest_Präferenzpunkt(Q), Q, 25, True) AndAlso
                       Not Check_Valid(DXF.Nearest_Mittelpunkt(Q, 120), Q, 25, False) Then
                    ' Reaching this point means no preference point or DXF midpoint was within 25;
                    ' for circle-type operations the automatic contour detection runs at Q, and a
                    ' full-circle preview gives its center with radius as the snap.
                    If CurrentMode.IsInArray(MachiningOperation.Drill, MachiningOperation.Circular_Pocket, MachiningOperation.Thread_IR, MachiningOperation.Thread_OR, MachiningOperation.Thread_IL, MachiningOperation.Thread_OL, MachiningOperation.Marker) Then
                        Automatik.Automatik(DXF, Q, False, -1)
                        DXF.Unuse_All()
                        Dim Vollkreis As _Punkt.Point4D
                        Vollkreis = Vorschau.Is_Vollkreis(0.01, 0.1, False)
                        If Vollkreis.R <> Double.MinValue Then
                            SnapPoint = Vollkreis
                            Vorschau_Valid = True
                            Exit Select
                        End If
                    End If

                    If CurrentMode.IsInArray(MachiningOperation.Drill, MachiningOperation.Circular_Pocket) Then
                        Dim L As _Linie.Segment2 = DXF.Matrix.Nearest_Line(Q, False)
                        ' A line belonging to a circle whose midpoint is within 25 of the mouse
                        ' snaps to that circle's stored point.
                        If L.Kreis > -1 AndAlso Click_OK(_Linie.Mitte(L), Q, 25) Then
                            SnapPoint = DXF.Kreise(L.Kreis).P
                            Exit Select
                        End If
                    End If

                    ' Each ElseIf is one priority level; Check_Valid has already set SnapPoint
                    ' when a branch is taken, so the branch only decides Konturpunkt.
                    If Check_Valid(DXF.Matrix.Nearest_Point(Q, True), Q, 25, True) Then
                        Konturpunkt = True
                    ElseIf Check_Valid(DXF.Matrix.Nearest_Schnittpunkt(Q), Q, 25) Then
                        Konturpunkt = DXF.Matrix.Punkt_auf_Line(SnapPoint)
                    ElseIf Check_Valid(DXF.Matrix.Nearest_Point(Q, False), Q, 20, True) Then
                        Konturpunkt = True
                    ElseIf CurrentMode.IsNotInArray(MachiningOperation.T_Move, MachiningOperation.T_Flip, MachiningOperation.T_Scale, MachiningOperation.T_Tile, MachiningOperation.T_Stamp, MachiningOperation.T_Ref, MachiningOperation.Paste) AndAlso Check_Valid(OBJ.Nearest_Point(Q), Q, 20, True) Then
                        Konturpunkt = True
                    ElseIf CurrentMode.IsInArray(MachiningOperation.Drill, MachiningOperation.Zero, MachiningOperation.Marker) AndAlso Check_Valid(OBJ.Nearest_Endpunkt(Q), Q, 20, True) Then
                        Konturpunkt = True
                    ElseIf Check_Valid(Raster_Nearest_P(Q), Q, 20, True) Then
                        Konturpunkt = DXF.Matrix.Punkt_auf_Line(SnapPoint)
                    ElseIf Check_Valid(DXF.Nearest_Linienpunkt(Q), Q, 20, True) Then
                        Konturpunkt = True
                    Else
                        ' Stamping without Shift tries to place the whole stamp pattern so that
                        ' its reference lines up with existing geometry.
                        If CurrentMode = MachiningOperation.T_Stamp AndAlso Not KEY_SHIFT() Then
                            If _Punkt.IsDefined(Transform.Circlesnap) Then
                                ' The circle snap is moved by the mouse offset from P_Ref, matched
                                ' to the nearest listed circle, then moved back. For example, with
                                ' P_Ref (0,0), Circlesnap (10,0) and Q (100,50), V is (110,50); a
                                ' circle at (111,50) gives P_Save (101,50), which is within 25 of
                                ' Q.
                                Dim V As _Punkt.Point4D = Transform.Circlesnap - (Transform.P_Ref - Q)
                                Dim DMin As Double = Double.MaxValue
                                Dim P_Save As New _Punkt.Point4D(Double.MinValue)
                                For Each P In Transform.Circlelist
                                    ReplaceIfCloser(P_Save, V, P, DMin)
                                Next
                                If _Punkt.IsDefined(P_Save) Then P_Save = P_Save - (Transform.Circlesnap - Transform.P_Ref)
                                If _Punkt.IsDefined(P_Save) AndAlso Click_OK(P_Save, Q, 25) Then
                                    SnapPoint = P_Save
                                    Exit Select
                                End If
                            End If

                            ' With zoom 2 and cell size 1, 25/2/1 is 12.5, CInt gives 12, and the
                            ' clamp gives 5; with zoom 10, 2.5 rounds to 2, which is kept.
                            Dim Toleranz As Integer = mathematik.Clamp(CInt(25 / modul_paint.Screen.ZoomLevel / DXF.Matrix.Cellsize), 2, 5)
                            Dim Liste(7) As _Punkt.Point4D
                            Init(Liste, New _Punkt.Point4D(Double.MinValue))
                            For I = 0 To 7
                                ' Each of the 8 pattern segments is moved to the mouse and matched
                                ' against nearby lines by the smallest squared difference of their
                                ' DX_CMP/DY_CMP pair.
                                Dim V As _Linie.Segment2 = _Linie.Shift(Transform.Snaps(I), Q - Transform.P_Ref)
                                Dim X = DX_CMP(V), Y = DY_CMP(V)
                                Dim DMin As Double = Double.MaxValue
                                Dim P_Save As New _Linie.Segment2(Double.MinValue)
                                For Each L In DXF.Matrix.Get_L(V.Start, Toleranz)
                                    _Linie.SIL(P_Save, (X - DX_CMP(L)) * (X - DX_CMP(L)) + (Y - DY_CMP(L)) * (Y - DY_CMP(L)), DMin, L)
                                Next
                                ' Q is shifted by the offset between the matched line midpoint and
                                ' the moved segment midpoint, which gives the placement that would
                                ' make that segment coincide.
                                Dim T As _Punkt.Point4D = Q + _Linie.Mitte(P_Save) - _Linie.Mitte(V)
                                If Click_OK(T, Q, 25) Then Liste(I) = T
                            Next
                            For I = 0 To 2
                                Dim C As Integer = 0
                                For N As Integer = I + 1 To 7
                                    IncrementIfTrue(C, _Punkt.IsDefined(Liste(N)) AndAlso Distance2D(Liste(I), Liste(N)) < 0.001)
                                Next
                                If C > 4 Then
                                    SnapPoint = Liste(I)
                                    Exit Select
                                End If
                            Next
                        End If

                        ' Remaining fallbacks: drill centers, TK points, then DXF midpoints within
                        ' radius 10, each keeping the usual capture distance.
                        If Check_Valid(OBJ.Nearest_Drill_Center(Q), Q, 20, True) Then Exit Select
                        If Check_Valid(TK.Nearest_P(Q), Q, 20, True) Then Exit Select
                        If Check_Valid(DXF.Nearest_Mittelpunkt(Q, 10), Q, 25, False) Then Exit Select

                        'Konturfitting
                        Dim MinIJ As Integer = DXF.Matrix.Nearest_Index(Q, False)
                        ' Circle fitting: start points of up to 12 neighboring lines on each side
                        ' are gathered, first from the same object only and then, if fewer than 12
                        ' points result, from any object.
                        If MinIJ <> -1 Then
                            With DXF.Lines
                                Dim Punkte As New List(Of _Punkt.Point4D)
                                Punkte.Add(DXF.Lines(MinIJ).Start)
                                For Deviation = 0 To 1
                                    For Idx = 1 To 12
                                        For Each Step_ In {-1, 1}
                                            Dim Alt As Integer = MinIJ + Idx * Step_
                                            If I_Range(Alt, 0, DXF.C_Lines - 1) Then
                                                If DXF.Lines(MinIJ).OBJ = DXF.Lines(Alt).OBJ OrElse
                                                   Deviation = 1 Then
                                                    Punkte.Add(DXF.Lines(Alt).Start)
                                                End If
                                            End If
                                        Next
                                    Next
                                    ' Clearing after a failed pass also leaves Punkte empty when
                                    ' both passes fail, so the check below is skipped.
                                    If Punkte.Count >= 12 Then Exit For
                                    Punkte.Clear()
                                Next

                                If Punkte.Count >= 12 Then
                                    ' The three points nearest the mouse define the circle, and
                                    ' more than 10 points must lie within 1% of its radius; for R
                                    ' 10, each point must be within 0.1 of the circle.
                                    Punkte.Sort(Function(A, B) Distance2D(Q, A).CompareTo(Distance2D(Q, B)))
                                    Dim Mitte As _Punkt.Point4D = Kreismitte(Punkte(0), Punkte(1), Punkte(2))
                                    Dim C As Integer = 0
                                    For Each P In Punkte
                                        IncrementIfTrue(C, Math.Abs(Distance2D(Mitte, P) - Mitte.R) < Mitte.R * 0.01)
                                    Next
                                    If C > 10 Then
                                        If Check_Valid(Mitte, Q, 35, False) Then Exit Select
                                    End If
                                End If
                            End With
                        End If

                        ' No candidate matched, so the raw mouse position is used and reported as
                        ' not locked.
                        SnapPoint = Q
                        Eingerastet = False
                    End If
                End If

            Case SnapMode.Intersection, SnapMode.Gerade, SnapMode.Linie
                Check_Schnitt(Q)

            Case SnapMode.Center
                Check_Center(Q)

            Case SnapMode.Toolpath
                Konturpunkt = False
                Eingerastet = True
                ' Snaps to preferred points of the selected toolpaths; Carve items are skipped.
                Dim DMin As Double = Double.MaxValue
                Dim Repaint As Boolean = False
                For Each I In OBJ.SEL_Items
                    If I.Kind <> SelectionKind.Carve Then
                        ' The preferred points are built once per item and cached in
                        ' Kontur_Vorzugspunkte; building them requests a repaint.
                        If I.Kontur_Vorzugspunkte Is Nothing Then
                            Repaint = True
                            I.Kontur_Vorzugspunkte = New List(Of _Punkt.Point4D)
                            Dim Vollkreis As _Punkt.Point4D = I.OffsetContour.Is_Vollkreis(0.1, I.TabLength * 2, True)
                            If Vollkreis.R <> Double.MinValue Then
                                ' A full-circle contour gets 12 points, one every 30 degrees, on
                                ' its radius.
                                For N As Integer = 0 To 11
                                    I.Kontur_Vorzugspunkte.Add(_Punkt.Winkel_Abstand(Vollkreis, N * 30, Vollkreis.R))
                                Next
                            Else
                                For Each O In I.RoughSegments
                                    For Each B In O.L
                                        ' Arcs qualify when B is set and they are at least one tab
                                        ' long, or when they span more than 25 degrees.
                                        If (B.B AndAlso B.Länge >= I.TabLength) OrElse
                                           (B.Anglespan > 25) Then
                                            I.Kontur_Vorzugspunkte.Add(B.Kreisbogenmitte)
                                        End If
                                    Next
                                Next
                                For Each L In I.OffsetContour.Lines(False)
                                    ' With TabLength 2, a 45-long line yields its midpoint, its
                                    ' thirds (45 is at least 20) and its quarters (45 is at least
                                    ' 40), so 5 points; the thirds get R 0.25 and the quarters R
                                    ' 0.5.
                                    If L2D(L) >= I.TabLength Then I.Kontur_Vorzugspunkte.Add(_Linie.Mitte(L))
                                    If L2D(L) >= I.TabLength * 10 Then
                                        I.Kontur_Vorzugspunkte.Add(Change_R(_Linie.Interp_2D(L, 0.33333333), 0.25))
                                        I.Kontur_Vorzugspunkte.Add(Change_R(_Linie.Interp_2D(L, 0.66666666), 0.25))
                                    End If
                                    If L2D(L) >= I.TabLength * 20 Then
                                        I.Kontur_Vorzugspunkte.Add(Change_R(_Linie.Interp_2D(L, 1 / 4), 0.5))
                                        I.Kontur_Vorzugspunkte.Add(Change_R(_Linie.Interp_2D(L, 3 / 4), 0.5))
                                    End If
                                Next
                            End If
                        End If
                        For Each P In I.Kontur_Vorzugspunkte
                            ReplaceIfCloser(SnapPoint, Q, P, DMin)
                        Next
                    End If
                Next
                If Repaint Then Suggest_Repaint(False)
                ' When Click_OK rejects DMin / 4, the nearest coordinate on each offset contour
                ' competes for SnapPoint using the same DMin.
                If Not Click_OK(DMin / 4) Then
                    For Each I In OBJ.SEL_Items
                        If I.Kind <> SelectionKind.Carve Then
                            ReplaceIfCloser(SnapPoint, Q, I.OffsetContour.Nearest_Coordinate(Q, False), DMin)
                        End If
                    Next
                End If
        End Select
        ' A locked stamp or paste with Shift proposes a rotation taken from the nearest contour
        ' line; otherwise the proposal is 0.
        Transform.Winkelvorschlag = If(Eingerastet AndAlso (CurrentMode.IsInArray(MachiningOperation.T_Stamp, MachiningOperation.Paste) AndAlso KEY_SHIFT()),
                               -Winkel(_Linie.Anfahroptimieren(DXF.Matrix.Nearest_Point_Line(Q, True), Q)), 0)
        If Modus = SnapMode.Auto AndAlso TK.Count > 0 AndAlso KEY_SHIFT() Then
            Eingerastet = True
            ' Shift locks to the dominant axis from the last TK point: from (0,0), a snap at
            ' (10,3) becomes (10,0).
            If Math.Abs(SnapPoint.X - TK.Last.X) > Math.Abs(SnapPoint.Y - TK.Last.Y) Then
                SnapPoint.Y = TK.Last.Y
            Else
                SnapPoint.X = TK.Last.X
            End If
        End If
        If modul_paint.Screen.Measure Then Exit Sub
        ' Multi-click modes always redraw because their construction geometry changes; other modes
        ' skip the overlay redraw when SnapPoint equals the last drawn point.
        If Not Modus.IsInArray(SnapMode.Intersection, SnapMode.Center, SnapMode.Gerade, SnapMode.Linie) AndAlso XY_Gleich(LP, SnapPoint, 0) Then Exit Sub
        Neuzeichnen(RenderQuality.Overlay, "")
        LP = SnapPoint
    End Sub
#End Region

#Region "Mausklick"
    ''' <summary>
    ''' Returns True when the click should be used as a final point; in multi-click modes an
    ''' intermediate click returns False.
    ''' </summary>
    Public Function Mausklick(ByVal Q As _Punkt.Point4D) As Boolean
        Zwischenschritt = False

        Select Case Modus

            Case SnapMode.None, SnapMode.Auto, SnapMode.Toolpath
                Return True

            Case SnapMode.Intersection
                Check_Schnitt(Q)
                If Eingerastet Then
                    ' Only when Loop_Through yields 0 are the collected lines cleared and the
                    ' click accepted; otherwise the line is kept for the next step.
                    If Loop_Through(Schritt, 0, 1, 1, True) = 0 Then
                        Reset_PL()
                        Return True
                    End If
                End If

            Case SnapMode.Center
                Check_Center(Q)
                If Eingerastet Then
                    If Loop_Through(Schritt, 0, 2, 1, True) = 0 Then
                        Reset_PL()
                        Return True
                    End If
                End If

            ' Gerade and Linie need only one snapped line, so every locked click completes the
            ' pick.
            Case SnapMode.Gerade
                Check_Schnitt(Q)
                If Eingerastet Then
                    Reset_PL()
                    Return True
                End If

            Case SnapMode.Linie
                Check_Schnitt(Q)
                If Eingerastet Then
                    Reset_PL()
                    Return True
                End If
        End Select
    End Function

    Private Sub Check_Center(ByVal Q As _Punkt.Point4D)
        ' Whichever of the nearest matrix point and the nearest object point is closer to the
        ' mouse becomes the point for this step.
        Dim P_Matrix As _Punkt.Point4D = DXF.Matrix.Nearest_Point(Q, False)
        Dim P_Marker As _Punkt.Point4D = OBJ.Nearest_Point(Q)
        If Distance2D(Q, P_Matrix) < Distance2D(Q, P_Marker) Then
            Punkte(Schritt) = P_Matrix
        Else
            Punkte(Schritt) = P_Marker
        End If
        Eingerastet = Click_OK(Punkte(Schritt), Q, 20)
        ' Only the third locked point produces a center, computed by Kreismitte from the three
        ' collected points.
        If Schritt = 2 AndAlso Eingerastet Then
            SnapPoint = Kreismitte(Punkte(0), Punkte(1), Punkte(2))
        Else
            SnapPoint = New _Punkt.Point4D(Double.MinValue)
        End If
        Zwischenschritt = Not (Schritt = 2 AndAlso Eingerastet)
    End Sub

    Private Sub Check_Schnitt(ByVal Q As _Punkt.Point4D)
        If DXF Is Nothing OrElse DXF.Matrix Is Nothing Then Exit Sub
        Linien(Schritt) = DXF.Matrix.Nearest_Line(Q, True)
        ' Lines are extended by 10000 so that intersections beyond their ends are found; Linie
        ' mode keeps the segment as drawn.
        If Modus <> SnapMode.Linie Then _Linie.Erweitern(Linien(Schritt), 10000)
        Eingerastet = Click_OK(_Linie.A2D(Linien(Schritt), Q))
        Zwischenschritt = True
        If Schritt = 1 AndAlso Eingerastet Then
            SnapPoint = _Linie.Geradenschnitt_Alt(Linien(0), Linien(1))
            ' Geradenschnitt_Alt returns Double.MaxValue in X when it finds no intersection, and
            ' that result is treated as not locked.
            Eingerastet = SnapPoint.X <> Double.MaxValue
            Zwischenschritt = Not Eingerastet
        End If

        If Modus = SnapMode.Linie AndAlso Eingerastet Then
            ' The sign of the angle between the line and the segment from its start to the mouse
            ' picks the orientation of Gerade, so the side the mouse is on sets its direction.
            If mathematik.Sign(_Linie.Winkeldifferenz(New _Linie.Segment2(Linien(Schritt).Start, Q), Linien(Schritt))) = -1 Then
                Gerade = _Linie.Umdrehen(Linien(0))
            Else
                Gerade = Linien(0)
            End If
        End If
    End Sub

#End Region

#Region "Paint"
    Public Sub Paint(ByVal G As Graphics)
        Select Case Modus
            Case SnapMode.Center
                ' Points collected on earlier steps are always drawn; the current step's point is
                ' drawn only when it is locked.
                For N As Integer = 0 To SelectInt(Eingerastet, Schritt, Schritt - 1)
                    DRF_Kreis(G, Punkte(N), 6, Brushes.LimeGreen, Pens.Black)
                Next
                ' The snap marker below is drawn only for a locked third point; all other cases
                ' return after the collected points.
                If Schritt < 2 Then Exit Sub
                If Eingerastet Then Exit Select
                Exit Sub

            Case SnapMode.Intersection
                For N As Integer = 0 To SelectInt(Eingerastet, Schritt, Schritt - 1)
                    Draw_L(G, Linien(N), Pen_Thick_Green, True)
                Next
                If Schritt <> 1 Then Exit Sub
                If Eingerastet Then Exit Select
                Exit Sub

            Case SnapMode.Gerade
                If Not Eingerastet Then Exit Sub
                Draw_L(G, Linien(0), Pen_Thick_Green, True)

            Case SnapMode.Linie
                ' The miter preview is drawn only when the snapped line is longer than the smaller
                ' of the miter thickness and 10.
                If Eingerastet AndAlso CurrentMode = MachiningOperation.Gehrung AndAlso
                   Gehrung_Preview IsNot Nothing AndAlso L2D(Linien(0)) > mathematik.Min(Gehrung_Preview.Dicke, 10) Then
                    Gehrung_Preview.Init(Gerade)
                    Gehrung_Preview.Paint(G, False, True, False)
                End If

            Case SnapMode.Toolpath
                DRF_Kreis(G, SnapPoint, 8, Brushes.LimeGreen, Pens.Black)
                Exit Sub

            Case SnapMode.None
                Exit Sub
        End Select

        ' The marker is blue when locked and crimson otherwise.
        DRF_Kreis(G, SnapPoint, 8, SelectBrush(Eingerastet, Brushes.CornflowerBlue, Brushes.Crimson), Pens.Black)
        ' Tool circles are drawn only when their on-screen radius (radius times zoom) exceeds 8.
        If T_R(TLS.Tool) * modul_paint.Screen.ZoomLevel > 8 Then Draw_KZ(G, SnapPoint, T_R(TLS.Tool), Pen_Dashed_Crimson, 0)
        If CurrentMode.IsNotInArray(MachiningOperation.Drill, MachiningOperation.Marker) AndAlso T_Wirbeln(TLS.Tool) AndAlso
           T_R_Final(TLS.Tool) * modul_paint.Screen.ZoomLevel > 8 Then Draw_KZ(G, SnapPoint, T_R_Final(TLS.Tool), Pen_Dashed_Orangered, 0)
        If SnapPoint.R * modul_paint.Screen.ZoomLevel > 8 Then Draw_KZ(G, SnapPoint, SnapPoint.R, Pen_Thick_Green, 0)

        ' In Lead_In step 1, a line and a distance label connect the first connection tab to the
        ' snap point.
        If CurrentMode = MachiningOperation.Lead_In AndAlso Arbeitsschritt = 1 Then
            Draw_L(G, Anfahrpunktobjekt.ConnectionTabs.First, SnapPoint, Pens.LimeGreen, False)
            Draw_Str(G, SnapPoint, D2S(Distance2D(SnapPoint, Anfahrpunktobjekt.ConnectionTabs.First), Unit2.Length, "", True, -1, False, False, ""), ControlFields.Font_MLB, Brushes.Black, Str_Align_R, New _Punkt.Point4D(-5, 0, 0, 0))
        End If

        For Each P In Präferenzpunkte
            Draw_Kreuz_US(G, P, Pens.Gray, 2)
        Next
    End Sub
#End Region

End Class

Public Module M_Punktsammler
    ''' <summary>
    ''' Shared miter preview, drawn by Paint in Linie mode and set up elsewhere.
    ''' </summary>
    Public Gehrung_Preview As _Gehrung = Nothing
End Module
End Namespace
