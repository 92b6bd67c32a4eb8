' Handles every control event of the CNC settings dialog and maintains its live readouts.
' HandleControlEvent runs RW_Config(True) first, then dispatches on the content type's leading
' part to update machine settings, tool positions, sensor presets and conversion tables, or to run
' file dialogs. HW_Selection and Prog carry out the controller choice and the upload.
' Create_Input_Controls builds the input and output grids, and the t_Update timer repeatedly
' refreshes their lamps, sliders, sensor values and the port list. BootloaderSettings holds three
' bootloader parameters that are exchanged through a c_Setting.
Imports System.IO.Ports

Namespace Calleza
Partial Public Class CncSettingsDialog : Inherits DialogForm


    Private Sub HandleControlEvent(e As eInfo)
        If EV_Filter(e, "CS_") Then Exit Sub
        RW_Config(True)
        ' Any control placed on the CS_PNL_GE panel stops the machine, clears all messages and
        ' posts a Reprogram notice, whatever its case below does.
        If CType(e.Sender, Control).Parent.Name = CS_PNL_GE.Name Then
            CncMachine.Stoppen(True)
            CNC_MSG_CLR("", ResetState.All)
            CNC_MSG("Reprogram", Nothing, ResetState.Init, False, 0)
        End If
        With CncMachine
            ' Dispatches on the part before the first semicolon, so a dropdown whose content type
            ' is "CS_LST_I0;Layout" is matched as "CS_LST_I0".
            Select Case Bis_First(e.ContentType, ";"c, False)
                ' The restart message appears only when ReadAndReset returns True for
                ' Scale_Restart_Tip.
                Case "Scale" : Send_Translate() : Update_Layout() : CNC_WND.Hauptlayout() : If ReadAndReset(Scale_Restart_Tip) Then Dialogs.Show_Message("MSG_Scale_Restart", Nothing, True)

                Case "BS"
                    ' Preselects the button's current picture, shows the picker, then writes the
                    ' chosen picture back before saving and refreshing the main window's buttons.
                    My.Forms.SvgPickerDialog.SelectedPicture = CType(e.Sender, ImageButton).PicSpec
                    My.Forms.SvgPickerDialog.Anzeigen(Me, True, True)
                    CType(e.Sender, ImageButton).PicSpec = My.Forms.SvgPickerDialog.SelectedPicture
                    RW_Config(True) : CNC_WND.Update_BTN_Pics()

                Case "CAM Path"
                    If DLG_Open(FileFormat.EXE, Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles), "", Nothing, False) Then
                        ' The chosen executable path is stored wrapped in double quotes.
                        CS_EDT_WC_Path.Text = Chr(34) & D_Open.FileName & Chr(34)
                        RW_Config(True) : CNC_WND.Webcam_Show()
                    End If

                Case "Controller" : HW_Selection(e.Tag_O) : CS_LST_Preset.ResetText()
                Case "FS_Cal" : .FS_Cal()
                Case "Joy_Cal" : .Joy_Cal(True)
                Case "LPT Pin" : RW_Config(False)
                Case "Open" : If DLG_Open(FileFormat.Calleza, "", "", Nothing, False) Then Open_and_Explain(D_Open.FileName, "", "")

                Case "Port"
                    ' A port tag without "COM" in it empties the port field.
                    If Not Enthält(e.Tag_S, "COM") Then CS_LST_Ports.Text = ""

                Case "Pos_Park" : .REF.Park_Pos = .Get_Abs_Pos_M()
                ' Enablement follows the captured position: an X of Double.MinValue disables the
                ' tool changer, and the checkbox mirrors the result. The Pos_TC case works the
                ' same way.
                Case "Pos_ATC" : .ToolChanger.Pos = .Get_Abs_Pos_M() : .ToolChanger.EN = Not .ToolChanger.Pos.X = Double.MinValue : CS_CHK_ATC_EN.Checked = .ToolChanger.EN
                Case "Pos_TC" : .ToolChanger.Pos_Man = .Get_Abs_Pos_M() : .ToolChanger.Pos_Man_EN = Not .ToolChanger.Pos_Man.X = Double.MinValue : CS_CHK_TC_Pos_EN.Checked = .ToolChanger.Pos_Man_EN
                Case "Pos_TLS" : .ToolSetter.Pos = .Get_Abs_Pos_M()
                Case "Preset" : Open_and_Explain("", Get_Res_Str(e.Tag_S), Sprache_Basis.LNG)
                Case "Prog" : Prog()
                Case "Restore" : .Controller_Restore()

                Case "Save"
                    If DLG_Save(FileFormat.Calleza, "", "", "", Nothing) Then .OS_Settings(D_Save.FileName, False, "", "")

                ' Spaces in the list text become underscores to form the preset key, so "My
                ' Spindle" becomes "My_Spindle".
                Case "Spindle Preset" : Open_and_Explain("", My.Resources.Spindle_Presets, e.TXT.Replace(" ", "_"))

                Case "TAB" : Update_Layout()

                Case "TAB_M" : Selected_Macro = e.Index : RW_Config(False) : Update_Layout()
                Case "TAB_O" : Selected_Output = e.Index : RW_Config(False) : Update_Layout()
                ' The sensor index is the part of the tag after its last underscore, so a tag
                ' ending "_3" selects sensor 3.
                Case "TAB_S" : Selected_Sensor = S2I(Ab_Last(e.Tag_S, "_"c, False), 0) : RW_Config(False) : Update_Layout()
                Case "TAB_MMS" : Selected_MMS = e.Index : RW_Config(False) : Update_Layout()

                Case "KEY_STD_OLD", "KEY_STD_NEW"
                    ' The content type's suffix picks the resource, so KEY_STD_NEW loads
                    ' "CNC_Keyboard_STD_NEW" into both the machine settings and the CNC key
                    ' bindings.
                    CncMachine.OS_Settings("", True, Get_Res_Str("CNC_Keyboard_STD_" & Ab_Last(e.ContentType, "_"c, False)), "")
                    KEYS_OS(New c_Setting("", True, Get_Res_Str("CNC_Keyboard_STD_" & Ab_Last(e.ContentType, "_"c, False)), "", False, ""), "CNC")
                    RW_Config(False) : Send_Translate()

                Case "Gamepad" : If CS_CHK_GP_ENA.Checked Then .Game_Pad = New c_Gamepad(True) Else CS_CHK_GP_ENA.Checked = False
                Case "S_Typ" : RW_SNS(True, True) : RW_SNS(False, False)
                Case "S_Unit" : RW_SNS(True, False) : RW_SNS(False, False)
                Case "S_Calib" : RW_SNS(True, False)

                Case "CS_LST_S_Preset"
                    With CncMachine.Sensors
                        ' Reads the selected preset from the _SNS_Presets resource, using the list
                        ' text as subkey.
                        Dim Preset_Setting As New c_Setting("", True, Get_Res_Str("_SNS_Presets"), "", False, "") With {.Subkey = e.TXT}
                        Preset_Setting.SyncDoubleList(.CONV_INP(Selected_Sensor), "IN")
                        Preset_Setting.SyncDoubleList(.CONV_OUT(Selected_Sensor), "OUT")
                        Preset_Setting.SyncString(.Format_Str(Selected_Sensor), "Format", Nothing)
                        ' Show_Min and OK_Min are both synced from the same "Min" key, and the
                        ' next line does the same for "Max".
                        Preset_Setting.SyncDouble(.Show_Min(Selected_Sensor), "Min", Nothing, Double.MinValue, Double.MaxValue, False) : Preset_Setting.SyncDouble(.OK_Min(Selected_Sensor), "Min", Nothing, Double.MinValue, Double.MaxValue, False)
                        Preset_Setting.SyncDouble(.Show_Max(Selected_Sensor), "Max", Nothing, Double.MinValue, Double.MaxValue, False) : Preset_Setting.SyncDouble(.OK_Max(Selected_Sensor), "Max", Nothing, Double.MinValue, Double.MaxValue, False)
                        ' Picks "MSG DE" when the language is "de" and "MSG EN" otherwise, and
                        ' turns <br> into line breaks. An empty message is not shown.
                        Dim Preset_Message As String = Preset_Setting.ReadString(SelectText(Gleich(Sprache_Basis.LNG, "de"), "MSG DE", "MSG EN"), "").Replace("<br>", vbCrLf)
                        If Not Preset_Message = "" Then Dialogs.Show_Message(Preset_Message, Nothing, True)
                        ' A list text containing "Neu" or "New" clears the sensor's preset name,
                        ' otherwise the selected text is stored.
                        If ContainsAny(CS_LST_S_Preset.Text, New String() {"Neu", "New"}) Then .Preset(Selected_Sensor) = "" Else .Preset(Selected_Sensor) = e.TXT
                        RW_SNS(False, False)
                    End With

                Case "CS_LST_S_Conversion"
                    ' A left click in column 2 deletes row e.Index from both lists, which keeps
                    ' the input and output points paired.
                    If e.Spalte = 2 AndAlso e.EVNT = UiEvent.M_L_Click Then CncMachine.Sensors.CONV_INP(Selected_Sensor).RemoveAt(e.Index) : CncMachine.Sensors.CONV_OUT(Selected_Sensor).RemoveAt(e.Index)
                    If e.EVNT = UiEvent.Edit AndAlso ContainsInt(e.Spalte, New Integer() {0, 1}) Then
                        CncMachine.Sensors.Preset_Changed(Selected_Sensor) = True
                        ' Editing the row just past the end first appends a 0/0 pair, so a table
                        ' with 2 rows that is edited at index 2 gains a third row.
                        If CncMachine.Sensors.CONV_INP(Selected_Sensor).Count <= e.Index Then CncMachine.Sensors.CONV_INP(Selected_Sensor).Add(0) : CncMachine.Sensors.CONV_OUT(Selected_Sensor).Add(0)
                        If e.Spalte = 0 Then CncMachine.Sensors.CONV_INP(Selected_Sensor)(e.Index) = S2D(e.TXT, Unit2.None, 0)
                        If e.Spalte = 1 Then CncMachine.Sensors.CONV_OUT(Selected_Sensor)(e.Index) = S2D(e.TXT, Unit2.None, 0)
' Restarts the scan after every swap until inputs are ascending, moving each output together with
' its input. For example, IN [0,5,3] with OUT [0,50,30] becomes [0,3,5] with [0,30,50]. Lists with
' fewer than two entries skip the loop.
Sort:                   For A As Integer = 0 To CncMachine.Sensors.CONV_INP(Selected_Sensor).Count - 2
                            If CncMachine.Sensors.CONV_INP(Selected_Sensor)(A) > CncMachine.Sensors.CONV_INP(Selected_Sensor)(A + 1) Then
                                Swap(CncMachine.Sensors.CONV_INP(Selected_Sensor)(A), CncMachine.Sensors.CONV_INP(Selected_Sensor)(A + 1))
                                Swap(CncMachine.Sensors.CONV_OUT(Selected_Sensor)(A), CncMachine.Sensors.CONV_OUT(Selected_Sensor)(A + 1)) : GoTo Sort
                            End If
                        Next
                    End If
                    RW_SNS(False, False)

                Case "ATC EN"
                    ' Only switching the tool changer on forces the manual change position on,
                    ' sets the tool setter to Auto and shows the info message.
                    If e.Aktiv Then CncMachine.ToolChanger.Pos_Man_EN = True : CS_CHK_TC_Pos_EN.Checked = True : CncMachine.ToolSetter.Mode = ToolMeasureMode.Auto : Dialogs.Show_Message("MSG_ATC_Info", Nothing, True)

                ' PWM is set to 100 only while the machine is active and the spindle lock is
                ' obtained. Unlock runs only in that case.
                Case "RPM_CAL" : If CncMachine.Active AndAlso CncMachine.Lock(ControlMessage.Spindel) Then CncMachine.Set_PWM(100) : CncMachine.Unlock()

            End Select
            If Enthält(e.ContentType, "Layout") Then CNC_WND.Hauptlayout()
        End With

    End Sub


    Private Sub HW_Selection(HW As c_HW_Info)
        With CncMachine
            ' The base configuration is loaded before the new hardware and its standard firmware
            ' are assigned. LPT adapters then get their extra input configuration on top.
            Open_and_Explain("", My.Resources.CNC_Base_Config, Sprache_Basis.LNG)
            .HardwareInfo = HW : .Firmware = New FirmwareInfo(.HardwareInfo.FW_Standard) : .BL_Reset()
            If CncMachine.Firmware.LPT_Adapter() Then Open_and_Explain("", My.Resources.CNC_CS_LPT_Inputs, Sprache_Basis.LNG)
            RW_Config(False) : Update_Layout()
        End With

    End Sub


    Private Sub Prog()
        With CncMachine
            ' Acts as a toggle: while the upload thread runs, the call stops it and does nothing
            ' else.
            If .CNC_Fred_Running Then .Prog_Stop() : Exit Sub
            If .Port = "" Then .Auto_Port()
            ' Writes the settings to the temporary file and reads them back, following the same
            ' False/True pattern as the Save case and the keyboard load, before uploading to the
            ' controller.
            .OS_Settings(AppPaths.Files.Config_TMP, False, "", "")
            .OS_Settings(AppPaths.Files.Config_TMP, True, "", "")
            .Controller_Upload(True)
            RW_Config(False)
        End With
    End Sub


    ''' <summary>
    ''' These name builders give the per-row control names, e.g. I_EDT(3) gives "CS_EDT_I3". The
    ''' dialog and its handlers rely on these names.
    ''' </summary>
    Private Function I_EDT(I As Integer) As String
        Return "CS_EDT_I" & I : End Function
    Private Function I_LST(I As Integer) As String
        Return "CS_LST_I" & I : End Function
    Private Function I_CHK(I As Integer) As String
        Return "CS_CHK_I" & I : End Function
    Private Function I_LED(I As Integer) As String
        Return "CS_LED_I" & I : End Function
    Private Function M_CHK(I As Integer) As String
        Return "CS_CHK_M" & I : End Function


    Private Sub Create_Input_Controls()
        ' Builds 16 input rows starting at grid row 2, so input 1 sits at Y=2. Each row has a
        ' label, a name field, a function dropdown with one entry per InputType value, an invert
        ' checkbox, and a lamp kept in LEDs for the timer.
        For I = 0 To 15
            Dim N = I + 1
            Dim LBL = New InfoLabel(Chr(34) & N.ToString & Chr(34), "X=1;Y=" & I + 2 & ";No_Tip", CS_PNL_Inputs)
            Dim EDT = New EditField(I_EDT(I), I_EDT(I), "CS_EDT_I_Name", "X=2;Y=" & I + 2, 1, 80, CS_PNL_Inputs)
            Dim LST = New DropDown(I_LST(I), I_LST(I) & ";Layout", "CS_LST_I_Funktion", "X=3;Y=" & I + 2 & ";Align=L", ResourceKind.Normal, CS_PNL_Inputs, Nothing)
            For Each L In [Enum].GetValues(GetType(InputType))
                LST.Add(Ü("CS_LST_I_Funktion_" & L.ToString, Nothing), Nothing, L.ToString, -1, "Segoe UI", Nothing, 0, True)
            Next
            Dim CHK = New ImageCheckBox(I_CHK(I), I_CHK(I), "CS_CHK_I_Invertieren", "X=4;Y=" & I + 2 & ";TEXT=M;ALIGN=C", CS_PNL_Inputs)
            LEDs(I) = New LampControl(I_LED(I), I_LED(I), "CS_LED_I_Status", "X=5;Y=" & I + 2, CS_PNL_Inputs)
        Next
        For MC = 0 To 1
            For O = 0 To 9
                ' Builds two blocks of ten output checkboxes. For example, MC=1 and O=4 give
                ' number 15, with the label at X=6, Y=10, the checkbox at Y=11, and the name
                ' CS_CHK_M14.
                Dim N = MC * 10 + O + 1
                Dim LBL = New InfoLabel(Chr(34) & N.ToString & Chr(34), "X=" & 2 + O & ";Y=" & 8 + MC * 2 & ";No_Tip", Me.CS_PNL_MMS2)
                Dim CHK = New ImageCheckBox(M_CHK(MC * 10 + O), M_CHK(MC * 10 + O), "CS_CHK_MMS_Out", "X=" & 2 + O & ";Y=" & 9 + MC * 2 & ";TEXT=M;ALIGN=C", Me.CS_PNL_MMS2)
            Next
        Next
        CS_LST_MMS_Out_Blow.Clear()
        ' The first entry carries -1 for no output. The 16 outputs that follow carry 1 to 16 and
        ' take their text from Alt of the output's name and its number.
        CS_LST_MMS_Out_Blow.Add(Ü("No_MMS_Output", Nothing), Nothing, "", -1, "Segoe UI", Nothing, 0, True)
        For I = 0 To 15
            CS_LST_MMS_Out_Blow.Add(Alt(CncMachine.OutputSettings.Name(I), I + 1), Nothing, "", I + 1, "Segoe UI", Nothing, 0, True)
        Next
    End Sub


    Private Sub t_Update_T(o As Object, e As EventArgs) Handles t_Update.Tick
        ' The timer is stopped while a tick runs and restarted at the end only while
        ' CNC_Setup_DLG_Open holds, so ticks never overlap and polling ends with the dialog.
        t_Update.Stop()
        With CncMachine.State
            For I = 0 To 15
                ' An input lamp lights when its bit is clear. The handwheel lamps below use the
                ' same rule.
                LEDs(I).Checked = UInt32Extensions.IsBitClear(.INP, CByte(I))
            Next
            CS_LED_F.Checked = UInt32Extensions.IsBitClear(.HR_INP, HandwheelButton.Prog_Start)
            CS_LED_S.Checked = UInt32Extensions.IsBitClear(.HR_INP, HandwheelButton.Spindle_Start)
            CS_LED_OK.Checked = UInt32Extensions.IsBitClear(.HR_INP, HandwheelButton.OK)

            If CncMachine.Firmware.DB64() Then
                CS_LED_EA.Checked = TestBit(CncMachine.ENCODER_AB, 0)
                CS_LED_EB.Checked = TestBit(CncMachine.ENCODER_AB, 1)
            Else
                ' Without DB64, the encoder bits are read from INP starting at bit 10, at 16 for
                ' E_2560 and at 6 for E_328B. Here a set bit lights the lamp.
                Dim Enc_Pos As Integer = 10 : If CncMachine.Firmware.FW = FirmwareTarget.E_2560 Then Enc_Pos = 16
                If CncMachine.Firmware.FW = FirmwareTarget.E_328B Then Enc_Pos = 6
                CS_LED_EA.Checked = IsBitSet(.INP, CByte(Enc_Pos + 0))
                CS_LED_EB.Checked = IsBitSet(.INP, CByte(Enc_Pos + 1))
            End If


            ' Scales each ADC reading to percent: 32768 / 65536 × 100 = 50.
            CS_SLD_Poti_F.Value = (.ADC(0) / 65536) * 100
            CS_SLD_Poti_S.Value = (.ADC(1) / 65536) * 100
            CS_SLD_Joy_X.Value = (.ADC(2) / 65536) * 100
            CS_SLD_Joy_Y.Value = (.ADC(3) / 65536) * 100
            CS_SLD_Joy_Z.Value = (.ADC(4) / 65536) * 100

            CS_UD_S_Raw.Value = CncMachine.Sensors.ReadRawVoltage(Selected_Sensor)
            CS_UD_S_Value.Value = CncMachine.Sensors.ReadVoltage(Selected_Sensor)

            ' The first tick caches the port names. After Port_Check.Sekunden passes 0.5 while the
            ' machine is inactive, any newly appeared port is put into the port list and the cache
            ' is refreshed.
            If Port_Check = Nothing Then Portlist = SerialPort.GetPortNames : Port_Check = Now
            If Port_Check.Sekunden > 0.5 AndAlso Not CncMachine.Active Then
                For Each Port In SerialPort.GetPortNames
                    If Not Portlist.Contains(Port) Then ControlFields.S(CS_LST_Ports, Port, False)
                Next
                Portlist = SerialPort.GetPortNames : Port_Check = Now
            End If

            If CNC_Setup_DLG_Open Then t_Update.Start()
        End With
    End Sub
End Class


''' <summary>
''' Holds the bootloader baud rate, reset time and wait time, which are exchanged with a settings
''' store through IO.
''' </summary>
Public Class BootloaderSettings
    Public Baud As Integer : Public Reset As Integer : Public Wait As Integer
    Public Sub New()
        ' Defaults are used until IO syncs values from a setting.
        Baud = 115200 : Reset = 20 : Wait = 500
    End Sub
    Public Sub IO(S As c_Setting)
        S.Comment("Bootloader")
        With S
            ' Syncs the three values, limited to 1–1,000,000, 1–100 and 1–5000 respectively,
            ' inside a "Bootloader" comment block. The comment is reset to empty afterwards.
            .SyncDouble(Baud, "Bootloader baudrate", Nothing, 1, 1000000, False) : .SyncDouble(Reset, "Bootloader reset time", Nothing, 1, 100, False) : .SyncDouble(Wait, "Bootloader wait time", Nothing, 1, 5000, False) : End With : S.Comment("") : End Sub
End Class


End Namespace
