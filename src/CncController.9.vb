' Drives a step-and-direction motion controller over USB. Ramp_Create turns per-axis resolution,
' feed limits and acceleration distance into an oversampling factor, a sine acceleration table and
' a frequency-to-index lookup, and the other ramp helpers read these. MoveRelative splits a
' relative move into accelerate, cruise and decelerate segments in Buffer. CNC_Run then starts
' CNC_Fred on a background thread, which streams Buffer to the device and advances Pos, while
' CNC_Wait_End polls until CNC_Fred_Running clears. Manual jogging is a separate path:
' Man_Motion_Start, repeated Man_Motion_Update calls, then Man_Motion_End, with each reply's step
' count added to Pos.
Imports System.Math

Namespace Calleza
Partial Public Class CncController

#Region "Vars"
    ''' <summary>
    ''' Set elsewhere and consumed once by CNC_Fred, which calls MMS_SET(False) and clears the flag.
    ''' </summary>
    Public MMS_REQ_CHANGE As Boolean
    ''' <summary>
    ''' Output index waiting to be switched by CNC_Fred to the state in OUT_REQ_ON; -1 means nothing
    ''' is pending.
    ''' </summary>
    Public OUT_REQ_CHANGE As Int32
    Public OUT_REQ_ON As Boolean

    Public Fast_Diag As Boolean
    ''' <summary>
    ''' A value within I_Range(1, 100) selects a custom step pulse length; any other value uses the
    ''' automatic pulse length.
    ''' </summary>
    Public Step_Length As Double
    Public XY_Swap As Boolean
    ''' <summary>
    ''' Honoured by Ramp_Create only when it is 1, 2 or 4.
    ''' </summary>
    Public Oversampling_OVR As Int32

    Dim Zeitmesslauf As Boolean

    ''' <summary>
    ''' Set by Displayupdate to the line of the buffer entry being executed, only while lines are
    ''' being counted.
    ''' </summary>
    Public Aktuelle_Zeile As Int32
    Private Zeile As c_Code_Line
#End Region

    ''' <summary>
    ''' The sentinel -Double.MaxValue means travel up to the Z travel limit; any other value goes
    ''' through MM2S.
    ''' </summary>
    Public Sub MR_UP_Limited(Z As Double)
        If Z = -Double.MaxValue Then
            'Zur oberen Grenze fahren
            Z = REF.TravelLimit.StepValue(Axis.AxisZ) - Abs_Pos()(Axis.AxisZ)
        Else
            Z = MM2S(Z, Axis.AxisZ)
        End If
        ' With limits enabled, Z is capped at the distance left to the limit, in the limit's
        ' units. For example, a limit of 1000 with Z at 900 caps a request of 300 to 100.
        If REF.TravelLimitEnabled Then Z = Min(Z, REF.TravelLimit.StepValue(Axis.AxisZ) - Abs_Pos()(Axis.AxisZ))
        MoveRelativeAxisMm(Z, Axis.AxisZ, -1, False, True, -1, False, False, True)
    End Sub

    ''' <summary>
    ''' Ramp_Create sets this to 256 / Oversampling - 1: 255, 127 or 63.
    ''' </summary>
    Public c_CMD_Max_Steps As Int32

    Public IgnoreLimit As Boolean
    Public IgnoreLimitYL As Boolean
    Public IgnoreLimitYR As Boolean
    Public IgnoreSensor As Boolean
    Public IgnoreToolSensor As Boolean
    Public INV_IN As Int32

    Private StepYLeftRightEnabled As Boolean

    ''' <summary>
    ''' Acts only on DB64 firmware. An enable is skipped while StepYLeftRightEnabled is already set,
    ''' but a disable always writes. On Lpt64Db it sets or clears the two Y step pins; otherwise it
    ''' uses bits 32 and 64 of port B.
    ''' </summary>
    Private Sub Y_LR_ENABLE(YL As Boolean, YR As Boolean, ENA As Boolean) 'ENA: true - ENABLE - DST; false - DISABLE - DCL
        If Not Firmware.DB64() Then Exit Sub
        If Not ENA OrElse Not StepYLeftRightEnabled Then 'Disable, wenn zuvor keine Enable
            StepYLeftRightEnabled = ENA
            If Firmware.FW = FirmwareTarget.Lpt64Db Then
                ' A step pin left at -1 (a single Y motor) has no port to switch.
                YL = YL AndAlso Lpt.Pin_OK(Lpt.LPT_STP(1, 0)) : YR = YR AndAlso Lpt.Pin_OK(Lpt.LPT_STP(1, 1))
                If ENA AndAlso YL Then IO_W(Lpt.Port_Register(Lpt.LPT_STP(1, 0), PortRegister.DST), Lpt.Pin_Mask(Lpt.LPT_STP(1, 0)))
                If ENA AndAlso YR Then IO_W(Lpt.Port_Register(Lpt.LPT_STP(1, 1), PortRegister.DST), Lpt.Pin_Mask(Lpt.LPT_STP(1, 1)))
                If Not ENA AndAlso YL Then IO_W(Lpt.Port_Register(Lpt.LPT_STP(1, 0), PortRegister.DCL), Lpt.Pin_Mask(Lpt.LPT_STP(1, 0)))
                If Not ENA AndAlso YR Then IO_W(Lpt.Port_Register(Lpt.LPT_STP(1, 1), PortRegister.DCL), Lpt.Pin_Mask(Lpt.LPT_STP(1, 1)))
            Else
                If ENA AndAlso YL Then IO_W(AvrRegisters.PRT_REG("B", PortRegister.DST), 2 ^ 5)
                If ENA AndAlso YR Then IO_W(AvrRegisters.PRT_REG("B", PortRegister.DST), 2 ^ 6)
                If Not ENA AndAlso YL Then IO_W(AvrRegisters.PRT_REG("B", PortRegister.DCL), 2 ^ 5)
                If Not ENA AndAlso YR Then IO_W(AvrRegisters.PRT_REG("B", PortRegister.DCL), 2 ^ 6)
            End If
        End If
    End Sub

#Region "Manual Control"
    ''' <summary>
    ''' Per-axis step increments in 1/256 step units from the previous manual update. They are used
    ''' to credit the steps reported by the next reply.
    ''' </summary>
    Private Man_Motion_Add As Int32()
    Private Man_Motion_Dir As _Punkt.Point4D
    Private Man_Motion_Sum As _Punkt.Point4D
    Private Last_F As Double
    Public Man_Motion_Beep As Boolean
    Public Last_Move_Axis As Axis

    ''' <summary>
    ''' Jogs by the given per-axis amounts using a trapezoid profile. The Ignore flags and INV_IN
    ''' are copied into fields only for the duration of the move and reset on every exit.
    ''' </summary>
    Public Sub MoveRelative(Optional IX As Int32 = 0, Optional IY As Int32 = 0, Optional IZ As Int32 = 0, Optional F As Double = -1, Optional IG_LIM As Boolean = False, Optional IG_SNS As Boolean = False, Optional INV_IN As Int32 = -1, Optional IG_LIM_YL As Boolean = False, Optional IG_LIM_YR As Boolean = False, Optional IG_TLS As Boolean = True)
        Dim MV As _Punkt.Point4D, Feed_Save As Double, Steps As Int32, Rampstep As Int32, Lasermode_Save As Boolean

        Lasermode_Save = Lasermode
        ' Laser mode is off during the move, so CNC_Fred sends the Z byte and not a PWM value.
        Lasermode = False

        Me.IgnoreLimit = IG_LIM
        Me.IgnoreLimitYL = IG_LIM_YL
        Me.IgnoreLimitYR = IG_LIM_YR
        Me.IgnoreSensor = IG_SNS
        Me.IgnoreToolSensor = IG_TLS
        Me.INV_IN = INV_IN

        Config(Pin_Mask_CNC(), False)
        ' Disables only the Y sides whose limits are being ignored; both sides are re-enabled at
        ' the end.
        Y_LR_ENABLE(IG_LIM_YL, IG_LIM_YR, False)

        ENA_Output(True, False)

        Feed_Save = Feed
        ' -1 requests the fastest feed, and F_Check then limits it. Anything below 0.1 is raised
        ' to 0.1.
        If F = -1 Then F = Double.MaxValue
        If F < 0.1 Then F = 0.1

        MV = New _Punkt.Point4D(IX, IY, IZ, 0)
        If SL_Move_OK(MV) Then
            Steps = VEC_L(MV * Achsfaktor)
            If Steps = 0 Then GoTo Ende

            Remember_Move_Axis(MV)

            F = F_Check(F, MV)

            ' Acceleration and deceleration together never exceed Steps. For example, Steps 7 with
            ' Ramp_Soll 10 gives Rampstep 3 and a cruise of 1.
            Rampstep = Min(Ramp_Soll(F), Int((Steps) / 2))

            Reset_Cruncher()
            Crunch(MV, Rampstep, AxisMotion.Accelerate, -1, F, 0, 0)
            Crunch(MV, Steps - 2 * Rampstep, AxisMotion.Move, -1, F, 0, 0)
            Crunch(MV, Rampstep, AxisMotion.Decelerate, -1, F, 0, 0)
        Else
            GoTo Ende
        End If

        ' Each of the limit and sensor groups passes if it has no error or if its message is
        ' enabled and not ignored. The move runs only when both groups pass, or when Clear_Errors
        ' returns True.
        If (Not No_LIM_MSG AndAlso Not IG_LIM OrElse Not State.E_LIM) AndAlso (Not No_SNS_MSG AndAlso Not IG_SNS OrElse Not State.E_SNS) OrElse Clear_Errors(False, True, False) Then

            ' Appends two trailing entries that copy the last entry's line, PWM and Restzeit.
            If Buffer.Count > 0 Then
                For i As Int32 = 0 To 1
                    Buffer.Add(New c_CNC_Buffer_Item(Nothing, Buffer.Last.Zeile, 0, 1, Buffer.Last.PWM, Buffer.Last.Restzeit))
                Next
            End If

            CNC_Run(False)
            CNC_Wait_End()
        End If

        ' Cleanup runs on every path, including zero-length or refused moves.
        Ende:

        Buffer.Clear()

        Feed = Feed_Save

        PR_Check()

        ENA_Output(False, False)
        Lasermode = Lasermode_Save

        Y_LR_ENABLE(True, True, True)

        Me.IgnoreLimit = False
        Me.IgnoreLimitYL = False
        Me.IgnoreLimitYR = False
        Me.IgnoreSensor = False
        Me.IgnoreToolSensor = True
        Me.INV_IN = -1
    End Sub

    ''' <summary>
    ''' Resets the fractional step sums and sends one zero-feed update, so the first real update
    ''' starts from a stopped state.
    ''' </summary>
    Public Sub Man_Motion_Start(Beep As Boolean, D As _Punkt.Point4D)

        Man_Motion_Beep = Beep

        ENA_Output(True, False)

        Man_Motion_Sum = Nothing
        Man_Motion_Update(Nothing, 0)
        Get_State(False)
        Config(Pin_Mask_Man(), False)

        Remember_Move_Axis(D)

    End Sub

    ''' <summary>
    ''' Sends one manual-motion command with the new direction and feed, then updates Pos from the
    ''' step count in the reply.
    ''' </summary>
    Public Sub Man_Motion_Update(D As _Punkt.Point4D, F As Double)
        Dim MC_Zeit As HexCodec.ByteSplitter
        Dim MC_Ramp As HexCodec.ByteSplitter
        Dim P As Double
        Dim Bytes(2) As Byte
        Dim RX_Steps As Int32

        F = F_Check(F, D)

        SL_F_Check(D, F)

        'Check ob Frequenz > 0
        If Hz2Timer(FeedToHz(F * Oversampling, Axis.AxisA)).U32 = 0 Then F = 0

        If Man_Motion_Beep Then
            ' Beeps at 800 Hz on a change from stopped to moving and at 500 Hz on a change from
            ' moving to stopped.
            If F > 0 AndAlso Last_F = 0 Then Sound.Beep(800, 50)
            If Last_F > 0 AndAlso F = 0 Then Sound.Beep(500, 50)
            Last_F = F
        End If

        ' With zero feed MC_Ramp keeps its default value; otherwise the ramp is twice the table
        ' index, and at least 2.
        If F > 0 Then MC_Ramp.I32 = Max(F2Ramp(F) * 2, 2)
        MC_Zeit = Hz2Timer(FeedToHz(F * Oversampling, Axis.AxisA))

        For A As Axis = Axis.AxisX To Axis.AxisZ
            ' The axis bytes are stored in reverse, with X last; XY_Swap then exchanges the X and
            ' Y bytes.
            Bytes(2 - A) = Addierwert(D(A), VEC_L(D * Achsfaktor))
        Next
        If XY_Swap Then Swap(Bytes(1), Bytes(2))

        USB.Read(CMD.Motion_Update, 2, Arrayfunktionen.Concat_B_A(Bytes, {MC_Zeit.B16, MC_Zeit.B08, MC_Ramp.B16, MC_Ramp.B08, Dir_Byte(D)}), 0.5, False)
        RX_Steps = USB.U16(0)

        For A As Axis = Axis.AxisX To Axis.AxisZ

            ' Steps are credited using the previous increments and direction, because the reply
            ' counts steps made under the earlier command. For example, a sum of 200 plus 3 steps
            ' at 100 gives 500; Int(500/256) rises from 0 to 1, so Pos moves one step.
            P = Int(Man_Motion_Sum(A) / 256)
            Man_Motion_Sum(A) += RX_Steps * Man_Motion_Add(A)
            Pos(A) += (Int(Man_Motion_Sum(A) / 256) - P) * mathematik.Sign(Man_Motion_Dir(A))

            'Spindeln Periodenlängen (Restanteil)
            Man_Motion_Add(A) = Addierwert(D(A), VEC_L(D * Achsfaktor))
        Next

        Trail_Add(Pos)
        Remember_Move_Axis(D)
        Man_Motion_Dir = D

        Get_State(False)
        Config(Pin_Mask_Man(), False)

        ' Lets pending window messages run between updates.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Keeps sending zero-feed updates until the device clears F_MAN or reports an error, so the
    ''' deceleration steps are still counted. A final update collects the last count.
    ''' </summary>
    Public Sub Man_Motion_End()
        Do
            Get_State(False)
            Man_Motion_Update(Man_Motion_Dir, 0)
        Loop While Not State.E AndAlso State.F_MAN

        Get_State(False)
        Man_Motion_Update(Man_Motion_Dir, 0)

        PR_Check()
        ENA_Output(False, False)

        CNC_WND.Wheel_Dir = Man_Motion_Dir
        ' Requests the handwheel only when it is not the current command and no error is present.
        If Command <> ControlMessage.Handrad AndAlso Not State.E Then HR_Request(Axis.AxisN)
    End Sub

    Public Sub Remember_Move_Axis(Dir As _Punkt.Point4D)
        ' A null direction keeps the previous axis.
        If Null(Dir) Then Exit Sub
        Last_Move_Axis = Main_Axis(Dir, Axis.AxisX)
    End Sub
    ''' <summary>
    ''' Records absolute positions in millimetres. After more than 20 points, once the trail is
    ''' longer than Max(2 × Back_Off_Distance, 2), it is cut to its last Max(Back_Off_Distance, 1).
    ''' For example, a back-off of 3 trims at over 6 down to 3.
    ''' </summary>
    Public Sub Trail_Add(P As _Punkt.Point4D)
        Trail.Add(Abs.MillimeterValue + P.MillimeterValue)

        If Trail.Count > 20 AndAlso Trail.Länge() > Max(MISC.Back_Off_Distance * 2, 2) Then
            Trail = Trail.Endstück(Max(MISC.Back_Off_Distance, 1))
        End If
    End Sub

    ''' <summary>
    ''' Vector from the start to the end of the last L of the trail.
    ''' </summary>
    Public Function Trail_Dir(Optional L As Double = 0.5) As _Punkt.Point4D
        Dim Tail As Contour2 = Trail.Endstück(L)
        Return Tail.Last() - Tail.First()
    End Function

    Public Function Trail_Axis() As Axis
        Return Main_Axis(Trail_Dir(0.5), Axis.AxisX)
    End Function

    Public Function Trail_Axis_Sign(A As Axis) As Double
        Return mathematik.Sign(Trail_Dir(0.5)(A))
    End Function

#End Region

#Region "Ramp"

    Private Hz_Max As Int32
    Private Hz_2_Ramp As Int32()

    Private Trägheit As _Punkt.Point4D

    ''' <summary>
    ''' Step period in microseconds at Ramp_Maxfeed; for example, 20 kHz gives 50. Ramp_Create
    ''' multiplies Ramp_Maxfeed by Oversampling, so later calls return the period at the oversampled
    ''' rate.
    ''' </summary>
    Private Function StepMicroseconds() As Double
        Return 1 / FeedToHz(Ramp_Maxfeed, Axis.AxisA) * 1000 * 1000
    End Function
    Public Pulse_Length_Value_Legacy As Byte
    ''' <summary>
    ''' The step period divided by Oversampling, minus 2, clamped to 1..255.
    ''' </summary>
    Private Function PL_Autovalue_Legacy() As Byte
        Return Clamp(StepMicroseconds() / Oversampling - 2, 1, 255)
    End Function
    Private Function PL_Customvalue_Legacy() As Byte
        ' For example, Step_Length 5 gives 9.
        Return Step_Length * 2 - 1
    End Function

    Private Function PL_Value() As Byte
        ' A custom length is capped at 80 % of the step period; otherwise PL_Auto is used.
        Return SelectInt(I_Range(Step_Length, 1, 100), PulseLengthFromTime(Min(Step_Length, StepMicroseconds() * 0.8)), PL_Auto())
    End Function
    Private Function PL_Auto() As Byte
        ' Half the step period without oversampling, or the period / 1.5 with it.
        Return PulseLengthFromTime(StepMicroseconds() / SelectDouble(Oversampling = 1, 2, 1.5))
    End Function
    Private Function PulseLengthFromTime(Time As Double) As Byte
        ' Converts microseconds to firmware ticks at F_Res per second after subtracting 1 µs, then
        ' clamps to 1..255. At 16,000,000 per second, 5 µs gives 64.
        Return Clamp((Time - 1) * (Firmware.F_Res / 1000 / 1000), 1, 255)
    End Function

    Public Ramp_Times As Double()
    ''' <summary>
    ''' Must run before the ramp lookups, Hz2Timer callers and CNC_Fred, since they read Step_Res,
    ''' Achsfaktor, Oversampling, Ramp_Length and Hz_2_Ramp. Returns False when the step frequency
    ''' exceeds the firmware maximum.
    ''' </summary>
    Public Function Ramp_Create(Optional Silent As Boolean = False) As Boolean

        'Achsfaktoren berechnen
        ReDim Ramp(32000)

        For A As Axis = Axis.AxisX To Axis.AxisZ
            Step_Res(A) = Dist_Rev(A) / Step_Rev(A)
        Next

        ' Index 3 holds the finest resolution, so each Achsfaktor is at least 1.
        Step_Res(3) = Min(Step_Res(Axis.AxisX), Step_Res(Axis.AxisY), Step_Res(Axis.AxisZ), Double.MaxValue)
        For A As Axis = Axis.AxisX To Axis.AxisZ
            Achsfaktor(A) = Step_Res(A) / Step_Res(3)
        Next

        Worst_Achsfaktor = Max(Achsfaktor(Axis.AxisX), Achsfaktor(Axis.AxisY), Achsfaktor(Axis.AxisZ), Double.MinValue)

        If Not Fast_Diag Then
            ' Fast_Diag uses the vector length of the axis maxima instead of the largest one.
            Ramp_Maxfeed = Max(Fmax(Axis.AxisX), Fmax(Axis.AxisY), Fmax(Axis.AxisZ), Double.MinValue)
        Else
            Ramp_Maxfeed = Sqrt(Fmax(Axis.AxisX) ^ 2 + Fmax(Axis.AxisY) ^ 2 + Fmax(Axis.AxisZ) ^ 2)
        End If

        Dim F_Low As Double, F_High As Double, Hz As Double
        F_Low = 1 / 8
        F_High = 1 / 4

        Hz = FeedToHz(Ramp_Maxfeed, Axis.AxisA)

        ' Picks oversampling from the step rate relative to F_Max. For example, with F_Max 100
        ' kHz, 20 kHz lies between 12.5 and 25 kHz and gives 2.
        If Hz >= 0 AndAlso Hz <= Firmware.F_Max * F_Low Then 'Hz <= Max / 8 -> Oversampling = 4
            Oversampling = 4
        ElseIf Hz >= Firmware.F_Max * F_Low AndAlso Hz <= Firmware.F_Max * F_High Then 'Hz <= Max / 4 -> Oversampling = 2
            Oversampling = 2
        ElseIf Hz >= Firmware.F_Max * F_High AndAlso Hz <= Firmware.F_Max Then 'Hz <= Max -> Oversampling = 1
            Oversampling = 1
        Else

            If Silent Then Return False

            Dim Values As New List(Of String)

            Values.Add(D2S(Firmware.F_Max / 1000, Unit2.None, "", True, -1, False, False, ""))
            For A As Axis = Axis.AxisX To Axis.AxisZ
                Values.AddRange({D2S(Fmax(A), Unit2.mm_s, "", True, -1, False, False, ""), D2S(Fmax(A), Einstellungen.Feed_Calleza, "", True, -1, False, False, ""), D2S(Dist_Rev(A), Einstellungen.Length_Calleza, "", True, -1, False, False, ""), D2S(Step_Rev(A), Unit2.None, "", True, -1, False, False, ""),
                           D2S(Achsfaktor(A), Unit2.Float_4, "", True, -1, False, False, ""), CStr(Round(Fmax(A) / Dist_Rev(A) * Step_Rev(A) * Achsfaktor(A) / 1000)) + _
                           "kHz"})
            Next

            Dialogs.Show_Message("CNC_MSG_FStep_Max", Values.ToArray, True)
            Return False

        End If

        If ContainsInt(Oversampling_OVR, {1, 2, 4}) Then Oversampling = Oversampling_OVR

        ' With a custom pulse, oversampling is halved until the automatic value is no smaller than
        ' the custom value, or until it reaches 1.
        If Oversampling > 1 AndAlso I_Range(Step_Length, 1, 100) Then
            Do While PL_Autovalue_Legacy() < PL_Customvalue_Legacy() AndAlso Oversampling > 1
                Oversampling /= 2
            Loop
        End If

        ' The largest product, 63 × 4 = 252, still fits the byte that CNC_Fred writes for Length ×
        ' Oversampling.
        c_CMD_Max_Steps = 256 / Oversampling - 1

        ' This runs before Ramp_Maxfeed is rescaled below, so the pulse length uses the unscaled
        ' maximum feed. The custom value is only worked out for a custom length, as it does not fit a
        ' byte otherwise.
        Pulse_Length_Value_Legacy = Min(If(I_Range(Step_Length, 1, 100), PL_Customvalue_Legacy(), PL_Autovalue_Legacy()), StepMicroseconds() * 1.6)

        Dim Max_Ramp_Length = Firmware.Ramp_Memory / 2 - c_Ramp_Zusatzeinträge

        If Not Fast_Diag Then
            ' Acceleration distance in finest steps, times Oversampling, clamped; Fast_Diag adds a
            ' factor of √3. Ramp_Maxfeed becomes oversampled here.
            Ramp_Length = Clamp(Acc_Dist / Step_Res(3) * Oversampling, c_Ramp_Zusatzeinträge, Max_Ramp_Length)
            Ramp_Maxfeed = Max(Fmax(Axis.AxisX), Fmax(Axis.AxisY), Fmax(Axis.AxisZ), Double.MinValue) * Oversampling
        Else
            Ramp_Length = Clamp(Acc_Dist / Step_Res(3) * Oversampling * Sqrt(3), c_Ramp_Zusatzeinträge, Max_Ramp_Length)
            Ramp_Maxfeed = Sqrt(Fmax(Axis.AxisX) ^ 2 + Fmax(Axis.AxisY) ^ 2 + Fmax(Axis.AxisZ) ^ 2) * Oversampling
        End If

        For i As Int32 = 0 To Ramp_Length - 1
            ' Quarter-sine ramp from the Fmin frequency at index 0 to the Ramp_Maxfeed frequency
            ' at the last index.
            Ramp(i) = FeedToHz(Fmin, Axis.AxisA) + Math.Sin(i / (Ramp_Length - 1) * PI / 2) * FeedToHz(Ramp_Maxfeed - Fmin, Axis.AxisA)
        Next
        For i As Int32 = 0 To c_Ramp_Zusatzeinträge - 1
            ' Pads the table with copies of the top frequency.
            Ramp(Ramp_Length + i) = Ramp(Ramp_Length - 1)
        Next

        ReDim Hz_2_Ramp(Hz_Max)

        Dim J As Int32 = 0
        ' Hz_2_Ramp(J) becomes the first index whose frequency exceeds J. For example, with Ramp =
        ' {100, 150}, J 0..99 maps to 0 and J 100..149 maps to 1. The clamp keeps writes inside
        ' the array.
        For I As Int32 = 0 To Ramp_Length - 1
            Do While J < Ramp(I)
                Hz_2_Ramp(Clamp(Post_Inc(J, 1, Integer.MaxValue), 0, Hz_Max)) = I
            Loop
        Next

        ' Frequencies above the ramp top map to the last index.
        For I As Int32 = J To Hz_Max
            Hz_2_Ramp(I) = Ramp_Length - 1
        Next

        ReDim Ramp_Times(32000)
        For I As Int32 = 0 To Ramp_Length - 1
            ' Running time in seconds to reach each ramp entry; entry 0 is 1 / Ramp(0).
            Ramp_Times(I) = Ramp_Times(Max(I - 1, 0)) + 1 / Ramp(I)
        Next

        Return True
    End Function

    Private Function Jump_Allowance(A As Axis, Far As Boolean, F As Double) As Double
        ' The full Trägheit value at zero feed falls to zero at Fmax along a cosine, and is
        ' multiplied by 1.5 when Far is set.
        Jump_Allowance = Trägheit(A) * Math.Cos(F / Fmax(A) * PI / 2) * SelectDouble(Far, 1.5, 1)
    End Function

    Public Function F2Ramp(F As Double) As Int32
        Return Hz2Ramp(FeedToHz(F, Axis.AxisA))
    End Function

    Public Function Ramp_Soll(F As Double) As Int32
        ' Capped at (Ramp_Length - 1) / Oversampling.
        Return Min(F2Ramp(F) / Oversampling + 1, Int((Ramp_Length - 1) / Oversampling))
    End Function

    Public Function Hz2Ramp(Hz As Double) As Int32
        ' Values beyond the table return the last ramp index; a fractional value is rounded when
        ' used as an index.
        Hz = Math.Abs(Hz * Oversampling)
        If Hz > UBound(Hz_2_Ramp) Then Return Ramp_Length - 1
        Return Hz_2_Ramp(Hz)
    End Function

    Public Function FeedToHz(F As Double, Optional A As Axis = Axis.AxisA) As Double
        Return F / Step_Res(A)
    End Function

    ''' <summary>
    ''' Timer reload is 65536 - CLK / Hz + 40. Results below 32768 are replaced by 32768 - CLK / 64
    ''' / Hz, so values of 32768 and above use the first form. With CLK 16,000,000, 1000 Hz gives
    ''' 49576 and 100 Hz gives 30268; zero Hz gives an all-default result.
    ''' </summary>
    Public Function Hz2Timer(Hz As Double) As HexCodec.ByteSplitter
        If Hz = 0 Then Return Nothing

        Hz2Timer.I32 = 65536 - Firmware.CLK / Hz + 40

        If Hz2Timer.I32 < 32768 Then
            Hz2Timer.I32 = 32768 - Firmware.CLK / 64 / Hz
        End If

        If Hz2Timer.I32 < 0 Then Hz2Timer.I32 = 0
        Return Hz2Timer
    End Function
#End Region

#Region "CNC-Execution"
    Public CNC_Prog_Running As Boolean
    Private Count_Lines As Boolean
    Private Buffer As List(Of c_CNC_Buffer_Item)
    Public Restzeit As Double

    Public Property FeedOverride As Double
        Get
            Return _feedOverride
        End Get
        Set(value As Double)
            ' Repeated assignments of the same value post no messages.
            If _feedOverride = value Then Exit Property

            ' A zero override during homing, parking or tool-length measurement posts an escape
            ' message and sets EscapePressed.
            If value = 0 AndAlso Modus(ControlMessage.Referenzfahrt, ControlMessage.Parken, ControlMessage.Werkzeuglängenmessung) Then CNC_MSG("ESC_by_F0", Nothing, ResetState.Lock, False, 0) : EscapePressed = True
            If value = 0 AndAlso _feedOverride > 0 Then CNC_MSG("F_OVR_0", Nothing, ResetState.Manual, True, 0)
            If value <> 0 AndAlso _feedOverride = 0 Then CNC_MSG_CLR("F_OVR_0", ResetState.None)

            _feedOverride = value
        End Set
    End Property
    Public _feedOverride As Double
    Public F_Measurement_OVR As Double

    Private Sub CNC_Run(Count_Lines As Boolean)
        If Modus(0) Then Shutdown("Unlocked", Nothing) : Exit Sub
        ' ReadAndSet returns the old flag and sets it, so a second thread is not started while one
        ' runs.
        If ReadAndSet(CNC_Fred_Running) Then Exit Sub

        CNC_Prog_Running = Count_Lines

        modul_paint.Screen.Suppress = True
        Me.Count_Lines = Count_Lines
        ' The focused control is removed here and restored by CNC_Wait_End.
        _CNC_Run_CTRL = CNC_WND.ActiveControl
        CNC_WND.ActiveControl = Nothing

        Dim t As New Threading.Thread(New Threading.ThreadStart(AddressOf CNC_Fred)) With {.Priority = Threading.ThreadPriority.Highest, .IsBackground = True} : t.Start()
    End Sub

    Private _CNC_Run_CTRL As Control

    Private Sub CNC_Wait_End()
        ' Polls every 10 ms while processing events.
        Do While CNC_Fred_Running : DoEvents_Sleep(10) : Loop
        CNC_Prog_Running = False
        Buffer.Clear()
        modul_paint.Screen.Suppress = False
        CNC_WND.ActiveControl = _CNC_Run_CTRL
    End Sub

    Private Sub Displayupdate(ByRef Finished_CMD As Int32, End_CMD As Int32)
        ' Adds each finished entry's Delta to Pos. Because the parameter is ByRef, it ends one
        ' past End_CMD, so the next call continues from there; it stays unchanged when End_CMD is
        ' lower.
        For Finished_CMD = Finished_CMD To End_CMD
            Pos = Pos + Buffer(Finished_CMD).Delta
        Next

        If Count_Lines AndAlso Buffer.Count > Finished_CMD Then
            Aktuelle_Zeile = Buffer(Finished_CMD).Zeile
            If FeedOverride > 0 Then
                ' Remaining time scales inversely with the override; for example, 50 % doubles it.
                Restzeit = Buffer(Max(Finished_CMD, 0)).Restzeit / (FeedOverride / 100)
            Else
                Restzeit = 0
            End If
        End If
    End Sub

    Private Sub CNC_Fred()
        Dim Data(16384) As Byte
        Dim Sent As Int32 = 0
        Dim Finished As Int32 = 0
        Dim First_Run As Boolean = True
        Dim F_Current As Double = -1
        Dim Rest As Int32

        Get_State(False)
        If EscapePressed OrElse State.E Then CNC_Fred_Running = False : Exit Sub

        ' The first pass runs even before the device reports F_CNC, so the first data and the
        ' start command can be sent.
        Do While First_Run OrElse State.F_CNC
            If Game_Pad IsNot Nothing Then Game_Pad.CNC_Fred_Support()

            If F_Current <> FeedOverride OrElse F_Measurement_OVR <> -1 Then
                If FeedOverride <> 100 Then Zeitmesslauf = False

                ' In measurement mode the override rises by 1 per pass up to 100 while OK is held,
                ' and otherwise falls by 3 toward F_Measurement_OVR. Otherwise it moves 1 per pass
                ' toward FeedOverride.
                If F_Measurement_OVR <> -1 Then
                    If KEY_P(Keys.Return, True, False) OrElse UInt32Extensions.IsBitClear(State.HR_INP, HandwheelButton.OK) OrElse Input_Triggered(InputType.OK) Then
                        F_Current = Min(F_Current + 1, 100)
                    Else
                        F_Current = Max(F_Current - 3, F_Measurement_OVR)
                    End If
                ElseIf F_Current = -1 OrElse Math.Abs(F_Current - FeedOverride) <= 1 Then
                    F_Current = FeedOverride
                Else
                    F_Current -= mathematik.Sign(F_Current - FeedOverride)
                End If

                Dim Timer_Value As HexCodec.ByteSplitter = Hz2Timer(FeedToHz(Feed * Oversampling * (F_Current / 100), Axis.AxisA))
                ' The two timer bytes are sent in opposite orders depending on the firmware.
                If Firmware.DB64() Then USB.Send(New Byte() {CMD.Set_Feed_Override, Timer_Value.B16, Timer_Value.B08}, -1)
                If Not Firmware.DB64() Then USB.Send(New Byte() {CMD.Set_Feed_Override, Timer_Value.B08, Timer_Value.B16}, -1)
            End If

            If OUT_REQ_CHANGE <> -1 Then
                OUT_SET(OUT_REQ_CHANGE, OUT_REQ_ON, False, True)
                OUT_REQ_CHANGE = -1
            End If
            If ReadAndReset(MMS_REQ_CHANGE) Then MMS_SET(False)

            ' Entries still queued in the device (CMD_CNT - Free) are not yet counted, and a
            ' further two entries are held back.
            Displayupdate(Finished, Sent - (Firmware.CMD_CNT - State.Free) - 2)

            ' A pause is sent on every pass while escaping; the loop exits only once the override
            ' is 0.
            If EscapePressed Then USB.Send(CByte(CMD.Prog_pause))
            If EscapePressed AndAlso FeedOverride = 0 Then Exit Do

            If State.Free > 0 AndAlso Sent < Buffer.Count Then
                Dim Index As Int32 = 2
                Data(0) = CMD.Prog_data
                ' Sends at most 255 entries per packet, limited by free device slots and the
                ' entries left, at 5 bytes each after the 2-byte header.
                Data(1) = Min(State.Free, Buffer.Count - Sent, 255, Integer.MaxValue)
                For i As Int32 = 0 To Data(1) - 1
                    With Buffer(Sent)
                        Data(Post_Inc(Index, 1, Integer.MaxValue)) = .Acc_Dec_Dir
                        Data(Post_Inc(Index, 1, Integer.MaxValue)) = .Length * Oversampling
                        For A As Axis = Axis.AxisX To Axis.AxisZ
                            Data(Post_Inc(Index, 1, Integer.MaxValue)) = Addierwert(.Delta(A), .Length)
                        Next
                        ' Exchanges the X and Y bytes; in laser mode the Z byte carries PWM
                        ' instead.
                        If XY_Swap Then Swap(Data(Index - 2), Data(Index - 3))
                        If Lasermode Then Data(Index - 1) = .PWM
                    End With
                    Sent += 1
                Next
                USB.Send(Data, Index)
                If ReadAndReset(First_Run) Then USB.Send(CByte(CMD.Prog_start))
            Else
                Sleep(5)
            End If

            Get_State(False)
            ' The device stopped while entries remained and no escape was requested.
            If Not State.F_CNC AndAlso Not EscapePressed AndAlso Sent < Buffer.Count Then Shutdown("Underrun", {Port})
            If State.E Then Exit Do
        Loop

        Displayupdate(Finished, Sent - (Firmware.CMD_CNT - State.Free) - 2)

        USB.Read(CMD.Get_Kommandorest, 1, Nothing, 0.5, False)
        Rest = USB.B(0)
        ' Adds the part of the interrupted entry already executed: (Length × Oversampling - Rest +
        ' 1) steps at that entry's increments, in 1/256 step units.
        If Rest <> 0 OrElse Finished <> 0 Then
            For A As Axis = Axis.AxisX To Axis.AxisZ
                Pos(A) += Int(Addierwert(Buffer(Finished).Delta(A), Buffer(Finished).Length) * (Buffer(Finished).Length * Oversampling - Rest + 1) / 256) * mathematik.Sign(Buffer(Finished).Delta(A))
            Next
        End If

        Trail_Add(Pos)
        CNC_Fred_Running = False
    End Sub

    Private Dir_Bits_FWD As Byte(), Dir_Bits_BWD As Byte(), Dir_Bits_LST As Byte()

    ''' <summary>
    ''' The forward bit for each axis is B_8(A) unless the axis is inverted; the backward bit is the
    ''' opposite.
    ''' </summary>
    Public Sub Config_Dir_Bits()
        For A As Axis = Axis.AxisX To Axis.AxisZ
            Dir_Bits_FWD(A) = SelectInt(Inverted(A), B_8(A), 0)
        Next
        For A As Axis = Axis.AxisX To Axis.AxisZ
            Dir_Bits_BWD(A) = SelectInt(Inverted(A), 0, B_8(A))
        Next
        If XY_Swap Then
            Swap(Dir_Bits_FWD(0), Dir_Bits_FWD(1))
            Swap(Dir_Bits_BWD(0), Dir_Bits_BWD(1))
        End If
    End Sub

    Public Function Dir_Byte(P As _Punkt.Point4D) As Byte
        Dim Result As Byte = 0
        For A As Axis = Axis.AxisX To Axis.AxisZ
            ' A zero component keeps that axis's last direction bit, so its direction output does
            ' not change.
            If P(A) < 0 Then Dir_Bits_LST(A) = Dir_Bits_BWD(A)
            If P(A) > 0 Then Dir_Bits_LST(A) = Dir_Bits_FWD(A)
            Result += Dir_Bits_LST(A)
        Next
        Return Result
    End Function

#End Region

End Class
End Namespace
