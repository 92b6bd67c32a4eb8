''' <summary>
''' Stand-in for the Calleza step controller board (AVR64DB firmware, "Calleza V12.000 AVR64DB").
''' It serves the board's raw binary serial protocol on a device path, normally one end of a
''' pseudo-terminal pair made by socat, so the program's own c_USB talks to it as to the board:
'''     socat pty,raw,echo=0,link=/tmp/cnc_host pty,raw,echo=0,link=/tmp/cnc_dev &amp;
'''     mono stubs/CncDevice/bin/Debug/net48/CncDevice.exe /tmp/cnc_dev
''' Served: identify (1), config (2, 46 bytes), clear errors (3), cleanup (4), remaining steps (5),
''' step batches (6, executed in simulated time and tracked per axis), start (7), pause/escape (8),
''' An escape or an error stops the batches where they are; the batch under way has left the queue
''' (the status' free count) and reports its remaining ticks (5); cleanup or clearing the errors drops them.
''' jog (9), feed timer (10), status frame (11, 41 bytes), input masks (12), register read/write
''' (13/14), handwheel (15/16/25), spindle (17), watchdog (18), I2C reset (21), spray (24),
''' EEPROM (26, 512 bytes with checksum), serial number (30), bootloader (31).
''' The bootloader ("Estl_Boot AVR64DB") answers identify (1); 2 with the 32-byte ID and a page
''' index announces a page (answer 1), the page's 512 bytes and a 0 write it to the flash (answer 2);
''' a 0 outside a page starts the firmware anew. The firmware keeps its config (2) in the flash at
''' &H100, where the firmware image holds its eight 0x01 bytes; the flash starts erased (FF).
''' The ATmega328 bootloader (STK500: 75h signature 1E950F, 50h/51h enter/leave, 55h word address,
''' 64h/74h write/read a page; frames end with 20h, answers are framed by 14h and 10h) is started
''' on a board by a DTR pulse, which a pseudo terminal does not carry, so its frames are answered
''' whenever they come.
''' With an ID that names a test board ("id Calleza AVR64DB64 Testboard 0001") it serves the test
''' board's protocol instead: 2 with a 4-byte relay word (no answer) and 3, the readings: a status
''' byte and ten samples each of the 5 V and 24 V currents (41 bytes, all 0: no loads are modelled).
''' Lines on stdin drive the inputs and errors; answers go to stdout:
'''     pos            -> "pos X Y Z" (steps)
'''     inp N 0|1      input N (0-15) active (0, active low) or idle (1); a masked-in active input
'''                    latches error bit 2 and stops motion
'''     err N          sets error bit N (0 reset, 1 timeout)
'''     plate P N [A]  input N goes active while axis A (0-2, default Z) stands at or below P steps
'''                    (a touch plate, or a home switch)
'''     id TEXT        the board answers identify with TEXT from then on
'''     spindle        -> "spindle ON PWM"
'''     out            -> "out" and the written port registers
'''     flash A N      -> "flash" and N flash bytes from A in hex
''' </summary>
Module Program
    Dim ID As String = "Calleza V12.000 AVR64DB" & vbLf
    Const CLK As Double = 24000000.0     ' FirmwareInfo.CLK of DB64 targets
    Const CMD_CNT As Integer = 1000      ' FirmwareInfo.CMD_CNT of DB64 targets
    Const STEP_REV As Single = 3200, DIST_REV As Single = 5, ACC_DIST As Single = 2, FMIN As Single = 1
    ReadOnly FMAX As Single() = {50, 50, 20}
    Const BL_ID As String = "Estl_Boot AVR64DB", PAGE As Integer = 512, CFG_ADDR As Integer = &H100
    Dim Flash As Byte() = Enumerable.Repeat(CByte(255), 128 * PAGE).ToArray, Stk_Addr As Integer
    Dim Boot As Boolean, Page_Index As Integer = -1   ' in the bootloader; the page awaiting its data
    Dim Testboard As Boolean
    ''' <summary>Total frame length by command byte (6 is variable).</summary>
    ReadOnly Fixed As New Dictionary(Of Integer, Integer) From {{0, 1}, {1, 1}, {2, 1}, {3, 1}, {4, 1}, {5, 1}, {7, 1}, {8, 1}, {9, 9}, {10, 3}, {11, 1}, {12, 25}, {13, 3},
        {14, 4}, {15, 1}, {16, 1}, {17, 5}, {18, 1}, {21, 2}, {24, 5}, {25, 1}, {26, 1}, {30, 1}, {31, 1},
        {&H50, 2}, {&H51, 2}, {&H55, 4}, {&H74, 5}, {&H75, 2}}
    ReadOnly Sync As New Object
    Dim B As New Board
    Dim Port As IO.FileStream

    Class Batch
        Public D, N As Integer, Adds(2) As Integer
    End Class

    Class Board
        Public Pos(2) As Long
        Public Queue As New List(Of Batch)
        Public Cur As Batch, Left As Double     ' the batch under way and its ticks left
        Public Running, Started As Boolean      ' program running (status bit 1), started by 7
        Public Feed_Hz As Double
        Public Jog As Batch, Jog_Hz As Double   ' Nothing: no jog
        Public Jog_Ticks As Integer             ' whole ticks done since the last jog update
        Public Jog_Frac As Double
        Public Jog_Sum(2) As Long               ' 1/256 steps, kept across updates like the program's sums
        Public Err As Integer
        Public Inputs As Integer = &HFFFF       ' active low
        Public Latch As Integer = &HFFFF
        Public Mask As UInteger = &HFFFFFFFFUI
        Public Regs As New SortedDictionary(Of Integer, Integer)
        Public Spindle_On, Spindle_PWM As Integer
        Public Plate As Long = Long.MinValue, Plate_Inp As Integer, Plate_Axis As Integer = 2
        Public Last As Date = Now

        Shared Function Timer_Hz(T As Integer) As Double
            If T = 0 Then Return 0
            If T >= 32768 Then Return CLK / (65536 + 40 - T)
            Return CLK / 64 / (32768 - T)
        End Function

        Shared Function Sign(D As Integer, A As Integer) As Integer
            Return If((D >> A And 1) = 1, -1, 1)
        End Function

        Sub Tick()
            Dim Dt = (Now - Last).TotalSeconds : Last = Now
            If Err <> 0 Then Running = False : Started = False : Jog = Nothing : Return
            If Running AndAlso Started AndAlso Feed_Hz > 0 Then
                Dim Budget = Dt * Feed_Hz
                While Budget > 0
                    If Cur Is Nothing Then
                        If Queue.Count = 0 Then Running = False : Exit While
                        Cur = Queue(0) : Queue.RemoveAt(0) : Left = Cur.N + 1
                    End If
                    Dim K = Math.Min(Left, Budget)
                    Budget -= K : Left -= K
                    If Left <= 0 Then
                        For A = 0 To 2 : Pos(A) += (Cur.Adds(A) * (Cur.N + 1) \ 256) * Sign(Cur.D, A) : Next
                        Cur = Nothing
                        Touch()
                    End If
                End While
            End If
            If Jog IsNot Nothing Then
                Jog_Frac += Dt * Jog_Hz
                Dim K = CInt(Math.Floor(Jog_Frac))
                Jog_Frac -= K : Jog_Ticks += K
                For A = 0 To 2
                    Dim S0 = Jog_Sum(A) \ 256
                    Jog_Sum(A) += K * Jog.Adds(A)
                    Pos(A) += (Jog_Sum(A) \ 256 - S0) * Sign(Jog.D, A)
                Next
                Touch()
            End If
        End Sub

        ''' <summary>The position with the finished ticks of the batch under way.</summary>
        Function Done(A As Integer) As Long
            If Cur Is Nothing Then Return Pos(A)
            Return Pos(A) + (Cur.Adds(A) * (Cur.N + 1 - CInt(Math.Floor(Left))) \ 256) * Sign(Cur.D, A)
        End Function

        ''' <summary>The plate input follows its axis against the plate position.</summary>
        Sub Touch()
            If Plate = Long.MinValue Then Return
            Dim Bit = 1 << Plate_Inp
            Dim Now_ = If(Pos(Plate_Axis) <= Plate, Inputs And Not Bit, Inputs Or Bit)
            If Now_ <> Inputs Then Inputs = Now_ : Input_Event()
        End Sub

        Sub Input_Event()
            Dim Active = Not Inputs And Not CInt(Mask And &HFFFFUI) And &HFFFF
            If Active <> 0 Then Latch = Latch And Not Active And &HFFFF : Err = Err Or 4
        End Sub

        Function Status() As Byte()
            Dim S(40) As Byte
            S(0) = CByte(If(Jog IsNot Nothing AndAlso Jog_Hz > 0, 1, 0) Or If(Running, 2, 0))
            Put16(S, 1, CMD_CNT - Queue.Count)
            S(3) = CByte(Err)
            Put16(S, 4, Latch) : Put16(S, 6, Inputs) : Put16(S, 8, &HFFFF)
            For I = 0 To 4 : Put16(S, 10 + 2 * I, 32768) : Next
            Put16(S, 23, 1000)
            Return S
        End Function
    End Class

    ''' <summary>The 16-bit value of a low and a high byte.</summary>
    Function W(Lo As Byte, Hi As Byte) As Integer
        Return Lo Or CInt(Hi) << 8
    End Function

    Sub Put16(S As Byte(), A As Integer, V As Integer)
        S(A) = CByte(V And 255) : S(A + 1) = CByte(V >> 8 And 255)
    End Sub

    ''' <summary>Layout 2 as CncController.EEProm_V2 reads it: 8 inputs, 4 outputs on E2 E3 E4 E5.</summary>
    Function EEProm() As Byte()
        Dim E(511) As Byte
        For I = 0 To 53 : E(I) = 255 : Next
        E(0) = 2
        E(1) = &H50 : E(2) = 1          ' RPM_Out, PWM_Out, MMS_Out
        E(3) = 8 : E(4) = 0 : E(5) = 0  ' 8 inputs, all NPN
        E(6) = 4
        For I = 0 To 15 : E(7 + I) = CByte(If(I < 4, 5 << 4 Or (2 + I), 0)) : Next  ' port E (5), bits 2..5
        For I = 23 To 51 : E(I) = 0 : Next
        Put16(E, 52, 671)
        Dim A, C As Integer
        For I = 0 To 509 : A += E(I) : C += A : Next
        E(510) = CByte(A Mod 256) : E(511) = CByte(C Mod 256)
        Return E
    End Function

    Sub Reply(D As Byte())
        Port.Write(D, 0, D.Length) : Port.Flush()
    End Sub

    Sub Main(Args As String())
        Port = New IO.FileStream(Args(0), IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite, 1)
        Dim T As New Threading.Thread(AddressOf Stdin_Loop) With {.IsBackground = True}
        T.Start()
        Dim Cfg As New List(Of Byte)
        For A = 0 To 2
            For Each V In {STEP_REV, DIST_REV, FMAX(A)} : Cfg.AddRange(BitConverter.GetBytes(V)) : Next
        Next
        Cfg.AddRange(BitConverter.GetBytes(ACC_DIST)) : Cfg.AddRange(BitConverter.GetBytes(FMIN)) : Cfg.AddRange({0, 0})
        Cfg.CopyTo(Flash, CFG_ADDR)
        Dim Buf As New List(Of Byte), R(4095) As Byte
        Do
            Dim N = Port.Read(R, 0, R.Length)
            If N <= 0 Then Threading.Thread.Sleep(5) : Continue Do
            Buf.AddRange(R.Take(N))
            While Buf.Count > 0
                Dim C As Integer = Buf(0), L As Integer
                If Boot Then
                    L = If(Page_Index >= 0, PAGE + 1, If(C = 2, 34, 1))
                    If Buf.Count < L Then Exit While
                ElseIf C = &H64 Then
                    If Buf.Count < 3 OrElse Buf.Count < 5 + W(Buf(2), Buf(1)) Then Exit While
                    L = 5 + W(Buf(2), Buf(1))
                ElseIf C = 6 Then
                    If Buf.Count < 2 OrElse Buf.Count < 2 + 5 * Buf(1) Then Exit While
                    L = 2 + 5 * Buf(1)
                ElseIf Testboard AndAlso C = 2 Then
                    If Buf.Count < 5 Then Exit While
                    L = 5
                ElseIf Fixed.TryGetValue(C, L) Then
                    If Buf.Count < L Then Exit While
                Else
                    Buf.RemoveAt(0) : Continue While   ' unknown byte: skip
                End If
                Dim F = Buf.GetRange(0, L).ToArray : Buf.RemoveRange(0, L)
                SyncLock Sync
                    If Boot Then
                        Boot_Handle(F)
                    Else
                        B.Tick()
                        Handle(F)
                    End If
                End SyncLock
            End While
        Loop
    End Sub

    Sub Stdin_Loop()
        Do
            Dim Line = Console.ReadLine()
            If Line Is Nothing Then Exit Do
            Dim P = Line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            If P.Length = 0 Then Continue Do
            SyncLock Sync
                B.Tick()
                Select Case P(0)
                    Case "pos" : Console.WriteLine("pos {0} {1} {2}", B.Done(0), B.Done(1), B.Done(2))
                    Case "inp"
                        Dim Bit = 1 << CInt(P(1))
                        B.Inputs = If(P(2) = "1", B.Inputs Or Bit, B.Inputs And Not Bit)
                        B.Input_Event()
                    Case "err" : B.Err = B.Err Or 1 << CInt(P(1))
                    Case "plate" : B.Plate = CLng(P(1)) : B.Plate_Inp = CInt(P(2)) : B.Plate_Axis = If(P.Length > 3, CInt(P(3)), 2) : B.Touch()
                    Case "id" : ID = Line.Substring(3) & vbLf : Testboard = ID.Contains("Testboard")
                    Case "spindle" : Console.WriteLine("spindle {0} {1}", B.Spindle_On, B.Spindle_PWM)
                    Case "flash" : Console.WriteLine("flash " & BitConverter.ToString(Flash, CInt(P(1)), CInt(P(2))).Replace("-", ""))
                    Case "out" : Console.WriteLine("out " & String.Join(" ", B.Regs.Select(Function(X) Hex(X.Key) & "=" & Hex(X.Value))))
                End Select
            End SyncLock
        Loop
    End Sub

    Sub Handle(F As Byte())
        If Testboard AndAlso (F(0) = 2 OrElse F(0) = 3) Then
            If F(0) = 3 Then Reply(New Byte(40) {})
            Return
        End If
        Select Case F(0)
            Case 0 : B = New Board
            Case 1 : Reply(Text.Encoding.ASCII.GetBytes(ID))
            Case 2 : Reply(Flash.Skip(CFG_ADDR).Take(46).ToArray)
            Case 3, 4
                B.Pos = {B.Done(0), B.Done(1), B.Done(2)} : B.Queue.Clear() : B.Cur = Nothing
                If F(0) = 4 Then Return
                B.Err = 0 : B.Latch = &HFFFF
                B.Input_Event()
            Case 5 : Reply({CByte(If(B.Cur IsNot Nothing, Math.Min(255, Math.Floor(B.Left)), 0))})
            Case 6
                For I = 0 To F(1) - 1
                    Dim O = 2 + 5 * I
                    B.Queue.Add(New Batch With {.D = F(O), .N = F(O + 1), .Adds = {F(O + 2), F(O + 3), F(O + 4)}})
                Next
                If B.Queue.Count > 0 AndAlso B.Started Then B.Running = True
            Case 7 : B.Started = True : B.Running = B.Queue.Count > 0
            Case 8 : B.Running = False : B.Started = False : B.Jog = Nothing
            Case 9
                Reply(BitConverter.GetBytes(CUShort(Math.Min(65535, B.Jog_Ticks))))
                B.Jog_Ticks = 0
                Dim Hz = Board.Timer_Hz(W(F(5), F(4)))
                If B.Jog Is Nothing AndAlso Hz > 0 Then B.Jog_Sum = {0, 0, 0} : B.Jog_Frac = 0   ' a jog from standstill starts its sums anew
                B.Jog = If(Hz > 0, New Batch With {.D = F(8), .Adds = {F(3), F(2), F(1)}}, Nothing)
                B.Jog_Hz = Hz
            Case 10 : B.Feed_Hz = Board.Timer_Hz(W(F(2), F(1)))
            Case 11 : Reply(B.Status)
            Case 12
                B.Mask = BitConverter.ToUInt32(F, 1)
                B.Input_Event()
            Case 13
                Dim V = 0
                B.Regs.TryGetValue(W(F(1), F(2)), V)
                Reply({CByte(V)})
            Case 14 : B.Regs(W(F(1), F(2))) = F(3)
            Case 16 : Reply({0, 0})
            Case 17 : B.Spindle_On = F(4) : B.Spindle_PWM = W(F(1), F(2))
            Case 26 : Reply(EEProm)
            Case 30 : Reply(Enumerable.Range(&H10, 10).Select(Function(X) CByte(X)).ToArray)
            Case 31 : Boot = True
            Case &H75 : Reply({&H14, &H1E, &H95, &HF, &H10})
            Case &H50, &H51 : Reply({&H14, &H10})
            Case &H55 : Stk_Addr = 2 * W(F(1), F(2)) : Reply({&H14, &H10})
            Case &H64 : Array.Copy(F, 4, Flash, Stk_Addr, W(F(2), F(1))) : Reply({&H14, &H10})
            Case &H74 : Reply(New Byte() {&H14}.Concat(Flash.Skip(Stk_Addr).Take(W(F(2), F(1)))).Concat(New Byte() {&H10}).ToArray)
        End Select
    End Sub

    Sub Boot_Handle(F As Byte())
        If Page_Index >= 0 Then
            Array.Copy(F, 0, Flash, Page_Index * PAGE, PAGE) : Page_Index = -1
            Reply({2})
            Return
        End If
        Select Case F(0)
            Case 0 : Boot = False : B = New Board
            Case 1 : Reply(Text.Encoding.ASCII.GetBytes(BL_ID & vbLf))
            Case 2
                If Text.Encoding.ASCII.GetString(F, 1, 32).TrimEnd(ChrW(0)) = BL_ID Then Page_Index = F(33) : Reply({1})
        End Select
    End Sub
End Module
