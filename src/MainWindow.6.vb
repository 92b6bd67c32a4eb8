' Lays out the main window's controls for the current processing mode, tool mode and selection,
' then triggers a repaint. Update_MW first marks every control with ControlFields.Tag and then
' works through mode-dependent branches that stack button groups, size panels with Grid_Layout and
' pass coordinates to U. For DXF and None modes, when items are selected, it also loads the
' selected items' values into the property controls. Hide_Tagged runs near the end, followed by
' the four corner boxes, focus on the display and Neuzeichnen.
Imports Calleza.ControlFields
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.IO.Compression
Imports System.Math

Namespace Calleza
Partial Class MainWindow
    Inherits Form

#Region "Update"

    ''' <summary>
    ''' Repaint defaults to RenderQuality.Overlay and is passed on to Neuzeichnen at the very end,
    ''' so callers choose the redraw quality without affecting the layout steps.
    ''' </summary>
    Sub Update_MW(Optional ByVal Repaint As RenderQuality = RenderQuality.Overlay)

        ' While Startup is True the method returns before any layout, so calls made during
        ' construction leave the controls untouched.
        If Startup = True Then Return

        Init_Ctrls()

        ' Tagging happens before every layout call below, and Hide_Tagged(Me) near the end depends
        ' on this order; moving either call changes which controls end up hidden.
        ControlFields.Tag(Me)

        ' MW_Menu.Tag is overwritten right after ControlFields.Tag(Me) runs, so this line has to
        ' stay after that call.
        MW_Menu.Tag = ""

        'Hauptbereich ganzen freien Raum geben-------------------------------------------------------------------------------------------------
        U(MW_Anzeige, 0, MW_Menu.Bottom, Me.ClientRectangle.Width, Me.ClientRectangle.Height - MW_Menu.Height, True)

        ' SIM is left out of this condition and has its own branch near the end, so none of the
        ' toolbar or property layout here runs during simulation.
        If PM = ProcessingMode.DXF OrElse PM = ProcessingMode.STL_BLOCK OrElse PM = ProcessingMode.STL_FREI OrElse PM = ProcessingMode.None Then

            '-Parametersatzliste rechts oben platzieren
            MW_LST_Parametersatz.Adjust_Width(MW_LST_Parametersatz.Suggest_Width)
            ' The list is right-aligned by subtracting its width from the client width, and its y
            ' is MW_Menu.Height minus H_Def. For a client width of 1000 and a list width of 200,
            ' the list's x is 800.
            U(MW_LST_Parametersatz, Me.ClientRectangle.Width - MW_LST_Parametersatz.Width, MW_Menu.Height - H_Def, , , True)
            MW_LBL_Parametersatz.Adjust_Width(MW_LBL_Parametersatz.Suggest_Width)
            ' The label sits left of the list with a Rand() gap: with the list at x 800, a label
            ' width of 80 and Rand() returning 5, the label's x is 800 - 5 - 80 = 715.
            U(MW_LBL_Parametersatz, MW_LST_Parametersatz.Left - Rand() - MW_LBL_Parametersatz.Width, MW_Menu.Height - H_Def, , MW_Menu.Height, True)

            '-Werkzeugliste rechts oben
            U(MW_LST_Tools, Me.ClientRectangle.Width - MW_LST_Tools.Width, MW_Menu.Bottom, , , True)
            ' Brought to front so the tool list is not covered by the display, which was given the
            ' whole area below the menu.
            MW_LST_Tools.BringToFront()

            If PM = ProcessingMode.STL_FREI AndAlso STL.Arbeitsbereich = ClipMode.Mask Then

                ' The None mode is replaced by Selektieren before the stack is built, so the stack
                ' below receives a concrete mode rather than None.
                If CurrentMode = MachiningOperation.None Then CurrentMode = MachiningOperation.Selektieren

                Stack_BTNs(New ImageButton() {MW_BTN_AM_T_Selektieren, MW_BTN_AM_STL_Select, MW_BTN_AM_STL_Deselect}, Rand(), MW_Menu.Bottom + Rand(), CurrentMode)

                If OM = OperationMode.Manual Then
                    ' In manual operation a third button, MW_BTN_Complete, is added to the
                    ' auto/manual pair; both stacks are placed via Dock_X and Dock_Y of Dock_CTRL.
                    Stack_BTNs(New ImageButton() {MW_BTN_OM_Auto, MW_BTN_OM_Manual, MW_BTN_Complete}, Dock_X(Dock_CTRL), Dock_Y(Dock_CTRL), OM)
                Else
                    Stack_BTNs(New ImageButton() {MW_BTN_OM_Auto, MW_BTN_OM_Manual}, Dock_X(Dock_CTRL), Dock_Y(Dock_CTRL), OM)
                End If

                If PS.Modus <> SnapMode.None Then Stack_BTNs(New ImageButton() {MW_BTN_PS_Auto, MW_BTN_PS_Intersection, MW_BTN_PS_Center}, Dock_X(Dock_CTRL), Dock_Y(Dock_CTRL), PS.Modus)

            End If

            If PM = ProcessingMode.None OrElse PM = ProcessingMode.DXF Then

                'LO oben--------------------------------------------------------------------------------------------------------------

                Stack_BTNs(New ImageButton() {MW_BTN_AM_Grp_T_Selektieren, MW_BTN_AM_Part, MW_BTN_AM_Hole, MW_BTN_AM_Engraving, MW_BTN_AM_Carve, MW_BTN_AM_Grp_Drill, MW_BTN_AM_Text, MW_BTN_AM_Zero, MW_BTN_Preview}, Rand(), MW_Menu.Bottom + Rand(), CurrentMode)

                'Im Werkzeugmodus unten immer Platz für Subtool-Auswahl oder Werkzeugtyp
                Dim Limit_Y As Integer
                ' Limit_Y starts at the display's bottom and is passed as the last argument to the
                ' later Stack_BTNs calls.
                Limit_Y = MW_Anzeige.Bottom

                If PM = ProcessingMode.None OrElse PM = ProcessingMode.DXF Then
                    Grid_Layout(Lu1Panel, "RS")
                    ' Grid_Layout runs before Height is read, so the panel's y is computed from
                    ' its height after layout. With the display bottom at 700 and a height of 40,
                    ' Lu1Panel's y is 660.
                    U(Lu1Panel, Rand(), MW_Anzeige.Bottom - Lu1Panel.Height)
                    Grid_Layout(LuPanel, "RS")
                    U(LuPanel, Rand(), Lu1Panel.Top - LuPanel.Height)
                    ' LuPanel sits directly above Lu1Panel, and Limit_Y ends 5 pixels above it.
                    ' Continuing the example, LuPanel's height of 40 puts its top at 620 and gives
                    ' Limit_Y = 615.
                    Limit_Y = LuPanel.Top - 5
                End If


                ' The transform stack is docked under MW_BTN_AM_Grp_T_Selektieren and is also
                ' shown during Paste, which is not one of the modes checked by AM_Is_Transform
                ' here.
                If AM_Is_Transform(CurrentMode, True) OrElse CurrentMode = MachiningOperation.Paste Then

                    Stack_BTNs(New ImageButton() {MW_BTN_AM_T_Selektieren, MW_BTN_AM_T_Move, MW_BTN_AM_T_Flip, MW_BTN_AM_T_Scale, MW_BTN_AM_T_Tile, MW_BTN_AM_T_Stamp, MW_BTN_AM_T_Ref}, Dock_X(MW_BTN_AM_Grp_T_Selektieren), Dock_Y(MW_BTN_AM_Grp_T_Selektieren), CurrentMode, Limit_Y)
                End If

                If CurrentMode = MachiningOperation.Paste Then
                    ' This runs after the transform stack is built, so in Paste mode the Stamp
                    ' button is updated against T_Stamp rather than the Paste mode that was passed
                    ' to the stack.
                    MW_BTN_AM_T_Stamp.UpdateActive(MachiningOperation.T_Stamp)
                End If


                ' Both branches show the same drill group for the same set of modes; only when VS
                ' is 13021 or higher does the stack include MW_BTN_AM_Marker.
                If VS < 13021 Then
                    If IsInArray(CurrentMode, MachiningOperation.Drill, MachiningOperation.Circular_Pocket, MachiningOperation.Thread_IR, MachiningOperation.Thread_OR, MachiningOperation.Thread_IL, MachiningOperation.Thread_OL, MachiningOperation.Marker) Then Stack_BTNs(New ImageButton() {MW_BTN_AM_Drill, MW_BTN_AM_Circular_Pocket, MW_BTN_AM_Thread}, Dock_X(MW_BTN_AM_Grp_Drill), Dock_Y(MW_BTN_AM_Grp_Drill), CurrentMode, Limit_Y)

                Else
                    If IsInArray(CurrentMode, MachiningOperation.Drill, MachiningOperation.Circular_Pocket, MachiningOperation.Thread_IR, MachiningOperation.Thread_OR, MachiningOperation.Thread_IL, MachiningOperation.Thread_OL, MachiningOperation.Marker) Then Stack_BTNs(New ImageButton() {MW_BTN_AM_Drill, MW_BTN_AM_Circular_Pocket, MW_BTN_AM_Thread, MW_BTN_AM_Marker}, Dock_X(MW_BTN_AM_Grp_Drill), Dock_Y(MW_BTN_AM_Grp_Drill), CurrentMode, Limit_Y)

                End If
                ' The four thread buttons are docked at MW_BTN_AM_Thread and appear only while one
                ' of the four thread modes is active.
                If IsInArray(CurrentMode, MachiningOperation.Thread_IR, MachiningOperation.Thread_OR, MachiningOperation.Thread_IL, MachiningOperation.Thread_OL) Then Stack_BTNs(New ImageButton() {MW_BTN_AM_Thread_IR, MW_BTN_AM_Thread_OR, MW_BTN_AM_Thread_IL, MW_BTN_AM_Thread_OL}, Dock_X(MW_BTN_AM_Thread), Dock_Y(MW_BTN_AM_Thread), CurrentMode, Limit_Y)

                If GM <> Direction.None Then Stack_BTNs(New ImageButton() {MW_BTN_GM_Direct, MW_BTN_GM_Left, MW_BTN_GM_Right}, Dock_X(Dock_CTRL), Dock_Y(Dock_CTRL), GM, Limit_Y)

                '-Subselektion

                If IsInArray(CurrentMode, MachiningOperation.Selektieren, MachiningOperation.T_Move, MachiningOperation.T_Flip, MachiningOperation.T_Scale) Then Stack_BTNs(New ImageButton() {MW_BTN_SM_OBJ, MW_BTN_SM_DRW, MW_BTN_SM_LAYER, MW_BTN_SM_FILE}, Dock_X(Dock_CTRL), Dock_Y(Dock_CTRL), SM, Limit_Y)

                ' No operation-mode stack is built for text-border contours. MW_BTN_Complete is
                ' added only in manual mode when the contour type is Engraving or Carve.
                If OM <> OperationMode.None AndAlso Konturtyp <> SelectionKind.Text_Border Then
                    If OM = OperationMode.Manual AndAlso IsInArray(Konturtyp, SelectionKind.Engraving, SelectionKind.Carve) Then
                        Stack_BTNs(New ImageButton() {MW_BTN_OM_Auto, MW_BTN_OM_Manual, MW_BTN_Complete}, Dock_X(Dock_CTRL), Dock_Y(Dock_CTRL), OM, Limit_Y)
                    Else
                        Stack_BTNs(New ImageButton() {MW_BTN_OM_Auto, MW_BTN_OM_Manual}, Dock_X(Dock_CTRL), Dock_Y(Dock_CTRL), OM, Limit_Y)
                    End If
                End If

                ' The Move and Scale panels are docked at MW_BTN_SM_OBJ and need at least one
                ' transform selection; with nothing selected they are not laid out.
                If CurrentMode = MachiningOperation.T_Move AndAlso Transform.Any_Selected() Then
                    Grid_Layout(MW_PNL_Move, "RS")
                    U(MW_PNL_Move, Dock_X(MW_BTN_SM_OBJ), Dock_Y(MW_BTN_SM_OBJ))
                End If
                If CurrentMode = MachiningOperation.T_Scale AndAlso Transform.Any_Selected() Then
                    Grid_Layout(MW_PNL_Scale, "RS")
                    U(MW_PNL_Scale, Dock_X(MW_BTN_SM_OBJ), Dock_Y(MW_BTN_SM_OBJ))
                End If

                If CurrentMode = MachiningOperation.T_Tile AndAlso Transform.Any_Selected Then Stack_BTNs(New ImageButton() {MW_BTN_T_Tile_XY, MW_BTN_T_Tile_R}, Dock_X(Dock_CTRL), Dock_Y(Dock_CTRL), T_Tile_Modus, Limit_Y)

                '-Punktselektion, Kontrollkästchen

                If PS.Modus <> SnapMode.None AndAlso IsNotInArray(CurrentMode, MachiningOperation.Tab, MachiningOperation.Start, MachiningOperation.Lead_In, MachiningOperation.T_Move, MachiningOperation.Gehrung) Then
                    ' In Tile_R mode at Arbeitsschritt 1 the point-snap stack is skipped; in every
                    ' other combination it is built when the mode is not excluded above.
                    If T_Tile_Modus <> TileMode.Tile_R OrElse Arbeitsschritt <> 1 Then
                        Stack_BTNs(New ImageButton() {MW_BTN_PS_Auto, MW_BTN_PS_Intersection, MW_BTN_PS_Center}, Dock_X(Dock_CTRL), Dock_Y(Dock_CTRL), PS.Modus, Limit_Y)
                    End If

                End If


                If CurrentMode = MachiningOperation.T_Tile AndAlso Transform.Any_Selected Then
                    If T_Tile_Modus = TileMode.None OrElse Arbeitsschritt = 1 Then
                        ' SelectText picks the grid spec from the tile mode: Tile_XY hides entries
                        ' 3 and 4, and any other mode, including None, hides entries 1 and 2.
                        Grid_Layout(MW_PNL_Tile, SelectText(T_Tile_Modus = TileMode.Tile_XY, "RS;Hide=3,4", "RS;Hide=1,2"))
                        U(MW_PNL_Tile, Dock_X(Dock_CTRL), Dock_CTRL.Top)
                    End If

                End If


                If IsInArray(CurrentMode, MachiningOperation.T_Stamp, MachiningOperation.Paste) AndAlso Transform.Any_Selected() Then
                    Grid_Layout(MW_PNL_Stamp, "RS")
                    ' The stamp panel is aligned with the current Top of MW_BTN_PS_Auto and docked
                    ' at Dock_X of Dock_CTRL.
                    U(MW_PNL_Stamp, Dock_X(Dock_CTRL), MW_BTN_PS_Auto.Top)
                End If


                '-Nullpunkte
                If CurrentMode = MachiningOperation.Zero Then
                    Grid_Layout(NpPanel, "RS")
                    ' The zero-point panel is placed to the right of MW_BTN_PS_Auto with a Rand()
                    ' gap, on the same top line.
                    U(NpPanel, MW_BTN_PS_Auto.Right + Rand(), MW_BTN_PS_Auto.Top)
                End If


                'RU----------------------------------------------------------------------------------------------

                '-Text
                If CurrentMode = MachiningOperation.Text AndAlso TXT IsNot Nothing Then

                    ' Every text control is loaded from TXT before the panels are laid out, so
                    ' each pass shows TXT's current values.
                    MW_LST_Text_Font.Set_Tag_S(TXT.FontName)
                    MW_UD_Text_Size.Value = TXT.Size
                    MW_UD_Text_Char_Space.Value = TXT.Char_Space
                    MW_UD_Text_Word_Space.Value = TXT.Word_Space
                    MW_UD_Text_Line_Space.Value = TXT.Line_Space
                    MW_UD_Text_Char_Width.Value = TXT.Char_Width
                    MW_UD_Text_Base_Space.Value = TXT.Base_Space
                    MW_UD_Text_Start_Space.Value = TXT.Start_Space
                    MW_UD_Text_Depth.Value = TXT.Tiefe
                    MW_BTN_Text_Bold.Aktiv = TXT.IsBold
                    MW_BTN_Text_Italic.Aktiv = TXT.IsItalic

                    Grid_Layout(MW_PNL_Text_Btns, "RS")
                    U(MW_PNL_Text_Btns, Me.ClientRectangle.Width - MW_PNL_Text_Btns.Width, Me.ClientRectangle.Height - MW_PNL_Text_Btns.Height, , , True)
                    Grid_Layout(MW_PNL_Text, "RS")
                    ' The text panel is stacked above the button panel: its y is the button
                    ' panel's Top minus its own height, so the button panel must be placed first.
                    U(MW_PNL_Text, Me.ClientRectangle.Width - MW_PNL_Text.Width, MW_PNL_Text_Btns.Top - MW_PNL_Text.Height, , , True)

                    UPD({MW_BTN_Text_Left, MW_BTN_Text_Center, MW_BTN_Text_Right, MW_BTN_Text_Justify}, TXT.Align)
                    UPD({MW_BTN_Text_Carve_Inside, MW_BTN_Text_Pocket_Inside, MW_BTN_Text_Engraving, MW_BTN_Text_Inside, MW_BTN_Text_Outside, MW_BTN_Text_Layer, MW_BTN_Text_Carve_Outside, MW_BTN_Text_Pocket_Outside}, TXT.Style)
                    UPD({MW_BTN_Text_Border}, TransformMode)
                End If


                ' The selection property panel is built only outside Text mode, so it never
                ' competes with the text panels for the bottom-right corner.
                If OBJ.Any_Selected AndAlso CurrentMode <> MachiningOperation.Text Then

                    ' Each property below uses the same pattern: a fresh SelectionState gets one
                    ' value per selected item, then a Set_ helper writes it into one control.
                    ' Reusing WL without re-creating it would mix values from different
                    ' properties.
                    Dim L As List(Of MachiningItem) = OBJ.SEL_Items
                    Dim WL As SelectionState
                    Dim OGrpIndex As Integer


                    WL = New SelectionState
                    For Each I As MachiningItem In L
                        WL.Add(I.ToolRough)
                    Next
                    Set_Tool(WL)

                    ' Is_Same_Group returns an index. The name field shows the group name only
                    ' when that index is not -1 and I_Range accepts it for Groups.
                    OGrpIndex = OBJ.Is_Same_Group(L)

                    If OGrpIndex <> -1 AndAlso IntHelper.I_Range(OGrpIndex, Groups) Then
                        U(MW_EDT_Name, , , , , , , , Color.Black, Groups(OGrpIndex))
                    ElseIf OBJ.Is_Same_Pocket(L) Then
                        ' When the selection shares a pocket, the name shown is that of
                        ' OBJ.Inselbasisobjekt rather than the names of the selected items.
                        U(MW_EDT_Name, , , , , , , , Color.Black, OBJ.Inselbasisobjekt.Name)
                    Else
                        WL = New SelectionState
                        For Each I As MachiningItem In L
                            WL.Add(I.Name)
                        Next
                        Set_Txt(WL, MW_EDT_Name)
                    End If

                    WL = New SelectionState
                    For Each I As MachiningItem In L
                        WL.Add(I.Order_Soll)
                    Next
                    Set_UD(WL, MW_UD_Order)


                    WL = New SelectionState
                    For Each I As MachiningItem In L
                        WL.Add(I.Tiefe_Soll)
                    Next
                    ' The last argument is True only when no selected item has Tiefe_Setzbar, and
                    ' the start-depth field below uses the same test.
                    Set_UD(WL, MW_UD_Depth, Not L.Any(Function(x As MachiningItem) x.Tiefe_Setzbar))

                    WL = New SelectionState
                    For Each I As MachiningItem In L
                        WL.Add(I.Tiefe_Start)
                    Next
                    Set_UD(WL, MW_UD_Start_Depth, Not L.Any(Function(x As MachiningItem) x.Tiefe_Setzbar))


                    WL = New SelectionState
                    For Each I As MachiningItem In L
                        ' The second argument to Add marks whether this item's Carve_Breite
                        ' applies, here only for Carve items.
                        WL.Add(I.Carve_Breite, I.Kind = SelectionKind.Carve)
                    Next
                    Set_UD(WL, MW_UD_Carve_Width, Not L.Any(Function(x As MachiningItem) x.Kind = SelectionKind.Carve))


                    WL = New SelectionState
                    For Each I As MachiningItem In L
                        WL.Add(I.TabLength, I.Anbindbar)
                    Next
                    Set_UD(WL, MW_UD_Tab_Length, Not L.Any(Function(x As MachiningItem) x.Anbindbar))

                    WL = New SelectionState
                    For Each I As MachiningItem In L
                        WL.Add(I.TabHeight, I.Anbindbar)
                    Next
                    Set_UD(WL, MW_UD_Tab_Height, Not L.Any(Function(x As MachiningItem) x.Anbindbar))


                    'Schlichtzugaben
                    WL = New SelectionState
                    For Each I As MachiningItem In L
                        WL.Add(I.Schlichtzugabe_Soll, I.Schlichtbar)
                    Next
                    Set_UD(WL, MW_UD_Allowance, Not L.Any(Function(x As MachiningItem) x.Schlichtbar()))

                    'Schlichtnummer
                    WL = New SelectionState
                    For Each I As MachiningItem In L
                        WL.Add(I.ToolFinish, I.Schlichtbar)
                    Next
                    ' The finishing tool list is filled only if at least one item is Schlichtbar;
                    ' otherwise it shows the NOT_APPLICABLE text.
                    If L.Any(Function(x) x.Schlichtbar()) Then

                        Set_LST_Tool(WL, MW_LST_Schlichtwerkzeug)
                    Else
                        MW_LST_Schlichtwerkzeug.Text = Ü("NOT_APPLICABLE")
                    End If


                    If L.Any(Function(x As MachiningItem) x.Anfasbar) Then 'nur wenn zumindestens ein Element anfasbar ist

                        ' Double.MinValue is treated as the unset value for Fase_Z. As soon as one
                        ' applicable item has another value, the field shows combined width-x-Z
                        ' strings instead of a number.
                        If L.Any(Function(x As MachiningItem) x.Fase_Z <> Double.MinValue) Then

                            WL = New SelectionState
                            For Each I As MachiningItem In L
                                ' The string is built with D2S in Length_calleZa units, so an item
                                ' with Fase 1 and Fase_Z 2 contributes a text such as "1 x 2".
                                ' Because it is text, it is written with Override_Text rather than
                                ' Set_UD.
                                WL.Add(D2S(I.Fase, Length_calleZa) + " x " + D2S(I.Fase_Z, Length_calleZa), I.Anfasbar)
                            Next
                            ' When WL.C exceeds 1 the field shows the MULTI_SELECTION text;
                            ' otherwise it shows WL.S.
                            If WL.C > 1 Then MW_UD_Fasenbreite.Override_Text(Ü("MULTI_SELECTION")) Else MW_UD_Fasenbreite.Override_Text(WL.S)

                        Else

                            WL = New SelectionState
                            For Each I As MachiningItem In L
                                ' In this branch only items with Anfasbar count, and Set_UD gets
                                ' False as its last argument.
                                WL.Add(I.Fase, I.Anfasbar)
                            Next
                            Set_UD(WL, MW_UD_Fasenbreite, False)

                        End If

                    Else

                        MW_UD_Fasenbreite.Override_Text(Ü("NOT_APPLICABLE"))

                    End If

                    WL = New SelectionState
                    For Each I As MachiningItem In L
                        WL.Add(I.ToolChamfer, I.Anfasbar())
                    Next
                    If L.Any(Function(x As MachiningItem) x.Anfasbar) Then
                        Set_LST_Tool(WL, MW_LST_Fasenwerkzeug)
                    Else
                        MW_LST_Fasenwerkzeug.Text = Ü("NOT_APPLICABLE")
                    End If


                    WL = New SelectionState
                    For Each I As MachiningItem In L
                        ' Räumstrategie is converted with CDbl before being added, and the list is
                        ' filled with Set_LST rather than Set_LST_Tool.
                        WL.Add(CDbl(I.Räumstrategie), I.Räumbar)
                    Next
                    If L.Any(Function(x As MachiningItem) x.Räumbar) Then
                        Set_LST(WL, MW_LST_Pocket_Strategy)
                    Else
                        MW_LST_Pocket_Strategy.Text = Ü("NOT_APPLICABLE")
                    End If

                    WL = New SelectionState
                    For Each I As MachiningItem In L
                        WL.Add(I.ToolRest, I.Vorräumbar)
                    Next
                    If L.Any(Function(x As MachiningItem) x.Vorräumbar) Then


                        Set_LST_Tool(WL, MW_LST_Räumwerkzeug)
                    Else
                        MW_LST_Räumwerkzeug.Text = Ü("NOT_APPLICABLE")
                    End If

                    Grid_Layout(OperationButtonsPanel, "RS")
                    ' The operation buttons panel goes into the bottom-right corner, and the
                    ' object properties panel is later placed directly above its Top.
                    U(OperationButtonsPanel, Me.ClientRectangle.Width - OperationButtonsPanel.Width, Me.ClientRectangle.Height - OperationButtonsPanel.Height, , , True)

                    ' The Boolean passed to U is True when at least one selected item is a Part,
                    ' Hole or Engraving. The next line uses Part or Hole only, and the Start
                    ' button uses Startpunkt_Möglich.
                    U({MW_BTN_AM_Overcut, MW_BTN_AM_Tabs},, , , , , L.Any(Function(x As MachiningItem) IsInArray(x.Kind, SelectionKind.Part, SelectionKind.Hole, SelectionKind.Engraving)))
                    U({MW_BTN_Island, MW_BTN_Pocket, MW_BTN_AM_Lead_In},, , , , , L.Any(Function(x As MachiningItem) IsInArray(x.Kind, SelectionKind.Part, SelectionKind.Hole)))

                    U(MW_BTN_AM_Start,,,,, , L.Any(Function(x As MachiningItem) x.Startpunkt_Möglich))
                    UPD({MW_BTN_AM_Overcut, MW_BTN_AM_Tabs, MW_BTN_AM_Lead_In, MW_BTN_AM_Start, MW_BTN_Island}, CurrentMode)

                    Grid_Layout(MW_PNL_Objekteigenschaften, "RS")
                    U(MW_PNL_Objekteigenschaften, Me.ClientRectangle.Width - MW_PNL_Objekteigenschaften.Width, OperationButtonsPanel.Top - MW_PNL_Objekteigenschaften.Height, , , True)

                End If

            End If

        End If

        '-Simulation
        If PM = ProcessingMode.SIM Then
            ' The simulation panel is placed at the left edge directly below the menu.
            Grid_Layout(MW_PNL_SIM, "RS")
            U(MW_PNL_SIM, 0, MW_Menu.Bottom, , , True)
        End If

        ' Controls still carrying the tag set at the start are handled here, after all mode
        ' branches have run.
        Hide_Tagged(Me)

        Box_LO = Get_Box(Find_GRP(Me, "LO"), Corner.LO, MW_Menu.Height) 'Kontrollkästen nach oben schieben, wenn Menüleiste klein
        ' The top-right box is computed from MW_LST_Tools alone, not from a tagged group like the
        ' other three corners.
        Box_RO = Get_Box({MW_LST_Tools}, Corner.RO, MW_Menu.Height)
        Box_LU = Get_Box(Find_GRP(Me, "LU"), Corner.LU, MW_Menu.Height)
        Box_RU = Get_Box(Find_GRP(Me, "RU"), Corner.RU, MW_Menu.Height)


        ' The display gets focus after layout and before the repaint, which uses the Repaint
        ' quality passed to this method.
        MW_Anzeige.Focus()
        Neuzeichnen(Repaint, "")


    End Sub


#End Region

End Class
End Namespace
