' Flashes controller firmware through one of three bootloader types (Calleza, M328, M2560), backs
' up and restores the controller flash, and polls controller state on a timer. Controller_Upload
' runs the sequence: it locks the controller and makes a backup if no backup file exists. It then
' checks the settings, connects through BL_Init, fills and patches FW_Buffer in Send_Hex_File, and
' writes it page by page. Write_Page and Read_Page pick the protocol from HardwareInfo.BL.
' FW_Buffer, Checksum and Sequence are shared across these calls, and Lock/Unlock must bracket
' every bootloader session.
Namespace Calleza
Partial Class CncController


    ''' <summary>
    ''' Per-message counter for M2560 frames; it is post-incremented on each frame and only its low
    ''' byte is sent.
    ''' </summary>
    Private Sequence%
    ''' <summary>
    ''' Flag consumed by ReadInverseAndSet in BL_Check_Settings to gate the 1600-step note.
    ''' </summary>
    Private _shown1600StepsNote As Boolean



    '----------------------------------------------------Grundfunktionen------------------------------------------------------------

    Public ENCODER_AB As Byte
    ''' <summary>
    ''' An empty value makes BL_Init fail before any port is opened.
    ''' </summary>
    Public Port$ 'COM-Port


    ''' <summary>
    ''' Selects the _NEG firmware variant for E_328B targets and is patched into the firmware config
    ''' block.
    ''' </summary>
    Public Step_INV As Boolean
    ''' <summary>
    ''' Enables the imbalance warning in BL_Check_Settings.
    ''' </summary>
    Public Balance_MSG As Boolean


    ''' <summary>
    ''' Makes up to five attempts 10 ms apart; if none succeeds, the function ends without a Return
    ''' and yields False.
    ''' </summary>
    Private Function Leave_Progmode() As Boolean
        CNC_MSG("BL_Leave_Progmode", Nothing, ResetState.Manual, False, 0)
        For I = 0 To 4
            Sleep(10)
            ' Calleza counts as left after the first 10 ms. The others get five tries.
            If HardwareInfo.BL = Bootloader.Calleza Then Return True
            If HardwareInfo.BL = Bootloader.M328 AndAlso M328_Leave_Progmode() Then Return True
            If HardwareInfo.BL = Bootloader.M2560 AndAlso M2560_Leave_Progmode() Then Return True
        Next
    End Function
    ''' <summary>
    ''' Pages whose bytes are all zero are skipped, so only pages that received hex data or config
    ''' get written. Progress is P/(Flash_Blocks-1): with 256 blocks, page 128 shows "50%".
    ''' </summary>
    Private Function Write_Flash() As Boolean
        CNC_MSG("FW_Upload", {"00%"}, ResetState.Manual, False, 0)
        For P = 0 To Firmware.Flash_Blocks - 1
            For I = P * Firmware.Flash_Block_Size To P * Firmware.Flash_Block_Size + Firmware.Flash_Block_Size - 1
                If FW_Buffer(I) <> 0 Then
                    CNC_MSG_UPD("FW_Upload", {Microsoft.VisualBasic.Strings.Format(CSng(P / (Firmware.Flash_Blocks - 1)), "00%")})
                    If Not Write_Page(P * Firmware.Flash_Block_Size) Then Return False
                    ' Leaves the byte scan once the page has been written, so each page is sent at
                    ' most once.
                    Exit For
                End If
            Next
        Next
        CNC_MSG_UPD("FW_Upload", {"100%"})
        Return True
    End Function
    ''' <summary>
    ''' Unlike Write_Flash, every page is read; the first failure aborts the whole read.
    ''' </summary>
    Private Function Read_Flash() As Boolean
        CNC_MSG("FW_Download", {"00%"}, ResetState.Manual, False, 0)
        For I = 0 To Firmware.Flash_Blocks - 1
            If Not Read_Page(I * Firmware.Flash_Block_Size) Then Debugging.Write("READ PAGE FAIL", "", "", "", "", "", "", "", "", "", "", "") : Return False

            CNC_MSG_UPD("FW_Download", {Microsoft.VisualBasic.Strings.Format(CSng(I / (Firmware.Flash_Blocks - 1)), "00%")})
        Next
        CNC_MSG("FW_Download", {"100%"}, ResetState.Manual, False, 0)
        Return True
    End Function

    ''' <summary>
    ''' A bootloader value matching no case falls through and returns False.
    ''' </summary>
    Private Function Write_Page(A%) As Boolean
        Select Case HardwareInfo.BL
            Case Bootloader.Calleza : Return Calleza_Write_Page(A)
            Case Bootloader.M328 : Return M328_Write_Page(A)
            Case Bootloader.M2560 : Return M2560_Write_Page(A)
        End Select
    End Function
    Private Function Read_Page(A%) As Boolean
        Select Case HardwareInfo.BL
            ' The Calleza bootloader reads nothing, so Read_Flash succeeds without filling the
            ' buffer.
            Case Bootloader.Calleza : Return True
            Case Bootloader.M328 : Return M328_Read_Page(A)
            Case Bootloader.M2560 : Return M2560_Read_Page(A)
        End Select
    End Function
    ''' <summary>
    ''' Each byte sent is XORed into Checksum, which M2560_MSG resets per frame before the value is
    ''' passed on to USB.Read.
    ''' </summary>
    Private Sub Send_M2560_Data(B() As Byte)
        USB.Send(B, -1)
        For Each Value In B
            Checksum = Checksum Xor Value
        Next
    End Sub
    Private Function M2560_MSG(Size%, CMD As Byte, Optional B() As Byte = Nothing) As Boolean
        Checksum = 0
        ' The header is 0x1B, sequence byte, size high, size low, 0x0E, command. Size counts the
        ' command byte plus body: Enter_Progmode sends 12 = 1 + 11 body bytes. Size 266 gives high
        ' byte Int(266/256) = 1 and low byte 266 Mod 256 = 10.
        Send_M2560_Data({&H1B, Post_Inc(Sequence, 1, Integer.MaxValue) And &HFF, Int(Size / &H100), Size Mod &H100, &HE, CMD})
        If B IsNot Nothing Then Send_M2560_Data(B)
    End Function
    Private Function M2560_Enter_Progmode() As Boolean
        M2560_MSG(12, &H10, {0, 0, 0, 1, 0, &H53, 3, 0, 0, 0, 0})
        ' The running checksum goes into USB.Read's first argument, the slot Comm_Speed_Test uses
        ' for a command byte. Success needs an 8-byte reply whose byte 6 is zero.
        Return USB.Read(Checksum, 8, Nothing, 0.5, False) AndAlso USB.B(6) = 0
    End Function
    Private Function M2560_Leave_Progmode() As Boolean
        M2560_MSG(3, &H11, {1, 1})
        Return USB.Read(Checksum, 8, Nothing, 0.5, False) AndAlso USB.B(6) = 0
    End Function
    Private Function M2560_Set_Addr(A%) As Boolean
        ' The first two address bytes are zero and A/2 feeds the last two; for A = &H1000 the
        ' value passed on is &H800.
        M2560_MSG(5, 6, {0, 0, ByteShift16(A / 2), ByteShift08(A / 2)})
        Debugging.Write(CStr(A), CStr(Checksum), "", "", "", "", "", "", "", "", "", "")
        Return USB.Read(Checksum, 8, Nothing, 0.5, False) AndAlso USB.B(6) = 0
    End Function
    Private Function M2560_Write_Page(A%) As Boolean
        If Not M2560_Set_Addr(A) Then Return False
        ' The nine-byte prefix carries the block size in a single byte, followed by the page
        ' copied from FW_Buffer at A.
        M2560_MSG(10 + Firmware.Flash_Block_Size, &H13, Concat_B_A({0, Firmware.Flash_Block_Size, &HC1, 0, 0, 0, 0, 0, 0}, Copy_B_A(FW_Buffer, A, Firmware.Flash_Block_Size)))
        Return USB.Read(Checksum, 8, Nothing, 0.5, False) AndAlso USB.B(6) = 0
    End Function
    Private Function M2560_Read_Page(A%) As Boolean
        If Not M2560_Set_Addr(A) Then Return False
        M2560_MSG(4, &H14, {0, Firmware.Flash_Block_Size, 0})
        ' The reply is block size plus 9 bytes, with data from index 7, a status at 6 and a second
        ' status right after the data.
        If Not USB.Read(Checksum, Firmware.Flash_Block_Size + 9, Nothing, 0.5, False) Then Return False
        Insert_B_A(USB.B, FW_Buffer, 7, A, Firmware.Flash_Block_Size)
        Return USB.B(6) = 0 AndAlso USB.B(Firmware.Flash_Block_Size + 7) = 0
    End Function
    ''' <summary>
    ''' Builds the resource name of the hex image. If Firmware.FW.ToString gives E_328B, fast ramps
    ''' and Step_INV yield "FW_E_328BHF_NEG". "HF" requires FeedToHz of Ramp_Maxfeed on AxisA above
    ''' 120000.
    ''' </summary>
    Public Function Firmware_ID() As String
        Firmware_ID = "FW_" & Firmware.FW.ToString
        If Firmware.FW.IsInArray(FirmwareTarget.E_328, FirmwareTarget.E_328B, FirmwareTarget.E_328B_PB, FirmwareTarget.E_2560) AndAlso FeedToHz(Ramp_Maxfeed, Axis.AxisA) > 120000 Then Firmware_ID &= "HF"
        If Firmware.FW.IsInArray(FirmwareTarget.E_328B, FirmwareTarget.E_328B_PB) AndAlso Step_INV Then Firmware_ID &= "_NEG"

    End Function
    Private Function Send_Hex_File() As Boolean
        Dim SRC$ = Get_Res_Str(Firmware_ID() & "_hex")
        ' Parses Intel HEX lines; only data records (type "00") are copied, so placement uses the
        ' 16-bit address field alone.
        For Each S In Split_Str(SRC, vbCrLf, False, False, False)
            ' A record without data is 11 characters long, so this demands at least one data byte.
            If S.Length >= 13 Then
                If Sub_Str(S, 7, 2) = "00" Then
                    Dim Addr% = Extract_Hex(S, 3, 4)
                    ' Drops the frame and trailing checksum, then pads to 16 bytes with &HFF. A
                    ' record with 12 data bytes gets four &HFF bytes appended, and data past 16
                    ' bytes is not copied.
                    S = Sub_Str(S, 9, S.Length - 11).PadRight(32, "F"c)
                    For I = 0 To 15 : FW_Buffer(Addr + I) = Extract_Hex(S, I * 2, 2) : Next
                End If
            End If
        Next

        ' Both markers are located before anything is written. Config data goes at marker 1 and
        ' ramp data at marker 2, overwriting the marker bytes.
        Dim I1 = Find_Firmware_Marker(1)
        If I1 = -1 Then Return False
        Dim I2 = Find_Firmware_Marker(2)
        If I2 = -1 Then Return False

        ' Each axis contributes 12 bytes: three values stored as 4-byte singles.
        For A = Axis.AxisX To Axis.AxisZ
            Write_Config_Data(I1, {Step_Rev(A), Dist_Rev(A), Fmax(A)})
        Next

        Write_Config_Data(I1, {Acc_Dist, Fmin})
        ' The overload used follows the type of FmSettings.Inverted.
        Write_Config_Data(I1, FmSettings.Inverted)

        ' DB64 firmwares store the step inversion as &H80 or 0; others use the Boolean overload's
        ' 1 or 0.
        If Firmware.DB64 Then
            Write_Config_Data(I1, Step_INV.SelectByte(&H80, 0))
        Else
            Write_Config_Data(I1, Step_INV)
        End If


        ' Write_Ramp takes its start by value, so I2 itself is not advanced.
        Write_Ramp(I2)
        If Firmware.LPT_Adapter Then Lpt.Customize()
        Return Write_Flash()
    End Function
    ''' <summary>
    ''' Finds the first run of eight bytes equal to Marker. The bound UBound-7 keeps I+7 inside the
    ''' buffer; with no match it logs and returns -1.
    ''' </summary>
    Private Function Find_Firmware_Marker(Marker As Byte) As Integer
        For I = 0 To UBound(FW_Buffer) - 7
            Dim OK = True
            For J = 0 To 7
                If FW_Buffer(I + J) <> Marker Then OK = False : Exit For
            Next
            If OK Then Return I
        Next
        Debugging.Write("Firmware marker not found", CStr(Marker), "", "", "", "", "", "", "", "", "", "")
        Return -1
    End Function
    ''' <summary>
    ''' Every overload takes the position ByRef, so chained writes keep advancing one shared cursor;
    ''' doubles end up as 4-byte singles.
    ''' </summary>
    Private Sub Write_Config_Data(ByRef A%, D() As Double)
        For Each D1# In D : Write_Config_Data(A, D1) : Next
    End Sub
    Private Sub Write_Config_Data(ByRef A%, D As Double)
        Write_Config_Data(A, (New HexCodec.ByteSplitter(CSng(D))).To_Bytearray(4))
    End Sub
    Private Sub Write_Config_Data(ByRef A%, B() As Byte)
        For Each B1 In B : Write_Config_Data(A, B1) : Next
    End Sub
    Private Sub Write_Config_Data(ByRef A%, B As Byte)
        FW_Buffer(Post_Inc(A, 1, Integer.MaxValue)) = B
    End Sub
    Private Sub Write_Config_Data(ByRef A%, B As Boolean)
        FW_Buffer(Post_Inc(A, 1, Integer.MaxValue)) = If(B, 1, 0)
    End Sub

    Private Step_Res() As Double
    Private Achsfaktor As Point4D

    Private Ramp_Maxfeed As Double
    Private Ramp() As Double

    ''' <summary>
    ''' Writes two bytes per ramp entry (B16 then B08 of the timer value), 2 × (Ramp_Length +
    ''' c_Ramp_Zusatzeinträge) bytes in all.
    ''' </summary>
    Public Sub Write_Ramp(A%)
        For I = 0 To Ramp_Length + c_Ramp_Zusatzeinträge - 1
            FW_Buffer(Post_Inc(A, 1, Integer.MaxValue)) = Hz2Timer(Ramp(I)).B16
            FW_Buffer(Post_Inc(A, 1, Integer.MaxValue)) = Hz2Timer(Ramp(I)).B08
        Next
    End Sub

    ''' <summary>
    ''' Restores the hardware defaults that BL_Init's retry grid overwrites.
    ''' </summary>
    Public Sub BL_Reset()
        BootloaderSettings.Baud = HardwareInfo.BL_Baudrate
        BootloaderSettings.Reset = HardwareInfo.BL_Reset_Time
        BootloaderSettings.Wait = HardwareInfo.BL_Wait_Time
    End Sub
    Private Function BL_Init() As Boolean
        ' A fresh zeroed buffer of &H10001 bytes, so pages untouched by the hex file stay zero and
        ' Write_Flash skips them.
        FW_Buffer = New Byte(&H10000) {}

        Reset()
        CNC_MSG_CLR("", ResetState.None)
        DoEvents_Sleep(10)

        If Port = "" OrElse Not USB.Check_Port(Port, True) OrElse Firmware.FW = Nothing Then Return False

        If HardwareInfo.BL = Bootloader.Calleza Then BL_Reset()

        If BL_Connect() Then Return Enter_Progmode()
        ' The Calleza bootloader gets no retry grid; it uses the hardware defaults set by
        ' BL_Reset.
        If HardwareInfo.BL = Bootloader.Calleza Then Return False

        ' Non-Calleza bootloaders try up to 5 × 6 × 2 = 60 combinations, starting with reset 20,
        ' wait 500, 115200 baud. Baud varies fastest, and each failure waits 500 ms; Escape aborts
        ' with False.
        For Each r In {20, 5, 10, 50, 100}
            BootloaderSettings.Reset = r
            For Each w In {500, 100, 250, 750, 1000, 1500}
                BootloaderSettings.Wait = w
                For Each b In {115200, 57600}
                    BootloaderSettings.Baud = b
                    CNC_MSG_CLR("", ResetState.None)
                    CNC_MSG("BL_Retry", Nothing, ResetState.Manual, False, 0)
                    If KEY_P(Keys.Escape, True, False) Then Return False
                    If BL_Connect() Then Return Enter_Progmode()
                    DoEvents_Sleep(500)
                Next
            Next
        Next
    End Function
    ''' <summary>
    ''' Fails only if Ramp_Create fails; the imbalance and 1600-step messages are warnings and still
    ''' return True.
    ''' </summary>
    Private Function BL_Check_Settings() As Boolean
        If Not Ramp_Create(False) Then Return False

        If Balance_MSG AndAlso Worst_Achsfaktor >= 4 Then Dialogs.Show_Message("MSG_CNC_Imbalanced", {CStr(Math.Round(Worst_Achsfaktor, 2)),
             D2S(Dist_Rev(Axis.AxisX), Length_Calleza, "", True, -1, False, False, "") & " / " & Step_Rev(Axis.AxisX), D2S(Step_Res(0), Unit2.µm, "", True, -1, False, False, ""), CStr(Math.Round(Achsfaktor(Axis.AxisX), 2)),
             D2S(Dist_Rev(Axis.AxisY), Length_Calleza, "", True, -1, False, False, "") & " / " & Step_Rev(Axis.AxisY), D2S(Step_Res(1), Unit2.µm, "", True, -1, False, False, ""), CStr(Math.Round(Achsfaktor(Axis.AxisY), 2)),
             D2S(Dist_Rev(Axis.AxisZ), Length_Calleza, "", True, -1, False, False, "") & " / " & Step_Rev(Axis.AxisZ), D2S(Step_Res(2), Unit2.µm, "", True, -1, False, False, ""), CStr(Math.Round(Achsfaktor(Axis.AxisZ), 2))}, True)
        ' Double.MaxValue and Double.MinValue are the starting values for the minimum and maximum
        ' of the three distances per revolution.
        Dim LO1# = mathematik.Min(Dist_Rev(Axis.AxisX), Dist_Rev(Axis.AxisY), Dist_Rev(Axis.AxisZ), Double.MaxValue)
        Dim HI1# = mathematik.Max(Dist_Rev(Axis.AxisX), Dist_Rev(Axis.AxisY), Dist_Rev(Axis.AxisZ), Double.MinValue)

        ' With distances 4 and 5 the ratio 1.25 passes. A zero minimum gives Infinity or NaN, both
        ' of which fail the test, so no note appears.
        If HI1 / LO1 < 4 Then
            If (Step_Rev(Axis.AxisX) > 1600 OrElse Step_Rev(Axis.AxisY) > 1600 OrElse Step_Rev(Axis.AxisZ) > 1600) AndAlso _shown1600StepsNote.ReadInverseAndSet Then Dialogs.Show_Message("MSG_CNC_1600_Steps", Nothing, True)
        End If
        Return True
    End Function

    ''' <summary>
    ''' The Calleza path asks for an "Estl_Boot" ID three ways: directly, after Start_Bootloader,
    ''' then after a device reset. An exact match in BL_Optionen sets Firmware from FW_Optionen at
    ''' the same index.
    ''' </summary>
    Public Function BL_Connect() As Boolean
        CNC_MSG_CLR("", ResetState.All)
        CNC_MSG("BL_Connect", {CStr(BootloaderSettings.Baud), CStr(BootloaderSettings.Reset), CStr(BootloaderSettings.Wait)}, ResetState.Manual, False, 0)
        DoEvents_Sleep(500)

        If HardwareInfo.BL = Bootloader.Calleza Then
            USB.Init(Port, BootloaderSettings.Baud)
            Bootloader_ID = USB.ID
            Debugging.Write("Bootloader", Bootloader_ID, "", "", "", "", "", "", "", "", "", "")
            If Not Bootloader_ID.Contains("Estl_Boot") Then
                USB.Send(CByte(CMD.Start_Bootloader))
                Sleep(100)
                Bootloader_ID = USB.ID
            End If
            If Not Bootloader_ID.Contains("Estl_Boot") Then
                Call Reset_Device(BootloaderSettings.Baud, BootloaderSettings.Reset, BootloaderSettings.Wait)
                Bootloader_ID = USB.ID
            End If

            If Not Bootloader_ID.Contains("Estl_Boot") Then
                CNC_MSG("BL_No_Response", Nothing, ResetState.Manual, False, 0) : DoEvents_Sleep(500) : Return False
            End If

            For I = 0 To CNT(HardwareInfo.BL_Optionen)
                If Bootloader_ID = HardwareInfo.BL_Optionen(I) Then
                    Firmware = New FirmwareInfo(HardwareInfo.FW_Optionen(I))
                    CNC_MSG("BL_Response_OK", {Bootloader_ID}, ResetState.Manual, False, 0)
                    Return True
                End If
            Next
            CNC_MSG("BL_Response_NOK", {Bootloader_ID, HardwareInfo.BL_Kennung}, ResetState.Manual, False, 0) : DoEvents_Sleep(500) : Return False

        Else

            ' Other bootloaders need the reset first; the ID is then read by protocol.
            If Not Reset_Device(BootloaderSettings.Baud, BootloaderSettings.Reset, BootloaderSettings.Wait) Then CNC_MSG("Item_Fail", Nothing, ResetState.Manual, False, 0) : DoEvents_Sleep(500) : Return False


            Bootloader_ID = ""
            Select Case HardwareInfo.BL
                Case Bootloader.M328 : M328_Wait_Data(5, {&H75}) : Bootloader_ID = USB.Hex(1, 3)
                Case Bootloader.M2560
                    M2560_MSG(1, 1, Nothing)
                    If USB.Read(Checksum, 17, Nothing, 0.5, False) Then Bootloader_ID = USB.Str(8, 15)
            End Select

            ' An empty or "000000" ID counts as no response. Otherwise the ID only has to be a
            ' substring of BL_Kennung, and the mismatch branch falls through to False.
            If Bootloader_ID = "" OrElse Bootloader_ID = "000000" Then
                CNC_MSG("BL_No_Response", Nothing, ResetState.Manual, False, 0) : DoEvents_Sleep(500) : Return False
            ElseIf HardwareInfo.BL_Kennung.Contains(Bootloader_ID) Then
                CNC_MSG("BL_Response_OK", {Bootloader_ID}, ResetState.Manual, False, 0) : Return True
            Else
                CNC_MSG("BL_Response_NOK", {Bootloader_ID, HardwareInfo.BL_Kennung}, ResetState.Manual, False, 0)

            End If
        End If
    End Function
    ''' <summary>
    ''' A zero byte is sent, then programming mode is left; the result of Leave_Progmode is ignored.
    ''' </summary>
    Public Sub BL_Close()
        USB.Send(CByte(0))
        Sleep(100)
        Leave_Progmode()
        USB.Close()
        DoEvents_Sleep(100)
    End Sub
    Private Function Controller_Backupfile() As String
        If HardwareInfo.BL = Bootloader.M328 Then Return AppPaths.Files.M328_Backup
        If HardwareInfo.BL = Bootloader.M2560 Then Return AppPaths.Files.M2560_Backup
        Return ""
    End Function
    Public Sub Controller_Restore()
        Stoppen(True)

        If Not File_Exists(Controller_Backupfile) Then Dialogs.Show_Message("MSG_CNC_No_Backup", Nothing, True) : Exit Sub
        If Not Lock(ControlMessage.Bootloader) Then Exit Sub
        If Not BL_Init() Then Unlock() : Exit Sub
        Send_Bin_File(Controller_Backupfile)
        BL_Close()
        Unlock()
    End Sub
    ''' <summary>
    ''' Takes no lock itself; Controller_Upload calls it while holding the Bootloader lock. The file
    ''' holds the buffer length as an int followed by every byte.
    ''' </summary>
    Private Function Controller_Backup() As Boolean
        If HardwareInfo.BL = Bootloader.Calleza Then Return True

        Stoppen(True)

        If Not BL_Init() Then Return False
        If Not Read_Flash() Then BL_Close() : Return False
        BL_Close()
        Dim B As New BinaryFile(Controller_Backupfile, False, False, False, True, False)
        B.IoInt(FW_Buffer.Length)
        For I = 0 To FW_Buffer.Length - 1 : B.IoByte(FW_Buffer(I)) : Next
        B.Close()
        Return True
    End Function

    Public Function Controller_Upload(Optional Start As Boolean = True) As Boolean
        Dim B = True
        Stoppen(True)
        CNC_MSG_CLR("", ResetState.All)

        If Not Lock(ControlMessage.Bootloader) Then Return False
        If Not File_Exists(Controller_Backupfile) AndAlso Not Controller_Backup() Then Unlock() : Return False
        ' The settings check comes before BL_Init because Send_Hex_File writes the ramp that
        ' Ramp_Create builds.
        If Not BL_Check_Settings() OrElse Not BL_Init() Then Unlock() : Return False
        If Not Send_Hex_File() Then BL_Close() : Unlock() : Return False
        BL_Close()
        Unlock()

        If Not Start Then Return True

        Enabled = True
        ' After flashing, Init runs; if the controller is not active, B.ReadAndReset decides
        ' whether one more pass follows a device reset with reset 50 and wait 5000.
        Do
            CNC_MSG_CLR("", ResetState.All)
            If Not Firmware.Calleza_Original Then DoEvents_Sleep(2000)
            Init()
            ' Sets the feed to half the X axis maximum.
            Feed = Fmax(Axis.AxisX) / 2
            If Active Then Return True
            If Not B.ReadAndReset Then Exit Do
            Reset_Device(BootloaderSettings.Baud, 50, 5000)
        Loop
        ' On giving up, both flags are cleared and the function ends without a Return, yielding
        ' False.
        Enabled = False
        Active = False
        CNC_MSG("FW_Upload_Failed", Nothing, ResetState.Init, False, 0)
    End Function


    Private Sub OnWatchdogTick(sender As Object)
        If State_T.Sekunden > 0.5 Then Debugging.Write("Watchdog!", "", "", "", "", "", "", "", "", "", "", "")
        ' After more than 0.5 s without state, the watchdog command is sent, but only if the Watchdog
        ' lock is obtained.
        If State_T.Sekunden > 0.5 AndAlso Lock(ControlMessage.Statustimer, ControlMessage.Watchdog) Then USB.Send(CByte(CMD.Watchdog)) : Unlock(ControlMessage.Watchdog)
    End Sub
    ''' <summary>
    ''' Runs only when not shutting down, active and in Frei mode. The timer is stopped while
    ''' handling and restarted at the end; the early exits leave it running.
    ''' </summary>
    Private Sub T_State_T(sender As Object, e As EventArgs) Handles T_State.Tick
        If _Shutdown Then Exit Sub
        If Not Active OrElse Not Modus(ControlMessage.Frei) Then Exit Sub
        T_State.Stop()

        If Lock(ControlMessage.Statustimer) Then
            If Globale_Variablen.CNC_Setup_DLG_Open AndAlso Firmware.DB64 Then Config(UInteger.MaxValue, False) : ENCODER_AB = IO_R(AvrRegisters.PRT_REG("E", PortRegister.INP))
            Get_State(False)
            ' Unlocks before the command stack, joystick and HR checks, so those run outside the
            ' Statustimer lock.
            Unlock()
            Check_CMD_Stack()
            Joy_Check()

            HR_Check()
        End If
        T_State.Start()
    End Sub

    ''' <summary>
    ''' Times ten Get_State reads. A 50 total over 50 counts as high: 80 gives an average of 8 ms
    ''' and "COM_Latency_High".
    ''' </summary>
    Private Sub Comm_Speed_Test()
        If Not Firmware.Calleza_Original Then Exit Sub

        Zeit.Time_Start(0)
        For A = 0 To 9 : USB.Read(CMD.Get_State, Firmware.GS_CNT, Nothing, 0.5, False) : Next
        CNC_MSG("COM_Latency_" & (Zeit.Time_Value(0) > 50).SelectText("High", "OK"), {Port, D2S(Zeit.Time_Value(0) / 10, Unit2.ms, "", True, -1, False, False, "")}, ResetState.Manual, False, 0)
    End Sub

    ''' <summary>
    ''' Read by BL_Check_Settings; a value of 4 or more triggers the imbalance message when
    ''' Balance_MSG is set.
    ''' </summary>
    Public Worst_Achsfaktor As Double
End Class
End Namespace
