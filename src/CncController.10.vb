' Handles keyboard jogging and hotkeys, finds the controller's serial port, guards controller
' access with a shared mode lock, and turns a G-code text file into motion lines. Jogging and most
' hotkey actions take the lock through Lock, which sets the shared Command under ML, and release
' it through Unlock. Open reads the file line by line. It parses G, M, S and F words with
' ReadCodeValue and builds straight moves or arc points into NcLines. When the arc centres fit
' absolute I/J values better, it parses the whole file again.
Option Explicit On

Imports System.IO.Ports

Namespace Calleza
Partial Public Class CncController

    'TASTATUR
    Public Sub KB_Check()
        ' Any exception in a poll is swallowed, so a failing key action simply ends this call.
        Try
            Dim K = m_Tastatur.Get_Hotkey(False, False)
            Numlock_Check()

            ' Jogging needs a non-empty key string, no running program thread and an active
            ' keyboard.
            If K <> "" AndAlso Not CNC_Fred_Running AndAlso KB_Active Then
                ' Only combinations made purely of direction, speed and override keys count as a
                ' jog.
                If KB_Move_Keys(K) Then
                    Dim F = KB_Feed(K) : Dim V = KB_Dir(K)
                    If Not Null(V) Then
                        ' A feed of -1 selects single stepping. After each step the loop waits
                        ' while the key stays unchanged. If Was_Diff reports a change before 200
                        ' ms, the elapsed time is under 200 and another step follows. A full 200
                        ' ms wait ends the loop.
                        If F = -1 Then 'SINGLE STEPS
                            Dim T As Date
                            Do
                                Singlestep(V) : T = Now
                                While Millisekunden(T) < 200 AndAlso Not Was_Diff(K, m_Tastatur.Get_Hotkey(False, False)) : DoEvents_Sleep(10) : End While
                            Loop Until Millisekunden(T) > 200
                        Else
                            'bewegen
                            If Not Lock(ControlMessage.Tastatur) Then Exit Sub
                            ' Continuous jog: the speed is the direction vector times the feed
                            ' level percentage of Fmax. For a unit X direction, a level of 50 and
                            ' an Fmax of 2000 this gives 1*50*2000/100 = 1000. Keys are re-read on
                            ' every pass until KB_Dir returns Nothing.
                            Man_Motion_Start(False, V)
                            Do Until Null(V)
                                Man_Motion_Update(V, VEC_L(V * KeyboardMap.FeedLevels(Max(F, 0)) * Fmax / 100))
                                K = m_Tastatur.Get_Hotkey(False, False)
                                V = KB_Dir(K) : F = KB_Feed(K)
                            Loop

                            ' The manual motion is ended before the lock is released, so the
                            ' keyboard mode is never freed while a jog is active.
                            Man_Motion_End()
                            Unlock()
                        End If
                    End If
                End If
            End If

            ' Hotkey events are processed even after a jog. An empty hotkey or the suppressed id
            ' stops all remaining entries, not just the current one.
            For Each H In Hotty(K, CNC_WND, False)
                If H.Hotkey = "" OrElse H.Id = _KB_Suppress_ID Then Exit Sub
                ' The hotkey's numeric part becomes a zero-based index. A hotkey parsing to 3
                ' gives 2, and one that falls back to the default 0 gives -1, which fails every
                ' range check below.
                Dim N = S2I(H.Hotkey, 0) - 1

                If Not CNC_Prog_Running Then
                    If H.Pressed OrElse H.Released Then
                        ' Macros 0 to 9 are only triggered while their action owner is free or
                        ' already the keyboard, so another input source keeps ownership.
                        If H.Hotkey(0) = "M" AndAlso IntHelper.I_Range(N, 0, 9) AndAlso IsInArray(Macros.Action_Owner(N), InputSource.Free, InputSource.Key) Then
                            Add_Macro(H.Pressed, N, InputSource.Key)
                        End If
                    End If
                End If

                If CNC_Fred_Running Then
                    ' While a program runs, pressing start raises the escape flag and ends this
                    ' poll.
                    If H.Hotkey = "CNC_START" AndAlso H.Pressed Then m_Tastatur.EscapePressed = True : Exit Sub
                    ' Overrides only change when the matching hardware knob is disabled. Feed
                    ' rises by 0.25 and falls by 0.5 within 0 to 100, and speed moves by 1 within
                    ' 0 to 200.
                    If Not Handwheel.FeedKnobEnabled AndAlso H.Hotkey = "F_UP" Then FeedOverride = Clamp(FeedOverride + 0.25, 0, 100)
                    If Not Handwheel.FeedKnobEnabled AndAlso H.Hotkey = "F_DN" Then FeedOverride = Clamp(FeedOverride - 0.5, 0, 100)
                    If Not Handwheel.SpindleKnobEnabled AndAlso H.Hotkey = "S_UP" Then SpeedOverride = Clamp(SpeedOverride + 1, 0, 200)
                    If Not Handwheel.SpindleKnobEnabled AndAlso H.Hotkey = "S_DN" Then SpeedOverride = Clamp(SpeedOverride - 1, 0, 200)
                Else
                    If H.Hotkey = "CNC_START" AndAlso H.Time > 500 Then _KB_Suppress_ID = H.Id : Req_Prog_Start = True 'Hier kann nicht pressed als Bedingung stehen (!)
                    If H.Hotkey = "KB_EN" AndAlso H.Pressed Then Debugging.Write("KB", "", "", "", "", "", "", "", "", "", "", "") : CNC_WND.Tastatur(Not KB_Active, True) : CNC_WND.ActiveControl = Nothing
                    ' Switching the spindle off takes a plain press, but switching it on needs a
                    ' hold of more than 500 ms.
                    If H.Hotkey = "SPINDLE_START" Then If (SPINDLE_ON AndAlso H.Pressed) OrElse (Not SPINDLE_ON AndAlso H.Time > 500) Then _KB_Suppress_ID = H.Id : Spindle_SET(Not SPINDLE_ON, -1, False, True, False)
                    If H.Hotkey = "WLS" AndAlso H.Time > 500 Then _KB_Suppress_ID = H.Id : ToolSetter.Tool_Measure(False, True, False, False)
                    ' Outputs 0 to 15 toggle on press, and only when the output lock can be taken.
                    If H.Pressed AndAlso H.Hotkey(0) = "O" AndAlso IntHelper.I_Range(N, 0, 15) AndAlso Lock(ControlMessage.Output) Then Toggle_Output(N, False) : Unlock()
                    If H.Hotkey = "ANHALTEN" Then Stoppen(True)
                End If

            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Starts from the remembered level when the speed level is locked, otherwise from 0. The first
    ''' speed key found in S replaces it with its property value. With the lock on, a changed level
    ''' is stored and announced, so level 2 speaks "Speed_3".
    ''' </summary>
    Private Function KB_Feed(S As String) As Integer
        Dim F = SelectInt(KeyboardMap.Speed_LVL_Lock, KeyboardFlag, 0)
        For Each C In {"SS", "S1", "S2", "S3", "S4", "S5"}
            If Enthält(S, Get_Value(m_Tastatur.Hotkeys, C)) Then F = Get_Value(m_Tastatur.HKY_Props, C).Value : Exit For
        Next
        If KeyboardMap.Speed_LVL_Lock AndAlso SetIfChanged(KeyboardFlag, F) Then Speak("Speed_" & (F + 1), "")
        Return F
    End Function

    ''' <summary>
    ''' Returns the vector of the first direction key contained in S. Nothing means no direction,
    ''' which KB_Check tests to stop a jog.
    ''' </summary>
    Private Function KB_Dir(S As String) As _Punkt.Point4D
        For Each C In {"D_N", "D_NE", "D_E", "D_SE", "D_S", "D_SW", "D_W", "D_NW", "D_UP", "D_DN"}
            If Enthält(S, Get_Value(m_Tastatur.Hotkeys, C)) Then Return KBV(Get_Value(m_Tastatur.HKY_Props, C).Value)
        Next

        Return Nothing
    End Function
    ''' <summary>
    ''' Strips the "+" separators and every direction, speed and override key text. The result is
    ''' True only if nothing remains, so any extra key makes the combination a non-jog.
    ''' </summary>
    Private Function KB_Move_Keys(S As String) As Boolean
        'TRENNER: +
        If S = "" Then Return False
        S = Remove(S, "+")
        For Each C In {"D_N", "D_NE", "D_E", "D_SE", "D_S", "D_SW", "D_W", "D_NW", "D_UP", "D_DN", "SS", "S1", "S2", "S3", "S4", "S5", "OVR"}
            S = Remove(S, Get_Value(m_Tastatur.Hotkeys, C))
        Next
        Return S = ""
    End Function


    'VERBINDUNG UND ID
    Public Sub Controller_Reset()
        ' Sends the reset command byte, then pauses 5 ms before returning.
        USB.Send(CByte(CMD.Reset))
        DoEvents_Sleep(5)
    End Sub
    ''' <summary>
    ''' Runs only for Calleza_Original firmware and a free VG_EN lock. Port changes only on a
    ''' successful Identify, and USB is closed afterwards either way.
    ''' </summary>
    Public Sub Auto_Port()
        If Firmware.Calleza_Original() AndAlso Lock(ControlMessage.Autoport) Then
            'VON HINTEN PROBIEREN, USB-EINSTECKREIHENFOLGE!
            For Each S In SerialPort.GetPortNames.Reverse
                ' A port that fails to open, fails to identify or throws is skipped, and the next
                ' name is tried.
                Try
                    If USB.Open(S, Firmware.Baud) AndAlso Identify() Then
                        Port = S : Exit For
                    End If
                Catch ex As Exception
                End Try
            Next
            ' The port is closed even after a match. Only the name is kept in Port.
            USB.Close()
            Unlock()
        End If
    End Sub

    'LOCK-AKTION
    Public Function Lock(M As ControlMessage, Alt As ControlMessage) As Boolean
        ' If the controller is already in the Alt mode, the caller counts as locked without
        ' changing Command. The matching Unlock(Alt) then leaves the mode in place.
        If Modus(Alt) Then Return True
        Return Lock(M)
    End Function
    ''' <summary>
    ''' Takes the shared Command only when it is Frei. Modes other than the listed service modes
    ''' also clear errors, send a cleanup byte, clear messages and reset the escape state. The
    ''' result is True on success; it is False when the mode is already held, setup blocks it, error
    ''' clearing fails or retries run out.
    ''' </summary>
    Public Function Lock(M As ControlMessage) As Boolean
        If Modus(ControlMessage.Handrad) Then HR_Stop()         'prinzipiell überall - man kann immer auch die Modi von Hand wechseln
        If Modus(M) Then Return False               'Wenn man im gleichen Modus schon ist, Funktion beenden
        ' While the setup dialog is open, handwheel or joystick mode blocks any new lock.
        If CNC_Setup_DLG_Open AndAlso Modus(ControlMessage.Handrad, ControlMessage.Joystick) Then CNC_MSG("Joy_HR_Setup_Open", Nothing, ResetState.Lock, False, 0) : Return False

        Dim I = 0
        Do
            SyncLock ML
                If Command = ControlMessage.Frei Then
                    If I > 0 Then Debugging.Write("LOCK AFTER RETRY", CStr(I), Command.ToString, M.ToString, "", "", "", "", "", "", "", "")

                    CM_Log.Add(M) : Command = M
                    ' Status timer, identify, bootloader and force modes skip the preparation
                    ' steps.
                    If IsNotInArray(M, ControlMessage.Statustimer, ControlMessage.Identify, ControlMessage.Bootloader, ControlMessage.Force) Then
                        If State.E Then
                            Config(Pin_Mask_Man(), False)
                            ' If errors cannot be cleared, the lock is given back before failing.
                            If Not Clear_Errors(False, True, False) Then Command = ControlMessage.Frei : Return False
                        End If
                        USB.Send(CByte(CMD.Cleanup))
                        If IsNotInArray(M, ControlMessage.Statustimer, ControlMessage.Handrad) Then CNC_MSG_CLR("", ResetState.Lock)
                        m_Tastatur.KEY_P(Keys.Escape, True, False)
                        m_Tastatur.EscapePressed = False

                    End If
                    Return True
                End If
            End SyncLock
            ' The status timer never waits. Other modes retry with 10 ms pauses and give up after
            ' about 25 attempts, roughly 250 ms.
            If M = ControlMessage.Statustimer OrElse Post_Inc(I, 1, Integer.MaxValue) >= 25 Then Exit Do 'LOCK-RESET - AKTION ABBRECHEN
            DoEvents_Sleep(10)
        Loop

        ' Falling off the end returns the Boolean default, False.
        Debugging.Write("LOCK FAIL!!!", Command.ToString, M.ToString, "", "", "", "", "", "", "", "", "")
    End Function
    ''' <summary>
    ''' Reads Command under ML, so the check is consistent with Lock and Unlock on other threads.
    ''' </summary>
    Public Function Modus(ParamArray M() As ControlMessage) As Boolean
        SyncLock ML : Return M.Contains(Command) : End SyncLock
    End Function
    Public Function Modus(M As ControlMessage) As Boolean
        SyncLock ML : Return Command = M : End SyncLock
    End Function

    ''' <summary>
    ''' Counterpart to Lock(M, Alt): nothing is released while the Alt mode holds.
    ''' </summary>
    Public Sub Unlock(Alt As ControlMessage)
        If Modus(Alt) Then Exit Sub
        Unlock()
    End Sub
    Public Sub Unlock()
        SyncLock ML
            ' Restores the CNC pin mask on release, except after bootloader, exit, force and
            ' status timer modes.
            If IsNotInArray(Command, ControlMessage.Bootloader, ControlMessage.Beenden, ControlMessage.Force, ControlMessage.Statustimer) Then Config(Pin_Mask_CNC(), False)
            Command = ControlMessage.Frei
        End SyncLock

        ' The message and soft-limit suppression flags last only for one lock session.
        No_SNS_MSG = False : No_LIM_MSG = False : No_Softlimits = False
    End Sub

    Public Function Ready() As Boolean
        ' Ready means no program load is in progress, the controller is active, and the lock is
        ' free or held only by the status timer or handwheel.
        Return Not Updating AndAlso Active AndAlso Modus(ControlMessage.Frei, ControlMessage.Statustimer, ControlMessage.Handrad)
    End Function

    ''' <summary>
    ''' Clears all per-program parse state. Open calls it before every parse pass, so a second pass
    ''' starts from scratch.
    ''' </summary>
    Public Sub Reset()
        Req_Prog_Start = False
        Aktuelle_Zeile = 0
        Is_Schleppmesser = False
        NcLines.Clear()
        NC_Save = Nothing
        Bereich = New BoundingBox
        Lasermode = False
        Last_Saved = New NcCommand
        Last_Pos = New NcCommand
        Current_Angle = 0
        Interpreterbedarf = False
        Additional_Delay = 0
        User_Interrupt = False
        Invalid_CMDS = ""
        Invalid_CMDs_Counter = 0
        Zeile = New c_Code_Line("", False, 0, Double.MinValue)
        ABS_XYZ = True
        CNC_WND.CNC_Anzeige.Reset()
        NC_Lines.Clear()
        Run_Repeat_Counter = 0
        G23_Error_Abs = 0 : G23_Error_Rel = 0
        ToolChanger.Toolchanges.Clear()
        ToolChanger.Second_Tool_Line = -2

        ' Remeasurement counters are only reset when remeasuring is tied to the program.
        If ToolSetter.Remeasure_Frequency = ToolRemeasureMode.Prog Then CncMachine.ToolChanger.Reset_Remeasurements()
    End Sub

    ''' <summary>
    ''' Sets the line picture but keeps a comment that is already present, such as an error text.
    ''' </summary>
    Private Sub Update_Line(Pic As GCodeCommand, CMNT As String)
        Zeile.Picture = Pic
        If Zeile.Comment = "" Then Zeile.Comment = CMNT
    End Sub

#Region " LADEN "

    Public Sub Open(D As String)
        If Not Active Then Ramp_Create(True)
        Set_Cursor(True)
        ' Updating makes Ready return False until loading ends.
        Updating = True : Dim Done = True
        Globale_Variablen.Program_Loader.Prepare()
        ' Set once before the loop, so a second pass keeps the absolute I/J mode chosen after the
        ' first.
        ABS_IJ = TriState.UseDefault
        Dim J_Index = 0

        Do
            Reset()

            ' Double.MinValue marks an axis as not yet given. No path is built until X, Y and Z
            ' have all appeared.
            Dim Ablage3d As _Punkt.Point4D = New _Punkt.Point4D(Double.MinValue), Ablage3d_Rel As _Punkt.Point4D = New _Punkt.Point4D(Double.MinValue) : Dim Old_G23_Dir = -1.0, G = -1.0, M = -1, S = -1, Old_F = Feed, Max_Feed = Min(Fmax(Axis.AxisX), Fmax(Axis.AxisY)), X As Double = 0, Y As Double = 0, Last_Empty = 0, Last_Speed = 0
            J_Index = 0
            Dim Old_Einheiten = EH.Translate_Unit(Unit2.Length_CNC)
            Trägheit = (New _Punkt.Point4D(100) - Inertia) * 0.01 * Fmax
            Dim Text = Read_Textdatei_Lines(D, TextEncoding.UTF8, False, False, False, False, False, ChrW(0))

            For Each N As String In Text
                ' Each new line inherits the spindle state and tool from the previous line.
                Zeile = New c_Code_Line(N, Zeile.Spindle_On, J_Index + 1, Zeile.Tool)
                With Zeile 'DIESER BEREICH RUF UPDATE_LINE AUF, DAHER MUSS MAN HIER EIBE LITTLE BIT AUFPASSEN BEIM AUFTEILEN VON MEHREREN SACHEN IN PROGRAMMCODE
                    ' Laser mode is only detected in the first 100 lines.
                    If J_Index < 100 AndAlso Enthält(N, "LASERGRAVUR") Then Lasermode = True
                    If .CMD = "" Then Last_Empty += 1

                    'UP-DATE G-Code
                    G = ReadCodeValue(.CMD, "G", -1, Unit2.None)
                    ' A line with coordinates but no G word reuses the last G0 to G3, which makes
                    ' motion modal.
                    If G = -1 Then If ReadCodeValue(.CMD, "X", Double.MinValue, Unit2.None) <> Double.MinValue OrElse ReadCodeValue(.CMD, "Y", Double.MinValue, Unit2.None) <> Double.MinValue OrElse ReadCodeValue(.CMD, "Z", Double.MinValue, Unit2.None) <> Double.MinValue OrElse ReadCodeValue(.CMD, "I", Double.MinValue, Unit2.None) <> Double.MinValue OrElse ReadCodeValue(.CMD, "J", Double.MinValue, Unit2.None) <> Double.MinValue Then G = Old_G23_Dir 'Wenn man keinen G-Code angibt, aber eigentlich zwischen 0-3 gewechselt werden kann
                    ' A dwell is rewritten into a PAUSE command, and G is cleared so no path is
                    ' built.
                    If G = 4 Then G = -1 : .CMD = "PAUSE " & S2D(Ab_First(.CMD, {"G04", "G4", "4"}, True), Nothing, 0)
                    If G = 20 Then Update_Line(Nothing, Ü("CMT_G20")) : Old_Einheiten = Unit2.Inch
                    If G = 21 Then Update_Line(Nothing, Ü("CMT_G21")) : Old_Einheiten = Unit2.mm
                    If G = 90 Then Update_Line(Nothing, Ü("CMT_G90")) : ABS_XYZ = True
                    If G = 91 Then Update_Line(Nothing, Ü("CMT_G91")) : ABS_XYZ = False
                    If G = 90.1 Then Update_Line(Nothing, Ü("CMT_G90.1")) : ABS_IJ = TriState.True
                    If G = 91.1 Then Update_Line(Nothing, Ü("CMT_G91.1")) : ABS_IJ = TriState.False
                    ' Unsupported G codes mark the line invalid and are then treated as absent.
                    If None(G, -1, 0, 1, 2, 3, 4, 20, 21, 90, 90.1, 91, 91.1) Then Invalid_Line(Ü("MSG_CNC_Line_Invalid_CMD", "G" & G), "") : G = -1

                    'UP-DATE M-Code
                    M = ReadCodeValue(.CMD, "M", -1, Unit2.None)
                    If NotContainsInt(M, -1, 0, 1, 3, 5, 6, 8, 9, 10, 11) Then Invalid_Line(Ü("MSG_CNC_Line_Invalid_CMD", "M" & M), "") : M = -1

                    'UP-DATE Speed-Value
                    S = ReadCodeValue(.CMD, "S", -1, Unit2.None)
                    ' An extra delay is added only when the speed rises while the spindle runs
                    ' outside laser mode.
                    If S <> -1 AndAlso S > Last_Speed AndAlso Not Lasermode AndAlso .Spindle_On Then Additional_Delay += FmSettings.Delay
                    If S <> -1 Then Last_Speed = S
                    ' A missing F keeps the previous feed. Any feed is clamped between
                    ' Ramp_Jump_Near and the lower of the X and Y maxima.
                    Old_F = Clamp(ReadCodeValue(.CMD, "F", Old_F, Unit2.Feed_CNC), Ramp_Jump_Near, Max_Feed)

                    If Not .Invalid AndAlso .CMD <> "" Then
                        ' Lines without motion, or with an M word, or with an S word outside laser
                        ' mode, go through Exec_CNC_CMD. A valid result marks interpreter need and
                        ' adds its delay.
                        If G = -1 OrElse M <> -1 OrElse (S <> -1 AndAlso Not Lasermode) Then
                            With Exec_CNC_CMD(Zeile, True)
                                If .Valid Then Interpreterbedarf = True : Additional_Delay += .Delay
                            End With
                            ' M0, M1 and M6 mark a user interrupt for the following motion lines.
                            If ContainsInt(M, 0, 1, 6) Then User_Interrupt = True
                        End If
                    End If


                    'PFAD DEFINIEREN
                    If IntHelper.I_Range(G, 0, 3) Then
                        Old_G23_Dir = G
                        If ABS_XYZ Then 'ABS/INC
                            ' In absolute mode a missing axis keeps its previous target.
                            Ablage3d = New _Punkt.Point4D(ReadCodeValue(.CMD, "X", Ablage3d.X, Old_Einheiten), ReadCodeValue(.CMD, "Y", Ablage3d.Y, Old_Einheiten) _
                                             , ReadCodeValue(.CMD, "Z", Ablage3d.Z, Old_Einheiten), 0)
                        Else
                            Ablage3d += New _Punkt.Point4D(ReadCodeValue(.CMD, "X", 0, Old_Einheiten), ReadCodeValue(.CMD, "Y", 0, Old_Einheiten) _
                                             , ReadCodeValue(.CMD, "Z", 0, Old_Einheiten), 0)
                        End If

                        X = ReadCodeValue(.CMD, "I", 0, Old_Einheiten) : Y = ReadCodeValue(.CMD, "J", 0, Old_Einheiten)

                        If Ablage3d.X > Double.MinValue AndAlso Ablage3d.Y > Double.MinValue AndAlso Ablage3d.Z > Double.MinValue Then
                            ' Rel is the previous position minus the target. Going from Z 5 to Z 2
                            ' gives Rel.Z = 3, which is drawn as a downward move.
                            Ablage3d_Rel = Last_Pos.Position - Ablage3d

                            Select Case G
                                Case 0, 1
                                    ' Rapids get Double.MaxValue as feed and are flagged through
                                    ' the last argument.
                                    Add_NC_Line(New NcCommand(Ablage3d, If(G = 0, Double.MaxValue, Old_F), Last_Speed, J_Index, Interpreterbedarf, Last_Empty, User_Interrupt, Additional_Delay, G = 0))

                                Case 2, 3
                                    ArcMove(Ablage3d, X, Y, G = 2, Old_F, Last_Speed, J_Index, Last_Empty)
                                    ' An arc ending where it started is still added, but it is
                                    ' flagged invalid as a full circle.
                                    If VEC_L(Ablage3d_Rel) = 0 Then Invalid_Line(Ü("MSG_CNC_Line_Vollkreis"), Ü("MSG_CNC_Line_Vollkreis_Item", J_Index + 1))

                            End Select
                        End If
                    End If

                    'Richtung ermitteln: Aus geplantem Ableg und Offsetablage
                    If NcLines.Count > 1 Then
                        ' XY offsets under 0.001 count as zero, so nearly vertical moves get the
                        ' pure up or down picture.
                        If Math.Abs(Ablage3d_Rel.X) < 0.001 Then Ablage3d_Rel.X = 0
                        If Math.Abs(Ablage3d_Rel.Y) < 0.001 Then Ablage3d_Rel.Y = 0
                        Select Case G
                            Case 0 'G00
                                If Ablage3d_Rel.Z = 0 Then .Picture = GCodeCommand.G00
                                If Ablage3d_Rel.Z < 0 Then If Ablage3d_Rel.X = 0 AndAlso Ablage3d_Rel.Y = 0 Then .Picture = GCodeCommand.G00_Up Else .Picture = GCodeCommand.G00_Up_45           'Ganz ohne X/Y-Verfahren, oder schräg dabei
                                If Ablage3d_Rel.Z > 0 Then If Ablage3d_Rel.X = 0 AndAlso Ablage3d_Rel.Y = 0 Then .Picture = GCodeCommand.G00_Down Else .Picture = GCodeCommand.G00_Down_45
                            Case 1 'G01
                                If Ablage3d_Rel.Z = 0 Then .Picture = GCodeCommand.G01
                                If Ablage3d_Rel.Z < 0 Then If Ablage3d_Rel.X = 0 AndAlso Ablage3d_Rel.Y = 0 Then .Picture = GCodeCommand.G01_Up Else .Picture = GCodeCommand.G01_Up_45
                                If Ablage3d_Rel.Z > 0 Then If Ablage3d_Rel.X = 0 AndAlso Ablage3d_Rel.Y = 0 Then .Picture = GCodeCommand.G01_Down Else .Picture = GCodeCommand.G01_Down_45
                            Case 2 'G02
                                If Ablage3d_Rel.Z = 0 Then .Picture = GCodeCommand.G02
                                If Ablage3d_Rel.Z < 0 Then .Picture = GCodeCommand.G02_Up
                                If Ablage3d_Rel.Z > 0 Then .Picture = GCodeCommand.G02_Down
                            Case 3 'G03
                                If Ablage3d_Rel.Z = 0 Then .Picture = GCodeCommand.G03
                                If Ablage3d_Rel.Z < 0 Then .Picture = GCodeCommand.G03_Up
                                If Ablage3d_Rel.Z > 0 Then .Picture = GCodeCommand.G03_Down
                        End Select
                    ElseIf IntHelper.I_Range(G, 0, 3) Then
                        ' Moves made while fewer than two NC lines exist get the generic picture.
                        .Picture = GCodeCommand.GXX
                    End If

                    'VIEW UPDATEN
                    NC_Lines.Add(Zeile) : J_Index += 1
                End With
            Next

            CNC_WND.CNC_LST_Code.Items = NC_Lines

            'IF G23 REL
            If ABS_IJ = TriState.UseDefault AndAlso G23_Error_Rel > 0.01 AndAlso G23_Error_Rel > G23_Error_Abs Then
                ABS_IJ = TriState.True
            Else
                If NcLines.Count >= 2 Then Exit Do
                ' Fewer than two lines leads to another pass only if ReadAndReset returns True.
                Reset() : If Not ReadAndReset(Done) Then Exit Do
            End If
        Loop

        ' Invalid-command reports and the rotation prompt only apply to a program with at least
        ' two NC lines.
        If NcLines.Count >= 2 Then
            If Invalid_CMDS <> "" Then Dialogs.Show_Message("MSG_CNC_Prog_Invalid_Commands", {Invalid_CMDS}, True)
            If Last_Angle <> 0 AndAlso Dialogs.Ask_Yes_No("MSG_Turn_CNC_Prog", {D2S(Last_Angle, Unit2.Float_4, "", True, -1, False, False, "")}) Then Mirror_Rotate(0, 0, Last_Angle) Else Recalc() : Last_Angle = 0
        End If


        'CNC_WND-update
        CNC_WND.Set_Caption(D, Ü("CNC_Program_Runtime", Zeit_Str(Estimate)))
        ' A resume is offered only for a reopened file that is not the temp file, and only for a
        ' line inside the new program.
        If Last_File = D AndAlso D <> AppPaths.Files.CNC_Temp Then
            If Last_Line > 0 AndAlso Last_Line < J_Index AndAlso Dialogs.Ask_Yes_No("MSG_Prog_Resume", {CStr(Last_Line + 1)}) Then Aktuelle_Zeile = Last_Line
        End If
        ToolChanger.Analyze_Toolchanges()
        Last_File = D
        Last_Line = 0

        CNC_WND.Reset_View()
        SL_Prog_Size_OK()
        GC.Collect()

        Mausblock = Now
        Updating = False : Set_Cursor(False)

        CNC_WND.Activate()
    End Sub
    ''' <summary>
    ''' Every call marks the line invalid. Only the first 10 calls with a list comment add to the
    ''' summary shown after loading.
    ''' </summary>
    Private Sub Invalid_Line(Comment As String, List_Comment As String)
        Zeile.Invalid = True
        Zeile.Comment = Comment
        If List_Comment <> "" AndAlso Post_Inc(Invalid_CMDs_Counter, 1, Integer.MaxValue) < 10 Then Invalid_CMDS &= ("[-][br]" & List_Comment & "[]" & vbCrLf)
    End Sub
    ''' <summary>
    ''' Uses the first occurrence of C in S. Spaces right after the letter are skipped, and digits,
    ''' ".", ",", "-" and "+" are collected until any other character or a later space. In "G01
    ''' X12.5 Y3", X sits at 4, reading stops at the space at 9, and "12.5" is converted to the base
    ''' unit.
    ''' </summary>
    Public Function ReadCodeValue(S As String, C As Char, Optional Def As Double = -1, Optional Unit As Unit2 = Unit2.None) As Double 'Def:Default-Ergebnis
        Dim P = S.IndexOf(C)
        ' Returns Def if the letter is missing or is the last character.
        If P = -1 OrElse P = S.Length - 1 Then Return Def

        Dim N = P + 1 : While N < S.Length
            If S(N) = " " Then
                If N <= P + 1 Then N += 1 : Continue While
                Exit While
            End If
            If S(N) < "0" OrElse S(N) > "9" Then If S(N) <> "." AndAlso S(N) <> "," AndAlso S(N) <> "-" AndAlso S(N) <> "+" Then Exit While
            N += 1
        End While

        ' A gap under 2 means nothing at all followed the letter.
        Return If(N - P < 2, Def, EH.To_Base(S2D(S.Substring(P + 1, N - P - 1), Nothing, 0), Unit)) 'Abstand zwischen C und Ziffern muss mindestens 1 sein und Wert darf nicht fehlen
    End Function
    ''' <summary>
    ''' Gives the difference between the start-to-centre and end-to-centre distances in XY. Start
    ''' (0,0), end (10,0) and centre (5,0) give 5 - 5 = 0.
    ''' </summary>
    Private Function G23_R_Fehler(Pos As _Punkt.Point4D, Mitte As _Punkt.Point4D) As Double
        Return Math.Abs(Distance2D(Mitte, Last_Pos.Position) - Distance2D(Mitte, Pos))
    End Function
    Private Sub ArcMove(Pos As _Punkt.Point4D, I As Double, J As Double, Uhrzeigersinn As Boolean, F As Double, S As Double, Zeile As Integer, Section As Integer)
        ' Both centre readings are computed: relative is start plus (I,J), and absolute is (I,J)
        ' at the start's Z.
        Dim Mitte_Rel = Last_Pos.Position + New _Punkt.Point4D(I, J, 0, 0), ERR1 = G23_R_Fehler(Pos, Mitte_Rel), Mitte_Abs = New _Punkt.Point4D(I, J, Last_Pos.Position.Z, 0), ERR2 = G23_R_Fehler(Pos, Mitte_Abs)
        Dim Mitte As _Punkt.Point4D = Nothing, Radius_Fehler As Double = 0

        If ABS_IJ = TriState.False Then Mitte = Mitte_Rel : Radius_Fehler = ERR1
        If ABS_IJ = TriState.True Then Mitte = Mitte_Abs : Radius_Fehler = ERR2

        ' Without a declared mode the relative centre is used. The rounded errors of both readings
        ' are summed for Open's decision to parse again.
        If ABS_IJ = TriState.UseDefault Then Mitte = Mitte_Rel : Radius_Fehler = ERR1 : G23_Error_Abs += Abrunden(ERR2, 0.01) : G23_Error_Rel += Abrunden(ERR1, 0.01) 'Null wählen, und Fehler: Aufzeichnen

        ' A radius mismatch above 0.01 flags the line but still builds the arc.
        If Radius_Fehler > 0.01 Then Invalid_Line(Ü("MSG_CNC_IJ_Wrong", D2S(Radius_Fehler, Unit2.Length, "", True, -1, False, False, "")), Ü("MSG_CNC_IJ_Wrong_Item", D2S(Radius_Fehler, Unit2.Length, "", True, -1, False, False, ""), Zeile + 1))

        ' Each point from Bögen.Bogen becomes its own NC line. The clockwise flag is passed
        ' inverted.
        For Each Pt In Bögen.Bogen(Last_Pos.Position, Pos, Mitte, Not Uhrzeigersinn)
            Add_NC_Line(New NcCommand(Pt, F, S, Zeile, Interpreterbedarf, Section, User_Interrupt, Additional_Delay, False))
        Next
    End Sub
    ''' <summary>
    ''' Extends the bounding box. Delta is the step difference from Last_Saved, and Steps is its
    ''' length scaled by Achsfaktor.
    ''' </summary>
    Private Sub Update_Line(L As NcCommand)
        Bereich.Check(L.Position)
        L.Delta = MM2S(L.Position) - MM2S(Last_Saved.Position) : L.Steps = VEC_L(L.Delta * Achsfaktor)
    End Sub
#End Region


End Class
End Namespace
