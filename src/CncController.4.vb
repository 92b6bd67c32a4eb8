' Connects to and configures the controller, checks moves and programs against the soft limits,
' collects probe points and builds a drag-knife toolpath. Init opens the USB link and runs
' Identify, Get_Config and the output and timer setup, retrying through Reset_Device until it
' succeeds or a shutdown message is chosen. The SL_ functions only act when Softlimits_ENA is True
' and compare targets with REF.TravelLimit relative to the absolute position. PR_Check feeds
' PR_P_Add and Back_Off during probing, and PR_Get_Kante and PR_Get_Parallele then consume
' ProbePoints to build edge lines.
Namespace Calleza
    Partial Public Class CncController
#Region " Variablen "

#Region "Identifizierung"

        ''' <summary>
        ''' Identify compares the start of BoardId with Controller_ID and reads the firmware target
        ''' from the text after it; Init uses BoardId to choose the shutdown message.
        ''' </summary>
        Private Controller_ID As String : Public BoardId, SerialNumber As String
#End Region

#Region "Startparameter"

        ''' <summary>
        ''' No_Softlimits turns every soft-limit check off through Softlimits_ENA;
        ''' Shorten_Softlimit_Violations makes SL_Move_OK trim a move rather than reject it.
        ''' </summary>
        Public No_Softlimits, Shorten_Softlimit_Violations As Boolean
        ''' <summary>
        ''' ProbeKind decides what PR_Check does after a sensor hit; Back_Off sets it to
        ''' No_Auto_Back_Off for the length of its own moves.
        ''' </summary>
        Public Maus_Req As PointFeed : Public ProbeKind As ToolpathMode
        ''' <summary>
        ''' Each PointPair holds the probed position (First) and the trail direction at the hit
        ''' (Second); PR_M_Set clears the list and sets ProbeIndex to -1.
        ''' </summary>
        Public ProbePoints As List(Of PointPair) : Public ProbeIndex As Integer
        ''' <summary>
        ''' Offset that Schleppmesser asks for; it is kept so the dialog offers the previous value
        ''' as the default.
        ''' </summary>
        Private DK_OFFS As Double
#End Region

        Public _Shutdown As Boolean
        Public Start_T As Date
        Public State As c_State : Private State_T As Date
        Private BTN_Spindle_T, BTN_CNC_T As Double

        Private T_Still_Alive As System.Threading.Timer

        ''' <summary>
        ''' SL_Move_OK clears this queue when it rejects a move, so commands queued behind it are
        ''' dropped.
        ''' </summary>
        Public CMD_Queue As Queue(Of String)

        ''' <summary>
        ''' Get_Config fills Step_Rev, Dist_Rev and Fmax for X through Z; Init uses Fmax.X as the
        ''' feed when Feed is 0.
        ''' </summary>
        Public Step_Rev, Dist_Rev, Fmax As _Punkt.Point4D : Public Inverted() As Boolean
        Public Acc_Dist As Double
        Public Fmin As Double

        Public MISC As c_MISC_S
        Public BootloaderSettings As BootloaderSettings
        ''' <summary>
        ''' SL_F_Check multiplies the feed by this value before testing whether the timer value is
        ''' nonzero.
        ''' </summary>
        Public Oversampling As Integer
        Public Trail As Contour2
        ''' <summary>
        ''' Copy of NcLines taken on the first Schleppmesser call, so later calls rebuild from the
        ''' unmodified program and not from offset output.
        ''' </summary>
        Public NC_Save As List(Of NcCommand)


#End Region
#Region " Verbindung "
#Region "Init"

        ''' <summary>
        ''' Each pass of the loop opens the port, takes the Identify lock and either completes the
        ''' setup or resets the board for another try. Active becomes True only after a full setup,
        ''' so homing and parking after the loop depend on it. Any exception ends in an Init_Fail
        ''' shutdown.
        ''' </summary>
        Public Sub Init()
            Try
                CNC_MSG_CLR("", ResetState.All)
                Active = False
                ' A new connection ends an earlier shutdown, which had silenced the status timer.
                _Shutdown = False
                Dim Retry As Boolean = True
                ' In a single-line If the Else branch covers every statement after Else, so the
                ' message and Exit Sub run only when the controller is disabled.
                If Enabled Then CNC_WND.CNC_BTN_Setup.Blink(False) Else CNC_WND.CNC_BTN_Setup.Blink(True) : CNC_MSG("Disabled", Nothing, ResetState.Init, False, 0) : Exit Sub

                Do
                    ' If the port fails to open or the lock is refused, Init returns quietly with
                    ' Active still False.
                    If Not USB.Init(Port, Firmware.Baud) OrElse Not Lock(ControlMessage.Identify) Then Exit Sub

                    If Identify() Then
                        Reset_Lock_Times()
                        Start_T = Now
                        BTN_Spindle_T = 0 : BTN_CNC_T = 0

                        SerialNumber = Get_HW_SN() : Debugging.Write("FW ID", BoardId, "SN", SerialNumber, "", "", "", "", "", "", "", "")

                        ' For E_328B_PB firmware the serial number is looked up in a resource
                        ' file. The file holds a count followed by inclusive Low/High UInt64
                        ' ranges, and a hit sets OUT_CNT to 2.
                        Get_Config() : If Firmware.FW = FirmwareTarget.E_328B_PB Then
                            Dim RF As New BinaryFile(My.Resources.SN_old, True, "")
                            ' The four leading characters of the serial are skipped, and the rest
                            ' is converted from hexadecimal through the "&H" literal form.
                            Dim SnValue As UInt64 = "&H" & SerialNumber.Substring(4)
                            For I = 0 To RF.ReadInt - 1
                                Dim Low As UInt64 = RF.ReadUInt64, High As UInt64 = RF.ReadUInt64
                                If SnValue >= Low AndAlso SnValue <= High Then Firmware.OUT_CNT = 2 : Exit For
                            Next
                            RF.Close()
                        End If

                        Config_Dir_Bits()
                        Ramp_Create(False)

                        Config(Pin_Mask_CNC(), True)
                        Clear_Errors(True, True, False)
                        ENA_Output(True, Firmware.ENA_FORCED)

                        HR_Init()

                        Config(Pin_Mask_CNC(), True)

                        If GamepadConfig.Enabled Then Game_Pad = New c_Gamepad(False)

#Region "OS Priority"
                        Try : Process.GetCurrentProcess.PriorityClass = ProcessPriorityClass.High : Catch : End Try
#End Region

                        ' ES_CONTINUOUS keeps the display and system flags in force until they are
                        ' changed, so the machine does not sleep while connected; failures are
                        ' ignored.
                        Try : NativeMethods.SetThreadExecutionState(EXECUTION_STATE.ES_DISPLAY_REQUIRED Or EXECUTION_STATE.ES_SYSTEM_REQUIRED Or EXECUTION_STATE.ES_CONTINUOUS) : Catch : End Try

                        If Feed = 0 Then Feed = Fmax.X

                        Comm_Speed_Test() : State_T = Now

                        Start_Timers()

                        CNC_MSG("Active", Nothing, ResetState.Manual, False, 0)
                        Spindle_SET(False, Rpm, False, False, False)
                        Reset_Lock_Times()

                        ' Each available output is switched to its autostart setting, and the lock
                        ' times are reset afterwards.
                        For I = 0 To Outputs_Available() - 1
                            OUT_SET(I, OutputSettings.Autostart_Calleza(I), False, True)
                        Next : Reset_Lock_Times()

                        Active = True
                        Exit Do
                    End If

                    ' Without a retry, or with Calleza_Original firmware, the loop ends. The
                    ' message is chosen from BoardId: "Calleza" means a version error, other text
                    ' means wrong firmware, and empty means no response.
                    If Not ReadAndReset(Retry) OrElse Firmware.Calleza_Original() Then
                        If Not _Shutdown Then
                            If BoardId.Contains("Calleza") Then Shutdown("FW_Version_Error", {Controller_ID, BoardId})
                            If Not BoardId.Contains("Calleza") AndAlso BoardId <> "" Then Shutdown("FW_Wrong", Nothing)
                            If BoardId = "" Then Shutdown("No_Response", Nothing)
                        End If
                        Exit Do
                    End If
                    ' The DTR reset is pulsed with 20 and then 3000 passed to DoEvents_Sleep, and
                    ' the input buffer is discarded before the next identification try.
                    Unlock() : Reset_Device(Firmware.Baud, 20, 3000)
                Loop

                ' The lock taken for identification is released before Home or Parken take their
                ' own.
                Unlock() : If Active AndAlso REF.Auto_Home Then Home()
                If Active AndAlso REF.Park_A_Controller_Start Then Parken(True)
            Catch ex As Exception : Shutdown("Init_Fail", Nothing) : End Try
        End Sub
        Friend WithEvents T_State As System.Windows.Forms.Timer
        Private Sub Start_Timers()
            ' The watchdog timer exists only for DB64 firmware and fires every 500 after an
            ' initial 500; Stop_Timers disposes it.
            If Firmware.DB64() Then T_Still_Alive = New System.Threading.Timer(AddressOf OnWatchdogTick, Nothing, 500, 500)
            Sonstige.Reset(T_State, 25)
        End Sub
        Private Sub Stop_Timers()
            ' Game_Pad is only created when GamepadConfig.Enabled.
            If GamepadConfig.Enabled Then Game_Pad.Stopp()
            T_State.Stop() : If T_Still_Alive IsNot Nothing Then T_Still_Alive.Dispose()
            ' Lets pending window messages run before the caller continues.
            Application.DoEvents()
        End Sub

        ''' <summary>
        ''' Returns True only when the reported firmware target is among HardwareInfo.FW_Optionen;
        ''' it then replaces Firmware. FW_Version stays 0 unless one of the two version strings
        ''' appears in BoardId.
        ''' </summary>
        Public Function Identify() As Boolean
            Controller_Reset() : BoardId = USB.ID()
            FW_Version = 0 : If BoardId.Enthält("Calleza V11.004") Then FW_Version = 11004
            If BoardId.Enthält("Calleza V12.000") Then FW_Version = 12000
            If BoardId.Enthält({"Calleza V11.004", Controller_ID}) Then
                ' The text after the Controller_ID prefix is trimmed and converted to a
                ' FirmwareTarget, with None as the fallback for unknown text.
                Dim Target As FirmwareTarget = BoardId.Remove(0, Controller_ID.Length).Trim.To_E(FirmwareTarget.None)
                If HardwareInfo.FW_Optionen.Contains(Target) Then Firmware = New FirmwareInfo(Target) : Return True Else Shutdown("FW_Mismatch", {New FirmwareInfo(HardwareInfo.FW_Standard).Name, New FirmwareInfo(Target).Name})
            End If
            Return False
        End Function

        Public Function Get_HW_SN() As String
            ' The serial number is the first 9 bytes of the reply buffer, rendered as hexadecimal
            ' with no separator.
            USB.Read(CMD.Read_SN, c_Ramp_Zusatzeinträge, Nothing, 0.5, False) : Return Byte_Extensions.TO_HEX(USB.B, 0, 9, "")
        End Function

        Private Sub Get_Config()
            USB.Read(CMD.Get_Config, 46, Nothing, 0.5, False) : Dim I As Integer
            For Achse = Axis.AxisX To Axis.AxisZ
                Step_Rev(Achse) = USB.B.ReadSingle(I)
                Dist_Rev(Achse) = USB.B.ReadSingle(I)
                Fmax(Achse) = USB.B.ReadSingle(I)
            Next
            Acc_Dist = USB.B.ReadSingle(I)
            Fmin = USB.B.ReadSingle(I)
            FmSettings.Inverted = USB.B(I) = 1
            EEProm_Read()
        End Sub

        ''' <summary>
        ''' Holding the limit override, or setting No_Softlimits, disables the checks even when
        ''' REF.TravelLimitEnabled is set.
        ''' </summary>
        Public Function Softlimits_ENA() As Boolean
            If No_Softlimits OrElse Lim_OVR_Pressed() Then Return False Else Return REF.TravelLimitEnabled
        End Function
        ''' <summary>
        ''' When a check fails the function posts a locking message and falls through without a
        ''' Return, so it returns False. Example: TravelLimit X 300 and program diagonal X 320 give
        ''' 300 - 320 &lt; 0, so X is reported.
        ''' </summary>
        Public Function SL_Prog_Size_OK() As Boolean
            CNC_MSG_CLR("SL_PTL", ResetState.None)
            If Not Softlimits_ENA() Then Return True
            Dim T As String = ""
            For Ax = Axis.AxisX To Axis.AxisZ
                If REF.TravelLimit(Ax) - Bereich.Diagonal()(Ax) < 0 Then T.ADD(M_Sprache.Ü("SL_PTL_I", {Ax.ToString, D2S(REF.TravelLimit(Ax), Einstellungen.Length_Calleza, "", True, -1, False, False, ""), D2S(Bereich.Diagonal()(Ax), Einstellungen.Length_Calleza, "", True, -1, False, False, "")}), vbCrLf)
            Next
            If T = "" Then Return True
            CNC_MSG("SL_PTL", {T}, ResetState.Lock, False, 0)
        End Function
        Public Function SL_Prog_Limits_OK() As Boolean
            CNC_MSG_CLR("SL_ZU", ResetState.None)
            If Not Softlimits_ENA() Then Return True
            ' MI and MA are the program's bounding box shifted by the current absolute position in
            ' mm. Example: Abs X 10 and MinPoint X -15 give MI X -5, which is reported as 5 below
            ' zero.
            Dim T As String = "", MI As _Punkt.Point4D = Abs.MillimeterValue + Bereich.MinPoint, MA As _Punkt.Point4D = Abs.MillimeterValue + Bereich.MaxPoint
            For Ax = Axis.AxisX To Axis.AxisZ
                Dim Achse As String = Ax.ToString, Key As String = "SL_ZU_I_" & Achse, MI_Text As String, MA_Text As String
                MI_Text = D2S(Math.Abs(MI(Ax)), Einstellungen.Length_Calleza, "", True, -1, False, False, "") : MA_Text = D2S(Math.Abs(MA(Ax) - REF.TravelLimit(Ax)), Einstellungen.Length_Calleza, "", True, -1, False, False, "")
                If MI(Ax) < 0 Then T.ADD(M_Sprache.Ü("SL_ZU_I", {Achse, MI_Text, M_Sprache.Ü(Key & "1"), MA_Text, M_Sprache.Ü(Key & "3")}), vbCrLf)
                If MA(Ax) - REF.TravelLimit(Ax) > 0 Then T.ADD(M_Sprache.Ü("SL_ZU_I", {Achse, MA_Text, M_Sprache.Ü(Key & "2"), MI_Text, M_Sprache.Ü(Key & "4")}), vbCrLf)
            Next
            If T = "" Then Return True
            CNC_MSG("SL_ZU", {T}, ResetState.Lock, False, 0)
        End Function
        ''' <summary>
        ''' P is a relative move in steps and is passed ByRef, so the caller gets the shortened
        ''' move. PP is the absolute target. A limit is only tested when P moves toward it.
        ''' </summary>
        Public Function SL_Move_OK(ByRef P As _Punkt.Point4D) As Boolean
            CNC_MSG_CLR("SL_MTF", ResetState.None)
            If Not Softlimits_ENA() Then Return True
            Dim T As String = "", PP As _Punkt.Point4D = Abs_Pos() + P
            For Ax = Axis.AxisX To Axis.AxisZ
                If P(Ax) < 0 AndAlso PP(Ax) < 0 Then
                    If Shorten_Softlimit_Violations Then
                        ' Shortening places the target exactly on the limit. Example: Abs_Pos X
                        ' 100 and P X -150 give PP -50, so P becomes -100 and the target is 0.
                        P(Ax) -= PP(Ax)
                    Else : T.ADD(M_Sprache.Ü("SL_MTF_I", {Ax.ToString, D2S(S2MM(CInt(-PP(Ax)), Ax), Einstellungen.Length_Calleza, "", True, -1, False, False, ""), M_Sprache.Ü("SL_MTF_I_" & Ax.ToString & "1")}), vbCrLf) : End If
                End If
                If P(Ax) > 0 AndAlso PP(Ax) > REF.TravelLimit.StepValue(Ax) Then
                    If Shorten_Softlimit_Violations Then
                        P(Ax) -= PP(Ax) - REF.TravelLimit.StepValue(Ax)
                    Else : T.ADD(M_Sprache.Ü("SL_MTF_I", {Ax.ToString, D2S(S2MM(CInt(PP(Ax) - REF.TravelLimit.StepValue(Ax)), Ax), Einstellungen.Length_Calleza, "", True, -1, False, False, ""), M_Sprache.Ü("SL_MTF_I_" & Ax.ToString & "2")}), vbCrLf) : End If
                End If
            Next
            If T = "" Then Return True
            CMD_Queue.Clear() : CNC_MSG("SL_MTF", {T}, ResetState.Lock, False, 0)
        End Function
        ''' <summary>
        ''' Works in mm on a ByVal copy and clamps the target of each of X to Z into 0..TravelLimit.
        ''' Example: Abs X 20 and P X -30 give a sum of -10, so P becomes -20 and the target is 0.
        ''' </summary>
        Public Function SL_Adjust(P As _Punkt.Point4D) As _Punkt.Point4D
            If Not Softlimits_ENA() Then Return P
            For Ach = Axis.AxisX To Axis.AxisZ
                If P(Ach) + Abs.MillimeterValue(Ach) < 0 Then P(Ach) -= P(Ach) + Abs.MillimeterValue(Ach)
                If P(Ach) + Abs.MillimeterValue(Ach) > REF.TravelLimit(Ach) Then P(Ach) += REF.TravelLimit(Ach) - (P(Ach) + Abs.MillimeterValue(Ach))
            Next
            Return P
        End Function
        ''' <summary>
        ''' D (direction and distance) and F (feed) are both changed ByRef. Nothing is changed when
        ''' F is 0.
        ''' </summary>
        Public Sub SL_F_Check(ByRef D As _Punkt.Point4D, ByRef F As Double)
            If Not Softlimits_ENA() Then CNC_MSG_CLR("SL_ALC", ResetState.None) : Exit Sub
            If F <> 0 Then
                Dim T As String = "", ENTF As Double = _Punkt.VEC_L(D)
                For Ach = Axis.AxisX To Axis.AxisZ
                    If D(Ach) <> 0 Then
                        ' REST is the distance in mm from the current position to the limit in the
                        ' direction of motion: the upper limit for positive components, zero for
                        ' negative ones.
                        Dim REST As Double = S2MM((Math.Sign(D(Ach)) = 1).SelectInt(CInt(REF.TravelLimit.StepValue(Ach) - Abs_Pos()(Ach)), CInt(Abs_Pos()(Ach))), Ach)
                        Dim V As Object = Math.Abs(D(Ach)) / _Punkt.VEC_L(D) * F, Ratio As Object = REST / V
                        ' When an axis would reach its limit in less than 1.5 of its share of the
                        ' feed, the component is scaled by Ratio / 1.5. A nonzero result below 1
                        ' is set to ±1 so the axis still moves. The entry is highlighted when REST
                        ' is at most 1.
                        If Ratio < 1.5 Then
                            D(Ach) *= Ratio / 1.5 : If Math.Abs(D(Ach)) < 1 Then D(Ach) = Math.Sign(D(Ach))
                            T.ADD(M_Sprache.Ü("SL_ALC_I", {Ach.ToString, (REST <= 1).SelectText("[br]", "[b]") & D2S(REST, Einstellungen.Length_Calleza, "", True, -1, False, False, "") & "[]"}), vbCrLf)
                        End If
                        If REST <= 0 Then D(Ach) = 0
                    End If
                Next
                ' The feed is scaled by a blend of the shortened length ratio and its roots.
                ' Example: FK_L 0.25 gives FK 0.5 and FK2 ≈ 0.707, so F is multiplied by about
                ' 0.354 + 0.073 = 0.427.
                Dim FK_L As Double = _Punkt.VEC_L(D) / ENTF, FK As Double = Math.Sqrt(FK_L), FK2 As Double = Math.Sqrt(FK)
                F *= FK2 * FK + (1 - FK2) * FK_L
                If T <> "" Then
                    CNC_MSG("SL_ALC", {T, To_Hotkey(Get_Value(m_Tastatur.Hotkeys, "OVR"))}, ResetState.Lock, False, 0)
                Else : CNC_MSG_CLR("SL_ALC", ResetState.None) : End If
                ' F is raised in steps of 0.25 until the oversampled feed gives a nonzero timer
                ' value.
                Do While Hz2Timer(FeedToHz(F * Oversampling, Axis.AxisA)).U32 = 0 : F += 0.25 : Loop
            End If
        End Sub

        ''' <summary>
        ''' Double.MinValue means travel to the top of the Z range. Otherwise the height is the
        ''' higher of Z_Approach above the target and Z_Approach above the current Z, capped at the
        ''' limit. Example: Z_Approach 5, target -2, current 10 gives max(3, 15) = 15.
        ''' </summary>
        Public Function Approach_Height(Z_Approach As Double, Z_Target As Double) As Double
            Dim H As Double = REF.TravelLimit.Z
            If Z_Approach <> Double.MinValue Then H = mathematik.Max(Z_Approach + Z_Target, Z_Approach + Abs_Pos().MillimeterValue.Z)
            Return mathematik.Min(H, REF.TravelLimit.Z)
        End Function
        ''' <summary>
        ''' Z is raised first when the approach height is above the current Z, then X and Y are
        ''' moved, and Z is lowered last only when the target is below. When the XY position is
        ''' already within Toleranz, the raise and the XY move are skipped.
        ''' </summary>
        Public Sub Goto_Abs_Pos(P As _Punkt.Point4D, Optional MSG As String = "", Optional Z_Approach As Double = 0, Optional Offset As _Punkt.Point4D = Nothing, Optional Toleranz As Double = 0.01)
            If Not _Punkt.IsDefined(P) Then Exit Sub
            If Offset <> Nothing Then P += Offset
            Z_Approach = Approach_Height(Z_Approach, P.Z)
            If MSG <> "" Then CNC_MSG(MSG, Nothing, ResetState.Manual, False, 0)
            If Not Auf_Pos(P, Toleranz) Then
                If Z_Approach > Abs_Pos().MillimeterValue.Z Then MoveAbsoluteMm(mathematik.Min(Z_Approach, REF.TravelLimit.Z), Axis.AxisZ, -1, False, False, -1, False, False, True)
                MoveAbsoluteMm(P.X, P.Y, Double.MinValue, -1, False, False, -1, False, False, True)
            End If
            If P.Z < Abs_Pos().MillimeterValue.Z Then MoveAbsoluteMm(P.Z, Axis.AxisZ, -1, False, False, -1, False, False, True)
            If MSG <> "" Then CNC_MSG_CLR(MSG, ResetState.None)
        End Sub
        ''' <summary>
        ''' Compares X and Y only; Z never affects the result.
        ''' </summary>
        Public Function Auf_Pos(P As _Punkt.Point4D, Optional Tol As Double = 0) As Boolean
            Return _Punkt.Distance2D(Abs_Pos().MillimeterValue, P) <= Tol
        End Function

        ''' <summary>
        ''' The motion follows Maus_Req while the left button stays down. Maus_Req.Feed is reset
        ''' even when the lock is refused.
        ''' </summary>
        Public Sub Mausloop()
            If Lock(ControlMessage.Maus) Then
                Man_Motion_Start(False, Maus_Req.Position)
                Do While KEY_P(Keys.LButton, True, False) : Man_Motion_Update(Maus_Req.Position, Maus_Req.Feed) : Loop
                Man_Motion_End() : If KeyboardFlag > 0 Then KeyboardFlag = 0
                Unlock()
            End If
            Maus_Req.Feed = 0
        End Sub
#End Region
        Public Function PR_P_Required() As Integer
            ' Number of probe points each task needs, for example 5 for AT_CRA; LVL and unlisted
            ' tasks need 0.
            Return CNC_WND.Aufgabe.Translate({ProbeMode.AT_EA, ProbeMode.AT_IS, ProbeMode.AT_CR, ProbeMode.AT_CRA, ProbeMode.AT_CC, ProbeMode.AT_DC, ProbeMode.LVL}, {3, 4, 4, 5, 3, 6, 0}, 0)
        End Function
        Public Sub PR_M_Set(M As ToolpathMode)
            ProbeKind = M : ProbePoints.Clear() : ProbeIndex = -1 : End Sub
        ''' <summary>
        ''' The main axis of the travel direction decides the action. An X or Y hit stores the
        ''' position (Z 0, fourth value from Messversatz) unless it has the same XY as the last
        ''' point. A Z hit starts Antasten.
        ''' </summary>
        Public Sub PR_P_Add(Optional MSG As Boolean = True)
            If _Punkt.Null(Trail_Dir(0.5)) Then Exit Sub
            Dim Z As _Punkt.Point4D = Pos.MillimeterValue, T As String = ""
            Select Case _Punkt.Main_Axis(Trail_Dir(0.5), Axis.AxisN)
                Case Axis.AxisX : If ProbePoints.Count = 0 OrElse Not _Punkt.XY_Gleich(ProbePoints.Last.First, Z, 0) Then T = _Punkt.Sign(Trail_Dir(0.5)).X.Translate({1, -1}, {"Left", "Right"}, "") : ProbePoints.Add(New PointPair(New _Punkt.Point4D(Z.X, Z.Y, 0, CNC_WND.Messversatz()), Trail_Dir(0.5), MSG))
                Case Axis.AxisY : If ProbePoints.Count = 0 OrElse Not _Punkt.XY_Gleich(ProbePoints.Last.First, Z, 0) Then T = _Punkt.Sign(Trail_Dir(0.5)).Y.Translate({1, -1}, {"Front", "Back"}, "") : ProbePoints.Add(New PointPair(New _Punkt.Point4D(Z.X, Z.Y, 0, CNC_WND.Messversatz()), Trail_Dir(0.5), MSG))
                Case Axis.AxisZ : Antasten(Axis.AxisZ, False, True, True)
            End Select
            If MSG AndAlso T <> "" Then
                ' For these tasks the side label is cleared and only "Measurement" is spoken.
                If CNC_WND.Aufgabe.IsInArray({ProbeMode.AT_CC, ProbeMode.AT_DC, ProbeMode.LVL}) Then T = ""
                Sound.Speak("Measurement", T)
            End If
        End Sub
        ''' <summary>
        ''' Builds three parallel columns (arrow angle, X, Y) with one row per point and a last row
        ''' for the current position. The inclusive loop bound covers that extra row. Ten "-" rows
        ''' are always appended, even when an exception cut the list short.
        ''' </summary>
        Public Function PR_P_List() As List(Of String)
            Dim R As New List(Of String)
            Try : Dim X, XS, Ys As New List(Of String)
                For I = 0 To ProbePoints.Count - 1
                    X.Add("ARROW;" & Winkel(Nothing, ProbePoints(I).Second)) : XS.Add(D2S(ProbePoints(I).First.X, Einstellungen.Length_Calleza, "", True, -1, False, False, "")) : Ys.Add(D2S(ProbePoints(I).First.Y, Einstellungen.Length_Calleza, "", True, -1, False, False, ""))
                Next
                If Trail_Dir(0.5).X = 0 AndAlso Trail_Dir(0.5).Y = 0 Then X.Add("-") Else X.Add("ARROW;" & Winkel(Nothing, Trail_Dir(0.5)))
                XS.Add(D2S(Pos.MillimeterValue.X, Einstellungen.Length_Calleza, "", True, -1, False, False, "")) : Ys.Add(D2S(Pos.MillimeterValue.Y, Einstellungen.Length_Calleza, "", True, -1, False, False, "")) : XS.PadLeftAll("#"c) : Ys.PadLeftAll("#"c)
                For I = 0 To ProbePoints.Count
                    R.Add("[bb]" & X(I) & "[][b]X=[bb]" & XS(I) & "[][b]Y=[bb]" & Ys(I) & "[]")
                Next
            Catch : End Try
            R.AddRange({"-", "-", "-", "-", "-", "-", "-", "-", "-", "-"})
            Return R
        End Function
        Public Sub PR_Check()
            ' Only a sensor hit outside program execution is handled.
            If Not State.E_SNS OrElse Command = ControlMessage.Programm Then Exit Sub
            m_Tastatur.EscapePressed = False : If ProbeKind = ToolpathMode.Edge Then CNC_WND.AT_XYZ_Probe_Hit()
            If ProbeKind = ToolpathMode.Collect Then PR_P_Add(True)
            If ProbeKind <> ToolpathMode.No_Auto_Back_Off Then Back_Off()
        End Sub
        Public Sub Back_Off()
            ' ProbeKind is set to No_Auto_Back_Off during the retract, so PR_Check running during
            ' these moves neither collects a point nor backs off again; it is restored afterwards.
            Dim V As _Punkt.Point4D = Trail_Dir(MISC.Back_Off_Distance) : Dim X As ToolpathMode = ProbeKind : ProbeKind = ToolpathMode.No_Auto_Back_Off
            If Not _Punkt.Null(V) Then
                ' A back-off of length 1 or less is made in one move. A longer one moves a unit
                ' vector first and moves the rest only once the sensor has released.
                If _Punkt.VEC_L(V) <= 1 Then
                    MoveRelativeMm(-V, -1, False, True, -1, False, False, True)
                Else
                    MoveRelativeMm(-_Punkt.E_Vec(V), -1, False, True, -1, False, False, True) : If Not State.E_SNS Then MoveRelativeMm(-(V - _Punkt.E_Vec(V)), -1, False, False, -1, False, False, True)
                End If
            End If
            ' The trail is cleared so the next probe direction is not mixed with this move.
            ProbeKind = X : Trail.Clear()
        End Sub
        ''' <summary>
        ''' Picks the two points whose unit directions lie closest together, removes both, and
        ''' builds the offset edge through them. At least two points are needed.
        ''' </summary>
        Public Function PR_Get_Kante(D As Double) As EdgeData
            Dim Y As Double = Double.MaxValue, IJ, XY As PointPair : Dim J As Integer
            For I = 0 To ProbePoints.Count - 2 : J = I + 1
                For N As Integer = J To ProbePoints.Count - 1 : If AssignIfLower(_Punkt.Distance2D(_Punkt.E_Vec(ProbePoints(I).Second), _Punkt.E_Vec(ProbePoints(N).Second)), Y) Then IJ = ProbePoints(I) : XY = ProbePoints(N)
                Next
            Next : ProbePoints.Remove(IJ) : ProbePoints.Remove(XY)
            PR_Get_Kante.L = PR_L_Offset(D, IJ.First, XY.First, IJ.Second) : PR_Get_Kante.D = IJ.Second
        End Function
        ''' <summary>
        ''' Takes the point whose probing direction differs most from the edge direction, removes
        ''' it, and returns the parallel to the edge through that point.
        ''' </summary>
        Public Function PR_Get_Parallele(Kante As EdgeData) As _Linie.Segment2
            Dim Z As Double = Double.MinValue, D As PointPair
            For I = 0 To ProbePoints.Count - 1 : If AssignIfHigher(_Punkt.Distance2D(_Punkt.E_Vec(ProbePoints(I).Second), _Punkt.E_Vec(Kante.D)), Z) Then D = ProbePoints(I)
            Next : ProbePoints.Remove(D) : Return _Linie.Parallele(Kante.L, D.First)
        End Function
        ''' <summary>
        ''' Builds the P–Q line offset by D on both sides and keeps the candidate with the smaller
        ''' _Linie.A2D value for P + Dir.
        ''' </summary>
        Public Function PR_L_Offset(D As Double, P As _Punkt.Point4D, Q As _Punkt.Point4D, Dir As _Punkt.Point4D) As _Linie.Segment2
            Dim L1 As New _Linie.Segment2(Offset_2P(P, Q, D, 1), Offset_2P(Q, P, D, -1))
            Dim L2 As New _Linie.Segment2(Offset_2P(P, Q, D, -1), Offset_2P(Q, P, D, 1))
            Return If(_Linie.A2D(L1, P + Dir) < _Linie.A2D(L2, P + Dir), L1, L2)
        End Function
        ''' <summary>
        ''' Rebuilds NcLines from NC_Save, placing each point DK_OFFS away along the current
        ''' direction Dir, which starts along +X. A turn of more than 20 at cutting depth inserts a
        ''' swivel sequence. Ramps are only reported, not changed.
        ''' </summary>
        Public Sub Schleppmesser(Rotationshöhe As Double)
            If Not IS_Prog_Loaded(True) Then Exit Sub
            Is_Schleppmesser = True
            DK_OFFS = Dialogs.Ask_Number("MSG_Drag_Offset", DK_OFFS, Unit2.Length, 0, 100, Nothing)
            If NC_Save Is Nothing Then NC_Save = Lists.Copy(NcLines)
            With Lists.Copy(NC_Save)
                NcLines.Clear() : Dim Dir As New _Linie.Segment2(0, 0, 1, 0), Jump As Boolean = False
                For I = 0 To .Count - 1
                    Dim P As _Punkt.Point4D = .Item(I).Position
                    Add_NC_Line(New NcCommand(_Punkt.Winkel_Abstand(P, Winkel(Dir), DK_OFFS), .Item(I)))
                    If Not Jump AndAlso I < .Count - 1 Then
                        Dim D As _Punkt.Point4D = .Item(I + 1).Position - P
                        ' A ramp is a step that changes Z and also X or Y, each by more than
                        ' Ramp_Jump_Near.
                        If mathematik.Abs(D.Z) > Ramp_Jump_Near Then If mathematik.Abs(D.X) > Ramp_Jump_Near OrElse mathematik.Abs(D.Y) > Ramp_Jump_Near Then Jump = True
                    End If
                    If P.Z <= 0 AndAlso I < .Count - 1 Then
                        Dim Q As _Punkt.Point4D = .Item(I + 1).Position : Dim L As New _Linie.Segment2(P, Q)
                        ' Dir is only updated for level segments or ones longer than
                        ' Ramp_Jump_Near in XY, so short plunges keep the previous direction.
                        If P.Z = Q.Z OrElse _Punkt.Distance2D(P, Q) > Ramp_Jump_Near Then
                            Dim Z As Double = -_Linie.Winkeldifferenz(Dir, L)
                            If mathematik.Abs(Z) > 20 AndAlso Q.Z <= 0 Then
                                ' The swivel runs at no lower than -Rotationshöhe and lowers back
                                ' to P only when it was lifted. Example: P.Z -3 with Rotationshöhe
                                ' 1 swivels at -1.
                                Dim Y As _Punkt.Point4D = P : RaiseToMinimum(Y.Z, -Rotationshöhe)
                                For Each Angle As Double In mathematik.Verteilen(Winkel(Dir), Winkel(Dir) + Z, 1, False, True) : Add_NC_Line(New NcCommand(_Punkt.Winkel_Abstand(Y, Angle, DK_OFFS), .Item(I))) : Next
                                If Y.Z <> P.Z Then Add_NC_Line(New NcCommand(_Punkt.Winkel_Abstand(P, Winkel(Dir) + Z, DK_OFFS), .Item(I)))
                            End If
                            Dir = L
                        End If
                    End If
                Next : Calc_Decelerations() : CNC_WND.CNC_Anzeige.Reset_Ansicht()
                If Jump Then Dialogs.Show_Message("MSG_Drag_Ramp_Detected", Nothing, True)
            End With
        End Sub

#Region "Bootloader"
        ''' <summary>
        ''' Returns False when the port does not open or the DTR pulse throws, and True once the
        ''' reset and wait have finished and the input buffer is cleared.
        ''' </summary>
        Private Function Reset_Device(Baud As Integer, Reset As Integer, Wait As Integer) As Boolean
            If Not USB.Init(Port, Baud) Then Return False
            Try : USB.USB.DtrEnable = True : DoEvents_Sleep(Reset) : USB.USB.DtrEnable = False : DoEvents_Sleep(Wait) : USB.USB.DiscardInBuffer() : Return True : Catch : End Try
        End Function
        Private Sub Send_Bin_File(D As String)
            Dim RF As New BinaryFile(D, True, False, False, True, False)
            ' The file starts with a byte count; that many bytes go into FW_Buffer before
            ' Write_Flash sends them.
            For I = 0 To RF.ReadInt - 1 : RF.IoByte(FW_Buffer(I)) : Next : RF.Close() : Write_Flash()
        End Sub
        Private Function Enter_Progmode() As Boolean
            ' This makes up to five attempts, 20 ms apart. The Calleza bootloader needs no
            ' handshake. After the "Fail" message the function returns the default False.
            CNC_MSG("BL_Enter_Progmode", Nothing, ResetState.Manual, False, 0) : For I = 0 To 4
                Sleep(20)
                If HardwareInfo.BL = Bootloader.Calleza Then Return True
                If HardwareInfo.BL = Bootloader.M328 AndAlso M328_Enter_Progmode() Then Return True
                If HardwareInfo.BL = Bootloader.M2560 AndAlso M2560_Enter_Progmode() Then Return True
            Next : CNC_MSG("Fail", Nothing, ResetState.Manual, False, 0) : End Function
#End Region
#End Region
    End Class
End Namespace
