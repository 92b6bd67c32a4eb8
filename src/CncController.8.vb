' Part of the CncController class that keeps the work-coordinate bookkeeping, zeroes and probes
' axes, runs a loaded NC program and routes every positioning call to MoveRelative. Positions are
' kept in steps as two parts: Pos (work coordinates) and Abs (offset), and Abs + Pos is the
' machine position. Set_Pos and Restore_Origin change the split between the two parts but keep the
' sum, and NPL holds earlier Abs values so a program origin can be restored. Program_Start locks
' the controller and calls Run, which executes the command lines with Exec_CNC_CMDS and approaches
' the start point. Run then fills Buffer through Fahre_Segment and Crunch and hands each filled
' chain to CNC_Run and CNC_Wait_End. Time_Sim uses the same ramp arithmetic as Fahre_Segment to
' store remaining-time estimates, and full runs feed their measured time back into it.
Namespace Calleza
Partial Public Class CncController
    ''' <summary>
    ''' Each coordinate is treated as a step count: it is rounded with CInt (banker's rounding at
    ''' .5) and converted per axis with S2MM. The fourth coordinate is always set to 0.
    ''' </summary>
    Function RoundPointToSteps(P As _Punkt.Point4D) As _Punkt.Point4D
        Return New _Punkt.Point4D(S2MM(CInt(P.X), Axis.AxisX), S2MM(CInt(P.Y), Axis.AxisY), S2MM(CInt(P.Z), Axis.AxisZ), 0)
    End Function
    Sub Restore_Origin(Previous As Boolean)
        ' With an empty list there is no origin to go back to, so positions stay unchanged.
        If NPL.Count = 0 Then Exit Sub
        If NPL.Count > 1 Then
            If Previous Then
                ' Only when Previous is set and the current offset equals the newest entry is that
                ' entry dropped, so the one before it is restored. The last remaining entry is
                ' never removed.
                If Abs = NPL.Last Then NPL.RemoveAt(NPL.Count - 1)
            End If
        End If
        ' Pos takes up the change in Abs, so Abs + Pos, the machine position, stays the same.
        ' Example: Abs.X 300, Pos.X 50 and restored Abs.X 100 give Pos.X 250, and the sum is still
        ' 350.
        Pos += Abs - NPL.Last
        Abs = NPL.Last
    End Sub

    ''' <summary>
    ''' Returns True when homed. Otherwise it posts a locking message and falls off the end, so the
    ''' result is the default False.
    ''' </summary>
    Function Check_Homed() As Boolean
        If REF.Homed Then Return True
        CNC_MSG("Home_NA", Nothing, ResetState.Lock, False, 0)
    End Function
    Function Get_Abs_Pos_M() As _Punkt.Point4D
        ' Point4D(Double.MinValue) is the failure result for both refusals. Callers must test for
        ' it before using the point.
        If Not Active Then Dialogs.Show_Message("MSG_CNC_Controller_Disabled", Nothing, True) : Return New _Punkt.Point4D(Double.MinValue)
        If Not REF.Homed Then Dialogs.Show_Message("MSG_CNC_Not_Homed", Nothing, True) : Return New _Punkt.Point4D(Double.MinValue)
        Dim P As _Punkt.Point4D = Abs_Pos.MillimeterValue
        ' Each of X, Y and Z is held inside 0 to that axis's travel limit. The fourth coordinate
        ' is left alone.
        If REF.TravelLimitEnabled Then
            For A As Axis = Axis.AxisX To Axis.AxisZ
                ClampInPlace(P(A), 0, REF.TravelLimit(A))
            Next
        End If
        Return P
    End Function
    Function Abs_Pos() As _Punkt.Point4D
        Return Abs + Pos
    End Function
    ''' <summary>
    ''' After this call the work position of P reads 0 on X and Y. Example: current work X 50 mm and
    ''' P.X 20 mm set X to 30 mm. Z is untouched, and the probe offset and speech are both
    ''' suppressed.
    ''' </summary>
    Sub Shift_2_Zero(P As _Punkt.Point4D)
        Set_Pos_MM(Axis.AxisX, Pos.MillimeterValue.X - P.X, False, False)
        Set_Pos_MM(Axis.AxisY, Pos.MillimeterValue.Y - P.Y, False, False)
    End Sub
    Sub Set_Pos_MM(A As Axis, V As Double, Optional Offset_Allowed As Boolean = True, Optional Speak As Boolean = True)
        Debugging.Write("POS", A.ToString, CStr(V), "", "", "", "", "", "", "", "", "")
        ' The millimetre value is converted to steps for the axis before it is stored.
        Call Set_Pos(A, MM2S(V, A), Offset_Allowed, Speak)
    End Sub
    Sub Set_Pos(A As Axis, V As Integer, Optional Offset_Allowed As Boolean = True, Optional Speak As Boolean = True)
        ' The probe offset in steps is added before the comparison and the assignment, so the
        ' stored work value includes it.
        If Offset_Allowed Then V += Antastoffset.StepValue(A)
        ' The announcement is made only when the value really changes. The spoken word comes from
        ' the sign of the new value: for example a positive value names Right on X, Back on Y and
        ' Top on Z, and 0 names Zero.
        If Speak AndAlso Pos(A) <> V Then
            Dim T As String = ""
            Select Case A
                Case Axis.AxisX
                    T = IntHelper.Translate(IntHelper.Sign(V), {1, -1}, {"Right", "Left"}, "Zero")
                Case Axis.AxisY
                    T = IntHelper.Translate(IntHelper.Sign(V), {1, -1}, {"Back", "Front"}, "Zero")
                Case Axis.AxisZ
                    T = IntHelper.Translate(IntHelper.Sign(V), {1, -1}, {"Top", "Bottom"}, "Zero")
            End Select
            Sound.Speak(A.ToString, T)
        End If
        ' Abs is adjusted by the same amount that Pos changes, so the machine position Abs + Pos
        ' does not move. Example: Abs 500, Pos 1000 and V 200 give Abs 1300 and Pos 200, and the
        ' sum is still 1500.
        Abs(A) += Pos(A) - V
        Pos(A) = V
    End Sub
    Function Antasten(A As Axis, Optional Nullen As Boolean = False, Optional Speak As Boolean = True, Optional XY_Warning As Boolean = True) As Boolean
        ' Zeroing X or Y while a program stands part-way (current line above 0) needs the override
        ' key held. Without it the method posts a message naming the hotkey and refuses.
        If XY_Warning AndAlso Aktuelle_Zeile > 0 AndAlso A <> Axis.AxisZ AndAlso Not Lim_OVR_Pressed() Then
            CNC_MSG("Zero_XY_Confirm", {A.ToString, m_Tastatur.Hotkeys.Get_Value("OVR").To_Hotkey()}, ResetState.Lock, False, 0)
            Return False
        End If
        CNC_MSG_CLR("Zero_XY_Confirm", ResetState.None)
        ' The X/Y value is the probe offset, signed against the axis's trail direction. Z instead
        ' uses the thickness value from the CNC window.
        Dim V As Double = Globale_Variablen.CNC_WND.Messversatz * -Trail_Axis_Sign(A)
        If A = Axis.AxisZ Then V = Globale_Variablen.CNC_WND.Hilfsmitteldicke
        ' Plain zeroing, or a ProbeKind of 0, sets the axis to 0. Because offsets are allowed,
        ' Set_Pos still adds the probe offset.
        If Nullen OrElse ProbeKind = 0 Then V = 0
        Call Set_Pos_MM(A, V, True, Speak)
        Return True
    End Function
    Function Zero_All(Optional Speak As Boolean = True, Optional XY_Warning As Boolean = True) As Boolean
        ' If the work position is already null there is nothing to zero, and the method returns
        ' False.
        If _Punkt.Null(Pos) Then Return False
        If Aktuelle_Zeile > 0 AndAlso XY_Warning AndAlso Not Lim_OVR_Pressed() Then
            CNC_MSG("Zero_XY_Confirm", {"X/Y", m_Tastatur.Hotkeys.Get_Value("OVR").To_Hotkey()}, ResetState.Lock, False, 0)
            Return False
        End If
        CNC_MSG_CLR("Zero_XY_Confirm", ResetState.None)
        If Speak Then Sound.Speak("All", "Zero")
        For A As Axis = Axis.AxisX To Axis.AxisZ
            ' The X/Y confirmation has already been checked above, so each axis is zeroed with
            ' Nullen on, speech off and the warning off.
            Call Antasten(A, True, False, False)
        Next
        Return True
    End Function
    Function Beschäftigt() As Boolean
        ' The controller counts as busy while a start is requested, program mode is active or the
        ' F_MAN state flag is set.
        Return Req_Prog_Start OrElse Modus(ControlMessage.Programm) OrElse State.F_MAN
    End Function
    Sub Program_Start()
        With Globale_Variablen.CNC_WND
            ' Only the CNC and LVL tasks can start a program, and only while the controller is
            ' enabled.
            If Enum_Extensions.IsNotInArray(.Aufgabe, New [Enum]() {ProbeMode.CNC, ProbeMode.LVL}) OrElse _
               Not Enabled Then Exit Sub
            ' There must be motion segments, and the current line must still be inside the command
            ' lines.
            If NcLines.Count = 0 OrElse _
               NC_Lines.Count <= Aktuelle_Zeile Then Exit Sub
            .Tastatur(False, False)
            ' The checks run in order and stop at the first failure. Lock comes last, so the
            ' controller is locked only when all earlier checks pass.
            If SL_Prog_Size_OK() AndAlso SL_Prog_Limits_OK() AndAlso Can_Start_Spindle() AndAlso Lock(ControlMessage.Programm) Then
                ' The current offset is pushed onto NPL only when it differs from the newest
                ' entry, so repeated starts add no duplicates. OS_State then persists the origin.
                If NPL.Count = 0 OrElse NPL.Last <> Abs Then
                    NPL.Add(Abs)
                    Globale_Variablen.CncMachine.OS_State(AppPaths.Files.Origin, False)
                End If
                Restzeit = 0
                .Update_Playbuttons(True)
                ' Run blocks until the program ends or stops. Unlock and the play-button reset
                ' happen only after it returns.
                Run()
                Unlock()
                .Update_Playbuttons(False)
                If Aktuelle_Zeile = 0 Then .CNC_Anzeige.Repaint()
                .Tastatur(True, False)
            End If
        End With
    End Sub
    Function Get_Startindex() As Integer
        If NcLines.Count = 0 Then Return -1
        Dim I As Integer = 1
        While I < NcLines.Count - 1 AndAlso NcLines(I).Zeile < Aktuelle_Zeile
            I += 1
        End While
        Return I
    End Function
    Private Sub Run()
        Dim Timestamp As Date
        Dim Start As Integer = Get_Startindex()
        If Start = -1 Then Exit Sub
        Zeitmesslauf = (Aktuelle_Zeile = 0)
        Prog_Segments = 0
        Dim L2 As Double = NC_Lines(Aktuelle_Zeile).Tool
        ' If the tool recorded for the current line differs from the mounted one, the tool is
        ' changed before anything moves. Double.MinValue means no tool was recorded.
        If ToolChanger.EN AndAlso L2 <> Double.MinValue AndAlso L2 <> ToolChanger.Tool Then
            Debugging.Write("Falsches Werkzeug zu Programmstart!", "", "", "", "", "", "", "", "", "", "", "")
            ToolChanger.Tool_Change(L2, ToolChanger.Tool_Name(L2), False)
        End If
        For O As Integer = 0 To Outputs_Available() - 1
            OUT_SET(O, True, False, OutputSettings.Autostart_CNC(O))
        Next

        ' When the current line has the spindle on, the spindle starts with the line's S word. If
        ' there is no S word, the value is -1.
        If NC_Lines(Aktuelle_Zeile).Spindle_On Then Spindle_SET(True, ReadCodeValue(NC_Lines(Aktuelle_Zeile).CMD, "S"c, -1, Unit2.None), True, False, False)

        ' When the current line lies past the last motion segment, only the remaining commands
        ' run. The program counts as finished unless Escape was pressed.
        If Aktuelle_Zeile > NcLines.Last.Zeile Then
            Exec_CNC_CMDS(Aktuelle_Zeile, NC_Lines.Count - 1)
            If m_Tastatur.EscapePressed Then Exit Sub
            Aktuelle_Zeile = 0
            Exit Sub
        End If

        ' CMD_End is the last command line to run before any motion. When resuming at a later
        ' segment, it is the line of that segment.
        Dim CMD_End As Integer = Max(Aktuelle_Zeile, NcLines(0).Zeile)
        If Start > 1 AndAlso Start <= NcLines.Count - 1 Then CMD_End = NcLines(Start).Zeile

        If Exec_CNC_CMDS(Aktuelle_Zeile, CMD_End) Then
            If Start <= NcLines.Count - 1 Then
                ' A rapid (G00) start segment followed by a motion segment is skipped when no
                ' M0/M1 lies in the executed range. The approach then goes straight to the end of
                ' the rapid, because the target below is the end of the segment before Start.
                If NcLines(Start).G00 AndAlso Start < NcLines.Count - 1 AndAlso Not NcLines(Start + 1).CMD Then
                    Dim CNC As Boolean = True
                    For X As Integer = Aktuelle_Zeile To NcLines(Start).Zeile
                        If ReadCodeValue(NC_Lines(X).CMD, "M"c, -1, Unit2.None).ContainsValue({0R, 1R}) Then CNC = False
                    Next
                    If CNC Then Start += 1
                End If

                'Abfahren der initialen Distanz
                Dim N As _Punkt.Point4D = NcLines(Start - 1).Position
                ' Approach order: lift Z to Bereich.MaxPoint.Z if lower, travel in X/Y, then lower Z.
                ' Escape or an error state is checked between each move.
                If Pos.X <> MM2S(N.X, Axis.AxisX) OrElse Pos.Y <> MM2S(N.Y, Axis.AxisY) Then
                    If m_Tastatur.EscapePressed OrElse State.E Then GoTo Prog_End
                    If S2MM(CInt(Pos.Z), Axis.AxisZ) < Bereich.MaxPoint.Z Then Call MoveAbsolute(Bereich.MaxPoint.Z, Axis.AxisZ)
                    If m_Tastatur.EscapePressed OrElse State.E Then GoTo Prog_End
                    Call MoveAbsolute(N.X, N.Y)
                End If
                If Not m_Tastatur.EscapePressed AndAlso Not State.E Then
                    Call MoveAbsolute(N.Z, Axis.AxisZ)
                    If Not m_Tastatur.EscapePressed AndAlso Not State.E Then
                        ' The pin mask for program mode is loaded before motion starts, so the
                        ' ignore flags apply to the whole run.
                        Config(Pin_Mask_CNC(), False)
                        ' These are the command lines between the approach position and the first
                        ' segment to cut.
                        If Exec_CNC_CMDS(CMD_End + 1, NcLines(Start).Zeile) Then
                            ENA_Output(True, False)
                            Timestamp = Now
                            Do
                                ' Fahre_Segment queues segments up to the next full stop and
                                ' returns the index after it.
                                Start = Fahre_Segment(Start)
                                ' When the next entry is a motion segment with the same feed, the
                                ' loop goes on filling Buffer without starting the machine. The
                                ' chain of segments then runs as one CNC_Run.
                                If Start < NcLines.Count AndAlso Not NcLines(Start).CMD Then If NcLines(Start).Feed = NcLines(Start - 1).Feed Then Continue Do
                                If m_Tastatur.EscapePressed OrElse State.E Then Exit Do
                                CNC_Run(True)
                                CNC_Wait_End()
                                If m_Tastatur.EscapePressed OrElse State.E Then Exit Do
                                Aktuelle_Zeile += 1
                                ' The next stop runs commands up to the line of the next segment,
                                ' or up to the last command line when no segment is left.
                                CMD_End = NC_Lines.Count - 1
                                If Start < NcLines.Count Then CMD_End = NcLines(Start).Zeile
                                If Not Exec_CNC_CMDS(Aktuelle_Zeile, CMD_End) OrElse _
                                   Aktuelle_Zeile > NC_Lines.Count - 1 OrElse _
                                   Start > NcLines.Count - 1 Then Exit Do
                            Loop
                        End If
                    End If
                End If
            End If
        End If

' Both Escape and error exits from the approach jump here, so the cleanup below always runs.
Prog_End:
        Dim Time As Double = Timestamp.Sekunden

        ' Queued steps are dropped, the spindle stops and outputs are set by their pause setting,
        ' whether the run ended or was stopped.
        Buffer.Clear()
        Spindle_SET(False, -1, True, False, False)
        For O As Integer = 0 To Outputs_Available() - 1
            OUT_SET(O, False, False, OutputSettings.Autostop_Pause(O))
        Next

        ' Reaching the last line counts as completion: end-of-program outputs are set, the line is
        ' reset to 0, and parking and repeats are handled.
        If Aktuelle_Zeile >= NC_Lines.Count - 1 Then
            For O As Integer = 0 To Outputs_Available() - 1
                OUT_SET(O, False, False, OutputSettings.Autostop_End(O))
            Next
            Aktuelle_Zeile = 0
            If ToolSetter.Remeasure_Frequency = ToolRemeasureMode.Prog Then Globale_Variablen.CncMachine.ToolChanger.Reset_Remeasurements()
            If REF.Park_A_Prog_End Then Parken(False)
            ' The counter is incremented first and then compared. Example: counter 0 and target 2
            ' request one more start, and the next end gives 2 and stops.
            If IntHelper.Pre_Inc(Run_Repeat_Counter, 1) < Run_Repeat_Target Then Req_Prog_Start = True
        Else
            ' A run that did not reach the end gives no usable time, so calibration is cancelled.
            Zeitmesslauf = False
        End If
        Last_Line = Aktuelle_Zeile
        ENA_Output(False, False)
        If Zeitmesslauf Then
            Segments_Total += Prog_Segments
            ' The measured time minus the estimate without per-segment delays is counted as delay.
            ' Example: estimate 100 s with 10 segments at 0.5 s gives a base of 95 s. A measured
            ' 98 s adds 3 s, so from empty totals the average delay becomes 0.3 s.
            Segments_Total_Delay += Time - (Me.Estimate - Prog_Segments * Segments_AVG_Delay)
            Segments_AVG_Delay = Segments_Total_Delay / Segments_Total
            Time_Sim()
        End If

    End Sub
    Sub Prog_Stop()
        ' Sets the Escape flag that Run and the driver check, then waits while pumping events
        ' until the driver thread ends.
        m_Tastatur.EscapePressed = True
        While CNC_Fred_Running
            DoEvents_Sleep(c_Ramp_Zusatzeinträge)
        End While
    End Sub
    Private Function Fahre_Segment(Zeile As Integer) As Integer
        Prog_Segments += 1
        Dim Step_up As Integer = 0
        Dim Step_down As Integer = 0
        Dim R_akt As Integer = 0
        Dim PWM As Byte = 0
        Do
            With NcLines(Zeile)
                ' R_akt is the ramp level carried between segments. Step_up holds the steps that
                ' brake down to the segment's end level, and Step_down holds the steps that
                ' accelerate up to it.
                Step_up = SelectInt(R_akt > .R_End, R_akt - .R_End, 0)
                Step_down = SelectInt(R_akt < .R_End, Min(.R_End - R_akt, .Steps), 0)
                ' Matching pairs of extra acceleration and braking steps are added, up to the
                ' target level R_Soll and half the remaining steps. Example: level 0, end level
                ' 10, target 50 and 100 steps give 50 accelerating, 40 braking and 10 cruising
                ' steps, ending at level 10.
                Dim Move As Integer = Min(.R_Soll - (R_akt + Step_down), Int((.Steps - Step_down - Step_up) / 2))
                Step_down += Move
                Step_up += Move

                Reset_Cruncher()

                If Lasermode Then PWM = RpmToPwm(.Speed, False).ByteShift16

                ' When the direction sign of any axis changes from the previous segment, a pause
                ' item of Step_Pause length is queued first.
                If Zeile > 0 AndAlso Step_Pause > 0 Then
                    If Math.Sign(.Delta.X) <> Math.Sign(NcLines(Zeile - 1).Delta.X) OrElse _
                       Math.Sign(.Delta.Y) <> Math.Sign(NcLines(Zeile - 1).Delta.Y) OrElse _
                       Math.Sign(.Delta.Z) <> Math.Sign(NcLines(Zeile - 1).Delta.Z) Then _
                        Buffer.Add(New c_CNC_Buffer_Item(Nothing, .Zeile, Dir_Byte(.Delta) + (AxisMotion.Pause << 3) + Lasermode.SelectInt(32, 0), Step_Pause, PWM, .Zeit))
                End If

                ' Accelerate, cruise and decelerate items go into Buffer in that order. Their
                ' index range is used below to spread the remaining time across them.
                Dim ItemIndex As Integer = Buffer.Count
                Crunch(.Delta, Step_down, AxisMotion.Accelerate, .Zeile, .Feed, PWM, .Zeit)
                Crunch(.Delta, .Steps - Step_down - Step_up, AxisMotion.Move, .Zeile, .Feed, PWM, .Zeit)
                Crunch(.Delta, Step_up, AxisMotion.Decelerate, .Zeile, .Feed, PWM, .Zeit)
                Dim ItemIndexEnd As Integer = Buffer.Count

                Dim Zeit As Double = Double.MaxValue
                ' Zeit becomes this segment's duration: its remaining time minus the next
                ' segment's. For the last segment, or when the next value is larger, the full
                ' remaining time is used.
                If Zeile < NcLines.Count - 1 Then Zeit = NcLines(Zeile + 1).Zeit
                If Zeit > .Zeit Then Zeit = 0
                Zeit = .Zeit - Zeit

                Dim ItemCount As Integer = ItemIndexEnd - ItemIndex
                ' Remaining time falls linearly across the items. Example: 4 items and 2 s
                ' subtract 0, 0.5, 1 and 1.5 s.
                If ItemCount > 1 Then
                    For I As Integer = ItemIndex To ItemIndexEnd - 1
                        Buffer(I).Restzeit -= (I - ItemIndex) / ItemCount * Zeit
                    Next
                End If

                R_akt += Step_down - Step_up

                ' A segment with end level 0 comes to a full stop and ends the chain.
                If .R_End = 0 Then Exit Do
                Zeile += 1
                ' When more than 2000 items are waiting and the driver is idle, the driver is
                ' started so it consumes steps while crunching continues.
                If Not CNC_Fred_Running AndAlso Buffer.Count > 2000 Then CNC_Run(True)
            End With
        Loop
        Return Zeile + 1
    End Function
    Private Sub Time_Sim()
        ' The forward pass stores the cumulative estimated time at the end of each segment in
        ' Zeit. It uses the same ramp split as Fahre_Segment.
        Estimate = 0
        Dim Timestamp As Double
        Dim R_akt As Integer = 0
        For Zeile As Integer = 1 To NcLines.Count - 1
            With NcLines(Zeile)
                Dim Step_up As Integer = SelectInt(R_akt > .R_End, R_akt - .R_End, 0)
                Dim Step_down As Integer = SelectInt(R_akt < .R_End, Min(.R_End - R_akt, .Steps), 0)
                Dim Move As Integer = Min(.R_Soll - (R_akt + Step_down), Int((.Steps - Step_down - Step_up) / 2))
                Step_down += Move
                Step_up += Move

                ' Acceleration and deceleration times come from differences in the Ramp_Times
                ' table. Cruise time is the cruise steps divided by the rate at the reached level,
                ' and all indices are scaled by Oversampling.
                Estimate += (Ramp_Times((R_akt + Step_down) * Oversampling) - Ramp_Times(R_akt * Oversampling))
                Estimate += (.Steps - Step_down - Step_up) * Oversampling * (1 / Ramp((R_akt + Step_down) * Oversampling))
                Estimate += (Ramp_Times((R_akt + Step_down) * Oversampling) - Ramp_Times((R_akt + Step_down - Step_up) * Oversampling))
                Estimate += .Add_Delay
                ' Each full stop adds the measured average delay per segment from earlier timing
                ' runs.
                If .R_End = 0 Then Estimate += Segments_AVG_Delay

                .Zeit = CSng(Estimate)

                R_akt += Step_down - Step_up
            End With
        Next
        Timestamp = NcLines.Last.Zeit

        ' The backward pass turns cumulative times into remaining times. It has to go backward
        ' because each step still reads the previous segment's cumulative value. At a user
        ' interruption the reference is reset, so earlier segments count down to that point.
        For Z As Integer = NcLines.Count - 1 To 1 Step -1
            With NcLines(Z)
                If .User_Int Then Timestamp = NcLines(Z - 1).Zeit

                .Zeit = Timestamp - NcLines(Z - 1).Zeit
            End With
        Next
    End Sub
    Function SNS_Available() As Boolean
        ' An active sensor error refuses silently. A missing probe input posts a message and
        ' returns the default False.
        If State.E_SNS Then Return False
        If Inputs.InputTypes.Contains(InputType.Probe) Then Return True
        CNC_MSG("SNS_NA", Nothing, ResetState.Lock, False, 0)
    End Function

    Function TLS_Available() As Boolean
        If State.E_SNS Then Return False
        ' A dedicated tool-setter input also counts here.
        If Inputs.InputTypes.Contains(InputType.Probe) OrElse Inputs.InputTypes.Contains(InputType.Probe_TLS) Then Return True
        CNC_MSG("SNS_NA", Nothing, ResetState.Lock, False, 0)
    End Function
    Function LIM_Available() As Boolean
        Return Inputs.InputTypes.Contains(InputType.Limit)
    End Function
    Function LIM_YLR_Available() As Boolean
        Return Inputs.InputTypes.Contains(InputType.Limit_YL) AndAlso Inputs.InputTypes.Contains(InputType.Limit_YR)
    End Function
    Function Input_Function_Available(Typ As InputType) As Boolean
        Return Input_Function_Input(Typ) <> -1
    End Function
    Function Input_Function_Input(Typ As InputType) As Integer
        ' Returns the index of the first input configured with the given type, or -1 when none
        ' matches.
        For I As Integer = 0 To Inputs.InputTypes.CNT
            If Inputs.InputTypes(I) = Typ Then Return I
        Next
        Return -1
    End Function
    Private Function Pin_Mask_Base() As UInt32
        ' A set bit marks a pin that is not a limit, probe or fault input, or that lies beyond the
        ' firmware's input count. The masks below set more bits to drop further inputs from
        ' monitoring.
        Dim Ret As UInt32 = 0
        For I As Byte = 0 To 31
            Ret.SetBit(I, (I >= Firmware.INP_CNT) OrElse
                          Enum_Extensions.IsNotInArray(Inputs.InputTypes(I), New [Enum]() {InputType.Limit, InputType.Limit_YL, InputType.Limit_YR,
                                        InputType.Probe, InputType.Probe_TLS, InputType.Fault}))
        Next
        Return Ret
    End Function
    Private Function Pin_Mask_Man() As UInt32
        Dim Ret As UInt32 = Pin_Mask_Base()
        ' With the override key held, every input except Fault is masked for manual moves.
        If Lim_OVR_Pressed() Then
            For I As Byte = 0 To 31
                If Inputs.InputTypes(I) <> InputType.Fault Then Ret.SetBit(I, True)
            Next
        End If
        For I As Byte = 0 To 31
            If Inputs.InputTypes(I) = InputType.Probe_TLS AndAlso ToolSetter.Active = ToolAutoMode.Measurement Then Ret.SetBit(I, True)
        Next
        Return Ret
    End Function
    Private Function Pin_Mask_CNC() As UInt32
        Dim Ret As UInt32 = Pin_Mask_Base()
        For I As Byte = 0 To 31
            ' The program's ignore flags mask their input groups, and the tool-setter input is
            ' masked in manual tool mode during a program. Each Y-side limit can be masked on its
            ' own.
            If IgnoreLimit AndAlso Enum_Extensions.IsInArray(Inputs.InputTypes(I), New [Enum]() {InputType.Limit, InputType.Limit_YL, InputType.Limit_YR}) Then Ret.SetBit(I, True)
            If IgnoreSensor AndAlso Enum_Extensions.IsInArray(Inputs.InputTypes(I), New [Enum]() {InputType.Probe, InputType.Probe_TLS}) Then Ret.SetBit(I, True)
            If Inputs.InputTypes(I) = InputType.Probe_TLS AndAlso ((ToolSetter.Active = ToolAutoMode.Manual AndAlso Command = ControlMessage.Programm) OrElse (ToolSetter.Active = ToolAutoMode.Measurement AndAlso IgnoreToolSensor)) Then Ret.SetBit(I, True)
            If IgnoreLimitYL AndAlso Inputs.InputTypes(I) = InputType.Limit_YL Then Ret.SetBit(I, True)
            If IgnoreLimitYR AndAlso Inputs.InputTypes(I) = InputType.Limit_YR Then Ret.SetBit(I, True)
        Next
        Return Ret
    End Function
    Private Function Pin_Logik() As UInt32
        Dim Ret As UInt32 = 0
        For I As Byte = 0 To 31
            ' The comparison binds before Xor, so each bit is the configured inversion, flipped
            ' for the single pin numbered INV_IN. For example, -1 flips none.
            Ret.SetBit(I, Inputs.Inv(I) Xor INV_IN = I)
        Next
        Return Ret
    End Function
    Function Input_Valid(I As Integer) As Boolean
        Return IntHelper.I_Range(I, 0, Firmware.INP_CNT - 1)
    End Function

    Private Sub Reset_Cruncher()
        ' The counters accumulate over the accelerate, cruise and decelerate calls of one segment
        ' and must be cleared before each segment.
        Crunch_Steps_Done = 0
        Crunch_Done = Nothing
    End Sub
    Private Sub Crunch(Steps As _Punkt.Point4D, Steps2go As Integer, Acc_Dec As AxisMotion, Zeile As Integer, Feed As Double, PWM As Byte, Restzeit As Double)
        Me.Feed = Feed
        ' T is the segment's total step count, taken as the vector length scaled by Achsfaktor.
        ' Each axis is spread over it in proportion.
        Dim T As Integer = VEC_L(Steps * Achsfaktor)
        Dim Stepsize As Integer = c_CMD_Max_Steps
        ' For long moves that do not divide evenly, the search looks for a chunk size between half
        ' the maximum and just below it. It stops at the first exact divisor; otherwise
        ' AssignMaxIf picks a size from the remainders.
        If Steps2go > c_CMD_Max_Steps AndAlso Steps2go Mod c_CMD_Max_Steps <> 0 Then
            Dim UP As Integer = 0
            For I As Integer = c_CMD_Max_Steps - 1 To c_CMD_Max_Steps / 2 Step -1
                AssignMaxIf(Steps2go Mod I, UP, Stepsize, I)
                If Steps2go Mod I = 0 Then Stepsize = I : Exit For
            Next
        End If
        ' Very low feeds use smaller chunks: c_Ramp_Zusatzeinträge below 0.5 and 20 below 1.
        If Feed < 0.5 Then
            Stepsize = c_Ramp_Zusatzeinträge
        ElseIf Feed < 1 Then
            Stepsize = 20
        End If
        Do While Steps2go > 0

            Dim V As Integer = Min(Steps2go, Stepsize)

            Crunch_Steps_Done += V

            Dim PS As New _Punkt.Point4D
            For A As Axis = Axis.AxisX To Axis.AxisZ
                ' Each axis emits the rounded gap between its ideal cumulative position and what
                ' it has already sent, so rounding errors never build up. Example: 10 steps over T
                ' 30 in chunks of 10 give 3, 4 and 3.
                PS(A) = Math.Round((Steps(A) * Crunch_Steps_Done / T) - Crunch_Done(A))
                Crunch_Done(A) += PS(A)
            Next
            Buffer.Add(New c_CNC_Buffer_Item(PS, Zeile, Dir_Byte(PS) + (Acc_Dec << 3) + Lasermode.SelectInt(32, 0), V, PWM, Restzeit))
            ' The final chunk may be shorter, because V is capped at what remains.
            Steps2go -= Stepsize
        Loop
    End Sub
    Function Addierwert(Achsvektor As Integer, Gesamtvektor As Integer) As Integer
        If Achsvektor = 0 Then Return 0
        ' The result is rounded to an Integer on return. Example: axis 10, total 20 and
        ' Oversampling 1 give 2687/21 ≈ 127.95, which returns 128. An axis with no motion always
        ' gives 0.
        Return (256 * Math.Abs(Achsvektor) + 127) / (Gesamtvektor * Oversampling + 1)
    End Function

#Region "Motor"
    ''' <summary>
    ''' Only X and Y come from P. Z comes from the parameter, and its default leaves Z unmoved.
    ''' </summary>
    Sub MoveAbsolute(P As _Punkt.Point4D, Optional Z As Double = Double.MinValue, Optional F As Double = -1, Optional IG_LIM As Boolean = False, Optional IG_SNS As Boolean = False, Optional INV_IN As Integer = -1)
        MoveAbsolute(P.X, P.Y, Z, F, IG_LIM, IG_SNS, INV_IN)
    End Sub
    Sub MoveAbsolute(D As Double, A As Axis, Optional F As Double = -1, Optional IG_LIM As Boolean = False, Optional IG_SNS As Boolean = False, Optional INV_IN As Integer = -1)
        Dim P As New _Punkt.Point4D(Double.MinValue)
        P.Achse(A) = D : MoveAbsolute(P.X, P.Y, P.Z, F, IG_LIM, IG_SNS, INV_IN)
    End Sub
    Sub MoveAbsoluteSteps(D As Double, A As Axis, Optional F As Double = -1, Optional IG_LIM As Boolean = False, Optional IG_SNS As Boolean = False, Optional INV_IN As Integer = -1)
        ' Integer.MinValue in the other coordinates marks them as not moved.
        Dim P As New _Punkt.Point4D(Integer.MinValue)
        P.Achse(A) = D : MoveAbsoluteSteps(P.X, P.Y, P.Z, F, IG_LIM, IG_SNS, INV_IN)
    End Sub
    Sub MoveAbsolute(Optional X As Double = Double.MinValue, Optional Y As Double = Double.MinValue, Optional Z As Double = Double.MinValue, Optional F As Double = -1, Optional IG_LIM As Boolean = False, Optional IG_SNS As Boolean = False, Optional INV_IN As Integer = -1)
        ' Double.MinValue means the axis stays put, and it is turned into Integer.MinValue rather
        ' than converted to steps.
        MoveAbsoluteSteps(If(X = Double.MinValue, Integer.MinValue, MM2S(X, Axis.AxisX)),
             If(Y = Double.MinValue, Integer.MinValue, MM2S(Y, Axis.AxisY)),
             If(Z = Double.MinValue, Integer.MinValue, MM2S(Z, Axis.AxisZ)), F, IG_LIM, IG_SNS, INV_IN)
    End Sub
    Sub MoveAbsoluteSteps(Optional X As Integer = Integer.MinValue, Optional Y As Integer = Integer.MinValue, Optional Z As Integer = Integer.MinValue, Optional F As Double = -1, Optional IG_LIM As Boolean = False, Optional IG_SNS As Boolean = False, Optional INV_IN As Integer = -1)
        ' Targets here are work-coordinate steps measured from Pos. Axes left unset get a delta of
        ' 0, and the tool-setter input is ignored.
        MoveRelative(If(X = Integer.MinValue, 0, X - Pos.X),
            If(Y = Integer.MinValue, 0, Y - Pos.Y),
            If(Z = Integer.MinValue, 0, Z - Pos.Z), F, IG_LIM, IG_SNS, INV_IN, False, False, True)
    End Sub
    Sub MoveAbsoluteMm(D As Double, A As Axis, Optional F As Double = -1, Optional IG_LIM As Boolean = False, Optional IG_SNS As Boolean = False, Optional INV_IN As Integer = -1, Optional IG_LIM_YL As Boolean = False, Optional IG_LIM_YR As Boolean = False, Optional IG_TLS As Boolean = True)
        Dim P As New _Punkt.Point4D(Double.MinValue)
        P.Achse(A) = D : MoveAbsoluteMm(P.X, P.Y, P.Z, F, IG_LIM, IG_SNS, INV_IN, IG_LIM_YL, IG_LIM_YR, IG_TLS)
    End Sub
    Sub MoveAbsoluteMm(Optional X As Double = Double.MinValue, Optional Y As Double = Double.MinValue, Optional Z As Double = Double.MinValue, Optional F As Double = -1, Optional IG_LIM As Boolean = False, Optional IG_SNS As Boolean = False, Optional INV_IN As Integer = -1, Optional IG_LIM_YL As Boolean = False, Optional IG_LIM_YR As Boolean = False, Optional IG_TLS As Boolean = True)
        MoveToStepsMm(If(X = Double.MinValue, Integer.MinValue, MM2S(X, Axis.AxisX)),
             If(Y = Double.MinValue, Integer.MinValue, MM2S(Y, Axis.AxisY)),
             If(Z = Double.MinValue, Integer.MinValue, MM2S(Z, Axis.AxisZ)), F, IG_LIM, IG_SNS, INV_IN, IG_LIM_YL, IG_LIM_YR, IG_TLS)
    End Sub
    Sub MoveAbsoluteMmXY(P As _Punkt.Point4D, Optional F As Double = -1, Optional IG_LIM As Boolean = False, Optional IG_SNS As Boolean = False, Optional INV_IN As Integer = -1, Optional IG_LIM_YL As Boolean = False, Optional IG_LIM_YR As Boolean = False, Optional IG_TLS As Boolean = True)
        MoveAbsoluteMm(P.X, P.Y, Double.MinValue, F, IG_LIM, IG_SNS, INV_IN, IG_LIM_YL, IG_LIM_YR, IG_TLS)
    End Sub
    Sub MoveToStepsMm(Optional X As Integer = Integer.MinValue, Optional Y As Integer = Integer.MinValue, Optional Z As Integer = Integer.MinValue, Optional F As Double = -1, Optional IG_LIM As Boolean = False, Optional IG_SNS As Boolean = False, Optional INV_IN As Integer = -1, Optional IG_LIM_YL As Boolean = False, Optional IG_LIM_YR As Boolean = False, Optional IG_TLS As Boolean = True)
        ' Unlike MoveAbsoluteSteps, targets here are measured from the machine position Abs + Pos,
        ' so the work offset does not apply.
        MoveRelative(If(X = Integer.MinValue, 0, X - Abs_Pos.X),
            If(Y = Integer.MinValue, 0, Y - Abs_Pos.Y),
            If(Z = Integer.MinValue, 0, Z - Abs_Pos.Z), F, IG_LIM, IG_SNS, INV_IN, IG_LIM_YL, IG_LIM_YR, IG_TLS)
    End Sub
    Sub MoveRelativeMm(D As Double, A As Axis, Optional F As Double = -1, Optional IG_LIM As Boolean = False, Optional IG_SNS As Boolean = False, Optional INV_IN As Integer = -1, Optional IG_LIM_YL As Boolean = False, Optional IG_LIM_YR As Boolean = False, Optional IG_TLS As Boolean = True)
        ' The distance is converted to steps here, so MoveRelativeAxisMm receives steps despite
        ' its name.
        MoveRelativeAxisMm(MM2S(D, A), A, F, IG_LIM, IG_SNS, INV_IN, IG_LIM_YL, IG_LIM_YR, IG_TLS)
    End Sub
    Sub MoveRelativeAxisMm(D As Double, A As Axis, Optional F As Double = -1, Optional IG_LIM As Boolean = False, Optional IG_SNS As Boolean = False, Optional INV_IN As Integer = -1, Optional IG_LIM_YL As Boolean = False, Optional IG_LIM_YR As Boolean = False, Optional IG_TLS As Boolean = True)
        ' The delta point is built from A and D and passed axis by axis to MoveRelative.
        With New _Punkt.Point4D(A, D) : MoveRelative(.X, .Y, .Z, F, IG_LIM, IG_SNS, INV_IN, IG_LIM_YL, IG_LIM_YR, IG_TLS) : End With
    End Sub
    Sub MoveRelativeMm(P As _Punkt.Point4D, Optional F As Double = -1, Optional IG_LIM As Boolean = False, Optional IG_SNS As Boolean = False, Optional INV_IN As Integer = -1, Optional IG_LIM_YL As Boolean = False, Optional IG_LIM_YR As Boolean = False, Optional IG_TLS As Boolean = True)
        ' Each axis is converted to steps with its own factor before the relative move.
        MoveRelative(MM2S(P.X, Axis.AxisX), MM2S(P.Y, Axis.AxisY), MM2S(P.Z, Axis.AxisZ), F, IG_LIM, IG_SNS, INV_IN, IG_LIM_YL, IG_LIM_YR, IG_TLS)
    End Sub
    Sub MoveRelativeMm(Optional X As Double = 0, Optional Y As Double = 0, Optional Z As Double = 0, Optional F As Double = -1, Optional IG_LIM As Boolean = False, Optional IG_SNS As Boolean = False, Optional INV_IN As Integer = -1, Optional IG_LIM_YL As Boolean = False, Optional IG_LIM_YR As Boolean = False, Optional IG_TLS As Boolean = True)
        MoveRelative(MM2S(X, Axis.AxisX), MM2S(Y, Axis.AxisY), MM2S(Z, Axis.AxisZ), F, IG_LIM, IG_SNS, INV_IN, IG_LIM_YL, IG_LIM_YR, IG_TLS)
    End Sub
#End Region
End Class
End Namespace
