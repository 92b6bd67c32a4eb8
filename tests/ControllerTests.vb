Imports Xunit
Imports Calleza

Namespace Tests
    ''' <summary>
    ''' The machine controller against the stand-in board (stubs/CncDevice) on a socat
    ''' pseudo-terminal pair, through the program's own c_USB over SerialPort.
    ''' </summary>
    Public Class ControllerTests

        Friend Class Device
            Implements IDisposable
            Public Socat, Stub As Process
            Public Host As String

            Public Sub New()
                ' The stand-in is found first, so a missing build leaves no socat behind. Neither
                ' process writes into the runner's output, whose end a pipe reader waits for.
                Dim Dir = New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
                Dim Exe = "stubs/CncDevice/bin/Debug/net48/CncDevice.exe"
                While Dir IsNot Nothing AndAlso Not IO.File.Exists(IO.Path.Combine(Dir.FullName, Exe)) : Dir = Dir.Parent : End While
                Assert.True(Dir IsNot Nothing, Exe & " is not built (test.sh builds it)")
                Dim D = IO.Path.Combine(IO.Path.GetTempPath(), "cnc_" & Guid.NewGuid.ToString("N").Substring(0, 8))
                Host = D & "_host"
                Socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & Host & " pty,raw,echo=0,link=" & D & "_dev") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
                Dim T = Now
                While Not (IO.File.Exists(Host) AndAlso IO.File.Exists(D & "_dev")) AndAlso (Now - T).TotalSeconds < 5 : Threading.Thread.Sleep(20) : End While
                Stub = Process.Start(New ProcessStartInfo("mono", IO.Path.Combine(Dir.FullName, Exe) & " " & D & "_dev") With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True, .RedirectStandardError = True})
                Threading.Thread.Sleep(300)
            End Sub

            ''' <summary>A line to the stand-in's console; the answer line if one is expected.</summary>
            Public Function Ask(S As String, Optional Answer As Boolean = True) As String
                Stub.StandardInput.WriteLine(S) : Stub.StandardInput.Flush()
                If Not Answer Then Threading.Thread.Sleep(50) : Return ""
                Dim R = Stub.StandardOutput.ReadLineAsync()
                Return If(R.Wait(3000), R.Result, "")
            End Function

            Public Sub Dispose() Implements IDisposable.Dispose
                For Each P In {Stub, Socat}
                    Try : If Not P.HasExited Then P.Kill()
                    Catch : End Try
                Next
            End Sub
        End Class

        ''' <summary>A controller connected through Init, as the machine window's connect does.</summary>
        Friend Shared Function Connect(D As Device) As CncController
            ' The units the program's start creates, needed to read a program.
            If Globale_Variablen.EH Is Nothing Then Globale_Variablen.EH = New c_Units
            Dim M As New CncController With {.Port = D.Host}
            Globale_Variablen.CncMachine = M
            M.Init()
            Return M
        End Function

        ''' <summary>Disconnects; the stop's escape is taken back so later tests run undisturbed.</summary>
        Friend Shared Sub Disconnect(M As CncController)
            M.Stoppen(False)
            m_Tastatur.EscapePressed = False
        End Sub

        ''' <summary>Runs the machine window's timers until the console queue and its moves are done.</summary>
        Private Shared Sub Wait_Idle(M As CncController)
            Dim T = Now
            While (M.CMD_Queue.Count > 0 OrElse M.CNC_Fred_Running OrElse Not M.Modus(ControlMessage.Frei)) AndAlso (Now - T).TotalSeconds < 10
                System.Windows.Forms.Application.DoEvents() : Threading.Thread.Sleep(5)
            End While
        End Sub

        <Fact>
        Public Sub Home_Finds_The_Switch_Then_Zero_And_Set_Position_Keep_The_Machine_Position()
            Using D As New Device
                Dim M = Connect(D)
                Try
                    M.Inputs.InputTypes(3) = InputType.Limit
                    M.REF.Order = "X" : M.REF.Dir = New _Punkt.Point4D(0, 0, 0)
                    M.REF.TravelLimit = New _Punkt.Point4D(10) : M.REF.Back_Off = 1 : M.REF.Feed1 = 20 : M.REF.Feed2 = 5
                    ' The X home switch closes 2.5 mm below the start.
                    D.Ask("plate -1600 3 0", False)
                    M.Home()
                    Assert.True(M.REF.Homed)
                    ' Backed off 1 mm from the switch, which is the machine's X 0.
                    Dim X = CLng(D.Ask("pos").Split(" "c)(1))
                    Assert.InRange(X, -1600 - 256 + 640, -1600 + 640)
                    Assert.Equal(CDbl(X), M.Pos.X)
                    Assert.Equal(640.0, M.Abs_Pos.X)
                    Assert.True(M.Zero_All(False))
                    Assert.Equal(0.0, M.Pos.X)
                    M.Set_Pos_MM(Axis.AxisY, 5, False, False)
                    Assert.Equal(3200.0, M.Pos.Y)
                    Assert.Equal(New _Punkt.Point4D(640, 0, 0, 0), M.Abs_Pos)
                Finally
                    Disconnect(M)
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub A_Stop_During_A_Console_Jog_Ends_The_Motion_Early()
            Using D As New Device
                Dim M = Connect(D)
                ' The stop comes as from the Esc key, while the move keeps the window running.
                Dim Stopper As New System.Windows.Forms.Timer With {.Interval = 400}
                AddHandler Stopper.Tick, Sub()
                                             Stopper.Stop() : M.Prog_Stop()
                                         End Sub
                Try
                    Assert.True(M.Add_CMD("X100"))
                    Stopper.Start()
                    Wait_Idle(M)
                    Dim X = CLng(D.Ask("pos").Split(" "c)(1))
                    Assert.InRange(X, 1, 64000 - 1)
                    Assert.Equal(CDbl(X), M.Pos.X)
                Finally
                    Stopper.Dispose()
                    Disconnect(M)
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub A_Macro_Runs_Its_Lines_On_The_Board()
            Using D As New Device
                Dim M = Connect(D)
                Try
                    ' The press runs the macro's lines, the release its release text.
                    M.Macros.Makro(0) = "X2" & vbCrLf & "Z-1" : M.Macros.Release(0) = "Y1"
                    M.Add_Macro(True, 0)
                    M.Add_Macro(False, 0)
                    Wait_Idle(M)
                    Assert.Equal("pos 1280 640 -640", D.Ask("pos"))
                Finally
                    Disconnect(M)
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub An_Unknown_Board_Is_Not_Taken()
            Using D As New Device
                D.Ask("id Arduino Grbl 1.1h", False)
                Dim M = Connect(D)
                Try
                    Assert.False(M.Active)
                    Assert.Contains(CNC_Status_Messages.CNC_MSG_List, Function(x) x.MSG = "FW_Wrong")
                Finally
                    Disconnect(M)
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub Init_Identifies_The_Board_And_Reads_Its_Setup_And_Status()
            Using D As New Device
                Dim M = Connect(D)
                Try
                    Assert.True(M.Active)
                    Assert.Equal(FirmwareTarget.AVR64DB, M.Firmware.FW)
                    Assert.Equal(12000, M.FW_Version)
                    Assert.Equal(20.0, M.Fmax.Z, 3)
                    ' Inputs and outputs come from the board's EEPROM.
                    Assert.Equal(8, CInt(M.Firmware.INP_CNT))
                    Assert.Equal("E3", M.Firmware.OUT_PRT(1))
                    Dim S = M.Get_State(False)
                    Assert.False(S.E)
                    Assert.Equal(M.Firmware.CMD_CNT, S.Free)
                Finally
                    Disconnect(M)
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub A_Program_Runs_As_Step_Batches_That_The_Board_Executes()
            Using D As New Device
                Dim M = Connect(D)
                Dim F = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".nc")
                IO.File.WriteAllLines(F, {"G90 G21", "G0 X0 Y0 Z1", "G1 Z-1 F3000", "G1 X5", "G2 X0 Y10 I-5 J0", "G0 Z5", "M5"})
                Try
                    M.Open(F)
                    M.Program_Start()
                    ' The arc ends at X0 Y10, the program at Z5: 3200 steps per 5 mm.
                    Assert.Equal("pos 0 6400 3200", D.Ask("pos"))
                    Assert.Equal(New _Punkt.Point4D(0, 6400, 3200, 0), M.Pos)
                    Assert.Equal(0, M.Aktuelle_Zeile)
                Finally
                    Disconnect(M)
                    IO.File.Delete(F)
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub Open_Parses_A_Program_And_Plans_Its_Speeds()
            Using D As New Device
                Dim M = Connect(D)
                Dim F = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".nc")
                IO.File.WriteAllLines(F, {"G21", "G90", "G0 X0 Y0 Z5", "G1 Z-1 F300", "G1 X10 F2400", "G1 X10 Y10 ; corner", "G0 Z5", "M5", "G4 P1"})
                Try
                    M.Open(F)
                    Assert.Equal(9, M.NC_Lines.Count)
                    Assert.Equal(5, M.NcLines.Count)
                    ' 10 mm at 5 mm / 3200 steps.
                    Assert.Equal(6400.0, M.NcLines(2).Delta.X)
                    Assert.True(M.NcLines(1).CMD = False AndAlso M.NcLines(4).G00)
                    ' The corner after X10 slows down, a feed change stops, the end stands still.
                    Assert.True(M.NcLines(2).R_End < M.NcLines(2).R_Soll)
                    Assert.Equal(0S, M.NcLines(3).R_End)
                    Assert.Equal(0S, M.NcLines(4).R_End)
                    Assert.True(M.Estimate > 0)
                    ' A program at one Z height opens, and an arc without J has J 0, not the previous arc's.
                    IO.File.WriteAllLines(F, {"G21", "G90", "G0 X0 Y0 Z0", "G2 X10 Y10 I0 J10 F300", "G2 X20 Y0 I10"})
                    M.Open(F)
                    Assert.False(M.NC_Lines(4).Invalid)
                Finally
                    Disconnect(M)
                    IO.File.Delete(F)
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub A_Console_Command_Moves_Through_The_Command_Queue()
            Using D As New Device
                Dim M = Connect(D)
                Try
                    Assert.True(M.Add_CMD("X2 Y-1"))
                    Dim T = Now
                    While (M.CMD_Queue.Count > 0 OrElse M.CNC_Fred_Running OrElse Not M.Modus(ControlMessage.Frei)) AndAlso (Now - T).TotalSeconds < 10
                        System.Windows.Forms.Application.DoEvents() : Threading.Thread.Sleep(5)
                    End While
                    Assert.Equal("pos 1280 -640 0", D.Ask("pos"))
                    Assert.Equal(1280.0, M.Pos.X)
                Finally
                    Disconnect(M)
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub Jogging_Counts_The_Steps_The_Board_Reports()
            Using D As New Device
                Dim M = Connect(D)
                Try
                    Assert.True(M.Lock(ControlMessage.Tastatur))
                    Dim V As New _Punkt.Point4D(1, 0, 0, 0)
                    M.Man_Motion_Start(False, V)
                    Dim T = Now
                    While (Now - T).TotalSeconds < 0.3 : M.Man_Motion_Update(V, 10) : End While
                    M.Man_Motion_End()
                    M.Unlock()
                    Assert.True(M.Pos.X > 100)
                    Assert.Equal("pos " & M.Pos.X & " 0 0", D.Ask("pos"))
                Finally
                    Disconnect(M)
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub Spindle_And_Output_Reach_The_Board()
            Using D As New Device
                Dim M = Connect(D)
                Try
                    ' 12000 rpm on an 8000 to 24000 spindle is a quarter of the DAC range.
                    M.Spindle_SET(True, 12000, False, True, False)
                    ' A status read makes sure the board has taken the frames sent before.
                    M.Get_State(False)
                    Assert.Equal("spindle 1 16384", D.Ask("spindle"))
                    ' Output 2 of the board is pin E3: direction and level bit 3 of port E.
                    M.OUT_SET(1, True, True)
                    M.Get_State(False)
                    Assert.Contains("480=8 484=8", D.Ask("out"))
                Finally
                    Disconnect(M)
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub A_Limit_Input_Latches_An_Error_That_Clears_Only_After_Release()
            Using D As New Device
                Dim M = Connect(D)
                Try
                    M.Inputs.InputTypes(2) = InputType.Limit
                    ' As during homing: the hit is only flagged, without a message.
                    M.No_LIM_MSG = True
                    M.Config(0, True)
                    D.Ask("inp 2 0", False)
                    Dim S = M.Get_State(False)
                    Assert.True(S.E AndAlso S.E_LIM)
                    Assert.Equal(2, M.Last_LIM)
                    Assert.False(M.Clear_Errors(False, True, False))
                    D.Ask("inp 2 1", False)
                    Assert.True(M.Clear_Errors(False, True, False))
                Finally
                    Disconnect(M)
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub Identify_Rejects_A_Firmware_The_Hardware_Does_Not_Take()
            Using D As New Device
                Dim M As New CncController With {.Port = D.Host}
                Globale_Variablen.CncMachine = M
                M.HardwareInfo = New c_HW_Info(Hardware.LPT_Adapter)
                Try
                    Assert.True(M.USB.Init(D.Host, 500000))
                    Assert.False(M.Identify())
                    Assert.Contains(CNC_Status_Messages.CNC_MSG_List, Function(x) x.MSG = "FW_Mismatch")
                Finally
                    Disconnect(M)
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub A_Firmware_Upload_Patches_The_Machine_Config_Into_The_Image_The_Board_Restarts_With()
            Using D As New Device
                Dim M = Connect(D)
                Try
                    ' The machine's own setup, with a Z feed the board does not hold yet.
                    M.Fmax.Z = 25 : M.Step_INV = True
                    ' The modal 1600-steps note (3200 steps per turn) was shown earlier in the session.
                    GetType(CncController).GetField("_shown1600StepsNote", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(M, True)
                    Assert.True(M.Controller_Upload(True))
                    ' Where the image held eight 0x01 bytes: steps, distance and feed per axis, Acc_Dist,
                    ' Fmin, Inverted, and Step_INV as &H80 on DB64 boards.
                    Dim Cfg As New List(Of Byte)
                    For Each V In New Single() {3200, 5, 50, 3200, 5, 50, 3200, 5, 25, 2, 1} : Cfg.AddRange(BitConverter.GetBytes(V)) : Next
                    Cfg.AddRange({0, &H80})
                    Assert.Equal("flash " & BitConverter.ToString(Cfg.ToArray).Replace("-", ""), D.Ask("flash 256 46"))
                    ' Where it held eight 0x02 bytes: the ramp from Fmin on, high byte first.
                    Dim T = M.Hz2Timer(M.FeedToHz(M.Fmin))
                    Assert.Equal("flash " & T.B16.ToString("X2") & T.B08.ToString("X2"), D.Ask("flash 512 2"))
                    ' The restarted board reports the config of its new image.
                    Assert.True(M.Active)
                    Assert.Equal(25.0, M.Fmax.Z, 3)
                Finally
                    Disconnect(M)
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub The_Board_Test_Reports_From_The_Target_And_The_Test_Board()
            Using D As New Device, T As New Device
                ' The position is answered once the stand-in has taken the line before it.
                T.Ask("id Calleza AVR64DB64 Testboard 0001", False) : T.Ask("pos")
                Dim M = Connect(D), H = My.Forms.DLG_HW_Prog, Alt = Globale_Variablen.Startup
                GetType(CncController).GetField("_shown1600StepsNote", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(M, True)
                Globale_Variablen.Startup = True ' no message that avrdude is missing
                Try
                    ' The hardware dialog's fields, then its Test button.
                    H.Show()
                    ControlFields.E(H.HW_LST_Target, HardwareTool.TA, False) : H.HW_UD_OUT_CNT.Value = 1
                    H.HW_EDT_Target_COM.Text = D.Host : H.HW_EDT_Test_COM.Text = T.Host
                    H.HandleGlobalChange(New eInfo(H.HW_BTN_Test, 0, 0, ""))
                    Dim R = H.HW_CT_Info._Doc
                    Assert.Contains("Test board responding", R)
                    Assert.Contains("Target hardware responding", R)
                    ' The test board reads no currents: a pin whose expected currents are 0 passes,
                    ' an output that should draw 5 mA fails, and so does the board. Each result
                    ' stands on the line of its item.
                    Assert.Contains("Dir X: Sink=0mA / Source=0mA[]:[bg]OK", R)
                    Assert.Contains("Output 1: 0.0mA:[br]failed", R)
                    Assert.Contains("Board failed", R)
                    ' The report's box has followed it to its last line.
                    Assert.True(H.HW_CT_Info.SB.Value > 0 AndAlso H.HW_CT_Info.SB.Value = H.HW_CT_Info.SB.Max)
                Finally
                    H.Dispose() : Globale_Variablen.Startup = Alt : Disconnect(M)
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub The_Hardware_Dialog_Shows_A_List_For_Each_Input_And_Reads_Each_Into_The_Firmware()
            If Globale_Variablen.EH Is Nothing Then Globale_Variablen.EH = New c_Units
            Dim Alt = Globale_Variablen.Startup, H = My.Forms.DLG_HW_Prog
            Globale_Variablen.Startup = True ' no message that avrdude is missing
            Try
                H.Show()
                ControlFields.E(ControlFields.Find(H, "HW_LST_INP_04"), PinPolarity.PNP, False)
                H.ApplySettings(False)
                Assert.Equal(PinPolarity.PNP, Globale_Variablen.CncMachine.Firmware.INP_TYP(4))
            Finally
                H.Dispose() : Globale_Variablen.Startup = Alt
            End Try
        End Sub

        <Fact>
        Public Sub A_Falling_Sensor_Table_Extrapolates_Along_Its_Nearest_Segment()
            Dim Alt = Globale_Variablen.CncMachine
            Globale_Variablen.CncMachine = New CncController
            Try
                Globale_Variablen.CncMachine.Firmware.ADC_CAL(1) = 1
                Dim S As New SensorSettings
                S.TypeOverride(1) = RegisterIndex.Voltage
                S.CONV_INP(1) = New List(Of Double) From {10, 5, 0}
                S.CONV_OUT(1) = New List(Of Double) From {0, 10, 30}
                S.Averagers(1).Value = -1 : Assert.Equal(34, S.ReadVoltage(1), 9)
                S.Averagers(1).Value = 12 : Assert.Equal(-4, S.ReadVoltage(1), 9)
            Finally
                Globale_Variablen.CncMachine = Alt
            End Try
        End Sub

        <Fact>
        Public Sub The_EEPROM_Checksum_Covers_Every_Byte_Before_It()
            Dim M As New CncController With {.Firmware = New FirmwareInfo(FirmwareTarget.AVR64DB)}
            M.Firmware.INP_CNT = 6 : M.Firmware.OUT_PRT(0) = "E2"
            M.EEProm_V2(False)
            Assert.True(M.EEProm_Checksum(510))
            Assert.Equal(&H52, CInt(M.EEProm(7)))
            M.EEProm(509) = CByte(M.EEProm(509) Xor 1)
            Assert.False(M.EEProm_Checksum(510))
        End Sub

        <Fact>
        Public Sub The_Manual_Mask_Keeps_What_The_Base_Mask_Ignores()
            Dim M As New CncController With {.Firmware = New FirmwareInfo(FirmwareTarget.AVR64DB)}
            M.Inputs.InputTypes(2) = InputType.Limit : M.Inputs.InputTypes(5) = InputType.Probe_TLS
            Dim Man = Function() CUInt(GetType(CncController).GetMethod("Pin_Mask_Man", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(M, Nothing))
            ' A set bit is ignored: unused inputs and those beyond the firmware's count stay so.
            Assert.Equal({True, True, False, False}, {Man().IsBitSet(0), Man().IsBitSet(31), Man().IsBitSet(2), Man().IsBitSet(5)})
            M.ToolSetter.Active = ToolAutoMode.Measurement
            Assert.True(Man().IsBitSet(5))
        End Sub

        <Fact>
        Public Sub A_Program_Of_One_Entry_Starts_Past_It()
            Dim M As New CncController
            M.NcLines.Add(New NcCommand)
            Assert.Equal(1, M.Get_Startindex())
        End Sub
    End Class
End Namespace
