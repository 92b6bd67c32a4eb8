' Drives a hardware programming and test dialog: it loads and saves hardware presets, shows the
' matching controls, and flashes bootloader, EEProm and fuse settings to a target board.
' ApplySettings is the hub. It rebuilds or keeps CncMachine, syncs its fields with the form
' controls and a settings file, and must run before Update_Layout, which sizes the form from the
' firmware counts. Global change events with an "HW_" prefix reach HandleGlobalChange, which syncs
' settings and then starts programming, tests or preset file operations. Prog either writes the
' programming files to a chosen folder or runs the AVRDude process and reads its error stream. A
' timer watches for new serial ports and fills the focused port field.
Imports System.IO

Namespace Calleza
Partial Public Class DLG_HW_Prog

    ''' <summary>
    ''' Kept as a field so Prog can kill and dispose it when a failure line arrives in its error
    ''' stream.
    ''' </summary>
    Public AVRDude As Process

    ''' <summary>
    ''' Returns True only when the files were written or the process error stream ended without a
    ''' failure line. Every early exit jumps to EXIT_Z with Fin still False.
    ''' </summary>
    Public Function Prog(Prog_Only As Boolean) As Boolean
        Dim Start As Date = Now
        Dim Fin As Boolean = False
        AVRDude = New Process()

        With CncMachine

            .TB_CLR()
            If .HW_Target = HardwareTool.NONE Then
                .TB_ADD("[br]No hardware to program selected![]", True)
                GoTo EXIT_Z
            End If

            ' The folder dialog is shown only for the HEX profile. FBD is still read later in the
            ' HEX branch, which is why it is declared outside the If.
            Dim FBD As New FolderBrowserDialog()
            If .HW_Prog = HardwareProfile.HEX Then
                FBD.ShowNewFolderButton = True
                FBD.ShowDialog()
                If FBD.SelectedPath = "" OrElse Not New DirectoryInfo(FBD.SelectedPath).Exists Then
                    .TB_ADD("[br]No valid directory for hex file output specified![]", True)
                    GoTo EXIT_Z
                End If
            End If

            Dim Opts As String = ""
            If .HW_Prog = HardwareProfile.ESTL Then
                If Not .USB.Check_Port(.HW_Prog_COM, False) Then
                    .TB_ADD("[br]Programmer port """ + .HW_Prog_COM + """ not available![]", True)
                    GoTo EXIT_Z
                End If

                .TB_ADD("[b]Bootloader programming with Calleza (serial UPDI) programmer @port " + .HW_Prog_COM + ":[]", True)
                ' The port check above runs first, so an unavailable port ends here before any
                ' files are written or arguments are built.
                Opts = "-cserialupdi -P" + .HW_Prog_COM + " "
            End If
            If .HW_Prog = HardwareProfile.ICE Then
                .TB_ADD("[b]Bootloader programming with Atmel ICE programmer:[]", True)
                Opts = "-catmelice_updi "
            End If

            ' With no Case matching, HexF stays empty. The NONE target has already exited above.
            Dim HexF As String = ""
            Select Case .HW_Target
                Case HardwareTool.LP
                    HexF = "LPT.hex"
                Case HardwareTool.TA
                    HexF = "Terminal.hex"
                Case HardwareTool.HW
                    HexF = "Handwheel.hex"
                Case HardwareTool.TATB
                    HexF = "Testboard.hex"
            End Select

            ' For direct programming the bare file name becomes a flash write argument. For the
            ' HEX profile HexF stays a plain name, so the copy below can find it in the AVRDude
            ' directory.
            If .HW_Prog <> HardwareProfile.HEX Then
                HexF = "-Uflash:w:""" + HexF + """:i "
            End If

            Dim EEProm As String = ""
            ' The HW and TATB targets get no EEProm image. All other targets get one written from
            ' the machine's EEProm data, and the argument names it relative to the working
            ' directory set below.
            If .HW_Target.IsNotInArray({HardwareTool.TATB, HardwareTool.HW}) Then
                Textfiles.Write_Textdatei(AppPaths.Files.EEProm, Intel_HEX(.EEProm), TextEncoding.UTF8)
                EEProm = "-Ueeprom:w:EEProm.eep:i "
            End If

            ' Default fuse arguments. The TATB target writes none and the HW target writes only
            ' wdtcfg. The same string goes into Fuses.txt in HEX mode.
            Dim Fuses As String = "-Ubootsize:w:0x02:m  -Uwdtcfg:w:0x09:m"
            If .HW_Target = HardwareTool.TATB Then
                Fuses = ""
            End If

            If .HW_Target = HardwareTool.HW Then
                Fuses = "-Uwdtcfg:w:0x09:m"
            End If

            With AVRDude.StartInfo
                .FileName = AppPaths.Files.AVRDude
                .WorkingDirectory = File_Dir(AppPaths.Files.AVRDude)

                .Arguments = "-F -q -e -pavr64db64 " + Opts + HexF + EEProm + Fuses
                Debugging.Write(.Arguments, "", "", "", "", "", "", "", "", "", "", "")

                .WindowStyle = ProcessWindowStyle.Normal
                ' UseShellExecute must be False for the three stream redirections to work. The
                ' process is built even in HEX mode but is only started in the Else branch.
                .UseShellExecute = False
                .CreateNoWindow = True
                .RedirectStandardInput = True
                .RedirectStandardOutput = True
                .RedirectStandardError = True
            End With

            If .HW_Prog = HardwareProfile.HEX Then

                ' Fuses.txt gets the raw argument string, for example "-Uwdtcfg:w:0x09:m" for the
                ' HW target, rather than a decoded fuse list.
                File_Copy(File_Dir(AppPaths.Files.AVRDude) + HexF, FBD.SelectedPath + "\Flash.hex")
                If EEProm <> "" Then File_Copy(AppPaths.Files.EEProm, FBD.SelectedPath + "\EEProm.eep")
                Textfiles.Write_Textdatei(FBD.SelectedPath + "\Fuses.txt", Fuses, TextEncoding.UTF8)

                .TB_ADD("[b]Flash, EEProm and Fuse programming files written to:", True)
                .TB_ADD("[>][b]" + FBD.SelectedPath + "\[]", True)


                Fin = True

            Else

                .TB_ADD("[>]" + AVRDude.StartInfo.Arguments + "[]", True)
                AVRDude.Start()
                SET_FTDI_Latency(1, False)

                ' Reads the error stream line by line until the process closes it. Each line is
                ' echoed, and lines marked as failures get the [br] prefix.
                While Not AVRDude.StandardError.EndOfStream
                    Dim AB As String = AVRDude.StandardError.ReadLine()

                    Dim F As Boolean = AB.Enthält("fail", "error")
                    .TB_ADD("[>]" + F.SelectText("[br]", "") + AB.Trim + "[]", True)

                    If AB.Enthält("rc=-1") Then
                        .TB_ADD("[br]Bad or mixed up electrical connection to programming pads?[]", True)
                    End If

                    ' Checked before the general failure test, so a blocked port gets its own hint
                    ' and exit even when the same line also counts as a failure.
                    If AB.Enthält("cannot open") Then
                        .TB_ADD("[br]Port " + .HW_Prog_COM + " is blocked:[][b] disconnect and reconnect programmer cable...[]", True)
                        AVRDude.Kill()
                        AVRDude.Dispose()
                        GoTo EXIT_Z
                    End If

                    If F Then
                        .TB_ADD("[br]Bootloader programming failed![]", True)
                        AVRDude.Kill()
                        AVRDude.Dispose()
                        GoTo EXIT_Z
                    End If

                End While

                ' Reached only when the stream ended with no failure line. The log is cleared so
                ' just the success message remains.
                .TB_CLR()
                .TB_ADD("[b]Bootloader: [bg]programmed...[]", True)

                Fin = True

            End If

EXIT_Z:
            Debugging.Write("Time: " + Microsoft.VisualBasic.Format(Sekunden(Start), "0.0s[]"), "", "", "", "", "", "", "", "", "", "", "")

            ' Colors the text box light green when Fin is True and light red otherwise. Every exit
            ' path passes through here.
            .TB_Color(SelectColor(Fin, Color.FromArgb(220, 255, 220), Color.FromArgb(255, 220, 220)))

        End With

        Return Fin

    End Function

    ''' <summary>
    ''' ReadAndSet on Init_Done returns early on later Load events. Layout runs before and after
    ''' ApplySettings because ApplySettings with R True replaces CncMachine, and the layout depends
    ''' on its firmware counts.
    ''' </summary>
    Private Sub _L(O As Object, e As EventArgs) Handles MyBase.Load
        If ReadAndSet(Init_Done) Then Exit Sub

        CncMachine.Stoppen(False)
        CncMachine.Enabled = False

        AddHandler Global_Events.Change, AddressOf HandleGlobalChange

        Update_Layout()

        ApplySettings(True, AppPaths.Files.HW_Defaults)

        Update_Layout()

        ' The preset list is filled from .txt files in the hardware folder, filtered by the
        ' Setting_Type header.
        HW_LST_Preset.Add(List_Files(AppPaths.Dirs.Hardware, "*.txt", False, False, SearchOption.TopDirectoryOnly, False, False, False, Setting_Type))

        If Not File_Exists(AppPaths.Files.AVRDude) Then
            Dialogs.Show_Message("MSG_AVRDude_Missing", Nothing, True)
        End If

        ' Starts the port watch timer handled by T_Update_T.
        Reset(T_Update, 25)

    End Sub


#Region "Event Handling"

    ''' <summary>
    ''' Ignores events that EV_Filter rejects for the "HW_" prefix. Every accepted event first runs
    ''' ApplySettings with R False on the existing CncMachine, so buttons act on the values
    ''' currently in the controls.
    ''' </summary>
    Public Sub HandleGlobalChange(e As eInfo)

        If EV_Filter(e, "HW_") Then Exit Sub

        ApplySettings(False, "")
        Update_Layout()

        Select Case e.Name.ToUpperInvariant
            Case "HW_LST_PRESET"
                ' e.TXT is the preset name, so "Board1" loads the Board1.txt file in the hardware
                ' folder and rebuilds CncMachine.
                ApplySettings(True, AppPaths.Dirs.Hardware + e.TXT + ".txt")
            Case "HW_BTN_PROG"
                Prog(True)

            Case "HW_BTN_CALIBRATE"
                CncMachine.TST_Test(False, True)

            Case "HW_BTN_TEST"
                CncMachine.TST_Test(True, False)

            Case "HW_BTN_PROG_TEST"
                ' The test runs only after programming succeeded. On failure the jump still
                ' refreshes the plot and the layout.
                If Not Prog(False) Then GoTo EXIT_X
                CncMachine.TST_Test(True, True)

            Case "HW_BTN_CURRENT_PROFILE"
                CncMachine.Set_Current_Profile()

            Case "HW_BTN_PRESET_SAVE"
                ' FD returns "" when the dialog is cancelled, so ApplySettings then gets an empty
                ' path.
                ApplySettings(False, FD(New SaveFileDialog()))

            Case "HW_BTN_PRESET_OPEN"
                ApplySettings(True, FD(New OpenFileDialog()))

            Case "HW_BTN_FTDI"
                Dialogs.Show_Message("MSG_FTDI_Tool", Nothing, True)
                System.Diagnostics.Process.Start(AppPaths.Dirs.Hardware + "FTDI_IgnoreSerialNo.exe")

        End Select

EXIT_X:
        HW_PIC_Currents.Refresh()
        Update_Layout()

    End Sub

    ''' <summary>
    ''' R True starts from a new CncController and fills it from file D. R False keeps the current
    ''' machine and runs the syncs in their non-reading direction. The order matters: Firmware is
    ''' recreated from HardwareInfo before its own fields are synced, so those syncs target the new
    ''' object.
    ''' </summary>
    Public Sub ApplySettings(R As Boolean, Optional ByVal D As String = "")

        Dim OS As New c_Setting(D, R, "", "", False, Setting_Type)
        If R Then CncMachine = New CncController

        With CncMachine
            ' Save_Settings is True only around this OS_Settings call and reset right after.
            .Save_Settings = True
            .OS_Settings(AppPaths.Files.HW_Settings, False, "", "")
            .Save_Settings = False

            OS.SyncEnum(.HW_Prog, "Programmer", HW_LST_Prog, Nothing, Nothing)
            OS.SyncString(.HW_Prog_COM, "Programmer Port", HW_EDT_Prog_COM)

            OS.SyncEnum(.HW_Target, "Target", HW_LST_Target, Nothing, Nothing)
            OS.SyncString(.Port, "Target Port", HW_EDT_Target_COM)

            OS.SyncEnum(.HW_Test, "Test Board", HW_LST_Test, Nothing, Nothing)
            OS.SyncString(.HW_Test_COM, "Test Board Port", HW_EDT_Test_COM)

            OS.SyncDouble(.HW_R_REF, "R Reference", HW_UD_R_REF, Double.MinValue, Double.MaxValue, False)
            OS.SyncDouble(.HW_U_REF, "U Reference", HW_UD_U_REF, Double.MinValue, Double.MaxValue, False)
            OS.SyncDouble(.HW_I_REF, "I Reference", HW_UD_I_REF, Double.MinValue, Double.MaxValue, False)

            OS.SyncBool(.HW_USB_Check, "USB orientation check", HW_CHK_USB_Orientation)

            .Stoppen(False)
            .Enabled = False

            .OS_Settings("", True, My.Resources.CNC_Base_Config, "")

            ' Klemmen_Adapter is the default. Only the LP target switches to LPT_Adapter, and the
            ' TA branch assigns the default again.
            .HardwareInfo = New c_HW_Info(Hardware.Klemmen_Adapter)

            If .HW_Target = HardwareTool.TA Then
                .HardwareInfo = New c_HW_Info(Hardware.Klemmen_Adapter)
            End If

            If .HW_Target = HardwareTool.LP Then
                .HardwareInfo = New c_HW_Info(Hardware.LPT_Adapter)
            End If

            .Firmware = New FirmwareInfo(.HardwareInfo.FW_Standard)

            ' When writing, only the first reference current contour is stored. When reading, the
            ' list is cleared and gets at most one contour, and only if it has points.
            If OS.IsWriting AndAlso CncMachine.TST_Currents IsNot Nothing AndAlso CncMachine.TST_Currents.Count > 0 Then
                OS.SyncPointPath(.TST_Currents.First(), "Reference currents")
            End If

            If OS.IsReading Then
                CncMachine.TST_Currents.Clear()
                Dim K As New Contour2()
                OS.SyncPointPath(K, "Reference currents")
                If K.Count > 0 Then CncMachine.TST_Currents.Add(K)
            End If

            With .Firmware
                OS.SyncBool(.USB_ISO, "USB ISO", HW_CHK_USB_ISO)
                OS.SyncBool(.Autosquare, "Autosquare", HW_CHK_Autosquare)
                OS.SyncBool(.Handwheel, "Handwheel connector", HW_CHK_Handwheel)

                OS.SyncBool(.MOT_Out, "Spindle output", HW_CHK_Spindle_Out)
                OS.SyncBool(.RPM_Out, "RPM output", HW_CHK_RPM_Out)
                OS.SyncBool(.RPM_SCA, "RPM software calibration", HW_CHK_RPM_SCA)
                OS.SyncBool(.PWM_Out, "PWM output", HW_CHK_PWM_Out)
                OS.SyncBool(.RUN_Out, "RUN output", HW_CHK_RUN_Out)
                OS.SyncBool(.MMS_Out, "MMS output", HW_CHK_MMS_Out)
                OS.SyncBool(.FRQ_Inp, "Frequency input", HW_CHK_FRQ_In)

                OS.SyncDouble(.INP_CNT, "Inputs", HW_UD_INP_CNT, Double.MinValue, Double.MaxValue, False)
                OS.SyncEnumArray(.INP_TYP, "Input Types", PinPolarity.NPN, HW_LST_INP_00, 0, Integer.MaxValue)

                OS.SyncDouble(.OUT_CNT, "Outputs", HW_UD_OUT_CNT, Double.MinValue, Double.MaxValue, False)
                OS.SyncStringArray(.OUT_PRT, "Output Ports", HW_LST_Out_00)

                OS.SyncDouble(.ADC_CNT, "Sensors", HW_UD_ADC_CNT, Double.MinValue, Double.MaxValue, False)
                OS.SyncEnumArray(.ADC_CHN, "Sensor Ports", HardwareChannel.FRQ, HW_LST_ADC_CHN_00, 1, 7)
                OS.SyncEnumArray(.ADC_TYP, "Sensor Types", RegisterIndex.Resistance, HW_LST_ADC_TYP_00, 1, 7)

            End With

            OS.SyncDouble(.TST_I_USB, "I idle USB", Nothing, Double.MinValue, Double.MaxValue, False)
            OS.SyncDouble(.Expected24VCurrent, "I idle 24V", Nothing, Double.MinValue, Double.MaxValue, False)

            OS.SyncDouble(.TST_IO_LO, "I IO low", Nothing, Double.MinValue, Double.MaxValue, False)
            OS.SyncDouble(.TST_IO_HI, "I IO high", Nothing, Double.MinValue, Double.MaxValue, False)

            OS.SyncDouble(.TST_PWM_LO, "I PWM low", Nothing, Double.MinValue, Double.MaxValue, False)
            OS.SyncDouble(.TST_PWM_HI, "I PWM high", Nothing, Double.MinValue, Double.MaxValue, False)

            ' Saving happens after all syncs. Calibration defaults and the EEProm image are then
            ' derived from the synced values.
            OS.Save()

            .DEF_Calibration()

            .EEProm_V2(False)


        End With

    End Sub

#End Region

#Region "Dialog"

    ''' <summary>
    ''' Starts in the hardware folder with a .txt filter and returns the chosen path, or "" on any
    ''' result other than OK.
    ''' </summary>
    Private Function FD(O As FileDialog) As String
        O.InitialDirectory = AppPaths.Dirs.Hardware

        O.Filter = "Calleza Hardware configuration|*.txt"
        If O.ShowDialog() = DialogResult.OK Then
            Return O.FileName
        Else
            Return ""
        End If

    End Function

#End Region

    Private Port_LST As String()
    ''' <summary>
    ''' DateTime.MinValue means no port snapshot has been taken yet. The first timer tick takes it.
    ''' </summary>
    Private Port_CHK As Date = DateTime.MinValue
    ''' <summary>
    ''' This header string is passed to both c_Setting and List_Files.
    ''' </summary>
    Private Setting_Type As String = "Calleza Hardware programming setting V1.000"
    Private Init_Done As Boolean = False

    Friend WithEvents T_Update As New Timer

    ''' <summary>
    ''' The timer is stopped while it works and restarted at the end, so ticks never overlap. Ports
    ''' are compared at most every half second. For example, if the old list is {COM1} and the new
    ''' one is {COM1, COM5}, a focused control whose name contains "COM" gets "COM5".
    ''' </summary>
    Private Sub T_Update_T(o As Object, e As EventArgs) Handles T_Update.Tick
        T_Update.Stop()

        If Port_CHK = DateTime.MinValue Then
            Port_LST = IO.Ports.SerialPort.GetPortNames()
            Port_CHK = Now
        End If

        If Sekunden(Port_CHK) > 0.5 Then
            For Each P As String In System.IO.Ports.SerialPort.GetPortNames()
                If Not Port_LST.Contains(P) Then
                    Dim AC As Control = ActiveControl
                    If AC IsNot Nothing AndAlso AC.Name.Contains("COM") Then AC.Text = P
                End If
            Next
            Port_LST = System.IO.Ports.SerialPort.GetPortNames()
            Port_CHK = Now
        End If

        T_Update.Start()

    End Sub

    ''' <summary>
    ''' B is True for the TA and LP targets. It shows panels 2 and 3 and places panel 4 below panel
    ''' 3; otherwise panel 4 sits under panel 1. Any exception stops the pass and is ignored.
    ''' </summary>
    Private Sub Update_Layout()

        Try
            ControlFields.Grid_Layout(HW_PNL_1, "RS", Nothing)
            ControlFields.Grid_Layout(HW_PNL_2, "RS", Nothing)
            ControlFields.Grid_Layout(HW_PNL_3, "RS", Nothing)
            ControlFields.Grid_Layout(HW_PNL_4, "RS", Nothing)

            Dim B As Boolean = CncMachine.HW_Target.IsInArray({HardwareTool.TA, HardwareTool.LP})

            HW_PNL_2.Location = New Point(0, HW_PNL_1.Bottom + ControlFields.Rand())
            HW_PNL_3.Location = New Point(0, HW_PNL_2.Bottom + ControlFields.Rand())

            HW_PNL_4.Location = New Point(0, SelectInt(B, HW_PNL_3.Bottom, HW_PNL_1.Bottom) + ControlFields.Rand())

            ' The number labels follow the largest of the three counts. With 8 inputs, 4 outputs
            ' and 3 sensors, labels "01" to "08" show.
            For i = 0 To 15
                With CType(ControlFields.Find(Me, "HW_LBL_Number_" + Microsoft.VisualBasic.Format(i, "00")), InfoLabel)
                    .SourceText = """" + Microsoft.VisualBasic.Format(i + 1, "00") + """"
                    .Visible = (i < mathematik.Max(CncMachine.Firmware.INP_CNT, CncMachine.Firmware.OUT_CNT, CncMachine.Firmware.ADC_CNT, Double.MinValue))
                End With
            Next

            For i = 0 To 15
                ControlFields.Find(Me, "HW_LST_INP_" + Microsoft.VisualBasic.Format(i, "00")).Visible = i < CncMachine.Firmware.INP_CNT
            Next

            For i = 0 To 15
                ControlFields.Find(Me, "HW_LST_OUT_" + Microsoft.VisualBasic.Format(i, "00")).Visible = i < CncMachine.Firmware.OUT_CNT
            Next

            ' Sensor lists stop at seven, while inputs and outputs go up to sixteen.
            For i = 0 To 6
                ControlFields.Find(Me, "HW_LST_ADC_CHN_" + Microsoft.VisualBasic.Format(i, "00")).Visible = i < CncMachine.Firmware.ADC_CNT
            Next

            For i = 0 To 6
                ControlFields.Find(Me, "HW_LST_ADC_TYP_" + Microsoft.VisualBasic.Format(i, "00")).Visible = i < CncMachine.Firmware.ADC_CNT
            Next

            HW_PIC_Currents.Location = New Point(HW_PNL_1.Right, 0)
            HW_PIC_Currents.Size = New Point(500, 300)

            For Each C As Control In {HW_LBL_Test, HW_LST_Test, HW_LBL_Test_COM, HW_EDT_Test_COM, HW_PIC_Currents, HW_PNL_2, HW_PNL_3}
                C.Visible = B
            Next

            ' B is reused for the test board check. Because HW_PIC_Currents and the test port
            ' controls are in both loops, this second loop decides their final visibility.
            B = CncMachine.HW_Test = HardwareExtra.TATB
            If B Then
                HW_PIC_Currents.Location = New Point(HW_PNL_1.Right, 0)
                HW_PIC_Currents.Size = New Point(Me.Width - HW_PNL_1.Width - 25, HW_PNL_2.Bottom)
            End If

            For Each C As Control In {HW_EDT_Target_COM, HW_EDT_Test_COM, HW_LBL_Target_COM, HW_LBL_Test_COM, HW_BTN_Test, HW_BTN_Calibrate, HW_BTN_Prog_Test, HW_LBL_Test_Params, HW_LBL_R_REF, HW_UD_R_REF, HW_LBL_U_REF, HW_UD_U_REF, HW_LBL_I_REF, HW_UD_I_REF, HW_CHK_USB_Orientation, HW_BTN_Current_Profile, HW_PIC_Currents}
                C.Visible = B
            Next

            ControlFields.Adjust_ClientSize(HW_PNL_3, True)
            ControlFields.Adjust_ClientSize(Me, True)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' FX starts at 1 and FY at 50, so empty data still gives a nonzero scale. With a width of 500
    ''' and a longest contour of 100 points, FX is 5 pixels per sample. With a height of 300, MH is
    ''' 299, and a rounded FY of 60 gives about 4.98 pixels per unit.
    ''' </summary>
    Private Sub _P(O As Object, E As PaintEventArgs) Handles HW_PIC_Currents.Paint

        With E.Graphics
            Make_HQ(E.Graphics)
            .Clear(Color.LightGray)

            Dim FX As Double = 1
            Dim FY As Double = 50

            Dim MH As Integer = HW_PIC_Currents.Height - 1

            If CncMachine.TST_Currents IsNot Nothing Then
                For Each K In CncMachine.TST_Currents
                    FX.SetIfHigher(K.Count)
                    FY.SetIfHigher(K.P_Max.X)
                    FY.SetIfHigher(K.P_Max.Y)
                    FY.SetIfHigher(K.P_Max.Z)
                Next
            End If

            FX = (HW_PIC_Currents.Width / FX)
            FY = (MH / FY.Aufrunden(10))

            ' Sixteen grid lines, one every 10 units, measured up from the bottom edge.
            For i = 0 To 15
                .DrawLine(Pen_Double_Black, 0, CSng(MH - (i * 10 * FY)), HW_PIC_Currents.Width, CSng(MH - (i * 10 * FY)))
            Next

            If CncMachine.TST_Currents IsNot Nothing AndAlso CncMachine.TST_Currents.Count > 0 Then
                Try

                    ' The first contour is drawn wide and faint as a reference band, then all
                    ' contours thin, then the last one opaque on top.
                    DRW_K(E.Graphics, CncMachine.TST_Currents.First, FX, FY, MH, 64, 20)

                    For Each K In CncMachine.TST_Currents
                        DRW_K(E.Graphics, K, FX, FY, MH, 128, 1)
                    Next

                    DRW_K(E.Graphics, CncMachine.TST_Currents.Last, FX, FY, MH, 255, 2)

                Catch ex As Exception

                End Try
            End If

        End With

    End Sub

    ''' <summary>
    ''' DrawLines needs at least two points, hence the early exit. The pens are indexed by the Axis
    ''' values, so AxisX to AxisZ must map to indexes 0 to 2. Y is flipped (H minus value times SY)
    ''' so larger currents are drawn higher.
    ''' </summary>
    Private Sub DRW_K(G As Graphics, K As Contour2, SX As Single, SY As Single, H As Integer, A As Byte, W As Integer)

        If K.Count < 2 Then Exit Sub

        Dim Pens As Pen() = {
            New Pen(Color.FromArgb(A, 0, 50, 250), W),
            New Pen(Color.FromArgb(A, 0, 100, 200), W),
            New Pen(Color.FromArgb(A, 250, 100, 0), W)}

        For iA As Axis = Axis.AxisX To Axis.AxisZ
            Pens(iA).EndCap = Drawing2D.LineCap.Round

            Dim D(K.Count - 1) As PointF

            For i As Integer = 0 To K.Count - 1
                D(i) = New PointF(i * SX, H - K.Points(i)(iA) * SY)
            Next

            G.DrawLines(Pens(iA), D)
        Next

    End Sub

    Private Sub _SN(O As Object, e As EventArgs) Handles MyBase.Shown

        Update_Layout()

    End Sub

    ''' <summary>
    ''' When hidden, the current settings are written to the defaults file, which the next Load
    ''' reads back.
    ''' </summary>
    Private Sub _VC() Handles Me.VisibleChanged
        If Not Me.Visible Then
            ApplySettings(False, AppPaths.Files.HW_Defaults)
        End If

        CncMachine.Flag_HW_Prog = Me.Visible

    End Sub

    ''' <summary>
    ''' Clearing the field on entry lets the port watch timer fill in a newly connected port.
    ''' </summary>
    Private Sub ED_COM_E(O As Object, E As EventArgs) Handles HW_EDT_Prog_COM.Enter, HW_EDT_Target_COM.Enter, HW_EDT_Test_COM.Enter
        O.Text = ""
    End Sub

End Class
End Namespace
