' Holds the controller's probe-based workpiece zeroing, its command queue and line executor, its
' macro handling, its settings and state persistence, and its mm/step conversion. Typed commands
' and macro lines are queued in CMD_Queue, and Check_CMD_Stack runs them one at a time. Program
' lines pass through Exec_CNC_CMDS into Exec_CNC_CMD, which tries special commands in a fixed
' order and then the output and MMS matchers. Lock/Unlock and Modus guard each mode.
' m_Tastatur.EscapePressed is shared by all of them: any routine may set it, and it stops the
' sequence in progress.
Namespace Calleza
Partial Public Class CncController

    ''' <summary>
    ''' Finds a corner from three touches: the top in Z, one X edge, then one or two points on a Y
    ''' edge. It moves the corner's offset point to the XY origin and rotates the coordinate system
    ''' to match the Y edge. Each move is followed by an escape check, and each touch by a sensor
    ''' check. A failure shows a message and falls through to EX, so cleanup runs on every path.
    ''' </summary>
    Public Sub Autozero(ByVal R As Double, ByVal Z As Double, ByVal A As Boolean)
        ProbePoints.Clear()
        If SNS_Available() Then
            If Lock(ControlMessage.Autozero) Then
                If SPINDLE_ON Then Spindle_SET(False, -1, True, False, True)
                ' Each retreat after a touch is Back_Off = 2 mm, and later moves are sized to undo
                ' it. For example, the Z drop below uses -Back_Off - Z.
                Dim Back_Off As Double = 2
                Dim Probe_X As Double = TP.Probe_Dist
                Dim Probe_F As Double = TP.FeedRate

                ' These flags and the toolpath mode are set before the first probe move so that
                ' every move below runs under them. EX sets the mode back to None.
                No_SNS_MSG = True
                No_Softlimits = True
                PR_M_Set(ToolpathMode.No_Auto_Back_Off)

                ' The first touch is a Z descent of at most 25 mm at probe feed. If the sensor has
                ' not triggered by the end of the move, AZ_Fail_Z reports the 25 mm as a formatted
                ' length.
                MoveRelativeMm(-25, Axis.AxisZ, Probe_F, False, False, -1, False, False, True)
                If Not m_Tastatur.EscapePressed Then
                    If Not State.E_SNS Then
                        CNC_MSG("AZ_Fail_Z", {Stringfunktionen.D2S(25, Einstellungen.Length_Calleza, "", True, -1, False, False, "")}, ResetState.Lock, False, 0)
                    Else
                        ' The touched surface becomes Z = TP.Margin.Z. Start_Point keeps this spot
                        ' so the Y probe can later start from the same X.
                        Set_Pos_MM(Axis.AxisZ, TP.Margin.Z, False, False)
                        Dim Start_Point = Pos

                        MoveRelativeMm(Back_Off, Axis.AxisZ, -1, False, True, -1, False, False, True)
                        If Not m_Tastatur.EscapePressed Then
                            ' This sidestep clears the X edge by Probe_X + R. With Probe_X = 10
                            ' and R = 3, it moves -13 mm, so the probe move back of +10 mm must
                            ' touch within that range.
                            MoveRelativeMm(-Probe_X - R, Axis.AxisX, -1, False, False, -1, False, False, True)
                            If Not m_Tastatur.EscapePressed Then
                                ' The sensor firing during the sidestep means the tool hit
                                ' something before reaching the probing position.
                                If State.E_SNS Then
                                    CNC_MSG("AZ_Fail_Crash", Nothing, ResetState.Lock, False, 0)
                                Else
                                    ' This undoes the 2 mm back-off and goes Z further down. With
                                    ' Z = 5 it moves -7 mm, ending 5 mm below the touched surface
                                    ' beside the part.
                                    MoveRelativeMm(-Back_Off - Z, Axis.AxisZ, -1, False, False, -1, False, False, True)
                                    If Not m_Tastatur.EscapePressed Then
                                        If State.E_SNS Then
                                            ' A trigger during the descent means the side offset
                                            ' did not clear the workpiece.
                                            CNC_MSG("AZ_Fail_Too_Far", Nothing, ResetState.Lock, False, 0)
                                        Else
                                            MoveRelativeMm(Probe_X, Axis.AxisX, Probe_F, False, False, -1, False, False, True)
                                            If Not m_Tastatur.EscapePressed Then
                                                If Not State.E_SNS Then
                                                    CNC_MSG("AZ_Fail_No_Touch", Nothing, ResetState.Lock, False, 0)
                                                Else
                                                    ' This first recorded touch becomes ProbePoints(0),
                                                    ' the X-edge point that later fixes the
                                                    ' perpendicular line G1.
                                                    PR_P_Add(False)
                                                    MoveRelativeMm(-Back_Off, Axis.AxisX, -1, False, True, -1, False, False, True)
                                                    If Not m_Tastatur.EscapePressed Then
                                                        ' The Y approach steps off in Y first, then returns
                                                        ' X to Start_Point.X. This keeps the tool clear of
                                                        ' the X edge it just touched.
                                                        MoveRelativeMm(-Probe_X - R, Axis.AxisY, -1, False, False, -1, False, False, True)
                                                        If Not m_Tastatur.EscapePressed Then
                                                            MoveAbsoluteSteps(Start_Point.X, Axis.AxisX, -1, False, False, -1)
                                                            If Not m_Tastatur.EscapePressed Then
                                                                MoveRelativeMm(Probe_X, Axis.AxisY, Probe_F, False, False, -1, False, False, True)
                                                                If Not m_Tastatur.EscapePressed Then
                                                                    If Not State.E_SNS Then
                                                                        CNC_MSG("AZ_Fail_No_Touch", Nothing, ResetState.Lock, False, 0)
                                                                    Else
                                                                        ' The second recorded touch, on the Y edge, becomes
                                                                        ' ProbePoints(1).
                                                                        PR_P_Add(False)
                                                                        MoveRelativeMm(-Back_Off, Axis.AxisY, -1, False, True, -1, False, False, True)
                                                                        If Not m_Tastatur.EscapePressed Then
                                                                            ' With A set, a second Y-edge touch is taken further
                                                                            ' along X, at point 0's X + R + TP.Angle_Dist, so
                                                                            ' the edge's angle can be measured. Without A, a
                                                                            ' point is made up instead.
                                                                            If A Then
                                                                                MoveAbsolute(ProbePoints(0).First.X + R + TP.Angle_Dist, Axis.AxisX, -1, False, False, -1)
                                                                                If m_Tastatur.EscapePressed Then GoTo EX
                                                                                If State.E_SNS Then
                                                                                    CNC_MSG("AZ_Fail_CW", Nothing, ResetState.Lock, False, 0)
                                                                                    GoTo EX
                                                                                End If

                                                                                ' This probe may travel 25 mm in +Y. A missing touch
                                                                                ' reports AZ_Fail_CCW with 25 as a formatted length,
                                                                                ' and the touch becomes ProbePoints(2).
                                                                                MoveRelativeMm(25, Axis.AxisY, Probe_F, False, False, -1, False, False, True)
                                                                                If m_Tastatur.EscapePressed Then GoTo EX
                                                                                If Not State.E_SNS Then
                                                                                    CNC_MSG("AZ_Fail_CCW", {Stringfunktionen.D2S(25, Einstellungen.Length_Calleza, "", True, -1, False, False, "")}, ResetState.Lock, False, 0)
                                                                                    GoTo EX
                                                                                End If

                                                                                PR_P_Add(False)
                                                                                MoveRelativeMm(-Back_Off, Axis.AxisY, -1, False, True, -1, False, False, True)
                                                                                If m_Tastatur.EscapePressed Then GoTo EX
                                                                            Else
                                                                                ' This synthetic third point lies 10 units in +X
                                                                                ' from the last Y-edge touch. The Y edge is
                                                                                ' therefore taken as parallel to the X axis, and no
                                                                                ' angle is probed.
                                                                                ProbePoints.Add(New PointPair(ProbePoints.Last.First + New Point4D(10, 0, 0, 0), Nothing, False))
                                                                            End If
                                                                            MR_UP_Limited(TP.Back_Off)
                                                                            ' Escape or fewer than three points skips the origin
                                                                            ' calculation. Only the cleanup at EX runs.
                                                                            If Not m_Tastatur.EscapePressed AndAlso ProbePoints.Count >= 3 Then
                                                                                ' o is the line through the two Y-edge points
                                                                                ' (indices 1 and 2), offset with Offset_2P by
                                                                                ' TP.Margin.Y + R. Both ends are offset, with the
                                                                                ' point order and sign swapped.
                                                                                Dim o As New Segment2(offsetberechnung.Offset_2P(ProbePoints(2).First, ProbePoints(1).First, TP.Margin.Y + R, +1), offsetberechnung.Offset_2P(ProbePoints(1).First, ProbePoints(2).First, TP.Margin.Y + R, -1))
                                                                                ' Senkrechte gives the line through the X-edge point
                                                                                ' (0) at right angles to o. G1 is that line offset
                                                                                ' by TP.Margin.X + R in the same two-ended way.
                                                                                Dim senkr = _Linie.Senkrechte(o, ProbePoints(0).First)
                                                                                Dim G1 As New Segment2(offsetberechnung.Offset_2P(senkr.Start, senkr.[End], TP.Margin.X + R, +1), offsetberechnung.Offset_2P(senkr.[End], senkr.Start, TP.Margin.X + R, -1))

                                                                                ' The intersection D of the two offset lines is the
                                                                                ' corner target. The tool moves there in X and Y
                                                                                ' only; Double.MinValue is passed in the Z slot.
                                                                                Dim D As Point4D = Geradenschnitt_Alt(o, G1)

                                                                                MoveAbsolute(D.X, D.Y, Double.MinValue, -1, False, False, -1)
                                                                                If Not m_Tastatur.EscapePressed Then
                                                                                    If State.E_SNS Then
                                                                                        CNC_MSG("AZ_Fail_Crash", Nothing, ResetState.Lock, False, 0)
                                                                                    Else
                                                                                        ' The coordinate system is rotated by 180 -
                                                                                        ' Winkel(o) before X and Y are zeroed, so that the
                                                                                        ' new origin sits at the tool's position at D.
                                                                                        Mirror_Rotate(0, 0, 180 - Winkel(o))
                                                                                        Set_Pos_MM(Axis.AxisX, 0, False, False)
                                                                                        Set_Pos_MM(Axis.AxisY, 0, False, False)

                                                                                        CNC_MSG("AZ_Finished", Nothing, ResetState.Lock, False, 0)
                                                                                    End If
                                                                                End If

                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If


                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
' Every path arrives here, whether by GoTo, by success or by a failure message. The lock is
' released, the probe points are discarded, and the toolpath mode is restored.
EX:
                Unlock()
                ProbePoints.Clear()
                PR_M_Set(ToolpathMode.None)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Queues one command for Check_CMD_Stack and does not run it. It returns False when the
    ''' controller is inactive, or when no lock can be taken outside CMD_Active mode. It clears
    ''' EscapePressed so the queued command is not cancelled at once.
    ''' </summary>
    Function Add_CMD(ByVal CMD As String) As Boolean
        If Not Active Then Return False
        If Not Modus(ControlMessage.CMD_Active) Then
            If Not Lock(ControlMessage.Kommandointerpreter) Then Return False
        End If

        m_Tastatur.EscapePressed = False

        ' An empty entry repeats the previous command. If there is no previous command, nothing is
        ' queued but True is still returned.
        If CMD = "" AndAlso CMD_Last <> "" Then
            CMD_Queue.Enqueue(CMD_Last)
        ElseIf CMD <> "" Then
            CMD_Queue.Enqueue(CMD)
            CMD_Last = CMD
        End If

        ' The Kommandointerpreter lock is held only while queueing. It is released at once, and
        ' execution later takes its own CMD_Active lock.
        If Modus(ControlMessage.Kommandointerpreter) Then Unlock()
        Return True
    End Function

    ''' <summary>
    ''' Runs at most one queued command per call under a CMD_Active lock.
    ''' </summary>
    Private Sub Check_CMD_Stack()
        If CMD_Queue.Count = 0 Then Return
        ' If the lock cannot be taken, the whole queue is dropped rather than kept for later.
        If Not (Lock(ControlMessage.CMD_Active)) Then CMD_Queue.Clear() : Return
        CMD_EXEC(CMD_Queue.Dequeue)
        ' Escape or an error state after a command discards the remaining queue, including any
        ' lines from a multi-line macro.
        If m_Tastatur.EscapePressed OrElse Get_State(False).E Then CMD_Queue.Clear()
        Unlock()
    End Sub

    ''' <summary>
    ''' Runs NC_Lines from Start to Ende inclusive. It returns False on escape, which also stops the
    ''' spindle, or when a line stops the run.
    ''' </summary>
    Private Function Exec_CNC_CMDS(ByVal Start As Integer, ByVal Ende As Integer) As Boolean
        For i = Start To Ende
            If m_Tastatur.EscapePressed Then
                Spindle_SET(False, -1, False, False, False)
                Return False
            Else
                Aktuelle_Zeile = i

                Dim Entry = Exec_CNC_CMD(NC_Lines(i), False)

                If Not Entry.Go_On Then
                    ' A line that stops the run, such as M0/M1, M6 or WLP, leaves Aktuelle_Zeile
                    ' on the next line, so a restart continues after it.
                    Aktuelle_Zeile = i + 1
                    Return False
                End If

            End If
            ' DoEvents_Sleep(0) runs between lines to keep the interface responsive and let an
            ' escape key press register.
            DoEvents_Sleep(0)
        Next
        Return True
    End Function

    ''' <summary>
    ''' Interprets one program line. In simulation it mostly sets .Picture and other display fields;
    ''' otherwise it drives the hardware. Judging from the returns, the result carries whether the
    ''' line was recognised and whether execution goes on. In simulation, a PAUSE also returns its
    ''' duration. The first match in this order wins: LASERGRAVUR, PAUSE, M0/M1, S or M3, M5, M6, M8
    ''' to M11, outputs, MMS, input waits, REPEAT, WLM, WLP.
    ''' </summary>
    Private Function Exec_CNC_CMD(ByRef Zeile As c_Code_Line, ByVal Sim As Boolean) As CMD_Result
        With Zeile
            ' A simulation pass sets Exec_CMD to True, and an unrecognised line clears it at the
            ' end. Real runs then skip such lines as successful no-ops.
            If Not Sim AndAlso Not .Exec_CMD Then Return New CMD_Result(True, True, 0) Else .Exec_CMD = True

            'Zeile wird übergeben
            Dim M = CInt(ReadCodeValue(.CMD, "M"c, -1, Unit2.None))
            Dim F = CInt(ReadCodeValue(.CMD, "F"c, -1, Unit2.None))
            Dim S = CInt(ReadCodeValue(.CMD, "S"c, -1, Unit2.None))
            If .CMD.Contains("LASERGRAVUR") Then
                .Picture = GCodeCommand.Empty
                Return New CMD_Result(True, True, 0)
            ElseIf .CMD.Contains("PAUSE") Then
                .Picture = GCodeCommand.Pause
                ' PAUSE takes milliseconds, with 1 as the default. In simulation, PAUSE 500
                ' returns 0.5 as its time, in seconds, instead of waiting.
                If Sim Then Return New CMD_Result(True, True, Stringfunktionen.Number_After_CMD(.CMD, "PAUSE", 1) / 1000)

                CMD_Wait_ms(CInt(Stringfunktionen.Number_After_CMD(.CMD, "PAUSE", 1)), True, "", False)
                Return New CMD_Result(True, Not m_Tastatur.EscapePressed, 0)
            ElseIf M.ContainsInt({0, 1}) Then
                If Sim Then .Picture = GCodeCommand.Wait : Return New CMD_Result(True, True, 0)

                CNC_MSG("CNC_Stop", {.Comment}, ResetState.Lock, False, 0)
                If REF.Park_A_M00 Then Parken(False)
                Return New CMD_Result(True, False, 0)
            ElseIf S <> -1 OrElse M = 3 Then
                If Sim Then
                    .Picture = GCodeCommand.Spindle_On
                    .Spindle_On = True
                    If .Comment = "" AndAlso M = 3 Then .Comment = Ü("Spindle_on", Nothing)
                End If
                If Not Sim Then Spindle_SET(True, S, True, False, False)
                Return New CMD_Result(True, True, 0)
            ElseIf M = 5 Then
                If Sim Then
                    .Picture = GCodeCommand.Spindle_Off
                    .Spindle_On = False
                    If .Comment = "" Then .Comment = Ü("Spindle_off", Nothing)
                End If
                If Not Sim Then Spindle_SET(False, -1, True, False, False)
                Return New CMD_Result(True, True, 0)
            ElseIf M = 6 Then
                Dim T = CInt(ReadCodeValue(.CMD, "T"c, -1, Unit2.None))
                Dim D = ReadCodeValue(.CMD, "D"c, -1, Unit2.None)
                Dim H = Zwischen(.CMD, """", """", 0, 0)

                If Sim Then
                    .Picture = GCodeCommand.Tool_Change
                    .Tool = T

                    ToolChanger.Add_Toolchange(T, .Comment, .Zeile, D, H)
                End If

                If Not Sim Then ToolChanger.Tool_Change(T, .Comment, (.Zeile < ToolChanger.Second_Tool_Line))
                Return New CMD_Result(True, False, 0)
            ElseIf M.ContainsInt({8, 9, 10, 11}) Then
                ' M8 and M10 map to picture 21 and switch outputs 0 and 1 on. M9 and M11 map to 22
                ' and switch the same outputs off.
                If Sim Then .Picture = CType(M.Translate({8, 9, 10, 11}, {21, 22, 21, 22}, 0), GCodeCommand)
                If Not Sim Then OUT_SET(M.Translate({8, 9, 10, 11}, {0, 0, 1, 1}, 0), M.Translate({8, 9, 10, 11}, {True, False, True, False}, False), False, True)
                Return New CMD_Result(True, True, 0)
            End If

            'Ausgänge
            Dim Entry = CMD_Is_Output(.CMD, Sim, .Picture)
            If Entry.Valid Then Return Entry

            'MMS
            Entry = CMD_is_MMS(.CMD, Sim, .Picture)
            If Entry.Valid Then Return Entry

            'Eingaenge
            If .CMD.Begins_With({"WAIT INPUT", "WARTE EINGANG"}) Then
                If Sim Then .Picture = GCodeCommand.Wait
                If Not Sim Then CMD_Wait_Input(CMD_Input_Number(.CMD), CMD_On_Off(.CMD), "", False, -1, "")
                Return New CMD_Result(True, True, 0)
            ElseIf .CMD.Begins_With({"ESCAPE IF INPUT", "ABBRECHEN FALLS EINGANG"}) Then
                If Sim Then .Picture = GCodeCommand.Wait
                ' An input counts as on here when its bit is clear. When the input state matches
                ' the ON/OFF requested, EscapePressed is set, which also stops Exec_CNC_CMDS
                ' before the next line.
                If Not Sim AndAlso CMD_Input_Number(.CMD) > -1 AndAlso (State.INP.IsBitClear(CByte(CMD_Input_Number(.CMD))) = CMD_On_Off(.CMD)) Then
                    m_Tastatur.EscapePressed = True
                    Return New CMD_Result(True, False, 0)
                Else
                    Return New CMD_Result(True, True, 0)
                End If
            ElseIf .CMD.StartsWith("REPEAT") Then
                If Not Sim Then
                    ' REPEAT only stores the target count and reports the current pass as counter
                    ' + 1. The counter itself is not changed here.
                    Run_Repeat_Target = CInt(Stringfunktionen.Number_After_CMD(.CMD, "REPEAT", 1))
                    CNC_MSG("CNC_Repeat", {(Run_Repeat_Counter + 1).ToString, Run_Repeat_Target.ToString}, ResetState.Lock, False, 0)
                End If
                Return New CMD_Result(True, True, 0)
            ElseIf .CMD.ContainsAny({"WLM", "WLMREF"}) Then
                If Not Sim Then
                    ' WLMREF first clears the stored tool length to Double.MinValue, then measures
                    ' like WLM. Both go to the tool setter position before and after measuring.
                    If .CMD.Gleich("WLMREF") Then ToolChanger.Tool_Last_Length = Double.MinValue
                    Goto_Abs_Pos((ToolSetter.Pos), "GOTO_TLS", 0, Nothing, 0.01)
                    ToolSetter.Tool_Measure(False, False, False, False)
                    Goto_Abs_Pos((ToolSetter.Pos), "GOTO_TLS", 0, Nothing, 0.01)
                End If
                Return New CMD_Result(True, True, 0)
            ElseIf .CMD.Gleich("WLP") Then
                If Not Sim Then Goto_Abs_Pos((ToolSetter.Pos), "GOTO_TLS", 0, Nothing, 0.01)
                ' WLP only goes to the tool setter and then halts the run.
                Return New CMD_Result(True, False, 0)
            End If

            ' An unrecognised line is marked invalid with a message as its comment. Exec_CMD is
            ' cleared so later real runs skip it.
            .Exec_CMD = False
            .Invalid = True
            .Comment = Ü("MSG_CNC_Line_Invalid_CMD", Zeile.CMD)
            Return New CMD_Result(False, True, 0)
        End With
    End Function

    ''' <summary>
    ''' Returns -1 without a suffix, 0 for AUS or OFF, and 1 for AN or ON. S is ByRef and loses the
    ''' suffix. For example, "O2 OFF" returns 0 and leaves "O2". An output or spray program name
    ''' that ends in such letters is no suffix.
    ''' </summary>
    Function CMD_Extract_An_Aus_Toggle(ByRef S As String) As Integer
        'Gibt -1 wenn kein AN aus Suffix bzw 1 wenn An 0 wenn aus
        CMD_Extract_An_Aus_Toggle = -1

        If S.Ends_With({"AUS", "OFF"}) AndAlso Not S.ContainsAny(OutputSettings.Name) AndAlso Not S.ContainsAny(Mms.Name) Then
            CMD_Extract_An_Aus_Toggle = 0
            S = S.Remove(S.Length - 3).Trim
        End If

        If S.Ends_With({"AN", "ON"}) AndAlso Not S.ContainsAny(OutputSettings.Name) AndAlso Not S.ContainsAny(Mms.Name) Then
            CMD_Extract_An_Aus_Toggle = 1
            S = S.Remove(S.Length - 2).Trim
        End If
    End Function

    Function CMD_Is_Output(S As String, Sim As Boolean, ByRef Pic As GCodeCommand) As CMD_Result
        ' Outputs are matched by configured name, or by the 1-based tags A or O plus the number.
        ' For example, "O2 OFF" selects output index 1 and switches it off.
        Dim An_Aus = CMD_Extract_An_Aus_Toggle(S)

        For i = 0 To Outputs_Available() - 1
            If S.ContainsAny({OutputSettings.Name(i), "A" & i + 1, "O" & i + 1}) Then
                Dim Target As Boolean = Nothing
                ' With no suffix the output toggles from its current state. With OFF, Target stays
                ' at its default of False.
                If An_Aus = -1 Then Target = Not OUT_ON(i)
                If An_Aus = 1 Then Target = True

                ' Picture 21 stands for switching on and 22 for switching off, the same codes M8
                ' to M11 use.
                If Sim Then Pic = CType(Target.SelectInt(21, 22), GCodeCommand)
                If Not Sim Then OUT_SET(i, Target, False, True)
                Return New CMD_Result(True, True, 0)
            End If
        Next

        Return New CMD_Result(False, True, 0)
    End Function

    ''' <summary>
    ''' Five MMS channels are checked by exact name after the suffix is removed. Only an ON suffix
    ''' selects channel i; OFF or no suffix sets Mms.Channel to -1, so nothing toggles here.
    ''' </summary>
    Function CMD_is_MMS(S As String, Sim As Boolean, ByRef Pic As GCodeCommand) As CMD_Result
        Dim An_Aus = CMD_Extract_An_Aus_Toggle(S)

        For i = 0 To 4
            If S.Gleich(Mms.Name(i)) Then
                Dim Target As Boolean = Nothing
                If An_Aus = 1 Then Target = True

                If Sim Then Pic = CType(Target.SelectInt(21, 22), GCodeCommand)
                If Not Sim Then
                    Mms.Channel = Target.SelectInt(i, -1)
                    MMS_SET(False)
                End If
                Return New CMD_Result(True, True, 0)
            End If
        Next

        Return New CMD_Result(False, True, 0)
    End Function

    ''' <summary>
    ''' Looks up ten macro names by exact match and triggers the match as a press from
    ''' InputSource.Free. It returns False when no name matches.
    ''' </summary>
    Function CMD_is_Macro(ByVal S As String) As Boolean
        For i = 0 To 9
            If S.Gleich(Macros.Name(i)) Then
                Add_Macro(True, i, InputSource.Free)
                Return True
            End If
        Next
    End Function

    ''' <summary>
    ''' Handles a macro key press or release, recording which input source owns the action. A press
    ''' queues the macro text. If a Repeat text exists, the macro is armed, and the next press
    ''' queues the Repeat text and disarms it. A release queues the Release text. In handwheel mode,
    ''' any call also requests a handwheel stop.
    ''' </summary>
    Public Sub Add_Macro(ByVal Pressed As Boolean, ByVal Nr As Integer, Optional Action_Owner As InputSource = InputSource.Free)
        With Macros
            If Modus(ControlMessage.Handrad) Then HR_Stop_Request = True

            If Pressed Then
                .Action_Owner(Nr) = Action_Owner
            Else
                .Action_Owner(Nr) = InputSource.Free
            End If

            ' The Pressed flag pairs each press with its release, so holding or re-sending a press
            ' does not queue the text twice.
            If Pressed AndAlso .Pressed(Nr).ReadInverseAndSet() Then
                If .Repeating(Nr).ReadAndReset() Then
                    Add_Macro(.Repeat(Nr))
                Else
                    If .Repeat(Nr) <> "" Then .Repeating(Nr) = True
                    Add_Macro(.Makro(Nr))
                End If
            End If

            If Not Pressed AndAlso .Pressed(Nr).ReadAndReset() Then Add_Macro(.Release(Nr))

            ' The button is shown active while a repeat is armed.
            CNC_WND.MacroButtons(Nr).Aktiv = (.Repeat(Nr) <> "" AndAlso .Repeating(Nr))
        End With
    End Sub

    ''' <summary>
    ''' Clears CMD_Last so an empty Add_CMD afterwards does not repeat a typed command. Each
    ''' CRLF-separated line of the text is queued as its own command.
    ''' </summary>
    Private Sub Add_Macro(ByVal S As String)
        CMD_Last = ""
        If Not Modus(ControlMessage.Handrad) Then CNC_WND.CNC_Anzeige.Focus()

        For Each Entry As String In Split_Str(S, vbCrLf, False, False, False)
            CMD_Queue.Enqueue(Entry)
        Next
    End Sub

    ''' <summary>
    ''' Splits a string into words, each a letter run followed by digits, operators, brackets or
    ''' spaces. For example, "X10Y-5 F200" gives "X10", "Y-5" and "F200". Spaces count as value
    ''' characters, so "X 10" stays in one piece.
    ''' </summary>
    Private Function Split_CMDs(ByVal S As String) As List(Of String)
        Dim Result As New List(Of String)
        Dim Is_Text As Boolean = True
        Dim Part As String = ""

        For i = 0 To S.Length - 1
            Dim C As Char = S(i)
            If (C >= "0"c AndAlso C <= "9"c) OrElse (C = "."c OrElse C = ","c OrElse C = "+"c OrElse C = "-"c OrElse C = "*"c OrElse C = "/"c OrElse C = "("c OrElse C = ")"c OrElse C = " "c) Then
                Is_Text = False
                Part &= S(i)
            ElseIf Is_Text Then
                Part &= S(i)
            Else
                Part = Part.Trim
                If Part <> "" Then Result.Add(Part)
                Part = S(i)
                Is_Text = True
            End If
        Next

        Part = Part.Trim
        If Part <> "" Then Result.Add(Part)
        Return Result
    End Function

    ''' <summary>
    ''' Splits one word into its leading command letters and a value. The value is evaluated as a
    ''' raw number, a length and a feed, with the length also converted to steps for X to Z. For
    ''' example, "X-5" gives CMD "X" and the value "-5".
    ''' </summary>
    Private Function Split_CMD_Value(ByVal S As String) As CommandValue2
        Dim Result As CommandValue2 = Nothing
        Dim Index As Integer = S.IndexOfAny({"0"c, "1"c, "2"c, "3"c, "4"c, "5"c, "6"c, "7"c, "8"c, "9"c, "."c, ","c, "+"c, "-"c, "*"c, "/"c, "("c, ")"c, "<"c, ">"c, " "c})

        ' When the value character is at index 0, or none is present, the whole string becomes CMD
        ' and no value is evaluated.
        If Index > 0 Then
            Result.CMD = S.Substring(0, Index)
        Else
            Result.CMD = S
            Return Result
        End If

        Dim Value As String = S.Substring(Index, S.Length - Index)
        Result.Raw = M_Matheval.Matheval(Value, Unit2.None, 0, False)
        Result.Length = M_Matheval.Matheval(Value, Unit2.Length, 0, False)
        Result.Feed = M_Matheval.Matheval(Value, Unit2.Feed, 0, False)

        For Ax As Axis = Axis.AxisX To Axis.AxisZ
            Result.Steps(Ax) = MM2S(Result.Length, Ax)
        Next

        Return Result
    End Function

    Private Function CMD_Input_Number(ByVal S As String) As Integer
        ' Searching from index 15 down makes "E12" match input 12 before the contained "E1" could
        ' match input 1.
        For i = 15 To 0 Step -1
            If (Inputs.Name(i) <> "" AndAlso S.Enthält(Inputs.Name(i))) OrElse S.Enthält({"E" & i + 1, "I" & i + 1}) Then Return i
        Next
        ' With no name or tag found, a bare number is read as a 1-based input. If S2I falls back
        ' to its 0 default, the result is -1, which ESCAPE IF INPUT treats as no input.
        Return Stringfunktionen.S2I(S, 0) - 1
    End Function

    Public Function CMD_On_Off(ByVal S As String) As Boolean
        ' The suffix needs a leading space, and anything other than AUS or OFF means on.
        Return Not S.Ends_With({" AUS", " OFF"})
    End Function

    ''' <summary>
    ''' Moves the code view to the next line, or the previous one for Dir = -1, whose full text
    ''' contains any of the keywords. The caller's keyword array is uppercased in place.
    ''' </summary>
    Public Sub Goto_Keyword(ByVal Keywords As String(), Optional ByVal Dir As Integer = 1)
        If NC_Lines.Count = 0 Then Return

        Dim Line_Nr As Integer

        For i = 0 To UBound(Keywords)
            Keywords(i) = Keywords(i).ToUpperInvariant
        Next

        Line_Nr = Aktuelle_Zeile
        ' The search walks away from Aktuelle_Zeile through Loop_Through and ends on coming back
        ' to it. The current line itself is not tested.
        While mathematik.Loop_Through(Line_Nr, 0, NC_Lines.Count - 1, Dir, True) <> Aktuelle_Zeile
            If NC_Lines(Line_Nr).Full_Line().Enthält(Keywords) Then
                CNC_WND.Goto_Codeline(Line_Nr)
                Return
            End If
        End While
    End Sub

    ''' <summary>
    ''' Reads or writes the controller's runtime state in one settings file, depending on R. Each
    ''' Sync call works in the direction that R selects, and the file is saved at the end.
    ''' </summary>
    Public Sub OS_State(D As String, R As Boolean)
        Dim S As New c_Setting(D, R, "", "", False, "")
        With S
            If .CheckType("CNC state") Then
                .SyncPoint(Pos, "Pos", Double.MinValue, Double.MaxValue)
                .SyncPoint(Abs, "Home offset", -1000000.0, 1000000.0)
                .SyncDouble(Feed, "Feed", Nothing, 0, 1000000.0, False)
                .SyncDouble(Rpm, "RPM", Nothing, 0, 1000000.0, False)
                .SyncDouble(DK_OFFS, "Drag knife offset", Nothing, Double.MinValue, Double.MaxValue, False)

                .SyncDouble(ToolChanger.Tool, "Tool", Nothing, Double.MinValue, Double.MaxValue, False)
                .SyncDouble(ToolChanger.Tool_Last_Length, "Tool length", Nothing, Double.MinValue, Double.MaxValue, False)

                .SyncString(Last_File, "Last file", Nothing)
                .SyncDouble(Last_Line, "Last line", Nothing, 0, 100000000.0, False)
                .SyncDouble(Last_Angle, "Last rotation", Nothing, -360, 360, False)

                ' Only the last four origins are kept; the oldest are removed from the front
                ' before syncing.
                If NPL.Count > 4 Then
                    NPL.RemoveRange(0, NPL.Count - 4)
                End If

                .SyncPoint(NPL, "Last origins", Double.MinValue, Double.MaxValue)

                .SyncDouble(Segments_Total, "Segment count", Nothing, Double.MinValue, Double.MaxValue, False)
                .SyncDouble(Segments_Total_Delay, "Segment delay", Nothing, Double.MinValue, Double.MaxValue, False)
                .SyncDouble(Segments_AVG_Delay, "Segment average", Nothing, Double.MinValue, Double.MaxValue, False)

                ' An average segment delay above 0.25 in magnitude resets the segment statistics,
                ' with 0.025 as the new average.
                If (Math.Abs(Segments_AVG_Delay) > 0.25) Then
                    Segments_AVG_Delay = 0.025
                    Segments_Total = 0
                    Segments_Total_Delay = 0
                End If

                For Each s_x In ToolChanger.Sockets
                    s_x.OS(S)
                Next
                For Each s_x In ToolChanger.Tools
                    s_x.SyncSettings(S)
                Next

                .IO_Dict(Screens_CNC, "Screens")

                .SyncPoint(dlg_CNC.CNC_Anzeige.Rotation, "View", Double.MinValue, Double.MaxValue)

                'Debugging output
                .SyncStringList(Debug_Local_Send, "Debug sent", ";")

                .Save()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reads or writes the machine configuration. Writing happens only when Save_Settings is set,
    ''' while reading always runs. The controller's own fields are synced first, then each subsystem
    ''' syncs its section in turn.
    ''' </summary>
    Public Sub OS_Settings(ByVal Datei As String, ByVal R As Boolean, Optional ByVal Preset As String = "", Optional ByVal SubKey As String = "")
        If Save_Settings OrElse R Then
            Dim S As New c_Setting(Datei, R, Preset, SubKey, False, "")

            ' On reading, the semicolon-separated Preload resources are loaded first through
            ' recursive calls, so values in the file itself are applied last.
            If R AndAlso S.ReadString("Preload", "") <> "" Then
                For Each ST In Split_Str(S.ReadString("Preload", ""), ";", False, False, False)
                    OS_Settings("", R, Get_Res_Str(ST), SubKey)
                Next
            End If

            With S
                If .CheckType("CNC settings") Then
                    .Comment("")
                    .Comment("----------------------------------------------------------------------------------------------------------------------------------------------------")
                    .Comment("Vor Änderungen an dieser Datei muss Calleza unbedingt geschlossen werden, sonst gehen die Änderungen verloren!")
                    .Comment("Die ""Steuerungselektronik"" Liste der Grundeinstellungen setzt alles auf Standardwerte zurück. Klicke Sie nach manuellen Änderungen nicht mehr an!")
                    .Comment("----------------------------------------------------------------------------------------------------------------------------------------------------")
                    .Comment("")

                    .SyncBool(Enabled, "Enabled", Nothing)

                    ' Hardware is written every time but read only if present. On reading,
                    ' HardwareInfo is rebuilt and its default firmware set before Firmware is
                    ' synced, so a stored firmware value overrides the default.
                    If Not R OrElse .Contains_Key("Hardware") Then
                        .SyncEnum(HardwareInfo.HW, "Hardware", Nothing, Nothing, Nothing)

                        If (R) Then
                            HardwareInfo = New c_HW_Info(HardwareInfo.HW)
                            Firmware.FW = HardwareInfo.FW_Standard
                        End If

                        .SyncEnum(Firmware.FW, "Firmware", Nothing, Nothing, Nothing)

                        If (R) Then Firmware = New FirmwareInfo(Firmware.FW)
                    End If

                    .SyncString(Port, "Port", Nothing)

                    .Comment("")
                    .Comment("Basic configuration")

                    .SyncPoint(Step_Rev, "Steps rev", 1, 100000.0)
                    .SyncPoint(Dist_Rev, "Distance rev", 0.0000000001, 500.0)
                    .SyncPoint(Fmax, "Fmax", 1, 1000.0)
                    .SyncPoint(Inertia, "Inertia", 0, 100.0)
                    .SyncBoolArray(Inverted, "Inverted <>", _Strings.AxisNames)
                    .SyncPoint(Strom, "Current", Ramp_Jump_Near, 4.0)

                    .SyncDouble(Acc_Dist, "Acceleration distance", Nothing, Ramp_Jump_Near, 1000.0, False)
                    .SyncDouble(Fmin, "Fmin", Nothing, 0.01, 1000.0, False)
                    .SyncBool(Fast_Diag, "Fast diagonal", Nothing)
                    .SyncDouble(Step_Length, "Step length", Nothing, 1, 100.0, True)
                    .SyncDouble(Step_Pause, "Step pause", Nothing, 0, 5, False)
                    .SyncBool(Step_INV, "Step inverted", Nothing)
                    .SyncBool(XY_Swap, "Swap XY", Nothing)
                    .SyncBool(ENA_Output_Used, "Enable output used", Nothing)
                    .SyncBool(ENA_Output_INV, "Enable output inverted", Nothing)
                    .Comment("")
                    .SyncDouble(Oversampling_OVR, "Oversampling override", Nothing, Double.MinValue, Double.MaxValue, False)
                    .SyncBool(Manual_Reset, "Manual reset", Nothing)
                    .SyncBool(Balance_MSG, "Balance message", Nothing)
                    .Comment("")

                    'Übergabe der Senken
                    Lpt.IO(S)
                    FmSettings.Serialize(S)
                    Inputs.SyncSettings(S)
                    Sensors.Serialize(S)
                    OutputSettings.SyncSettings(S)
                    Mms.SyncSettings(S)
                    REF.SyncSettings(S)
                    ToolChanger.IO(S)
                    ToolSetter.SyncSettings(S)

                    TP.Serialize(S)
                    KeyboardMap.SyncSettings(S)
                    GamepadConfig.SyncSettings(S)
                    Handwheel.SyncSettings(S)
                    WC.Serialize(S)
                    Macros.SyncSettings(S)
                    MISC.SyncSettings(S)


                    BootloaderSettings.IO(S)

                    ' Written files always carry an empty Preset info, while reading keeps
                    ' whatever the file holds.
                    If .IsWriting Then Preset_Info = ""
                    .SyncString(Preset_Info, "Preset info", Nothing)

                    .Save()
                End If
            End With
        End If
    End Sub


    ''' <summary>
    ''' Divides a length by the axis step resolution, and the result is converted to Integer. With
    ''' Step_Res = 0.01, 1.234 mm gives 123.4, which becomes 123 steps.
    ''' </summary>
    Overloads Function MM2S(ByVal D As Double, ByVal A As Axis) As Integer
        Return D / Step_Res(A)
    End Function

    ''' <summary>
    ''' Converts X, Y and Z to steps and sets the fourth coordinate to 0.
    ''' </summary>
    Overloads Function MM2S(ByVal P As Point4D) As Point4D
        Return New Point4D(MM2S(P.X, Axis.AxisX), MM2S(P.Y, Axis.AxisY), MM2S(P.Z, Axis.AxisZ), 0)
    End Function

#Region "###S2MM###"
    ''' <summary>
    ''' Multiplies steps back by the axis resolution. With Step_Res = 0.01, 123 steps give 1.23 mm,
    ''' so any fraction lost in MM2S is not recovered.
    ''' </summary>
    Function S2MM(ByVal I As Integer, ByVal A As Axis) As Double
        Return I * Step_Res(A)
    End Function
#End Region

End Class
End Namespace
