' Routes user input on the CNC dialog to the CncMachine object: macro, output and MMS buttons,
' command buttons and fields, axis labels, tool-changer lists, file drops and the command line.
' Many handlers read a ContentType string of the form "name;index", split at the first semicolon.
' Actions that would change a running program are either refused or only flagged. The flags
' (OUT_REQ_CHANGE, MMS_REQ_CHANGE, Req_Prog_Start) are read outside this file. When no program is
' running, the same actions are applied at once.
Namespace Calleza
Partial Public Class CncDialog
    Inherits DialogForm

    ' Makros B

#Region "Events"

    Private Sub HandleMacroInfo(ByVal e As eInfo)

        If Updating Then Exit Sub
        If EV_Filter(e, "CNC_") Then Exit Sub

        ' Field 0 of ContentType picks the button family: "M" for macros, "O" for outputs, "MMS"
        ' for MMS channels. Field 1 is the zero-based index, defaulting to 0 when missing.
        Dim t As Boolean = FieldAt(e.ContentType, 0, ";"c, "") = "M"
        Dim [to] As Boolean = FieldAt(e.ContentType, 0, ";"c, "") = "O"
        Dim t_ As Boolean = FieldAt(e.ContentType, 0, ";"c, "") = "MMS"

        If t OrElse [to] OrElse t_ Then

            With CncMachine

                Dim Index As Integer = CInt(FieldDouble(e.ContentType, 1, ";"c, 0))

                Select Case e.EVNT
                    Case UiEvent.M_Dn
                        ' A macro is pressed only if its action owner is Free or Btn, so a macro
                        ' held by another input source is not taken over. The matching release on
                        ' M_L_Up below uses the same test.
                        If t AndAlso .Macros.Action_Owner(Index).IsInArray(InputSource.Free, InputSource.Btn) Then .Add_Macro(True, Index, InputSource.Btn)
                End Select

                Select Case e.EVNT
                    Case UiEvent.M_Dn
                        ' When idle and Ready, the output is switched directly.
                        If [to] AndAlso Not .CNC_Fred_Running AndAlso .Ready Then
                            .Toggle_Output(Index, True)
                        End If
                End Select

                Select Case e.EVNT
                    Case UiEvent.M_Dn
                        ' While the program runs, the change is queued instead. The target state
                        ' is the opposite of the current OUT_ON value, and CNC_Lock blocks outputs
                        ' reserved for the program.
                        If [to] AndAlso .CNC_Fred_Running AndAlso Not .OutputSettings.CNC_Lock(Index) Then
                            .OUT_REQ_ON = Not (.OUT_ON(Index))
                            .OUT_REQ_CHANGE = Index
                        End If
                End Select

                Select Case e.EVNT
                    Case UiEvent.M_Dn
                        If t_ Then

                            ' Clicking the active channel again deselects it (-1), so no MMS
                            ' button stays lit. Any other index selects that channel.
                            If .Mms.Channel = Index Then
                                .Mms.Channel = -1
                            Else
                                .Mms.Channel = Index
                            End If

                            ' Buttons
                            For i As Integer = 0 To CNT(MmsButtons)

                                ' Only the button whose position equals the channel is marked
                                ' active, so with -1 all are cleared.
                                MmsButtons(i).Aktiv = (.Mms.Channel = i)

                            Next

                            ' Same pattern as outputs: a running program gets a request flag,
                            ' otherwise MMS_SET applies the channel at once.
                            If .CNC_Fred_Running Then
                                .MMS_REQ_CHANGE = True
                            Else
                                .MMS_SET(True)
                            End If

                        End If
                End Select

                Select Case e.EVNT
                    Case UiEvent.M_L_Up
                        If t AndAlso .Macros.Action_Owner(Index).IsInArray(InputSource.Free, InputSource.Btn) Then .Add_Macro(False, Index, InputSource.Btn)
                End Select

                Select Case e.EVNT
                    Case UiEvent.M_Enter
                        ' The tip shows the index one-based, so Index 0 appears as 1. Name and
                        ' description follow, separated by semicolons.
                        If t Then Tip("CNC_BTN_M_forced", CStr(Index + 1) & ";" & CncMachine.Macros.Name(Index) & ";" & CncMachine.Macros.Description(Index))
                End Select

                Select Case e.EVNT
                    Case UiEvent.M_Enter
                        If [to] Then Tip("CNC_BTN_O_forced", CStr(Index + 1) & ";" & CncMachine.OutputSettings.Name(Index) & ";" & CncMachine.OutputSettings.Description(Index))
                End Select

            End With

        End If

        ' Runs for every event of the three tool-changer lists, independent of the button branch
        ' above, so hovering any list highlights the same tool in all three.
        If ContainsAny(e.ContentType, "Socket List", "Missing List", "Tool List") Then Sync_ATC_Lists(e.Tag_I)

        ' Vorzeilenvorschau Magazin
        If e.ContentType = "Tool List" Then

            If e.EVNT = UiEvent.Zeilenvorschau Then

                CNC_LST_TLM_Sockets.Preview_Zeile = -1

                ' Rows are scanned from index 1, so row 0 is never chosen. After the reset to -1,
                ' a row whose Tag_I matches the hovered tool becomes the preview row.
                For i As Integer = 1 To CNC_LST_TLM_Sockets.Zeilen.Count - 1

                    IntHelper.SetIfTrue(CNC_LST_TLM_Sockets.Preview_Zeile, CNC_LST_TLM_Sockets.Zeilen(i).Tag_I = e.Tag_I, i)

                Next

                ' A tool tip appears only over column 1 and only when the tool has info text;
                ' otherwise any tip is hidden.
                If e.Spalte = 1 AndAlso CncMachine.ToolChanger.Tool_Info(e.Tag_I) <> "" Then
                    Tip("Tip_Forced", CncMachine.ToolChanger.Tool_Info(e.Tag_I))
                Else
                    Tip_Hide(False)
                End If

                ' Tabelle aktualisieren
                CNC_LST_TLM_Sockets.Refresh()

            End If

        End If

    End Sub

    Private Sub Sync_ATC_Lists(ByVal T As Integer)

        ' ToolList takes the tag directly as its preview row, while the socket and missing lists
        ' look up the row whose Tag_I equals it.
        ToolList.Preview_Zeile = T
        ToolList.Refresh()

        For Each LST As EntryList In {CNC_LST_TLM_Sockets, CNC_LST_TLM_Missing}

            LST.Preview_Zeile = -1

            For i As Integer = 1 To LST.Zeilen.Count - 1

                IntHelper.SetIfTrue(LST.Preview_Zeile, LST.Zeilen(i).Tag_I = T, i)

            Next

            LST.Refresh()

        Next

    End Sub

    Private Sub HandleCommandInfo(ByVal e As eInfo)

        If Updating Then Exit Sub
        If EV_Filter(e, "CNC_") Then Exit Sub

        ' EL1 is the command name before the first semicolon. EL2 is the rest, which no case below
        ' reads.
        Dim EL1 As String = Bis_First(e.ContentType, ";"c, False)
        Dim EL2 As String = Ab_First(e.ContentType, ";"c, True)

        With CncMachine

            ' Parallels keine andere COmmand ausführen?
            If Not .Active AndAlso ContainsNone(EL1, "Open", "Setup") Then Exit Sub

            ' While the program thread runs, only the listed commands, such as playback and
            ' overrides, get through; everything else is dropped.
            If .CNC_Fred_Running AndAlso ContainsNone(EL1, "Play", "Feed Override", "Speed Override", "MMS OVR", "LVL R", "LVL C", "LVL LP") Then Exit Sub

            ' A ContentType naming a ProbeMode value starts that task and skips the command table.
            If ContainsEnumName(e.ContentType, ProbeMode.CNC) Then Starte_Aufgabe(To_E(e.ContentType, ProbeMode.CNC), False) : Exit Sub

            Select Case EL1
                ' EL1 is converted to an Axis through To_E. The typed text is evaluated as a
                ' length expression, defaulting to 0.
                Case "X" : .Set_Pos_MM(To_E(EL1, Axis.AxisX), Matheval(e.TXT, Unit2.Length, 0, False), True, False)
                Case "Y" : .Set_Pos_MM(To_E(EL1, Axis.AxisX), Matheval(e.TXT, Unit2.Length, 0, False), True, False)
                Case "Z" : .Set_Pos_MM(To_E(EL1, Axis.AxisX), Matheval(e.TXT, Unit2.Length, 0, False), True, False)

                Case "AT" : Starte_Aufgabe(Antasten, False)
                ' Field 1 is the axis number and field 2 a factor on Messversatz(). For example
                ' "AT_XY;0;-1" sets axis 0 to minus the measuring offset.
                Case "AT_XY" : .Set_Pos_MM(CInt(FieldDouble(e.ContentType, 1, ";"c, 0)), Messversatz() * FieldDouble(e.ContentType, 2, ";"c, 0), True, False)
                Case "AT_Z" : .Set_Pos_MM(Axis.AxisZ, Hilfsmitteldicke(), True, False)
                Case "AT_P" : .PR_P_Add(True)

                Case "Autotouch XYZ", "Autotouch XYZA"
                    ' Both names run Autozero; only "Autotouch XYZA" passes True as the third
                    ' argument.
                    .Autozero(Werkzeugradius(), Tasttiefe(), EL1 = "Autotouch XYZA")

                Case "F" : .Feed = Matheval(e.TXT, Unit2.Feed, 0, False)

                Case "Feed Override" ' Feedrate
                    ' With Handwheel.FeedKnobEnabled set the slider value is ignored.
                    If .Handwheel.FeedKnobEnabled Then
                        ' Nix
                    Else
                        .FeedOverride = e.Value
                    End If

                Case "MMS OVR"
                    ' The override is stored first, then applied like an MMS channel change:
                    ' flagged while running, set directly otherwise.
                    .MMS_OVR = e.Value

                    If .CNC_Fred_Running Then
                        .MMS_REQ_CHANGE = True
                    Else
                        .MMS_SET(True)
                    End If

                Case "GCode" : Goto_Codeline(e.Index)

                Case "Home" : .Home()

                Case "Keyboard" : Tastatur(Not CncMachine.KB_Active, True)

                Case "LVL R"

                    ' Pressing a leveling button while leveling runs acts as cancel: it clears the
                    ' LP button and raises EscapePressed.
                    If .Modus(ControlMessage.Leveling) Then
                        CNC_BTN_LVL_LP.Aktiv = False
                        EscapePressed = True
                    Else

                        If .ProbePoints.Count = 0 Then
                            ' Without probe points the rectangle runs from the current position to
                            ' position plus the X/Y spin values. At (10,20) with X 100 and Y 50
                            ' the far corner is (110,70). With probe points, the first and last
                            ' points span it.
                            .Level(.Pos.MillimeterValue, .Pos.MillimeterValue + New _Punkt.Point4D(LevelXUpDown.Value, LevelYUpDown.Value, 0, 0), False)
                        Else
                            .Level(.ProbePoints.First.First, .ProbePoints.Last.First, False)
                        End If

                    End If

                Case "LVL C"
                    If .Modus(ControlMessage.Leveling) Then
                        CNC_BTN_LVL_LP.Aktiv = False
                        EscapePressed = True
                    Else

                        If .ProbePoints.Count < 3 Then
                            ' With fewer than three probe points the fourth component carries the radius: a
                            ' diameter of 40 gives 20. Otherwise the circle through the first
                            ' three probe points is used, which needs at least three points.
                            .Level(.Pos.MillimeterValue + New _Punkt.Point4D(0, 0, 0, LevelDiameterUpDown.Value / 2), Nothing, True)
                        Else
                            .Level(_Punkt.Kreismitte(.ProbePoints(0).First, .ProbePoints(1).First, .ProbePoints(2).First), Nothing, True)
                        End If

                    End If

                Case "LVL LP" : CNC_BTN_LVL_LP.Aktiv.Toggle()
                Case "Open"

                    ' A cancelled file dialog ends the command before anything is opened. After
                    ' opening, the layout is rebuilt.
                    If Not DLG_Open(FileFormat.CNC, AppPaths.Dirs.CNC_Workingdir, "", Nothing, False) Then Exit Sub
                    .Open(D_Open.FileName) : Hauptlayout()

                Case "Play"

                    ' During simulation Play stops the program and turns the keyboard handling
                    ' back on. Otherwise only a left click requests a start through
                    ' Req_Prog_Start.
                    If .Modus(ControlMessage.Simulieren_Jetzt) Then Tastatur(True, False) : .Prog_Stop() : Exit Sub

                    If IsLeftButton(e.Button) Then
                        .Req_Prog_Start = True
                    End If

                ' Keeps the spindle's current on/off state and changes only the speed.
                Case "S" : .Spindle_SET(.SPINDLE_ON, Matheval(e.TXT, Unit2.None, 0, False), False, True, False)

                Case "Scan_Gridchange" : .Surface_Scan(CNC_UD_Grid.Value, CNC_UD_Retract.Value, True)
                Case "Scan" : .Surface_Scan(CNC_UD_Grid.Value, CNC_UD_Retract.Value, False)

                Case "Setup" : dlg_CS.Anzeigen(Me, False, False)
                Case "Schleppmesser" : .Schleppmesser(10)

                Case "Speed Override" ' Spindle
                    If .Handwheel.SpindleKnobEnabled Then
                        ' Nix
                    Else
                        ' As with feed, the slider is ignored while the spindle knob is enabled.
                        .SpeedOverride = e.Value
                    End If

                ' Toggles the spindle; -1 is passed as the speed argument.
                Case "Spindle" : .Spindle_SET(Not .SPINDLE_ON, -1, False, True, False)

                Case "Socket List"
                    ' Only the "I" column is editable here. The socket index is e.Index - 1, while
                    ' Tool List edits below use e.Index unchanged. Text that does not parse is
                    ' passed as Double.MinValue.
                    If e.EVNT = UiEvent.Edit AndAlso e.Spalte_Tag_S = "I" Then CncMachine.ToolChanger.Change_Socket(e.Index - 1, S2D(e.TXT, Unit2.None, Double.MinValue))
                    If e.EVNT = UiEvent.M_L_Click Then .ToolChanger.Set_Preview_Tool(e.Tag_I)

                Case "Tool List"
                    If e.EVNT = UiEvent.Edit AndAlso e.Spalte_Tag_S = "N" Then .ToolChanger.Change_Name(e.Index, e.TXT)
                    If e.EVNT = UiEvent.Edit AndAlso e.Spalte_Tag_S = "L" Then .ToolChanger.Change_Length(e.Index, S2D(e.TXT, Length_Calleza, Double.MinValue), False)
                    If e.EVNT = UiEvent.M_L_Click Then .ToolChanger.Set_Preview_Tool(e.Tag_I)

                Case "Missing List"
                    If e.EVNT = UiEvent.M_L_Click Then .ToolChanger.Set_Preview_Tool(e.Tag_I)

                ' The ATC action runs only if the ATC lock is obtained, and Unlock follows on the
                ' same line. A failed lock does nothing.
                Case "ATC UNLOAD TOOL" : If .Lock(ControlMessage.ATC) Then .ToolChanger.Unload_Tool(True, False) : .Unlock()
                Case "ATC LOAD TOOL" : If .Lock(ControlMessage.ATC) Then .ToolChanger.Load_Tool(True, CncMachine.ToolChanger.Tool_Selected, False, False) : .Unlock()

                Case "Tool Measure" : .ToolSetter.Tool_Measure(False, True, False, False)
                Case "Tool Measure ATC" : .ToolSetter.Tool_Measure(True, True, False, False)

                ' The toggled touch flag is mirrored onto the Touch button so the two stay in
                ' step.
                Case "Touch" : .KeyboardMap.T_Active.Toggle() : CNC_BTN_Touch.Aktiv = .KeyboardMap.T_Active

                ' The webcam is toggled only when a webcam program is set.
                Case "Webcam" : If .WC.Prog <> "" Then Webcam_Toggle()

            End Select

        End With

    End Sub

#Region "XYZ"

    Private Sub OnAxisMouseDown(ByVal o As Object, ByVal e As MouseEventArgs)

        If CncMachine.Ready Then

            ' o is late-bound; its ConfigText holds the axis name that To_E converts to an Axis.
            Dim EL1 As String = o.ConfigText

            CncMachine.HR_Request(To_E(EL1, Axis.AxisX))

            ' Middle click zeroes all axes; right click probes the clicked axis. Both follow the
            ' HR_Request for that axis.
            If IsMiddleButton(e) Then CncMachine.Zero_All(False, True)

            If IsRightButton(e) Then CncMachine.Antasten(To_E(EL1, Axis.AxisX), True, False, True)

        End If

    End Sub

    Private Sub OnLabelMouseUp(ByVal o As Object, ByVal e As MouseEventArgs)

        ' Labels and edit fields share names apart from LBL/EDT, so "CNC_LBL_Pos_X" focuses
        ' "CNC_EDT_Pos_X".
        If CncMachine.Ready Then ControlFields.Find(Me, CStr(o.Name).Replace("LBL", "EDT")).Focus()

    End Sub

    Private Sub OnAxisMouseWheel(ByVal o As Object, ByVal e As MouseEventArgs)

        ' Sets a unit direction for wheel jogging; controls other than the three position fields
        ' leave Wheel_Dir unchanged.
        If o Is CNC_EDT_Pos_X Then Wheel_Dir = New _Punkt.Point4D(1, 0, 0, 0)
        If o Is CNC_EDT_Pos_Y Then Wheel_Dir = New _Punkt.Point4D(0, 1, 0, 0)
        If o Is CNC_EDT_Pos_Z Then Wheel_Dir = New _Punkt.Point4D(0, 0, 1, 0)

    End Sub

#End Region

    Private Overloads Sub OnActivated(ByVal o As Object, ByVal e As EventArgs)

        ' While the webcam is active, activation leaves the keyboard state alone.
        If WC_Active Then Exit Sub

        Tastatur(False, True)

    End Sub

    Private Overloads Sub OnFormClosing(ByVal o As Object, ByVal e As FormClosingEventArgs)

        ' Closing is refused while a program runs; the program is stopped instead, so a second
        ' close is needed.
        If CncMachine.CNC_Fred_Running Then e.Cancel = True : CncMachine.Prog_Stop() : Exit Sub
        Save_Screen(Me, 1)

        Beenden()

    End Sub

    Private Sub OnLayoutRefresh(ByVal o As Object, ByVal e As EventArgs)
        ' Knöpfe
        Hauptlayout()
    End Sub

    Private Sub OnVisibleStart(ByVal o As Object, ByVal e As EventArgs)

        If Not Visible Then Exit Sub
        ' Runs only when the form becomes visible, not when it is hidden.
        Starte_Aufgabe(Aufgabe, True)

    End Sub

#Region "DD"

    Private Sub Socket_Unloads(ByVal o As Object, ByVal e As MouseEventArgs)

        ' A drag starts only after the left button moves more than 10 pixels from DD_Pos. The tool
        ' tag is stored in DD_Tool, because the drag carries just a marker string.
        If IsLeftButton(e) AndAlso _Punkt.Distance2D(CType(o, EntryList).DD_Pos, New _Punkt.Point4D(e.X, e.Y, 0, 0)) > 10 Then DD_Tool = CType(o, EntryList).DD_Tag_I : DoDragDrop("Socket Unload", DragDropEffects.All)

    End Sub

    Private Sub Socket_Loads(ByVal o As Object, ByVal e As MouseEventArgs)

        If IsLeftButton(e) AndAlso _Punkt.Distance2D(CType(o, EntryList).DD_Pos, New _Punkt.Point4D(e.X, e.Y, 0, 0)) > 10 Then DD_Tool = CType(o, EntryList).DD_Tag_I : DoDragDrop("Socket Load", DragDropEffects.All)

    End Sub

    Private Sub Drag_Enters(ByVal o As Object, ByVal e As DragEventArgs)

        ' "Socket Unload" is accepted only over ToolList (Move), "Socket Load" only over the
        ' socket list (Copy). Any other target shows no drop effect.
        If e.Data.GetDataPresent(GetType(System.String)) AndAlso e.Data.GetData(GetType(System.String)) = "Socket Unload" AndAlso o Is ToolList Then e.Effect = DragDropEffects.Move

        If e.Data.GetDataPresent(GetType(System.String)) AndAlso e.Data.GetData(GetType(System.String)) = "Socket Load" AndAlso o Is CNC_LST_TLM_Sockets Then e.Effect = DragDropEffects.Copy

    End Sub

    Private Sub Dragdrops(ByVal o As Object, ByVal e As DragEventArgs)

        ' The drop repeats the target checks from Drag_Enters and acts on the tool saved in
        ' DD_Tool.
        If e.Data.GetDataPresent(GetType(System.String)) AndAlso e.Data.GetData(GetType(System.String)) = "Socket Unload" AndAlso o Is ToolList Then CncMachine.ToolChanger.Unload_Socket(DD_Tool)

        If e.Data.GetDataPresent(GetType(System.String)) AndAlso e.Data.GetData(GetType(System.String)) = "Socket Load" AndAlso o Is CNC_LST_TLM_Sockets Then CncMachine.ToolChanger.Load_Socket(DD_Tool)

    End Sub

#End Region

    Private Sub OnMainDragEnter(ByVal o As Object, ByVal e As DragEventArgs)

        If CncMachine.CNC_Fred_Running Then Exit Sub

        ' Only the first dropped file is checked; it must have the "nc" extension. Drops are
        ' ignored while a program runs.
        If e.Data.GetDataPresent(DataFormats.FileDrop) AndAlso Gleich(File_Ext(e.Data.GetData(DataFormats.FileDrop)(0)), "nc") Then

            e.Effect = DragDropEffects.Copy

        End If

    End Sub

    Private Sub OnMainDragDrop(ByVal o As Object, ByVal e As DragEventArgs)

        If CncMachine.CNC_Fred_Running Then Exit Sub

        If e.Data.GetDataPresent(DataFormats.FileDrop) AndAlso Gleich(File_Ext(e.Data.GetData(DataFormats.FileDrop)(0)), "nc") Then

            CncMachine.Open(e.Data.GetData(DataFormats.FileDrop)(0))

        End If

    End Sub

    Private Sub _CMD_TCL(ByVal o As Object, ByVal e As EventArgs)

        CNC_EDT_CMD.Text = "" : Tip_Hide(False)

        ' The on-screen keyboard opens only when touch is enabled and active. Its text is sent
        ' only if the dialog ends valid.
        If CncMachine.KeyboardMap.TouchEnabled AndAlso CncMachine.KeyboardMap.T_Active Then

            dlg_keyboard.Anzeigen(Me, True, False)

            If dlg_keyboard.Valid Then CncMachine.Add_CMD(dlg_keyboard.TXT.Text)

        End If

    End Sub


    Private Sub _CMD_KD(ByVal o As Object, ByVal e As KeyEventArgs)

        If e.KeyCode = Keys.Enter Then

            Dim TXT As String = CNC_EDT_CMD.Text

            ' The field is cleared before the command runs so the next entry starts empty.
            CNC_EDT_CMD.Clear()

            ' If Enter is still held, focus is parked on CNC_Anzeige until the key is released,
            ' then returned to the command field.
            If KEY_P(Keys.Enter, True, False) Then
                CNC_Anzeige.Focus()
                Key_Wait_Release(Keys.Enter)
                CNC_EDT_CMD.Focus()
            End If

            ' TRANS and PROG are matched case-insensitively and open dialogs. Any other text goes
            ' to the machine as a command.
            Select Case TXT.ToUpperInvariant

                Case "TRANS" : dlg_TR.Visible = True
                Case "PROG" : DLG_HW_Prog.Anzeigen(Me, True, True)

                Case Else : CncMachine.Add_CMD(TXT)

            End Select

        End If

    End Sub

#End Region

End Class
End Namespace
