' Polls the controller over USB for a status frame, decodes it into a fresh c_State and then acts
' on what it read: pendant and input buttons, error bits, latched inputs, the feed and spindle
' knobs, and live macro inputs. Get_State picks one of two decoders by firmware. Both decoders
' share the button timers, the TWI frame tracking and the knob hysteresis fields, but read
' different byte offsets. OK presses are timed by OK_BTN and routed by OK_BTN_Check according to
' the probe mode. Surface_Scan probes a point grid through Scan, then rebuilds the loaded NC lines
' so their Z follows the interpolated surface.
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Namespace Calleza
Partial Public Class CncController

#Disable Warning IDE1006 ' Benennungsstile
    ''' <summary>
    ''' Time of the last change in the pendant's TWI frame counter. Pendant data counts as live only
    ''' within 0.5 s of it.
    ''' </summary>
    Dim TWI_Last_Frame As DateTime
    Dim TWI_Reset_Counter As Integer
#Enable Warning IDE1006 ' Benennungsstile

    Dim ADC_Schrittweite As Integer
    Public Flag_HW_Prog As Boolean
#Disable Warning IDE1006 ' Benennungsstile
    ''' <summary>
    ''' Position where the last OK-triggered probe finished. A second OK press at the same position
    ''' zeroes all axes instead of probing again.
    ''' </summary>
    Dim OK_BTN_Last_Pos As _Punkt.Point4D
#Enable Warning IDE1006 ' Benennungsstile
    ''' <summary>
    ''' Press state for OK_BTN: -1 means released, 0 means it already fired and waits for release,
    ''' and any other value is the OADate when the press started.
    ''' </summary>
    Dim OK_BTN_Press_Start As Double
    Public GP_OK_BTN As Boolean
    Public Surface As c_S_Scan
    Public Scan_Nullpunkt As _Punkt.Point4D

    Public Inputs As InputSettings
    Public Handwheel As PendantSettings

    Public Req_Prog_Start As Boolean
    Public Req_DLG_Close As Boolean

    ''' <summary>
    ''' Suppress the limit and probe messages and their escape; Scan sets No_SNS_MSG so that probing
    ''' the surface does not abort itself.
    ''' </summary>
    Public No_LIM_MSG, No_SNS_MSG As Boolean
    ''' <summary>
    ''' Input index of the most recent latched limit input.
    ''' </summary>
    Public Last_LIM As Integer

    Public CNC_Fred_Running As Boolean
    ''' <summary>
    ''' Last knob ADC values accepted by Hysterese; new readings must move past ADC_Schrittweite
    ''' from these before the overrides change.
    ''' </summary>
    Public Last_F_ADC_Value As Long
    Public Last_S_ADC_Value As Long
    Public Last_S_Overr As Double

    Private Function Get_State_AVR64(Optional Dummy_Read As Boolean = False) As c_State
        ' Keeps the previous state so the TWI frame counter can be compared and the knob ADCs
        ' reused when the pendant link is stale.
        Dim SP As c_State = State
        ' On a failed read, State becomes an error-flagged empty state, so callers see .E without
        ' any other fields being decoded.
        If Not USB.Read(CMD.Get_State, Firmware.GS_CNT, Nothing, 0.5, False) Then State = New c_State With {.E = True} : Debugging.Write("GS_FAIL", "", "", "", "", "", "", "", "", "", "", "") : Return State
        State_T = Now : State = New c_State : With State
            .Period = Now.Second
            ' The free count is 16-bit little-endian; for example B(1)=16 and B(2)=2 gives 16 +
            ' 512 = 528.
            .Free = USB.B(1) + USB.B(2) * 256
            .E_Byte = USB.B(3)
            .INP = USB.U32(6, 2)
            .F_MAN = USB.B(0).TestBit(0)
            .F_CNC = USB.B(0).TestBit(1)
            For I = 0 To 4 : .ADC(I) = USB.U16(10 + I * 2) : Next
            ' When inactive, only the raw fields are decoded; sensors, buttons, errors and knobs
            ' are left untouched.
            If Not Active Then Return State
            ' Eight sensor channels start at byte 25 in 2-byte steps; each sample goes to its
            ' averager together with the period and the word at byte 23.
            For I = 0 To 7 : Sensors.Averagers(I).Add(USB.U16(25 + I * 2), .Period, USB.U16(23)) : Next

            ' Returning here also skips every button action, so nothing can start or stop while
            ' the hardware is being programmed.
            If Flag_HW_Prog Then Return State 'aktueller State ist Müll
            If Handwheel.TWI_Connected Then
                .TWI_Frame = USB.B(21)
                ' A changed frame counter proves the pendant is still sending, which restarts the
                ' freshness timer and the reset counter.
                If SP.TWI_Frame <> .TWI_Frame Then TWI_Last_Frame = Now : TWI_Reset_Counter = 0
                ' Pendant buttons are trusted only when the checksum passes, status byte 20 equals
                ' 1 and a new frame arrived within 0.5 s.
                If HR_CS_OK() AndAlso USB.B(20) = 1 AndAlso Sekunden(TWI_Last_Frame) < 0.5 Then
                    .HR_INP = USB.U16(8)
                Else
                    ' With a stale link, the knobs keep their last values and each joystick axis
                    ' is forced to its configured centre, scaled from percent to 16 bits (for
                    ' example 50 becomes 32768).
                    .ADC(0) = SP.ADC(0) : .ADC(1) = SP.ADC(1)
                    For A = Axis.AxisX To Axis.AxisZ : .ADC(2 + A) = Handwheel.Joy_Center(A) * (65536 / 100) : Next
                    ' Buttons are active-low (clear bit means pressed), so all bits set reads as
                    ' nothing pressed.
                    .HR_INP = UInteger.MaxValue
                    TWI_Try_Reset()
                End If
            Else
                .HR_INP = USB.U16(8)
            End If

            ' While simulating, the start and spindle buttons act as escape instead of performing
            ' their usual action.
            Dim Cancelled As Boolean = Modus(ControlMessage.Simulieren_Jetzt)
            'HR - Buttons (CNC-Start, Spindel, ESC)
            If Input_Triggered(InputType.CNC_Start) OrElse .HR_INP.IsBitClear(HandwheelButton.Prog_Start) Then
                If BTN_CNC_T = -1 Then BTN_CNC_T = Now.ToOADate()
                ' BTN_CNC_T is -1 while released, a start time while held, and 0 after firing. The
                ' hold therefore fires once after 0.5 s, or at once when simulating, and fires
                ' again only after a release.
                If BTN_CNC_T AndAlso Sekunden(DateTime.FromOADate(BTN_CNC_T)) >= SelectDouble(Cancelled, 0, 0.5) Then BTN_CNC_T = 0 : If Cancelled OrElse Dummy_Read Then EscapePressed = True Else Req_Prog_Start = True
            Else : BTN_CNC_T = -1
            End If

            If Input_Triggered(InputType.Spindle_Start) OrElse .HR_INP.IsBitClear(HandwheelButton.Spindle_Start) Then
                If BTN_Spindle_T = -1 Then BTN_Spindle_T = Now.ToOADate()
                ' Uses the same timer scheme as the start button. The threshold is chosen between
                ' 0 and 0.5 s by SPINDLE_ON, and the toggle only happens in the Statustimer or
                ' Handrad modes.
                If BTN_Spindle_T AndAlso Sekunden(DateTime.FromOADate(BTN_Spindle_T)) >= SelectDouble(SPINDLE_ON, 0, 0.5) Then BTN_Spindle_T = 0 : If Cancelled OrElse Dummy_Read Then EscapePressed = True Else If Modus(ControlMessage.Statustimer, ControlMessage.Handrad) Then Spindle_SET(Not SPINDLE_ON, -1, False, False, False)
            Else : BTN_Spindle_T = -1
            End If

            ' Bit 10 (HandwheelButton.Stopp) is the pendant ESC bit. Messages are skipped in
            ' Statustimer, but escape and spindle stop always happen.
            If .HR_INP.IsBitClear(HandwheelButton.Stopp) OrElse Input_Triggered(InputType.Pause_Stop) Then
                ' Escape and spindle stop still happen below in Statustimer; only the messages are
                ' skipped there.
                If Command <> ControlMessage.Statustimer Then
                    If .HR_INP.IsBitClear(HandwheelButton.Stopp) Then CNC_MSG("ESC_by_HR_BTN", Nothing, ResetState.Lock, False, 0)
                    If Input_Triggered_Nr(InputType.Pause_Stop) <> -1 Then CNC_MSG("ESC_by_Input", New String() {Inputs.Name(Input_Triggered_Nr(InputType.Pause_Stop))}, ResetState.Lock, False, 0)
                End If
                EscapePressed = True : If Not Cancelled Then Spindle_SET(False, -1, False, False, False)
            End If

            ' A dummy read stops after the buttons, so no error handling, knob update or macro
            ' runs.
            If Dummy_Read Then Return State

            'Input Triggered
            If .E_Byte <> 0 Then
                ' Bit 0 of the error byte causes a reset shutdown. Bit 1 causes a timeout shutdown
                ' only while both the manual and CNC flags are set. Bit 2 reports latched inputs.
                .E = True
                If .E_Byte.TestBit(0) Then Shutdown("Reset", Nothing)
                If .E_Byte.TestBit(1) AndAlso .F_CNC AndAlso .F_MAN Then Shutdown("Timeout", Nothing)
                If .E_Byte.TestBit(2) Then
                    ' Latched input bits come from U32(4, 4), separate from the live .INP bits
                    ' read at offset 6.
                    Dim I As UInteger = USB.U32(4, 4)
                    For x = 0 To Firmware.INP_CNT - 1
                        If I.IsBitClear(x) Then
                            Select Case Inputs.InputTypes(x)
                                Case InputType.Limit, InputType.Limit_YL, InputType.Limit_YR
                                    .E_LIM = True : Last_LIM = x
                                    ' A suppressed limit still sets E_LIM and Last_LIM, and the
                                    ' spindle is still stopped after the loop.
                                    If No_LIM_MSG Then Continue For
                                    CNC_MSG("Limit_Input_Triggered", New String() {Inputs.Name(x), To_Hotkey(Get_Value(m_Tastatur.Hotkeys, "OVR"))}, ResetState.Lock, False, 0)
                                    EscapePressed = True

                                Case InputType.Probe, InputType.Probe_TLS
                                    ' On this single-line If, the escape is part of the Then
                                    ' branch, so a probe hit aborts only when it is reported
                                    ' (messages enabled and no probing in progress).
                                    .E_SNS = True : If Not No_SNS_MSG AndAlso ProbeKind = ToolpathMode.None Then CNC_MSG("SNS_Triggered", New String() {Inputs.Name(x), To_Hotkey(Get_Value(m_Tastatur.Hotkeys, "OVR"))}, ResetState.Lock, False, 0) : EscapePressed = True

                                Case InputType.Fault : .E_ERR = True : EscapePressed = True : CNC_MSG("Error_Input_Triggered", New String() {Inputs.Name(x), To_Hotkey(Get_Value(m_Tastatur.Hotkeys, "OVR"))}, ResetState.Lock, False, 0)

                            End Select
                        End If
                    Next
                    Spindle_SET(False, -1, False, False, False) 'Bei Eingabe (LIM, ERR, SNS) immer Spindel stoppen
                End If
            End If

            ' For the first 2 s after Start_T, the OK button, the knobs and the macros are
            ' ignored.
            If Sekunden(Start_T) < 2 Then Return State

            OK_BTN_Check()
            'Werte ermitteln
            If Handwheel.FeedKnobEnabled Then
                ' The feed knob maps the calibrated F_Min..F_Max ADC range to 0..100 %, updated
                ' only when the reading passes the hysteresis step.
                If Hysterese(.ADC(0), Last_F_ADC_Value, ADC_Schrittweite) Then FeedOverride = Clamp(Anteil(.ADC(0), Handwheel.F_Min, Handwheel.F_Max, 0, 100), 0, 100)
            End If
            If Handwheel.SpindleKnobEnabled Then
                If Hysterese(.ADC(1), Last_S_ADC_Value, ADC_Schrittweite) Then
                    SpeedOverride = Clamp(Anteil(.ADC(1), Handwheel.S_Min, Handwheel.S_Max, 0, 200), 0, 200)
                    ' Gives a dead band at 100 %: 92..108 snaps to 100. Below it, dividing by 0.92
                    ' keeps 92 continuous (46 becomes 50). Above it, /0.92 - 17 maps 108 to about
                    ' 100.4 and 200 to about 200.4, which is clamped to 200.
                    If I_Range(SpeedOverride, 92, 108) Then SpeedOverride = 100 Else If SpeedOverride < 92 Then SpeedOverride = Clamp(SpeedOverride / 0.92, 0, 200) Else SpeedOverride = Clamp(SpeedOverride / 0.92 - 17, 0, 200)
                End If
            End If
            ' Any change of the override is pushed to the spindle at the current Rpm, keeping its
            ' on/off state.
            If Was_Diff(Last_S_Overr, SpeedOverride) Then Spindle_SET(SPINDLE_ON, Rpm, False, False, False)

            If Modus(ControlMessage.Statustimer, ControlMessage.Handrad) Then
                'Die Live - Makros triggern
                For I As InputType = InputType.M_1 To InputType.M_10
                    Dim J As Byte = I - InputType.M_1
                    ' A macro slot reacts only if it is free or owned by inputs, and only when the
                    ' input differs from its Pressed flag, so each press and each release yields
                    ' one Add_Macro.
                    If CncMachine.Macros.Action_Owner(J).IsInArray(New [Enum]() {InputSource.Free, InputSource.Input}) AndAlso Input_Triggered(I) <> Macros.Pressed(J) Then Add_Macro(Input_Triggered(I), J, InputSource.Input)
                Next
            End If
        End With
        Return State
    End Function

    ''' <summary>
    ''' Decodes the older frame layout: a one-byte free count and offsets shifted by one byte. It
    ''' does not feed the sensor averagers.
    ''' </summary>
    Private Function Get_State_Legacy(Optional Dummy_Read As Boolean = False) As c_State
        Dim SP As c_State = State
        If Not USB.Read(CMD.Get_State, Firmware.GS_CNT, Nothing, 0.5, False) Then State = New c_State With {.E = True} : Return State

        State = New c_State : With State
            .Period = Now.Second
            .Free = USB.B(1)
            .E_Byte = USB.B(2)
            .INP = USB.U32(5, 4)
            .F_MAN = USB.B(0).TestBit(0)
            .F_CNC = USB.B(0).TestBit(1)
            For I = 0 To 4 : .ADC(I) = USB.U16(9 + I * 2) : Next

            If Not Active Then Return State

            If Handwheel.TWI_Connected Then
                .TWI_Frame = USB.B(20)
                If SP.TWI_Frame <> .TWI_Frame Then TWI_Last_Frame = Now : TWI_Reset_Counter = 0
                If HR_CS_OK() AndAlso USB.B(19) = 1 AndAlso Sekunden(TWI_Last_Frame) < 0.5 Then
                    .HR_INP = USB.U16(7)
                Else
                    .ADC(0) = SP.ADC(0) : .ADC(1) = SP.ADC(1)
                    For A = Axis.AxisX To Axis.AxisZ : .ADC(2 + A) = Handwheel.Joy_Center(A) * (65536 / 100) : Next
                    .HR_INP = UInteger.MaxValue
                    TWI_Try_Reset()
                End If
            Else
                ' Without a pendant on these boards, inputs 8 and 9 are copied into the pendant
                ' start and spindle bits, so the shared button logic below handles them.
                If Firmware.FW.IsInArray(New [Enum]() {FirmwareTarget.E_328B_PB, FirmwareTarget.C_328_PB}) Then
                    If .INP.IsBitClear(8) Then .HR_INP.ClearBit(HandwheelButton.Prog_Start, True) 'CNC-Start
                    If .INP.IsBitClear(9) Then .HR_INP.ClearBit(HandwheelButton.Spindle_Start, True) 'Spindel
                End If
            End If

            ' On this board, inputs 27 to 31 always act as pendant buttons; either 28 or 30 counts
            ' as the stop bit.
            If Firmware.FW = FirmwareTarget.E_2560 Then
                If .INP.IsBitClear(29) Then .HR_INP.ClearBit(HandwheelButton.Spindle_Start, True) 'Spindel
                If .INP.IsBitClear(27) Then .HR_INP.ClearBit(HandwheelButton.Prog_Start, True) 'Fred
                If .INP.IsBitClear(30) OrElse .INP.IsBitClear(28) Then .HR_INP.ClearBit(HandwheelButton.Stopp, True) 'ESC-Pause
                If .INP.IsBitClear(31) Then .HR_INP.ClearBit(HandwheelButton.OK, True) 'OK
            End If

            'HR - Buttons(CNC - Start, Spindel, ESC)
            Dim Cancelled As Boolean = Modus(ControlMessage.Simulieren_Jetzt)
            If Input_Triggered(InputType.CNC_Start) OrElse .HR_INP.IsBitClear(HandwheelButton.Prog_Start) Then
                If BTN_CNC_T = -1 Then BTN_CNC_T = Now.ToOADate()
                If BTN_CNC_T AndAlso Sekunden(DateTime.FromOADate(BTN_CNC_T)) >= SelectDouble(Cancelled, 0, 0.5) Then BTN_CNC_T = 0 : If Cancelled OrElse Dummy_Read Then EscapePressed = True Else Req_Prog_Start = True
            Else : BTN_CNC_T = -1
            End If

            If Input_Triggered(InputType.Spindle_Start) OrElse .HR_INP.IsBitClear(HandwheelButton.Spindle_Start) Then
                If BTN_Spindle_T = -1 Then BTN_Spindle_T = Now.ToOADate()
                If BTN_Spindle_T AndAlso Sekunden(DateTime.FromOADate(BTN_Spindle_T)) >= SelectDouble(SPINDLE_ON, 0, 0.5) Then BTN_Spindle_T = 0 : If Cancelled OrElse Dummy_Read Then EscapePressed = True Else If Modus(ControlMessage.Statustimer, ControlMessage.Handrad) Then Spindle_SET(Not SPINDLE_ON, -1, False, False, False)
            Else : BTN_Spindle_T = -1
            End If

            If .HR_INP.IsBitClear(HandwheelButton.Stopp) OrElse Input_Triggered(InputType.Pause_Stop) Then
                If Command <> ControlMessage.Statustimer Then
                    If .HR_INP.IsBitClear(HandwheelButton.Stopp) Then CNC_MSG("ESC_by_HR_BTN", Nothing, ResetState.Lock, False, 0)
                    If Input_Triggered_Nr(InputType.Pause_Stop) <> -1 Then CNC_MSG("ESC_by_Input", New String() {Inputs.Name(Input_Triggered_Nr(InputType.Pause_Stop))}, ResetState.Lock, False, 0)
                End If
                EscapePressed = True : If Not Cancelled Then Spindle_SET(False, -1, False, False, False)
            End If

            If Dummy_Read Then Return State

            'Input Triggered
            If .E_Byte <> 0 Then
                .E = True
                If .E_Byte.TestBit(0) Then Shutdown("Reset", Nothing)
                If .E_Byte.TestBit(1) AndAlso .F_CNC AndAlso .F_MAN Then Shutdown("Timeout", Nothing)
                If .E_Byte.TestBit(2) Then
                    Dim I As UInteger = USB.U32(3, 4)
                    For x = 0 To Firmware.INP_CNT - 1
                        If I.IsBitClear(x) Then
                            Select Case Inputs.InputTypes(x)

                                Case InputType.Limit, InputType.Limit_YL, InputType.Limit_YR
                                    .E_LIM = True : Last_LIM = x
                                    If No_LIM_MSG Then Continue For
                                    CNC_MSG("Limit_Input_Triggered", New String() {Inputs.Name(x), To_Hotkey(Get_Value(m_Tastatur.Hotkeys, "OVR"))}, ResetState.Lock, False, 0)
                                    EscapePressed = True

                                Case InputType.Probe, InputType.Probe_TLS : .E_SNS = True : If Not No_SNS_MSG AndAlso ProbeKind = ToolpathMode.None Then CNC_MSG("SNS_Triggered", New String() {Inputs.Name(x), To_Hotkey(Get_Value(m_Tastatur.Hotkeys, "OVR"))}, ResetState.Lock, False, 0) : EscapePressed = True

                                Case InputType.Fault : .E_ERR = True : EscapePressed = True : CNC_MSG("Error_Input_Triggered", New String() {Inputs.Name(x), To_Hotkey(Get_Value(m_Tastatur.Hotkeys, "OVR"))}, ResetState.Lock, False, 0)

                            End Select
                        End If
                    Next
                    Spindle_SET(False, -1, False, False, False) 'Bei Eingabe (LIM, ERR, SNS) immer Spindel stoppen
                End If
            End If

            If Sekunden(Start_T) < 2 Then Return State

            OK_BTN_Check()

            'Werte ermitteln
            If Handwheel.FeedKnobEnabled Then
                If Hysterese(.ADC(0), Last_F_ADC_Value, ADC_Schrittweite) Then FeedOverride = Clamp(Anteil(.ADC(0), Handwheel.F_Min, Handwheel.F_Max, 0, 100), 0, 100)
            End If
            If Handwheel.SpindleKnobEnabled Then
                If Hysterese(.ADC(1), Last_S_ADC_Value, ADC_Schrittweite) Then
                    SpeedOverride = Clamp(Anteil(.ADC(1), Handwheel.S_Min, Handwheel.S_Max, 0, 200), 0, 200)
                    If I_Range(SpeedOverride, 92, 108) Then SpeedOverride = 100 Else If SpeedOverride < 92 Then SpeedOverride = Clamp(SpeedOverride / 0.92, 0, 200) Else SpeedOverride = Clamp(SpeedOverride / 0.92 - 17, 0, 200)
                End If
            End If
            If Was_Diff(Last_S_Overr, SpeedOverride) Then Spindle_SET(SPINDLE_ON, Rpm, False, False, False)

            ' Unlike the AVR64 decoder, live macros here run only in Statustimer mode, not in
            ' Handrad.
            If Modus(ControlMessage.Statustimer) Then
                'Die Live - Makros triggern
                For I As InputType = InputType.M_1 To InputType.M_10
                    Dim J As Byte = I - InputType.M_1
                    If CncMachine.Macros.Action_Owner(J).IsInArray(New [Enum]() {InputSource.Free, InputSource.Input}) AndAlso Input_Triggered(I) <> Macros.Pressed(J) Then Add_Macro(Input_Triggered(I), J, InputSource.Input)
                Next
            End If
        End With
        Return State
    End Function

    Public Function Get_State(Optional ByVal Dummy_Read As Boolean = False) As c_State
        ' The DB64 firmware check selects the decoder; both update State and return it.
        Get_State = If(Firmware.DB64(), Get_State_AVR64(Dummy_Read), Get_State_Legacy(Dummy_Read))
    End Function

#Disable Warning IDE1006 ' Benennungsstile
    ''' <summary>
    ''' Combines four OK sources: the pendant bit, an OK input, the OK hotkey and GP_OK_BTN. It
    ''' returns True once per press after Wait seconds (at once for Wait 0), and otherwise returns
    ''' the default False. For example, with Wait 0.5, the first poll stores the time and the poll
    ''' at 0.5 s fires.
    ''' </summary>
    Private Function OK_BTN(Wait As Double) As Boolean
#Enable Warning IDE1006 ' Benennungsstile
        If State.HR_INP.IsBitClear(HandwheelButton.OK) OrElse Input_Triggered(InputType.OK) OrElse HOTK_P("OK") OrElse GP_OK_BTN Then
            If OK_BTN_Press_Start = -1 Then
                If Wait = 0 Then
                    OK_BTN_Press_Start = 0 : Return True
                Else
                    OK_BTN_Press_Start = Now.ToOADate
                End If
            ElseIf OK_BTN_Press_Start Then
                If Sekunden(DateTime.FromOADate(OK_BTN_Press_Start)) >= Wait Then
                    OK_BTN_Press_Start = 0 : Return True
                End If
            End If
        Else : OK_BTN_Press_Start = -1
        End If
    End Function

#Disable Warning IDE1006 ' Benennungsstile
    ''' <summary>
    ''' The branches share OK_BTN_Press_Start, so the first branch whose condition holds consumes
    ''' the press. Edge probing, point collection and dialog confirmation therefore take priority
    ''' over zeroing.
    ''' </summary>
    Private Sub OK_BTN_Check()
#Enable Warning IDE1006 ' Benennungsstile
        If Not CNC_Fred_Running Then
            If ProbeKind = ToolpathMode.Edge AndAlso OK_BTN(0.5) Then CNC_WND.AT_XYZ_Probe_Hit() : Exit Sub
            If ProbeKind = ToolpathMode.Collect AndAlso OK_BTN(Ramp_Jump_Near) Then Call PR_P_Add(True) : Exit Sub
            ' Holding the dialog lock keeps the Waiting_For_OK check and the close request
            ' consistent with the dialog side.
            SyncLock Dialog_Sync.Lock_Object
                If Dialog_Sync.Waiting_For_OK AndAlso OK_BTN(0.25) Then Req_DLG_Close = True : Exit Sub
            End SyncLock
            ' With no probe mode, an OK press probes along the trailing axis and remembers the
            ' position. A further press without moving zeroes all axes.
            If ProbeKind = 0 AndAlso OK_BTN(0.5) Then
                If OK_BTN_Last_Pos = Abs_Pos() Then Zero_All(True, True)
                If OK_BTN_Last_Pos <> Abs_Pos() AndAlso Antasten(Trail_Axis(), True, True, True) Then OK_BTN_Last_Pos = Abs_Pos()
            End If
        End If
    End Sub
    Private Function Input_Triggered(Typ As InputType) As Boolean
        Return Input_Triggered_Nr(Typ) <> -1
    End Function

    ''' <summary>
    ''' Returns the first input index whose configured type matches and whose live bit in State.INP
    ''' is clear (active-low), or -1. During Get_State, State already refers to the frame being
    ''' filled.
    ''' </summary>
    Private Function Input_Triggered_Nr(Typ As InputType) As Integer
        For I = 0 To Firmware.INP_CNT - 1
            If Inputs.InputTypes(I) = Typ AndAlso State.INP.IsBitClear(I) Then Return I
        Next
        Return -1
    End Function


    Public Sub Surface_Scan(Grid As Double, Retract As Double, Preview As Boolean)
        CNC_MSG_CLR("Scan_Points", ResetState.None)
        If Not SNS_Available() OrElse Not IS_Prog_Loaded(True) Then Exit Sub
        ' The grid constructor produces the probe points L; an empty grid ends the operation
        ' before any message or motion.
        Surface = New c_S_Scan(Grid) : If Surface.L.Count = 0 Then Exit Sub
        CNC_WND.CNC_Anzeige.Refresh()
        CNC_MSG("Scan_Points", New String() {Surface.L.Count.ToString()}, ResetState.Lock, False, 0)
        ' Preview stops after showing the point count, and a failed lock also prevents probing.
        If Preview OrElse Not Lock(ControlMessage.Modell_Neuberechnen) Then Exit Sub
        PR_M_Set(ToolpathMode.No_Auto_Back_Off)
        Dim Success As Boolean = Scan(Surface, Retract)
        ' The probe mode is reset and the lock released whether or not the scan succeeded.
        PR_M_Set(ToolpathMode.None) : Unlock()
        If Not Success Then Exit Sub
        Surface.Create_Grid()
        Dim NC_Old As New List(Of NcCommand)
        ' The old lines are copied and the list is cleared, so every line is rebuilt through
        ' Add_NC_Line with surface-adjusted Z.
        NC_Old.AddRange(NcLines) : NcLines.Clear()
        ' Starts at the second line because each segment runs from a line's previous position
        ' L_Pos to its own position.
        For I = 1 To NC_Old.Count - 1
            With NC_Old(I)
                ' Each segment is subdivided at a quarter of the grid spacing so the surface
                ' offset is sampled densely along it.
                With New Contour2({NC_Old(I).L_Pos(), NC_Old(I).Position}).Interpolationskontur(Grid * 0.25, 0, True, False)
                    If NC_Old(I).G00 Then
                        Dim Hx As Double = Double.MinValue
                        ' For a rapid move, the highest surface-adjusted Z along the segment
                        ' becomes the target height, so the tool clears the surface.
                        For Each P As _Punkt.Point4D In (.Points) : Hx.SetIfHigher(P.Z + Surface.Interpolate(P)) : Next

                        ' The following line (or the same line at the end) is sampled too, so a
                        ' retract can reach the height its next move needs.
                        With NC_Old(Min(I + 1, NC_Old.Count - 1))
                            Dim Hx2 As Double = Double.MinValue
                            With New Contour2({.L_Pos(), .Position}).Interpolationskontur(Grid * 0.25, 0, True, False)
                                For Each P As _Punkt.Point4D In (.Points) : Hx2.SetIfHigher(P.Z + Surface.Interpolate(P)) : Next
                            End With

                            'Eilbewegung / Absenken am Spannner
                            If NC_Old(I).Delta.Z > 0 AndAlso NC_Old(I).Delta.X = 0 AndAlso NC_Old(I).Delta.Y = 0 AndAlso .G00 AndAlso .Delta.Z = 0 Then ' Fahren Rückzug
                                Add_NC_Line(New NcCommand(New _Punkt.Point4D(NC_Old(I).Position.X, NC_Old(I).Position.Y, Hx2, 0), NC_Old(I)))
                            Else
                                Add_NC_Line(New NcCommand(New _Punkt.Point4D(NC_Old(I).Position.X, NC_Old(I).Position.Y, Hx, 0), NC_Old(I)))
                            End If
                        End With
                    Else
                        ' Cutting moves become one line per interpolated point, each lifted by the
                        ' surface height there.
                        For Each P As _Punkt.Point4D In .Points : Add_NC_Line(New NcCommand(New _Punkt.Point4D(P.X, P.Y, P.Z + Surface.Interpolate(P), 0), NC_Old(I))) : Next
                    End If
                    ' Only the last generated line keeps the original command code.
                    NcLines.Last.CMD = NC_Old(I).CMD
                End With
            End With
        Next
        Calc_Decelerations() : CNC_WND.Starte_Aufgabe(ProbeMode.CNC, False) : CNC_WND.CNC_Anzeige.Repaint()
    End Sub

    ''' <summary>
    ''' Returns True only after every grid point has been probed. On escape, a side hit or a missed
    ''' surface it returns False after reporting.
    ''' </summary>
    Public Function Scan(Surface As c_S_Scan, Retract As Double) As Boolean
        With Surface
            ' Last_H tracks the highest Z seen, used as the safe height for long travels and for
            ' the final retract.
            Dim Last_H As Double = Abs_Pos().MillimeterValue.Z
            No_SNS_MSG = True : No_Softlimits = True
            Dim I As Integer = 0
            Do
                ' Points more than two grid steps away get a full move to the safe height; nearby
                ' points only retract by Retract.
                If _Punkt.Distance2D(Pos.MillimeterValue, .L(I)) > .Raster * 2 Then
                    MoveAbsoluteMm(Last_H, Axis.AxisZ, -1, False, True, -1, False, False, True)
                Else
                    MoveRelativeMm(Retract, Axis.AxisZ, -1, False, True, -1, False, False, True)
                End If
                If Abs_Pos().MillimeterValue.Z > Last_H Then Last_H = Abs_Pos().MillimeterValue.Z
                MoveAbsolute(.L(I), Double.MinValue, -1, False, False, -1)
                If EscapePressed Then Return False
                If State.E Then CNC_MSG("Scan_Side_Hit", Nothing, ResetState.Lock, False, 0) : Return False
                ' Probes down up to 100 mm at the scan feed; the probe input ends the move.
                MoveRelativeMm(-100, Axis.AxisZ, MISC.Surface_Scan_F, False, False, -1, False, False, True)
                If EscapePressed Then Return False
                If Not State.E_SNS Then CNC_MSG("Scan_No_Hit", Nothing, ResetState.Lock, False, 0) : Return False
                ' The first hit defines Z zero, so all later measurements are heights relative to
                ' it.
                If I = 0 Then Set_Pos_MM(Axis.AxisZ, 0, False, False) : Scan_Nullpunkt = Pos.MillimeterValue
                ' The measured position replaces the planned point, and Fetch_Next_Point returns
                ' -1 when no points remain.
                .L(I) = Pos.MillimeterValue
                I = .Fetch_Next_Point(.L(I))
            Loop While I <> -1
            ' After the last point, the machine lifts to the safe height and returns to the first
            ' probe position.
            MoveAbsoluteMm(Last_H, Axis.AxisZ, -1, False, True, -1, False, False, True)
            MoveAbsolute(Scan_Nullpunkt, Double.MinValue, -1, False, False, -1) : CNC_MSG("Scan_Success", Nothing, ResetState.Lock, False, 0) : Return True
        End With
    End Function
End Class



End Namespace
