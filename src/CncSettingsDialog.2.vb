' Moves the CNC machine configuration held in Globale_Variablen.CncMachine between this settings
' dialog's controls and the settings objects, one settings group per RW_ method. Each method
' passes its Boolean R unchanged to ControlFields helpers, one call per control and field pair, so
' the same list of pairs serves both directions. List contents and display-only texts are rebuilt
' only when R is False, which is the pass that fills the controls from the settings. Macros,
' outputs, MMS entries and sensors are arrays, and the Selected_ fields pick the element shown;
' each of those methods returns early when its index is outside the array's range.
Namespace Calleza
Partial Public Class CncSettingsDialog
    Inherits DialogForm

    ''' <summary>
    ''' Index into the Macros arrays used by RW_MA; any value outside 0 to 9 makes RW_MA return
    ''' without touching a control.
    ''' </summary>
    Private Selected_Macro As Integer = 0
    ''' <summary>
    ''' Index into the OutputSettings arrays; RW_OP accepts 0 to 15.
    ''' </summary>
    Private Selected_Output As Integer = 0
    ''' <summary>
    ''' Index into the Sensors arrays, accepted in 0 to 7 by RW_SNS and Set_SNS_Units; it starts at
    ''' 1, so until changed the sensor page works on element 1 rather than element 0.
    ''' </summary>
    Private Selected_Sensor As Integer = 1
    ''' <summary>
    ''' Index into the MMS arrays; RW_MMS accepts 0 to 4.
    ''' </summary>
    Private Selected_MMS As Integer = 0
    Private Port_Check As Date = Date.MinValue
    Private Scale_Restart_Tip As Boolean = True
    Private LEDs(15) As LampControl

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent because the controls it subscribes to must already exist.
        SubscribeToChanges()
    End Sub

    ''' <summary>
    ''' Transfers the tool changer group; it is Public, unlike most RW_ methods here, so code
    ''' outside this class can call it too.
    ''' </summary>
    Public Sub RW_ATC(ByVal R As Boolean)

        With Globale_Variablen.CncMachine.ToolChanger
            ControlFields.B(CS_CHK_TC_Pos_EN, .Pos_Man_EN, R)
            ControlFields.B(CS_CHK_ATC_EN, .EN, R)

            ControlFields.D(CS_UD_ATC_Sockets, .Socket_Count, R)
            ControlFields.D(CS_UD_ATC_Socket_Spacing, .Spacing, R)
            ControlFields.I(CS_LST_ATC_Location, .Location, R)

            ControlFields.D(CS_UD_ATC_Z_Approach, .Z_Approach, R)
            ControlFields.D(CS_UD_ATC_Z_Lift, .Z_Lift, R)
            ControlFields.D(CS_UD_ATC_Z_Clear, .Z_Clear, R)
            ControlFields.D(CS_UD_ATC_XY_In_Out, .XY_In_Out, R)

            ControlFields.I(CS_LST_ATC_Out_Cleaning, .Blow_OP, R)
            ControlFields.I(CS_LST_ATC_Out_Tool_Release, .Out_Release, R)
            ControlFields.D(CS_UD_ATC_Out_Tool_Release_Delay, .Clamp_Delay, R)

            ControlFields.I(CS_LST_ATC_Mag_Cover_Out, .Cover_OP, R)

            ControlFields.I(CS_LST_ATC_Air_Pressure_In, .Air_Pressure_In, R)
            ControlFields.D(CS_UD_ATC_Air_Pressure_Min, .Air_Pressure_Min, R)

            ControlFields.B(CS_CHK_ATC_T1_Probe, .T1_Is_Probe, R)
        End With

    End Sub

    ''' <summary>
    ''' Transfers the handwheel group; jog wheel and joystick inversion are stored per axis and
    ''' indexed by the Axis enum members X, Y and Z.
    ''' </summary>
    Private Sub RW_HR(ByVal R As Boolean)

        With Globale_Variablen.CncMachine.Handwheel
            ControlFields.B(CS_CHK_Poti_F, .FeedKnobEnabled, R)
            ControlFields.B(CS_CHK_Poti_S, .SpindleKnobEnabled, R)

            ControlFields.B(CS_CHK_ENC, .JogWheelEnabled, R)
            ControlFields.B(CS_CHK_ENC_Dir_X, .JogWheelInverted(Axis.AxisX), R)
            ControlFields.B(CS_CHK_ENC_Dir_Y, .JogWheelInverted(Axis.AxisY), R)
            ControlFields.B(CS_CHK_ENC_Dir_Z, .JogWheelInverted(Axis.AxisZ), R)
            ' The encoder multiplier goes through S, the same helper the text boxes use, while
            ' Joy_Mode below goes through I.
            ControlFields.S(CS_LST_ENC_Multiplier, .HR_Multiplier, R)

            ControlFields.B(CS_CHK_Joy, .JoystickEnabled, R)
            ControlFields.B(CS_CHK_Joy_Dir_X, .JoystickInverted(Axis.AxisX), R)
            ControlFields.B(CS_CHK_Joy_Dir_Y, .JoystickInverted(Axis.AxisY), R)
            ControlFields.B(CS_CHK_Joy_Dir_Z, .JoystickInverted(Axis.AxisZ), R)
            ControlFields.I(CS_LST_Joy_Mode, .Joy_Mode, R)
            ControlFields.D(CS_UD_Joy_Exp, .Joy_Exp, R)
            ControlFields.D(CS_UD_Joy_Sens, .Joy_Sensitivity, R)
        End With

    End Sub

    Public Sub RW_GP(ByVal R As Boolean)

        With Globale_Variablen.CncMachine.GamepadConfig
            ControlFields.B(CS_CHK_GP_ENA, .Enabled, R)
            ControlFields.D(CS_UD_GP_F1, .Feed1, R)
            ControlFields.D(CS_UD_GP_F2, .Feed2, R)
            ControlFields.D(CS_UD_GP_Exp, .EXP, R)
            ControlFields.D(CS_UD_GP_Sens, .Sensitivity, R)
            ControlFields.D(CS_UD_GP_Leer, .Backlash, R)
            ControlFields.B(CS_CHK_GP_Singleaxis, .Singleaxis, R)
        End With

    End Sub





    ''' <summary>
    ''' Covers 16 inputs, indexes 0 to 15, with a text box, a list and a checkbox each; the
    ''' overloads taking Me locate each control from the name that I_EDT, I_LST or I_CHK gives for
    ''' the index.
    ''' </summary>
    Private Sub RW_IP(ByVal R As Boolean)

        With Globale_Variablen.CncMachine.Inputs
            For i As Integer = 0 To 15
                ControlFields.S(Me, I_EDT(i), .Name(i), R)
                ControlFields.X(Me, I_LST(i), .InputTypes(i), R)
                ControlFields.B(Me, I_CHK(i), .Inv(i), R)
            Next
        End With

    End Sub


    Private Sub RW_MKB(ByVal R As Boolean)

        With Globale_Variablen.CncMachine.KeyboardMap
            ControlFields.B(CS_CHK_Mouse_ENA, .MouseEnabled, R)
            ControlFields.B(CS_CHK_Keyboard_ENA, .KeyboardEnabled, R)
            ControlFields.B(CS_CHK_Touch_ENA, .TouchEnabled, R)

            For i As Integer = 0 To 4
                ' The control name is built from the index plus one: i = 0 gives "CS_UD_S_1" and i
                ' = 4 gives "CS_UD_S_5", so the five boxes must carry those exact names.
                ControlFields.D(Me, "CS_UD_S_" & i + 1, .FeedLevels(i), R)
            Next

            For i As Integer = 0 To 4
                ControlFields.D(Me, "CS_UD_MW_" & i + 1, .MouseWheelLevels(i), R)
            Next

            ControlFields.B(CS_CHK_MW_Speed_LVL_Lock, .Speed_LVL_Lock, R)
            ControlFields.B(CS_CHK_MW_DIR, .MW_DIR, R)
        End With

    End Sub


    Public Sub RW_TLS(ByVal R As Boolean)

        With Globale_Variablen.CncMachine.ToolSetter
            ControlFields.I(CS_LST_TLS_Mode, .Mode, R)
            ControlFields.I(CS_LST_TLS_Active, .Active, R)

            ControlFields.D(CS_UD_TLS_F, .Feed, R)
            ControlFields.D(CS_UD_TLS_Back_Off, .Back_Off, R)
            ControlFields.D(CS_UD_TLS_Height, .Height, R)
            ControlFields.D(CS_UD_TLS_Z_Approach, .Z_Approach, R)

            ControlFields.I(CS_LST_TLS_Remeasure_Freqency, .Remeasure_Frequency, R)
            ControlFields.D(CS_UD_TLS_Remeasure_Height, .Remeasure_Height, R)
            ControlFields.D(CS_UD_TLS_Remeasure_Tolerance, .Remeasure_Tolerance, R)

            ControlFields.I(CS_LST_TLS_Out_Cover, .Cover_OP, R)
            ControlFields.I(CS_LST_TLS_Out_Blow, .Blow_OP, R)
        End With

    End Sub


    ''' <summary>
    ''' Transfers only the macro at Selected_Macro, so changing that index and calling this again
    ''' switches the page to another macro.
    ''' </summary>
    Private Sub RW_MA(ByVal R As Boolean)

        With Globale_Variablen.CncMachine.Macros
            If IntHelper.O_Range(Selected_Macro, 0, 9) Then Exit Sub

            ControlFields.S(CS_EDT_M_Name, .Name(Selected_Macro), R)
            ControlFields.P(CS_BTN_M_Picture, .Picture(Selected_Macro), R)

            ControlFields.S(CS_EDT_M_Text, .Text(Selected_Macro), R)
            ControlFields.S(CS_EDT_M_Description, .Description(Selected_Macro), R)

            ControlFields.S(CS_EDT_M_Macro, .Makro(Selected_Macro), R)
            ControlFields.S(CS_EDT_M_Release, .Release(Selected_Macro), R)
            ControlFields.S(CS_EDT_M_Repeat, .Repeat(Selected_Macro), R)

            ' Runs in both directions; + binds tighter than &, so Selected_Macro 0 yields "KEY;M1"
            ' and 9 yields "KEY;M10".
            CS_EDT_M_Hotkey.ConfigText = "KEY;M" & Selected_Macro + 1
        End With

    End Sub

    Private Sub RW_Ref(ByVal R As Boolean)

        With Globale_Variablen.CncMachine.REF
            ControlFields.B(CS_CHK_Ref_Auto, .Auto_Home, R)

            ' The control name comes from the enum member's name. Axis.AxisX finds
            ' "CS_LST_Ref_AxisX" and Axis.AxisY finds "CS_LST_Ref_Y". Renaming an Axis member or a
            ' control breaks the lookup. The loop also relies on AxisX through Z being consecutive
            ' enum values.
            For ax As Axis = Axis.AxisX To Axis.AxisZ
                ControlFields.X(Me, "CS_LST_Ref_" & ax.ToString, .Dir(ax), R)
            Next

            ControlFields.D(CS_UD_Ref_F1, .Feed1, R)
            ControlFields.D(CS_UD_Ref_F2, .Feed2, R)
            ControlFields.D(CS_UD_Ref_Back_Off, .Back_Off, R)
            ControlFields.D(CS_UD_Ref_LR_Diff, .LR_Offset, R)
            ControlFields.B(CS_CHK_Ref_Switch_Precise, .Precise_Switch, R)

            ControlFields.B(CS_CHK_Limits_ENA, .TravelLimitEnabled, R)
            ' Travel limit boxes use the same enum-name lookup as the direction lists, with the
            ' "CS_UD_Begrenzung_" prefix.
            For ax As Axis = Axis.AxisX To Axis.AxisZ
                ControlFields.D(Me, "CS_UD_Begrenzung_" & ax.ToString, .TravelLimit(ax), R)
            Next


            ControlFields.B(CS_CHK_Park_Home, .Park_A_Home, R)
            ControlFields.B(CS_CHK_Park_Start, .Park_A_Controller_Start, R)
            ControlFields.B(CS_CHK_Park_Ende, .Park_A_Prog_End, R)
            ControlFields.B(CS_CHK_Park_Unterbrechung, .Park_A_M00, R)
        End With

    End Sub

    Private Sub RW_MISC(ByVal R As Boolean)
        With Globale_Variablen.CncMachine.MISC
            ControlFields.B(CS_CHK_Dragknife_BTN, .Show_DragK_BTN, R)
            ControlFields.B(CS_CHK_TLS_BTN, .Show_TLS_BTN, R)
            ControlFields.B(CS_CHK_Surfacescan_BTN, .Show_SSCN_BTN, R)
            ControlFields.B(CS_CHK_Home_BTN, .Show_Home_BTN, R)
            ControlFields.B(CS_CHK_Stop_BTN, .Show_Stop_BTN, R)

            ControlFields.D(CS_UD_Back_Off_Dist, .Back_Off_Distance, R)
            ControlFields.D(CS_UD_Surface_F, .Surface_Scan_F, R)
            ControlFields.B(CS_CHK_Sound, .Sound, R)
        End With
    End Sub


    ''' <summary>
    ''' Transfers one MMS entry, chosen by Selected_MMS, including its 16 auxiliary output flags and
    ''' its blow settings.
    ''' </summary>
    Private Sub RW_MMS(ByVal R As Boolean)
        With Globale_Variablen.CncMachine.MMS
            If IntHelper.O_Range(Selected_MMS, 0, 4) Then Exit Sub

            ControlFields.S(CS_EDT_MMS_Name, .Name(Selected_MMS), R)
            ControlFields.P(CS_BTN_MMS_Picture, .Picture(Selected_MMS), R)

            ControlFields.S(CS_EDT_MMS_Text, .Text(Selected_MMS), R)
            ControlFields.D(CS_UD_MMS_Pulse_Freq, .PulseFrequency(Selected_MMS), R)
            ControlFields.D(CS_UD_MMS_Pulse_Length, .PulseLength(Selected_MMS), R)
            ControlFields.B(CS_CHK_MMS_Spindle_Link, .Spindle_Sync(Selected_MMS), R)

            For i As Integer = 0 To 15
                ' AUX_OUTS holds one 16-element array per entry, so the flag is addressed as entry
                ' then output; here the checkbox is looked up with ControlFields.Find first rather
                ' than passing Me and a name.
                ControlFields.B(ControlFields.Find(Me, M_CHK(i)), .AUX_OUTS(Selected_MMS)(i), R)
            Next
            ControlFields.Tag_I(CS_LST_MMS_Out_Blow, .BLOW_OUT(Selected_MMS), R)
            ControlFields.D(CS_UD_MMS_Blow_Interval, .BlowInterval(Selected_MMS), R)
            ControlFields.D(CS_UD_MMS_Blow_Length, .BlowDuration(Selected_MMS), R)
        End With
    End Sub

    ''' <summary>
    ''' Transfers one output, chosen by Selected_Output.
    ''' </summary>
    Private Sub RW_OP(ByVal R As Boolean)
        With Globale_Variablen.CncMachine.OutputSettings
            If IntHelper.O_Range(Selected_Output, 0, 15) Then Exit Sub

            ControlFields.S(CS_EDT_O_Name, .Name(Selected_Output), R)
            ControlFields.P(CS_BTN_O_Picture, .Picture(Selected_Output), R)

            ControlFields.S(CS_EDT_O_Text, .Text(Selected_Output), R)
            ControlFields.S(CS_EDT_O_Description, .Description(Selected_Output), R)

            ControlFields.D(CS_UD_O_Spindle_Lock, .Spindle_Lock(Selected_Output), R)
            ControlFields.B(CS_CHK_O_CNC_Lock, .CNC_Lock(Selected_Output), R)

            ControlFields.B(CS_CHK_O_Autostart_Calleza, .Autostart_Calleza(Selected_Output), R)
            ControlFields.B(CS_CHK_O_Autostart_CNC, .Autostart_CNC(Selected_Output), R)

            ControlFields.B(CS_CHK_O_Autostop_Pause, .Autostop_Pause(Selected_Output), R)
            ControlFields.B(CS_CHK_O_Autostop_End, .Autostop_End(Selected_Output), R)

            ' Selected_Output 0 gives "KEY;O1" and 15 gives "KEY;O16".
            CS_EDT_O_Hotkey.ConfigText = "KEY;O" & Selected_Output + 1
        End With
    End Sub


    ''' <summary>
    ''' Transfers one sensor, chosen by Selected_Sensor; Read_Sensortype decides whether a pass with
    ''' R True also stores the type list back.
    ''' </summary>
    Private Sub RW_SNS(ByVal R As Boolean, Optional ByVal Read_Sensortype As Boolean = False)
        With Globale_Variablen.CncMachine.Sensors
            If IntHelper.O_Range(Selected_Sensor, 0, 7) Then Exit Sub

            ControlFields.S(CS_EDT_S_Name, .Name(Selected_Sensor), R)

            ' With R False the list shows ResolveType; with R True the selection is written to
            ' TypeOverride, and only when Read_Sensortype is set, so an ordinary pass with R True
            ' leaves the override as it was.
            If R = False Then
                ControlFields.E(SpindleTypeList, .ResolveType(Selected_Sensor), R)
            Else
                If Read_Sensortype Then ControlFields.E(SpindleTypeList, .TypeOverride(Selected_Sensor), R)
            End If

            ' Units and formats are set before the numeric values below are transferred, so the
            ' boxes use the current sensor's raw unit and format string.
            Set_SNS_Units()
            ControlFields.D(CS_UD_S_Raw_CA, .In_Add(Selected_Sensor), R)
            ControlFields.D(CS_UD_S_Raw_CP, .InputGain(Selected_Sensor), R)

            ControlFields.B(CS_CHK_S_Show, .Show(Selected_Sensor), R)
            ControlFields.I(CS_LST_S_Ignore, .Ignore(Selected_Sensor), R)
            If R = False Then
                ' Display only: the preset name, plus the localized "modified" text after a space
                ' when Preset_Changed is set, otherwise nothing appended.
                CS_LST_S_Preset.Text = .Preset(Selected_Sensor) & Boolean_Extensions.SelectText(.Preset_Changed(Selected_Sensor), " " & M_Sprache.Ü("CS_LST_S_Preset_Modified"), "")
            End If

            ControlFields.S(CS_EDT_S_Unit, .Format_Str(Selected_Sensor), R)

            ControlFields.D(CS_UD_S_View_Min, .Show_Min(Selected_Sensor), R)
            ControlFields.D(CS_UD_S_View_Max, .Show_Max(Selected_Sensor), R)
            ControlFields.D(CS_UD_S_OK_Min, .OK_Min(Selected_Sensor), R)
            ControlFields.D(CS_UD_S_OK_Max, .OK_Max(Selected_Sensor), R)

            ControlFields.D(CS_UD_S_Value_CA, .Out_Add(Selected_Sensor), R)
            ControlFields.D(CS_UD_S_Value_CP, .Out_Pro(Selected_Sensor), R)

            If R = False Then
                ' The conversion table is cleared and refilled on every pass with R False; the
                ' third column is a 21-wide checkbox column drawn with the delete bitmap.
                CS_LST_S_Conversion.Clear()
                Dim col As New c_Spalten_Def({LabelContentType.TXT, LabelContentType.TXT, LabelContentType.CHK}, {-1, -1, 21}, {"In", "Out", "DELETE"}, {True, True, False})
                col.Def_Pics(2, {Globale_Variablen.BMP_Delete, Globale_Variablen.BMP_Delete})

                ' Row count is the shorter of the input and output lists; with 3 inputs and 2
                ' outputs the loop runs for 0 and 1, and with either list empty it runs not at
                ' all.
                For i As Integer = 0 To mathematik.Min(.CONV_INP(Selected_Sensor).Count, .CONV_OUT(Selected_Sensor).Count) - 1
                    ' The input column is formatted with the sensor's raw unit, the output column
                    ' with its Format_Str.
                    CS_LST_S_Conversion.Add_Zeile(col, {D2S(.CONV_INP(Selected_Sensor)(i), .U_Raw(Selected_Sensor)), Microsoft.VisualBasic.Format(.CONV_OUT(Selected_Sensor)(i), .Format_Str(Selected_Sensor)), ""})
                Next

                ' One empty row always follows the pairs, so the table never shows fewer than one
                ' row.
                CS_LST_S_Conversion.Add_Zeile(col, {"", "", ""})
                CS_LST_S_Conversion.Refresh()
            End If

            ' Called in both directions, after all fields have been transferred.
            .Init()
        End With
    End Sub


    ''' <summary>
    ''' The raw box takes the sensor's raw unit; the value, view-range and OK-range boxes switch to
    ''' a custom unit that uses the sensor's format string, so their display follows Format_Str.
    ''' </summary>
    Private Sub Set_SNS_Units()
        ' Returns without changing any box when Selected_Sensor is outside 0 to 7.
        If IntHelper.O_Range(Selected_Sensor, 0, 7) Then Exit Sub

        With Globale_Variablen.CncMachine.Sensors
            CS_UD_S_Raw.Unit = .U_Raw(Selected_Sensor)

            Dim boxes() As SteppedNumberBox = {CS_UD_S_Value, CS_UD_S_View_Min, CS_UD_S_View_Max, CS_UD_S_OK_Min, CS_UD_S_OK_Max}

            For Each box In boxes
                box.Unit = Unit2.Custom
                box.Custom_Format = .Format_Str(Selected_Sensor)
            Next
        End With

    End Sub

    ''' <summary>
    ''' Transfers the spindle settings.
    ''' </summary>
    Private Sub RW_FM(ByVal R As Boolean)

        With Globale_Variablen.CncMachine.FmSettings
            ControlFields.B(CS_CHK_Spindle_On_Off, .On_Off_Control, R)
            ControlFields.B(CS_CHK_Spindle_F, .RPM_Control, R)
            ControlFields.D(CS_UD_Spindle_Delay, .Delay, R)
            ControlFields.D(CS_UD_Spindle_Min, .RPM_Min, R)
            ControlFields.D(CS_UD_Spindle_Max, .RPM_Max, R)

            ' The prescaler list is rebuilt from the firmware's PWM_Frequencies before the X call,
            ' so the entries exist when the stored PWM_Prescaler is applied; a frequency of 1000
            ' is listed as "1000Hz".
            If R = False Then
                CS_LST_PWM_Prescaler.Clear()

                For Each Prescaler As Integer In Globale_Variablen.CncMachine.Firmware.PWM_Frequencies
                    CS_LST_PWM_Prescaler.Add(Prescaler & "Hz")
                Next
            End If

            ControlFields.X(CS_LST_PWM_Prescaler, .PWM_Prescaler, R)
            ControlFields.D(CS_UD_PWM_Min, .PWM_Min, R)
            ControlFields.D(CS_UD_PWM_Max, .PWM_Max, R)

            ControlFields.D(CS_UD_RPM_CAL, .Rpm10VCalibration, R)

            ControlFields.B(CS_CHK_Spindle_Invert, .Inverted, R)
        End With

    End Sub

    ''' <summary>
    ''' Transfers the probe settings; the three margin boxes are found by axis name, as in RW_Ref.
    ''' </summary>
    Private Sub RW_TP(ByVal R As Boolean)

        With Globale_Variablen.CncMachine.TP
            ControlFields.D(CS_UD_TP_F, .FeedRate, R)

            ControlFields.D(CS_UD_TP_Touch_Dist, .Probe_Dist, R)
            ControlFields.D(CS_UD_TP_Angle_Dist, .Angle_Dist, R)

            For ax As Axis = Axis.AxisX To Axis.AxisZ
                ControlFields.D(Me, "CS_UD_TP_Margin_" & ax.ToString, .Margin(ax), R)
            Next

            ControlFields.D(CS_UD_TP_Back_Off, .Back_Off, R)
        End With

    End Sub

    ''' <summary>
    ''' Transfers the settings under CncMachine.WC.
    ''' </summary>
    Private Sub RW_WC(ByVal R As Boolean)

        With Globale_Variablen.CncMachine.WC
            ControlFields.S(CS_EDT_WC_Path, .Prog, R)
            ' One call covers four margin boxes; the "<>" in the name pattern goes together with
            ' the four side names in the array.
            ControlFields.V(Me, "CS_UD_WC_M_<>", .Margin, R, {"Left", "Right", "Top", "Bottom"})

            ControlFields.D(CS_UD_WC_X, .Offset.X, R)
            ControlFields.D(CS_UD_WC_Y, .Offset.Y, R)
            ControlFields.B(CS_CHK_WC_Align, .Align_To_Preview, R)
            ControlFields.B(CS_CHK_WC_Crosshairs, .Crosshairs, R)
        End With

    End Sub

    ''' <summary>
    ''' Standard designer Dispose: the components container is released only on an explicit dispose,
    ''' not from a finalizer.
    ''' </summary>
    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            ' In Finally so the base form's cleanup runs even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
