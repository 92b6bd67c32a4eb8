' Handles the main window's user input and turns it into editing, selection, view and simulation
' actions. Mouse handlers are chosen per button and phase (down, move with a button held, move
' with none held, up) and then dispatched on the processing mode PM and the active CurrentMode.
' They share state across calls: the drag points Maus.Start and Maus.End, the snap helper PS with
' its Modus, and multi-click step counters such as Arbeitsschritt and Transform.Schritt, which
' earlier clicks set and later clicks read. Most paths finish by calling Neuzeichnen or Update_MW
' to repaint. Two timers poll an external DXF editor process and flush buffered keystrokes into
' the text object.
Namespace Calleza
Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

#Region "allgemeine Hilfe"
    ''' <summary>
    ''' Compares e.Name with two strings built by Str_Gen. On a match with the first string and a
    ''' preview or drop-up event, the event's tag becomes the tools list preview. A match with the
    ''' second string on mouse down clears the name box only while its text is light gray. The
    ''' colour then switches to black, so later clicks keep what the user typed.
    ''' </summary>
    Private Sub OnInfoEvent(e As eInfo)
        With e.Name
            If .Gleich(Str_Gen.Get_String(New Integer() {158, 199, 546, 907, 916, 986, 41, 214, 295, 640, 760, 855, 970, 997, 1019, 173, 287, 535, 763, 30})) AndAlso IsInArray(e.EVNT, New [Enum]() {UiEvent.Zeilenvorschau, UiEvent.Drop_Up}) Then
                MW_LST_Tools.Preview_PS = e.Tag_S
                MW_LST_Tools.Refresh()
            End If
            If .Gleich(Str_Gen.Get_String(New Integer() {158, 199, 546, 573, 857, 43, 95, 323, 366, 395, 970})) AndAlso e.EVNT = UiEvent.M_Dn AndAlso MW_EDT_Name.ForeColor = Color.LightGray Then
                MW_EDT_Name.Text = "" : MW_EDT_Name.ForeColor = Color.Black
            End If
        End With
    End Sub

#End Region

#Region "Paint"
    ''' <summary>
    ''' Forwards the paint event's Graphics to Zeichnen, which does all of the drawing.
    ''' </summary>
    Private Overloads Sub OnPaint(o As Object, e As PaintEventArgs) Handles MW_Anzeige.Paint
        Zeichnen(e.Graphics)
    End Sub
#End Region

#Region "Menü Scroll"

    Private Sub MNU_Tools_View_Change(e As eInfo)
        ' The menu item's ContentType names which tool property this item switches on or off.
        Dim MS As MenuItemControl = e.Sender, TP As ToolProperty = e.ContentType.To_E(ToolProperty.Number)
        MS.Checked.Toggle()
        Tool_Init.TP(TP).Show = MS.Checked
        ' Visible_Props is cleared before Measure so the list is laid out with the new column visibility.
        MW_LST_Tools.Visible_Props = Nothing
        MW_LST_Tools.Measure()
        ' Both drop-downs are shown again after the click, so the tools menu stays open and the
        ' user can switch several columns in a row.
        MW_MNU_Tools.DropDown.Show() : MW_MNU_Tools_View.DropDown.Show()
    End Sub

#End Region

#Region "DragDrop"
    Private Sub OnFileDragEnter(o As Object, e As DragEventArgs) Handles Me.DragEnter
        ' Only file drops set an effect. Any other data keeps the default effect and is refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub
    Private Sub OnFileDragDrop(o As Object, e As DragEventArgs) Handles Me.DragDrop
        ' Only the first dropped path is opened; any further files in the drop are ignored.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then Open_File(e.Data.GetData(DataFormats.FileDrop)(0), False, False, False, False)
    End Sub
#End Region

#Region "Mouse"

    ''' <summary>
    ''' Acts only in DXF mode. In text edit mode, a press near a cursor line moves the caret there;
    ''' Get_Nearest_Cursorline returns -1 when no line is close, and then the text session is ended.
    ''' If the pointer shows the move cursor set by Move_None, the drag origin is reset to the
    ''' current point with snapping on.
    ''' </summary>
    Sub Down_L()
        Select Case PM
            Case ProcessingMode.DXF
                Select Case CurrentMode
                    Case MachiningOperation.Text
                        If TransformMode = ToolMode.Edit Then
                            If Get_Nearest_Cursorline(Maus.Start) <> -1 Then TXT.Set_Cursor(Get_Nearest_Cursorline(Maus.Start), False) : Cursor_Repaint() Else Text_Beenden(True, False)
                            If Cursor = Cursor_Move_XY Then PS.Modus = SnapMode.Auto : Maus.Start = Maus.End
                        End If
                    Case MachiningOperation.T_Move, MachiningOperation.T_Flip, MachiningOperation.T_Scale
                        T_Move_Flip_Scale_Mouse_Down()
                    Case Else
                        ' Other modes return here, so no repaint happens for them.
                        Exit Sub
                End Select
                Neuzeichnen(RenderQuality.Normal, "")
        End Select
    End Sub
    ''' <summary>
    ''' In SIM mode with Shift held, the simulation timer is stopped and the position is moved by
    ''' L2D(Maus). It wraps back to 0 at the program length. Without Shift, the G-code view is
    ''' rotated by a third of the drag delta; for example, a Start.Y to End.Y change of -30 gives a
    ''' first angle of -10. Resetting Start to End each time makes every step incremental.
    ''' </summary>
    Private Sub Move_L()
        If PM = ProcessingMode.SIM Then
            If KEY_SHIFT() Then
                T_Sim.Stop()
                ' Sim_Maus_Scroll makes the full repaint happen once, at the start of a scrub.
                If Not Sim_Maus_Scroll Then Sim_Maus_Scroll = True : Complete_Simrepaint(RenderQuality.Complete)
                Sim_Pos += L2D(Maus)
                If Sim_Pos >= Gcode.Prog_Length Then Sim_Pos = 0 : Complete_Simrepaint(RenderQuality.Complete)
                Maus.Start = Maus.End : Neuzeichnen(RenderQuality.Normal, "")
            Else
                Gcode.Rotate((Maus.Start.Y - Maus.End.Y) / 3, (Maus.Start.X - Maus.End.X) / 3, 0, True)
                Maus.Start = Maus.End : Neuzeichnen(RenderQuality.Normal, "")
            End If
        End If

        If PM = ProcessingMode.DXF Then
            Select Case CurrentMode
                Case MachiningOperation.T_Flip
                Case MachiningOperation.Selektieren
                    ' Area selection goes to the DXF data unless the selection source is OBJ and
                    ' KEY_P reports none of the keys O, L, F, D.
                    If SM <> SelectionSource.OBJ OrElse KEY_P(New Keys() {Keys.O, Keys.L, Keys.F, Keys.D}) Then DXF.Select_Area() Else OBJ.Select_Area()
                    Suggest_Repaint(True)
                Case MachiningOperation.T_Move : T_Move_Mouse_L_Move()
                Case MachiningOperation.T_Scale : T_Scale_Mouse_L_Move()
                Case MachiningOperation.T_Tile : T_Tile_Mouse_L_Move()
                Case MachiningOperation.Text : Text_Maus_L_Move()

            End Select
        End If

    End Sub
    ''' <summary>
    ''' A move operation is always finalised through T_Shift, even after a drag. Click actions run
    ''' only when Maus_Bewegt(5) reports no real movement and PS.Mausklick accepts the point.
    ''' </summary>
    Private Sub OnLeftMouseUp()
        Dim LI As MachiningItem
        If CurrentMode = MachiningOperation.T_Move Then T_Shift(0, 0, 0, False, True)
        If Not Maus_Bewegt(5) Then
            If PS.Mausklick(Maus.End) Then
                Select Case CurrentMode
                    ' Precedence order: nearest drawing entity (DRW or O), then whole layer (LAYER
                    ' or L), then whole file (FILE, F or D), and otherwise the nearest machining
                    ' object.
                    Case MachiningOperation.Selektieren : If SM = SelectionSource.DRW OrElse KEY_P(Keys.O, True, False) Then DXF.Select_Nearest(Maus.Start) Else If SM = SelectionSource.LAYER OrElse KEY_P(Keys.L, True, False) Then DXF.Select_Layer(Maus.Start) Else If SM = SelectionSource.FILE OrElse KEY_P(Keys.F, True, False) OrElse KEY_P(Keys.D, True, False) Then DXF.Select_File(Maus.Start) Else OBJ.Select_Nearest(Maus.Start)
                        Update_MW(RenderQuality.Overlay)
                    Case MachiningOperation.Part, MachiningOperation.Hole, MachiningOperation.Engraving, MachiningOperation.STL_Select, MachiningOperation.STL_Deselect
                        OBJ.Click(True) : Update_MW(RenderQuality.Overlay)
                    Case MachiningOperation.Text
                        Text_Maus_Up()
                    Case MachiningOperation.Carve
                        ' In this single-line If, both Fertig and Update_MW belong to the Else
                        ' branch. The automatic start index is then reset to -1 and Automatik runs
                        ' again at the release point. Exit Sub skips the final repaint.
                        If Arbeitsschritt = 0 Then OBJ.Click(True) Else OBJ.Fertig(Vorschau, Konturtyp, True) : Update_MW(RenderQuality.Overlay)
                        Automatik.Last_Auto_Startindex = -1
                        Automatik.Automatik(DXF, Maus.End, False, -1)
                        Exit Sub
                    Case MachiningOperation.Drill, MachiningOperation.Circular_Pocket, MachiningOperation.Thread_IR, MachiningOperation.Thread_OR, MachiningOperation.Thread_IL, MachiningOperation.Thread_OL, MachiningOperation.Marker
                        OBJ.Erzeuge_BKS(Konturtyp) : Update_MW(RenderQuality.Overlay)
                    Case MachiningOperation.Zero
                        Nullpunkt_Maus_Up()
                    Case MachiningOperation.Tab
                        Tab_Start_Maus_Up(True)
                    Case MachiningOperation.Start
                        Tab_Start_Maus_Up(False)
                    Case MachiningOperation.Lead_In
                        Lead_In_Maus_Up()
                    Case MachiningOperation.Overcut
                        ' The left button adds the overcut with False; OnRightMouseUp adds it with
                        ' True.
                        For Each LI In OBJ.SEL_Items
                            LI.Add_Freifräsung(Maus.Start, False)
                        Next
                    Case MachiningOperation.Order
                        OBJ.Set_Order(Maus.Start)
                    Case MachiningOperation.T_Stamp, MachiningOperation.Paste
                        T_Stamp_Maus_Up()
                    Case MachiningOperation.T_Tile
                        T_Tile_Maus_Up()

                    Case MachiningOperation.T_Ref
                        T_Ref_Maus_Up()
                    Case MachiningOperation.Gehrung
                        Gehrung.Gehrung_Neu(True)
                End Select
            End If
        End If
        Neuzeichnen(RenderQuality.Normal, "")
    End Sub

    ''' <summary>
    ''' In move mode, the base and the contour are both shifted by the offset from the text
    ''' reference point to the snap point. Start then follows the snap point. In other cases, the
    ''' selection is widened towards the nearest cursor line, and it repaints only when a bound
    ''' really changes.
    ''' </summary>
    Private Sub Text_Maus_L_Move()
        If TransformMode = ToolMode.Edit Then
            If Cursor = Cursor_Move_XY Then
                Dim P As _Punkt.Point4D = PS.SnapPoint - TXT.Referenzpunkt

                TXT.K_Base.Shift_Me(P)
                TXT.Contour.Shift_Me(P)
                TXT.Update(True)
                Maus.Start = PS.SnapPoint

                Neuzeichnen(RenderQuality.Overlay, "")
            Else
                Dim Cursor_Line = Get_Nearest_Cursorline(Maus.End)
                If Cursor_Line <> -1 Then
                    ' The selection grows towards the pointer. Both lines can fire in one move
                    ' when Cursor_Line lies between SelectionStart and SelectionEnd.
                    If Cursor_Line > TXT.SelectionStart AndAlso SetIfDifferent(TXT.SelectionEnd, Cursor_Line) Then Neuzeichnen(RenderQuality.Normal, "")
                    If Cursor_Line < TXT.SelectionEnd AndAlso SetIfDifferent(TXT.SelectionStart, Cursor_Line) Then Neuzeichnen(RenderQuality.Normal, "")
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Step 0 picks the object under the pointer and may advance to step 1. Any later click places
    ''' the stamp for real with T_Stamp(False).
    ''' </summary>
    Private Sub T_Stamp_Maus_Up()
        If Transform.Schritt = 0 Then
            OBJ.Select_Nearest(Maus.Start)
            T_Tile_Stamp_Auswahlprüfung()
        Else
            T_Stamp(False)
        End If
    End Sub
    ''' <summary>
    ''' P_Ref is taken before the check, so the tile or stamp preview starts from the current
    ''' selection. Holding Shift keeps step 0, so more items can be picked first. In the stamp
    ''' branch, snapping to Auto and the T_Stamp(True) preview both sit after Else.
    ''' </summary>
    Sub T_Tile_Stamp_Auswahlprüfung()
        Transform.Get_P_Ref()
        If Transform.Any_Selected AndAlso Not KEY_SHIFT() Then
            Transform.Schritt = 1
            If CurrentMode = MachiningOperation.T_Tile Then T_Tile(True) Else PS.Modus = SnapMode.Auto : T_Stamp(True)
            Update_MW(RenderQuality.Overlay)
        End If
    End Sub
    Private Sub T_Tile_Maus_Up()
        If Transform.Schritt = 0 Then
            OBJ.Select_Nearest(Maus.Start)
            T_Tile_Stamp_Auswahlprüfung()
        Else
            ' Only Tile_R uses a second click. It stores the snapped reference point, turns
            ' snapping off and sets Arbeitsschritt to 1 before redrawing the tile preview.
            If T_Tile_Modus = TileMode.Tile_R AndAlso Arbeitsschritt = 0 Then
                Transform.P_Ref = PS.SnapPoint : PS.Modus = SnapMode.None : Arbeitsschritt = 1
                Update_MW(RenderQuality.Overlay)
                T_Tile(True)
            End If
        End If
    End Sub
    Private Sub Text_Maus_Up()
        ' In edit mode, the release commits the selection end as the caret. Focus returns to the
        ' display so keys reach it.
        If TransformMode = ToolMode.Edit Then TXT.Set_Cursor(TXT.SelectionEnd, True)
        If IsInArray(TransformMode, New [Enum]() {ToolMode.Start, ToolMode.Border}) Then OBJ.Click(True)
        MW_Anzeige.Focus() : PS.Modus = SnapMode.None
    End Sub
    ''' <summary>
    ''' A two-click sequence. The first click takes the nearest item, but only if it can have a
    ''' start point. The second click places the lead-in point on that same item, which is kept in
    ''' Anfahrpunktobjekt between calls. Case 1 is reached only after case 0 stored a non-null item.
    ''' </summary>
    Private Sub Lead_In_Maus_Up()
        Select Case Arbeitsschritt
            Case 0
                Anfahrpunktobjekt = OBJ.Nearest_Item(PS.SnapPoint, True, True, True, False).Item
                If Anfahrpunktobjekt IsNot Nothing AndAlso Anfahrpunktobjekt.Startpunkt_Möglich Then
                    Anfahrpunktobjekt.Modify_Anbindung(True, False, True, True, PS.SnapPoint)
                    Arbeitsschritt = 1 : PS.Modus = SnapMode.Auto
                End If
            Case 1
                ' The undo entry is added before the item changes, so undo restores the previous
                ' lead-in.
                UNDO_ADD(M_UNDO.UndoType.OBJ, "Mouse LEAD IN")
                Anfahrpunktobjekt.Anfahrpunkt = New Contour2(PS.SnapPoint)
                Anfahrpunktobjekt.Modify_Anbindung(False, True, False, False, Nothing)
                Arbeitsschritt = 0 : PS.Modus = SnapMode.Toolpath
                ' Only peel pockets are fully recalculated after the lead-in moves.
                If Anfahrpunktobjekt.Räumen AndAlso Anfahrpunktobjekt.Räumstrategie = PocketStrategy.Peel Then Anfahrpunktobjekt.Neuberechnen(True, True, True, False)

        End Select
    End Sub
    Private Sub Nullpunkt_Maus_Up()
        ' The snapped point is used when PS has locked onto geometry; otherwise the raw press
        ' point is used.
        If PS.Eingerastet Then Nullpunkt = PS.SnapPoint Else Nullpunkt = Maus.Start
        MW_UD_NP_Margin.Value = Double.MinValue
    End Sub
    ''' <summary>
    ''' The nearest item supplies a distance D through T_D of its rough tool. Every selected item
    ''' closer than D to the snap point then gets a tab or a start point there. For example, with D
    ''' = 6, an item 4 away is changed and one 7 away is not. The nearest item itself does not need
    ''' to be selected.
    ''' </summary>
    Private Sub Tab_Start_Maus_Up(Tab As Boolean)
        Dim LI As MachiningItem
        LI = OBJ.Nearest_Item(PS.SnapPoint, True, True, True, False).Item

        If LI IsNot Nothing Then
            Dim D As Double, Li2 As MachiningItem
            UNDO_ADD(M_UNDO.UndoType.OBJ, "Mouse TAB")
            D = T_D(LI.ToolRough)
            For Each Li2 In OBJ.SEL_Items
                If Li2.Abstand(PS.SnapPoint, Double.MaxValue) < D Then
                    If Tab Then If Li2.Selected AndAlso Li2.Anbindbar Then Li2.Modify_Anbindung(False, False, False, True, PS.SnapPoint)
                    If Not Tab Then If Li2.Selected AndAlso Li2.Startpunkt_Möglich Then Li2.Modify_Anbindung(True, False, True, True, PS.SnapPoint)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' The double negative means this runs in DXF or SIM mode. It turns on measuring. In select
    ''' mode, the start point jumps to a snap point less than 20 screen units away. The measure area
    ''' falls back to Get_Bereich when Get_Dimensions returns an empty area.
    ''' </summary>
    Private Sub Down_M()
        If Not IsNotInArray(PM, New [Enum]() {ProcessingMode.DXF, ProcessingMode.SIM}) Then
            modul_paint.Screen.Measure = True
            If CurrentMode = MachiningOperation.Selektieren Then
                PS.Modus = SnapMode.Auto : PS.Maus_Move(Maus.Start)
                If SCR_Dist(Maus.Start, PS.SnapPoint) < 20 Then Maus.Start = PS.SnapPoint
                Maus.End = Maus.Start
            End If
            Measure_Area = OBJ.Get_Dimensions(OBJ.Any_Selected)
            If Measure_Area.IS_Empty Then Measure_Area = OBJ.Get_Bereich(OBJ.Any_Selected, SelectionKind.All, False)
            Neuzeichnen(RenderQuality.Normal, "")
        End If
    End Sub
    Private Sub Move_M()
        If Not IsNotInArray(PM, New [Enum]() {ProcessingMode.DXF, ProcessingMode.SIM}) Then
            ' The measuring end point snaps under the same 20-unit screen rule as the start.
            If CurrentMode = MachiningOperation.Selektieren AndAlso SCR_Dist(Maus.End, PS.SnapPoint) < 20 Then Maus.End = PS.SnapPoint
            Neuzeichnen(RenderQuality.Overlay, "")
        End If
    End Sub
    Private Sub OnMiddleMouseUp()
        modul_paint.Screen.Measure = False
        ' Measuring always ends. Snapping is switched off only when the mode is Selektieren or
        ' None, because the double negative means membership.
        If Not IsNotInArray(CurrentMode, New [Enum]() {MachiningOperation.Selektieren, MachiningOperation.None}) Then PS.Modus = SnapMode.None : Neuzeichnen(RenderQuality.Overlay, "")
    End Sub
    ''' <summary>
    ''' Handles pointer movement with no button held. When several overlapping candidates exist,
    ''' only the one under the pointer is highlighted, and the redraw happens only when that
    ''' candidate changes. Otherwise the nearest object is previewed. Contour-picking modes fall
    ''' through to the preview code below the Select.
    ''' </summary>
    Private Sub Move_None()
        If PM = ProcessingMode.STL_PREVIEW Then If Not STL Is Nothing Then STL.Maus_Move(Maus.End)
        If Not IsInArray(PM, New [Enum]() {ProcessingMode.DXF, ProcessingMode.STL_FREI}) Then Exit Sub
        Select Case CurrentMode
            Case MachiningOperation.Selektieren, MachiningOperation.Order
                If Mehrfachauswahl.Multiselect_Items.Count > 1 AndAlso SetIfDifferent(Mehrfachauswahl.Multiselect_Last_Highlight, Mehrfachauswahl.Get_Multiselect_Item(Maus.End).Item_Index) Then
                    For Each ITM As SelectableItem In Mehrfachauswahl.Multiselect_Items
                        ITM.Item.Highlight = ITM.Item_Index = Mehrfachauswahl.Multiselect_Last_Highlight
                    Next
                    Neuzeichnen(RenderQuality.Normal, "")

                Else
                    OBJ.Preview_Nearest(Maus.End)
                End If
                Exit Sub
            Case MachiningOperation.T_Move, MachiningOperation.T_Scale, MachiningOperation.T_Flip : Transform.Check_Mausaktion() : Exit Sub
            Case MachiningOperation.Part, MachiningOperation.Hole, MachiningOperation.Engraving, MachiningOperation.Carve, MachiningOperation.Rotationskörper, MachiningOperation.Text, MachiningOperation.STL_Select, MachiningOperation.STL_Deselect
            Case MachiningOperation.T_Stamp, MachiningOperation.Paste
                ' Hovering can move a stamp from step 0 to step 1 by itself once something is
                ' selected, unless Shift is held.
                If Transform.Schritt = 0 AndAlso Transform.Any_Selected AndAlso Not KEY_SHIFT() Then T_Tile_Stamp_Auswahlprüfung()
                T_Stamp(True)
                Exit Sub
            Case Else
                Exit Sub
        End Select
        If CurrentMode = MachiningOperation.Carve AndAlso Arbeitsschritt = 1 Then Carve_Mousemove() : Exit Sub
        If TransformMode <> ToolMode.Edit Then
            If OM = OperationMode.Manual Then OBJ.Linienvorschau()
            If OM = OperationMode.Auto Then Automatik.Preview(Maus.End)
        End If
        If TransformMode = ToolMode.Edit AndAlso TXT IsNot Nothing Then
            Dim tc As Cursor = Cursors.Default
            ' Within 15 screen units of the text reference point, the move cursor appears. Down_L
            ' and Text_Maus_L_Move test for that cursor.
            If SCR_Dist(Distance2D(TXT.Referenzpunkt, Maus.End)) < 15 Then tc = Cursor_Move_XY
            If Cursor <> tc Then Cursor = tc
        End If
    End Sub
    ''' <summary>
    ''' Pans the view except in STL preview. The screen offset grows by the screen-space drag delta:
    ''' a start at x 100 and an end at x 110 shift it by -10. Start is then moved to End, so each
    ''' move pans only by its own delta. Shift in DXF select mode makes a selection rectangle
    ''' instead.
    ''' </summary>
    Private Sub Move_R()
        If Not IsInArray(PM, New [Enum]() {ProcessingMode.STL_PREVIEW}) Then
            If PM = ProcessingMode.DXF AndAlso CurrentMode = MachiningOperation.Selektieren AndAlso KEY_SHIFT() Then
                DXF.Select_Area()
            Else
                modul_paint.Screen.Shift += New _Punkt.Point4D(WorldXToScreenFloat(Maus.Start.X) - WorldXToScreenFloat(Maus.End.X), WorldYToScreenFloat(Maus.Start.Y) - WorldYToScreenFloat(Maus.End.Y), 0, 0)
                Maus.Start = Maus.End
            End If
            Suggest_Repaint(True)
        End If
    End Sub
    Private Sub OnRightMouseUp()
        Dim LI As MachiningItem

        ' Right-button actions run only for clicks, not drags.
        If Not Maus_Bewegt(5) Then
            If CurrentMode = MachiningOperation.Selektieren Then DXF.Select_Nearest(Maus.Start)
            If IsInArray(CurrentMode, New [Enum]() {MachiningOperation.Part, MachiningOperation.Hole, MachiningOperation.Engraving, MachiningOperation.Carve, MachiningOperation.Text, MachiningOperation.STL_Select, MachiningOperation.STL_Deselect}) Then If OM = OperationMode.Manual Then OBJ.Click(False)
            If CurrentMode = MachiningOperation.Carve AndAlso OM = OperationMode.Auto Then OBJ.Click(False)
            If CurrentMode = MachiningOperation.Gehrung Then Gehrung.Gehrung_Neu(False)
            If CurrentMode = MachiningOperation.Overcut Then
                For Each LI In OBJ.SEL_Items
                    LI.Add_Freifräsung(Maus.Start, True)
                Next
            End If
        End If
    End Sub

    Public Overloads Sub OnMouseWheel(o As Object, e As MouseEventArgs) Handles MW_Anzeige.MouseWheel
        ' Zooming is blocked while the window is updating, measuring or selecting an area, because
        ' those use the current scale.
        If Updating OrElse modul_paint.Screen.Measure OrElse modul_paint.Screen.Area_Select Then Exit Sub
        If e.Delta < 0 Then
            ' Wheel down divides by the factor: 1/1.3 is about 0.77 normally, or 1/1.015 with
            ' Shift for fine steps. The zoom is centred on the pointer position.
            Zoom(1 / SelectDouble(KEY_SHIFT(), 1.015, 1.3), e.X, e.Y)
        Else
            Zoom(SelectDouble(KEY_SHIFT(), 1.015, 1.3), e.X, e.Y)
        End If
    End Sub

#End Region

#Region "DXF_Edit"

    ''' <summary>
    ''' The timer is stopped first, so no tick fires again while a file is opening. It is restarted
    ''' only while the editor process is still running. Once the process has exited, its file is
    ''' opened if it exists and polling ends. Any exception drops the process reference, and the
    ''' timer stays stopped.
    ''' </summary>
    Private Sub T_DXF_Edit_T() Handles T_DXF_Edit.Tick
        Try
            T_DXF_Edit.Stop()
            If DXF_Edit_Process Is Nothing Then Exit Sub
            If DXF_Edit_Process.HasExited Then
                If File_Exists(AppPaths.Files.DXF_Edit_File) Then Open_File(AppPaths.Files.DXF_Edit_File, True, False, True, False)
            Else
                T_DXF_Edit.Start()
            End If
        Catch ex As Exception
            DXF_Edit_Process = Nothing
        End Try
    End Sub
#End Region

#Region "Text Type"

    ''' <summary>
    ''' Keystrokes collected in Text_Typing_Cache are added in one batch when the timer fires. The
    ''' cache is cleared even if no text object exists, so those characters are discarded.
    ''' </summary>
    Private Sub T_Text_Type_T() Handles T_Text_Type.Tick
        T_Text_Type.Stop()
        If TXT IsNot Nothing Then TXT.Add_Str(Text_Typing_Cache, False)
        Text_Typing_Cache = ""
    End Sub
#End Region

End Class
End Namespace
