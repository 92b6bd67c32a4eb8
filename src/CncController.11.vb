Namespace Calleza
Partial Public Class CncController

#Region "Fields"
    Public NC_Lines As List(Of c_Code_Line)
    Public NPL As List(Of _Punkt.Point4D)
    Public ToolSetter As ToolLengthSensorSettings
    Public TP As TouchPlateSettings
    Public WC As WebcamSettings
    ''' <summary>Guards Command, the lock of the controller.</summary>
    Public ML As Object
    ''' <summary>The last locks taken, for the debug log.</summary>
    Public CM_Log As Ring_Buffer
    Public Strom As _Punkt.Point4D
    ''' <summary>Per axis, percent of Fmax that a sudden feed change may not exceed.</summary>
    Public Inertia As _Punkt.Point4D
    Public HW_Prog As HardwareProfile
    Public HW_Prog_COM As String = ""
    Public HW_Test As HardwareExtra

    Public Estimate As Double
    Public Last_File As String = ""
    Public Last_Line As Integer
    Public Last_Angle As Double
    Private Current_Angle As Double
    Private Last_Saved, Last_Pos As NcCommand
    Private Interpreterbedarf, User_Interrupt As Boolean
    Private Additional_Delay As Double
    Private Invalid_CMDS As String = ""
    Private Invalid_CMDs_Counter As Integer
    Private ABS_XYZ As Boolean = True
    Private ABS_IJ As TriState = TriState.UseDefault
    Private G23_Error_Abs, G23_Error_Rel As Double
    Public Run_Repeat_Counter, Run_Repeat_Target As Integer
    Private CMD_Last As String = ""
    Public Segments_Total As Double
    Public Segments_Total_Delay As Double
    Public Segments_AVG_Delay As Double = 0.025
    Private Prog_Segments As Integer
    Private Crunch_Steps_Done As Integer
    Private Crunch_Done As _Punkt.Point4D
    ''' <summary>Finest steps of standstill inserted where an axis reverses.</summary>
    Public Step_Pause As Integer
    Public Manual_Reset As Boolean
    ''' <summary>Settings are only written while this is set.</summary>
    Public Save_Settings As Boolean = True
    Public Preset_Info As String = ""
    Public Debug_Local_Send As New List(Of String)
    Public KB_Active As Boolean = True
    Private _KB_Suppress_ID As Integer = -1
    Public Display_Abs As Boolean
    ''' <summary>Offset added when a position is set by probing (NP OFFSET).</summary>
    Public Antastoffset As _Punkt.Point4D
    Public HR_Stop_Request As Boolean
    Private Last_Pin_Logik As UInt32
    ''' <summary>Spray override in percent of the program's pulse frequency.</summary>
    Public MMS_OVR As Double = 100
    Private HR_Axis As Axis = Axis.AxisN

    ''' <summary>Jog directions of the keys D_N ... D_DN, indexed by their hotkey value.</summary>
    Private ReadOnly KBV As _Punkt.Point4D() = {New _Punkt.Point4D(0, 1, 0, 0), New _Punkt.Point4D(1, 1, 0, 0), New _Punkt.Point4D(1, 0, 0, 0), New _Punkt.Point4D(1, -1, 0, 0),
        New _Punkt.Point4D(0, -1, 0, 0), New _Punkt.Point4D(-1, -1, 0, 0), New _Punkt.Point4D(-1, 0, 0, 0), New _Punkt.Point4D(-1, 1, 0, 0), New _Punkt.Point4D(0, 0, 1, 0), New _Punkt.Point4D(0, 0, -1, 0)}
#End Region

    Public Sub New()
        Controller_ID = "Calleza V12.000"
        USB = New c_USB : TST_USB = New c_USB
        State = New c_State
        T_State = New System.Windows.Forms.Timer With {.Interval = 25}
        ML = New Object
        CM_Log = New Ring_Buffer(100)
        EEProm = New Byte(511) {}
        OUT_ON = New Boolean(15) {}
        OUT_OFF_TIME = New Date(15) {}
        CMD_Queue = New Queue(Of String)
        NcLines = New List(Of NcCommand)
        NC_Lines = New List(Of c_Code_Line)
        NPL = New List(Of _Punkt.Point4D)
        ProbePoints = New List(Of PointPair)
        Trail = New Contour2
        Buffer = New List(Of c_CNC_Buffer_Item)
        TST_Currents = New List(Of Contour2)
        TST_Current = New Contour2
        Inverted = New Boolean(2) {}
        Step_Res = New Double(3) {}
        Dir_Bits_FWD = New Byte(2) {} : Dir_Bits_BWD = New Byte(2) {} : Dir_Bits_LST = New Byte(2) {}
        Man_Motion_Add = New Integer(2) {}
        Bereich = New BoundingBox
        Zeile = New c_Code_Line("", False, 0, Double.MinValue)
        Last_Saved = New NcCommand : Last_Pos = New NcCommand

        FmSettings = New SpindleSettings
        Sensors = New SensorSettings
        OutputSettings = New OutputSettings
        Macros = New MacroSettings
        Mms = New SprayProgramSettings
        REF = New c_REF_S
        KeyboardMap = New KeyboardMouseSettings
        GamepadConfig = New GamepadSettings
        MISC = New c_MISC_S
        BootloaderSettings = New BootloaderSettings
        Inputs = New InputSettings
        Handwheel = New PendantSettings
        ToolSetter = New ToolLengthSensorSettings
        TP = New TouchPlateSettings
        WC = New WebcamSettings
        ToolChanger = New AtcController
        Lpt = New c_LPT_Adapter
        HardwareInfo = New c_HW_Info(Hardware.Klemmen_Adapter)
        Firmware = New FirmwareInfo(HardwareInfo.FW_Standard)

        Step_Rev = New _Punkt.Point4D(3200, 3200, 3200, 0)
        Dist_Rev = New _Punkt.Point4D(5, 5, 5, 0)
        Fmax = New _Punkt.Point4D(50, 50, 20, 0)
        Inertia = New _Punkt.Point4D(50)
        Strom = New _Punkt.Point4D(1.5)
        Acc_Dist = 2 : Fmin = 1
        Hz_Max = 300000
        Oversampling = 1
        SpeedOverride = 100 : _feedOverride = 100 : F_Measurement_OVR = -1
        OUT_REQ_CHANGE = -1 : Me.INV_IN = -1 : IgnoreToolSensor = True
        Enabled = True
    End Sub

#Region "Stop"
    ''' <summary>
    ''' Disconnects: with Ausschalten the spindle, outputs and enable line are switched off first.
    ''' </summary>
    Public Sub Stoppen(Optional Ausschalten As Boolean = False)
        If Active Then
            m_Tastatur.EscapePressed = True
            Prog_Stop()
            If Ausschalten AndAlso Lock(ControlMessage.Force) Then
                Spindle_SET(False, -1, False, False, False)
                For I As Integer = 0 To Outputs_Available() - 1 : OUT_SET(I, False, False, True) : Next
                ENA_Output(False, True)
                Unlock()
            End If
            Stop_Timers()
        End If
        USB.Close()
        Active = False
        SyncLock ML : Command = ControlMessage.Frei : End SyncLock
    End Sub

    ''' <summary>
    ''' Stops the controller on a fault and shows MSG. It may run on the streaming thread, so it
    ''' only sets flags, sends an escape and closes the port. It acts once until the next Init.
    ''' </summary>
    Public Sub Shutdown(MSG As String, P As String())
        If ReadAndSet(_Shutdown) Then Exit Sub
        m_Tastatur.EscapePressed = True
        CNC_MSG(MSG, P, ResetState.Init, False, 0)
        Debugging.Write("Shutdown", MSG)
        USB.Send(CByte(CMD.Prog_pause))
        Active = False
        If T_Still_Alive IsNot Nothing Then T_Still_Alive.Dispose()
        USB.Close()
    End Sub
#End Region

#Region "Board I/O"
    ''' <summary>
    ''' Sends the input masks (a set bit ignores that input) and the input inversion; unchanged
    ''' values are only sent with Force.
    ''' </summary>
    Public Sub Config(Mask As UInt32, Force As Boolean)
        If Not Force AndAlso Mask = Last_Pin_Mask AndAlso Pin_Logik() = Last_Pin_Logik Then Exit Sub
        If Firmware.DB64 Then Config_AVR64(Mask) : Exit Sub
        Last_Pin_Mask = Mask : Last_Pin_Logik = Pin_Logik()
        USB.Send({CByte(CMD.Config), Mask.ByteShift08, Mask.ByteShift16, Mask.ByteShift24, Mask.ByteShift32,
                  Last_Pin_Logik.ByteShift08, Last_Pin_Logik.ByteShift16, Last_Pin_Logik.ByteShift24, Last_Pin_Logik.ByteShift32})
    End Sub
    ''' <summary>
    ''' DB64: masks and inversion, then the channel CH to calibrate (0: none), the ADC count and
    ''' for ADC 1 to 7 the input channel and the reference.
    ''' </summary>
    Public Sub Config_AVR64(Mask As UInt32, Optional CH As Integer = 0)
        Last_Pin_Mask = Mask : Last_Pin_Logik = Pin_Logik()
        Dim B As New List(Of Byte) From {CByte(CMD.Config), Mask.ByteShift08, Mask.ByteShift16, Mask.ByteShift24, Mask.ByteShift32,
            Last_Pin_Logik.ByteShift08, Last_Pin_Logik.ByteShift16, Last_Pin_Logik.ByteShift24, Last_Pin_Logik.ByteShift32, CByte(CH), Firmware.ADC_CNT}
        For I As Integer = 1 To 7
            B.Add(Firmware.ADC_CHN(I)) : B.Add(Sensors.V_Ref(I))
        Next
        USB.Send(B.ToArray)
    End Sub

    ''' <summary>
    ''' Clears the board's error latch (always with Force, else only when State shows an error).
    ''' With Check the state is read again and True means no error is left.
    ''' </summary>
    Public Function Clear_Errors(Force As Boolean, Check As Boolean, Dummy_Read As Boolean) As Boolean
        If Not Force AndAlso Not State.E Then Return True
        USB.Send(CByte(CMD.Clear_Errors))
        If Not Check Then Return True
        Return Not Get_State(Dummy_Read).E
    End Function

    ''' <summary>Waits T ms while the status keeps being read; escape ends the wait.</summary>
    Public Sub GS_Sleep(T As Double)
        Dim S As Date = Now
        Do While Millisekunden(S) < T AndAlso Not m_Tastatur.EscapePressed
            Get_State(False)
            DoEvents_Sleep(10)
        Loop
    End Sub

    Public Function PRT_REG(P As String, R As PortRegister) As Integer
        Return AvrRegisters.PRT_REG(P, R, If(Firmware.DB64, Microcontroller.DB64, Microcontroller.M328))
    End Function

    ''' <summary>Writes V to the register at address A: {14, address low, high, value}.</summary>
    Public Sub IO_W(A As Integer, V As Double)
        If A < 0 Then Exit Sub
        USB.Send({CByte(CMD.Write_IO), CUInt(A).ByteShift08, CUInt(A).ByteShift16, CUInt(V).ByteShift08})
    End Sub
    ''' <summary>Writes to a named register; Bits ("S1S3", "B0") replaces V when given.</summary>
    Public Sub IO_W(R As String, Optional V As Double = 0, Optional Bits As String = "")
        If Bits <> "" Then V = CUInt(ParseUInt64(Bits))
        IO_W(AvrRegisters.ADDR(R, If(Firmware.DB64, Microcontroller.DB64, Microcontroller.M328)), V)
    End Sub
    Public Function IO_R(A As Integer) As Byte
        If A < 0 OrElse Not USB.Read(CMD.Read_IO, 1, {CUInt(A).ByteShift08, CUInt(A).ByteShift16}, 0.5, False) Then Return 0
        Return USB.B(0)
    End Function
    ''' <summary>Sets or clears one bit of a register (read, change, write).</summary>
    Public Sub IO_Bit(A As Integer, Bit As Integer, V As Boolean)
        If A < 0 Then Exit Sub
        Dim R As UInt32 = IO_R(A)
        R.SetBit(Bit, V)
        IO_W(A, R)
    End Sub
    ''' <summary>Pin P ("E2"): output level H; O makes it an output, else it is released as input.</summary>
    Public Sub IO_Pin(P As String, Optional H As Boolean = False, Optional O As Boolean = False)
        If P = "" Then Exit Sub
        Dim N As Integer = S2I(P.Substring(1), 0)
        IO_Bit(PRT_REG(P, PortRegister.OUT), N, H)
        IO_Bit(PRT_REG(P, PortRegister.DIR), N, O)
    End Sub
    Public Function IO_R_Pin(P As String) As Boolean
        Return CUInt(IO_R(PRT_REG(P, PortRegister.INP))).IsBitSet(S2I(P.Substring(1), 0))
    End Function

    ''' <summary>
    ''' Spray program Mms.Channel on the MMS output ({24, on, pulses per s, pulse ms low, high})
    ''' and its auxiliary outputs; off for channel -1 or a spindle-synchronised program while the
    ''' spindle stands. L takes the Coolant lock.
    ''' </summary>
    Public Sub MMS_SET(L As Boolean)
        If L AndAlso Not Lock(ControlMessage.Coolant) Then Exit Sub
        Dim C As Integer = Mms.Channel
        Dim Aus As Boolean = C < 0 OrElse C > 4 OrElse (Mms.Spindle_Sync(C) AndAlso Not SPINDLE_ON)
        If Firmware.MMS_Out Then
            If Aus Then
                USB.Send({CByte(CMD.Coolant), 0, 0, 0, 0})
            Else
                Dim T As UInt32 = CUInt(Clamp(Mms.PulseLength(C), 0, 65535))
                USB.Send({CByte(CMD.Coolant), 1, CByte(Clamp(Mms.PulseFrequency(C) * MMS_OVR / 100, 0, 255)), T.ByteShift08, T.ByteShift16})
            End If
        End If
        For O As Integer = 0 To Outputs_Available() - 1
            Dim An As Boolean = Not Aus AndAlso Mms.AUX_OUTS(C)(O)
            If An <> OUT_ON(O) AndAlso (An OrElse Mms.AUX_OUTS.Any(Function(x) x(O))) Then OUT_SET(O, An, False, True)
        Next
        If L Then Unlock()
    End Sub
#End Region

#Region "Console waits"
    ''' <summary>
    ''' Waits T ms, reading the status; with Show a message counts down, Text replacing the default
    ''' one. Keep_MSG leaves the message shown afterwards.
    ''' </summary>
    Public Sub CMD_Wait_ms(T As Double, Optional Show As Boolean = False, Optional Text As String = "", Optional Keep_MSG As Boolean = False)
        Dim M As String = If(Text = "", "Wait_Time", Text)
        Dim S As Date = Now
        Do While Millisekunden(S) < T AndAlso Not m_Tastatur.EscapePressed
            If Show Then CNC_MSG(M, {Microsoft.VisualBasic.Format((T - Millisekunden(S)) / 1000, "0.0s")}, ResetState.Lock, False, 0)
            Get_State(False)
            DoEvents_Sleep(10)
        Loop
        If Show AndAlso Not Keep_MSG Then CNC_MSG_CLR(M, ResetState.None)
    End Sub

    ''' <summary>Shows Text and waits for OK (button, pendant, input, Enter) or escape.</summary>
    Public Function CMD_Wait_Key(Text As String, Optional Keep_MSG As Boolean = False) As Boolean
        CNC_MSG("Wait_Key", {Text}, ResetState.Lock, False, 0)
        OK_BTN_Press_Start = -1
        Do Until m_Tastatur.EscapePressed
            Get_State(True)
            If OK_BTN(0) OrElse KEY_P(Keys.Enter, True, False) Then Exit Do
            DoEvents_Sleep(10)
        Loop
        If Not Keep_MSG Then CNC_MSG_CLR("Wait_Key", ResetState.None)
        Return Not m_Tastatur.EscapePressed
    End Function

    ''' <summary>
    ''' Waits until input I is on (An) or off; inputs are active low. Timeout in seconds (-1:
    ''' none) sets escape and shows Timeout_MSG.
    ''' </summary>
    Public Function CMD_Wait_Input(I As Integer, An As Boolean, Text As String, Keep_MSG As Boolean, Timeout As Double, Timeout_MSG As String) As Boolean
        If Not Input_Valid(I) Then Return False
        Dim M As String = If(Text = "", "Wait_Input", Text)
        CNC_MSG(M, {Inputs.Name(I)}, ResetState.Lock, False, 0)
        Dim S As Date = Now
        Do Until m_Tastatur.EscapePressed OrElse Get_State(True).INP.IsBitClear(I) = An
            If Timeout >= 0 AndAlso Sekunden(S) > Timeout Then
                m_Tastatur.EscapePressed = True
                If Timeout_MSG <> "" Then CNC_MSG(Timeout_MSG, {Inputs.Name(I)}, ResetState.Lock, False, 0)
                Exit Do
            End If
            DoEvents_Sleep(10)
        Loop
        If Not Keep_MSG Then CNC_MSG_CLR(M, ResetState.None)
        Return Not m_Tastatur.EscapePressed
    End Function
#End Region

#Region "Program"
    ''' <summary>
    ''' Stores a parsed move in steps, its feed (rapids: unlimited) lowered to what the axes allow
    ''' along it. A move shorter than one step is not stored (the next one covers it); the
    ''' interpreter, interrupt and delay marks then stay for the next stored move.
    ''' </summary>
    Public Sub Add_NC_Line(L As NcCommand)
        Last_Pos = L
        Update_Line(L)
        If NcLines.Count > 0 AndAlso L.Steps = 0 Then Exit Sub
        L.Feed = F_Check(L.Feed, L.Delta)
        NcLines.Add(L)
        Last_Saved = L
        Interpreterbedarf = False : User_Interrupt = False : Additional_Delay = 0
    End Sub

    ''' <summary>Steps, extent, speed plan and time estimate of the loaded program again.</summary>
    Public Sub Recalc()
        Bereich = New BoundingBox
        Last_Saved = New NcCommand
        For Each L In NcLines
            Update_Line(L) : Last_Saved = L
        Next
        If NcLines.Count > 0 Then Last_Pos = NcLines.Last
        Calc_Decelerations()
    End Sub

    ''' <summary>
    ''' Mirrors the program (MX or MY -1; 0 or 1 keep the axis) and turns it by Angle degrees about
    ''' the origin (Double.MinValue: no turn). Last_Angle keeps the total turn.
    ''' </summary>
    Public Sub Mirror_Rotate(MX As Double, MY As Double, Angle As Double)
        If NcLines.Count = 0 Then Exit Sub
        If Angle = Double.MinValue Then Angle = 0
        Dim C As Double = Math.Cos(Angle * Math.PI / 180), S As Double = Math.Sin(Angle * Math.PI / 180)
        For Each L In NcLines
            Dim P As _Punkt.Point4D = L.Position
            If MX = -1 Then P.X = -P.X
            If MY = -1 Then P.Y = -P.Y
            L.Position = New _Punkt.Point4D(P.X * C - P.Y * S, P.X * S + P.Y * C, P.Z, P.R)
        Next
        Current_Angle += Angle
        Last_Angle = Current_Angle
        Recalc()
        If CNC_WND IsNot Nothing Then CNC_WND.CNC_Anzeige.Reset_Ansicht()
    End Sub

    ''' <summary>False (with a message if MSG) while no program of at least two moves is loaded.</summary>
    Public Function IS_Prog_Loaded(MSG As Boolean) As Boolean
        If NcLines.Count >= 2 Then Return True
        If MSG Then CNC_MSG("No_Program", Nothing, ResetState.Lock, False, 0)
        Return False
    End Function

    ''' <summary>
    ''' The feed F along D (in steps), lowered so that no axis runs faster than its Fmax.
    ''' </summary>
    Public Function F_Check(F As Double, D As _Punkt.Point4D) As Double
        Dim L As Double = 0
        For A As Axis = Axis.AxisX To Axis.AxisZ : L += (D(A) * Step_Res(A)) ^ 2 : Next
        L = Math.Sqrt(L)
        If L = 0 Then Return F
        For A As Axis = Axis.AxisX To Axis.AxisZ
            If D(A) <> 0 Then F = Math.Min(F, Fmax(A) * L / Math.Abs(D(A) * Step_Res(A)))
        Next
        Return F
    End Function

    ''' <summary>The override key (limits and soft limits are passed) or an override input.</summary>
    Public Function Lim_OVR_Pressed() As Boolean
        Return HOTK_P("OVR") OrElse Input_Triggered(InputType.OVR)
    End Function
#End Region

#Region "Home and park"
    ''' <summary>Moves that run inside a program or console command use that lock.</summary>
    Private Function Own_Lock() As Boolean
        Return Not Modus(ControlMessage.Programm, ControlMessage.CMD_Active, ControlMessage.Referenzfahrt)
    End Function

    ''' <summary>
    ''' Reference run: axis by axis in REF.Order, toward the limit switch in REF.Dir (1: top end)
    ''' at Feed1, back off, touch again at Feed2 with Precise_Switch, back off. The switch is the
    ''' machine's 0 or TravelLimit of that axis.
    ''' </summary>
    Public Sub Home()
        If Not LIM_Available() Then CNC_MSG("LIM_NA", Nothing, ResetState.Lock, False, 0) : Exit Sub
        Dim Own As Boolean = Own_Lock()
        If Own AndAlso Not Lock(ControlMessage.Referenzfahrt) Then Exit Sub
        CNC_MSG("Homing", Nothing, ResetState.Lock, False, 0)
        REF.Homed = False
        For Each C As Char In REF.Order.ToUpperInvariant
            Dim A As Axis = Array.IndexOf(_Strings.AxisNames, CStr(C))
            If A < Axis.AxisX OrElse A > Axis.AxisZ Then Continue For
            Dim Dir As Double = If(REF.Dir(A) > 0, 1, -1)
            For Each F In If(REF.Precise_Switch, {REF.Feed1, REF.Feed2}, {REF.Feed1})
                No_LIM_MSG = True : No_Softlimits = True
                MoveRelativeMm(Dir * (REF.TravelLimit(A) * 1.5 + REF.Back_Off), A, F)
                If m_Tastatur.EscapePressed OrElse Not State.E_LIM Then GoTo Fail
                No_LIM_MSG = True : No_Softlimits = True
                MoveRelativeMm(-Dir * REF.Back_Off, A, F, True)
                If m_Tastatur.EscapePressed Then GoTo Fail
            Next
            Dim M As Double = If(Dir > 0, REF.TravelLimit(A) - REF.Back_Off, REF.Back_Off)
            Abs(A) = MM2S(M, A) - Pos(A)
        Next
        REF.Homed = True
        CNC_MSG_CLR("Homing", ResetState.None)
        If Own Then Unlock()
        If REF.Park_A_Home Then Parken(False)
        Exit Sub
Fail:
        CNC_MSG("Home_Fail", Nothing, ResetState.Lock, False, 0)
        If Own Then Unlock()
    End Sub

    ''' <summary>Takes the current position as the reference without moving.</summary>
    Public Sub Home_Set()
        For A As Axis = Axis.AxisX To Axis.AxisZ
            Abs(A) = If(REF.Dir(A) > 0, REF.TravelLimit.StepValue(A), 0) - Pos(A)
        Next
        REF.Homed = True
        CNC_MSG("Home_Set", Nothing, ResetState.Lock, False, 0)
    End Sub

    ''' <summary>Goes to REF.Park_Pos (machine position); Silent skips the not-homed message.</summary>
    Public Sub Parken(Silent As Boolean)
        If Not REF.Homed Then
            If Not Silent Then Check_Homed()
            Exit Sub
        End If
        If Not _Punkt.IsDefined(REF.Park_Pos) Then Exit Sub
        Dim Own As Boolean = Own_Lock()
        If Own AndAlso Not Lock(ControlMessage.Parken) Then Exit Sub
        Goto_Abs_Pos(REF.Park_Pos, "Parking", 0, Nothing, 0.01)
        If Own Then Unlock()
    End Sub
#End Region

#Region "Pendant"
    ''' <summary>Starts the handwheel counter of the board (command 25).</summary>
    Public Sub HR_Init()
        HR_Axis = Axis.AxisN
        If Firmware.Handwheel AndAlso Handwheel.JogWheelEnabled Then USB.Send(CByte(CMD.HR_Init))
    End Sub
    ''' <summary>The axis the handwheel moves (AxisN: none).</summary>
    Public Sub HR_Request(A As Axis)
        HR_Axis = A
    End Sub
    ''' <summary>Ends handwheel mode so another lock can be taken.</summary>
    Public Sub HR_Stop()
        HR_Stop_Request = False
        If Modus(ControlMessage.Handrad) Then Unlock()
    End Sub
    ''' <summary>
    ''' Reads the wheel counts (command 16, signed 16 bit) and moves the chosen axis by them; the
    ''' multiplier "a:b" gives a/b hundredths of a millimetre per count.
    ''' </summary>
    Public Sub HR_Check()
        If Not (Firmware.Handwheel AndAlso Handwheel.JogWheelEnabled) OrElse HR_Axis = Axis.AxisN OrElse HR_Axis > Axis.AxisZ Then Exit Sub
        If ReadAndReset(HR_Stop_Request) Then HR_Stop() : Exit Sub
        If Not USB.Read(CMD.Read_Handrad, 2, Nothing, 0.5, False) Then Exit Sub
        Dim N As Integer = CInt(USB.U16(0)) : If N > 32767 Then N -= 65536
        If N = 0 Then
            If Modus(ControlMessage.Handrad) Then Unlock()
            Exit Sub
        End If
        If Handwheel.JogWheelInverted(HR_Axis) Then N = -N
        If Not Modus(ControlMessage.Handrad) AndAlso Not Lock(ControlMessage.Handrad) Then Exit Sub
        Dim Teiler As Double = S2D(Strings.FieldAt(Handwheel.HR_Multiplier, 1, ":"c, "1"), Nothing, 1)
        Dim MM As Double = N * 0.01 * S2D(Strings.FieldAt(Handwheel.HR_Multiplier, 0, ":"c, "1"), Nothing, 1) / If(Teiler = 0, 1, Teiler)
        MoveRelativeMm(MM, HR_Axis, -1)
    End Sub
    ''' <summary>
    ''' Pendant frame check: the byte after frame number and mode equals the low byte of the sum
    ''' of the twelve pendant bytes (buttons, knobs, joystick).
    ''' </summary>
    Public Function HR_CS_OK() As Boolean
        Dim O As Integer = If(Firmware.DB64, 8, 7)
        Dim S As Integer = 0
        For I As Integer = O To O + 11 : S += USB.B(I) : Next
        Return (S And &HFF) = USB.B(O + 14)
    End Function
    ''' <summary>Restarts the pendant bus (I2C) once a second, three times at most per outage.</summary>
    Private Sub TWI_Try_Reset()
        If Sekunden(TWI_Last_Frame) < 1 OrElse TWI_Reset_Counter >= 3 Then Exit Sub
        TWI_Reset_Counter += 1 : TWI_Last_Frame = Now
        USB.Send({CByte(CMD.TWI_Transfer), 0})
    End Sub

    ''' <summary>
    ''' Pendant joystick: while it is out of its dead band the machine jogs, faster the further it
    ''' is pushed (Joy_Exp shapes the curve, Joy_Sensitivity percent of Fmax at full throw).
    ''' </summary>
    Public Sub Joy_Check()
        If Not Handwheel.JoystickEnabled OrElse _Punkt.Null(Joy_Vector()) Then Exit Sub
        If Not Lock(ControlMessage.Joystick) Then Exit Sub
        Man_Motion_Start(False, Joy_Vector())
        Do
            Dim V As _Punkt.Point4D = Joy_Vector()
            If _Punkt.Null(V) OrElse m_Tastatur.EscapePressed OrElse State.E Then Exit Do
            Man_Motion_Update(V, _Punkt.VEC_L(V * Fmax) * Handwheel.Joy_Sensitivity / 100)
        Loop
        Man_Motion_End()
        Unlock()
    End Sub
    Private Function Joy_Vector() As _Punkt.Point4D
        Dim V As New _Punkt.Point4D
        For A As Axis = Axis.AxisX To Axis.AxisZ
            Dim P As Double = State.ADC(2 + A) * 100 / 65536 - Handwheel.Joy_Center(A)
            If Math.Abs(P) <= Handwheel.Joy_Backlash(A) Then Continue For
            P = (Math.Abs(P) - Handwheel.Joy_Backlash(A)) / Math.Max(50 - Handwheel.Joy_Backlash(A), 1)
            V(A) = Math.Sign(State.ADC(2 + A) * 100 / 65536 - Handwheel.Joy_Center(A)) * Math.Min(P, 1) ^ (1 + Handwheel.Joy_Exp / 100) * If(Handwheel.JoystickInverted(A), -1, 1)
        Next
        Return V
    End Function
    ''' <summary>Takes the joystick's rest position as its centre.</summary>
    Public Sub Joy_Cal(MSG As Boolean)
        Get_State(True)
        For A As Axis = Axis.AxisX To Axis.AxisZ
            Handwheel.Joy_Center(A) = State.ADC(2 + A) * 100 / 65536
        Next
        If MSG Then CNC_MSG("Joy_Calibrated", Nothing, ResetState.Lock, False, 0)
    End Sub
    ''' <summary>Feed and spindle knobs: the user turns both to minimum, then to maximum.</summary>
    Public Sub FS_Cal()
        Dialogs.Show_Message("MSG_FS_Cal_Min", Nothing, True)
        Get_State(True) : Handwheel.F_Min = State.ADC(0) : Handwheel.S_Min = State.ADC(1)
        Dialogs.Show_Message("MSG_FS_Cal_Max", Nothing, True)
        Get_State(True) : Handwheel.F_Max = State.ADC(0) : Handwheel.S_Max = State.ADC(1)
    End Sub
#End Region

End Class
End Namespace
