' Supplier text is built from a semicolon-separated file, and the dialog's lists are filled when
' it loads. The machine configuration moves between the controls and CncMachine in either
' direction through RW_Config, whose Boolean R is True to read the controls into the machine and
' False to write machine values into the controls. Parallel-port pins are translated both ways
' between one function list per pin and the adapter's pin fields. Showing the dialog fills the
' controls; hiding it reads them back and then acts on the machine.
Imports Calleza.CNC_Factory

Namespace Calleza
Partial Public Class CncSettingsDialog
    Inherits DialogForm

    ''' <summary>
    ''' Returns an empty string when the supplier file is missing. Otherwise it returns a bold
    ''' header and then, for each category KA, HR and LP, a sub-header followed by that category's
    ''' file lines as links closed by "[&lt;]". For example, the line "HR;Name;Target" becomes
    ''' "[-][LINK,E=Target]Name[]" under HR.
    ''' </summary>
    Private Function Bezugsquellen() As String

        Bezugsquellen = ""

        If IO_funktionen.File_Exists(AppPaths.Files.Bezugsquellen) = False Then Exit Function

        Bezugsquellen = vbNewLine + "[b]" + Ü("CS_SUP_SUP", Nothing) + ":" + vbNewLine

        For Each Art In {"KA", "HR", "LP"}

            Bezugsquellen = Bezugsquellen +
                            "[-][bb]" + Ü("CS_SUP_" + Art, Nothing) + ":" + vbNewLine

            Dim Lines As New List(Of String)

            ' The whole file is read again for every category, so it is read three times per call.
            For Each tmp In Textfiles.Read_Textdatei_Lines(AppPaths.Files.Bezugsquellen, TextEncoding.UTF8, False, False, False, False, False, ControlChars.NullChar)
                ' Keeps a line only when its first field matches the current category code.
                Lists.AddIf(Lines, FieldAt(tmp, 0, ";"c, "").Gleich(Art), tmp)
            Next

            ' Entries within a category come out in a new random order on each call.
            Lines = Shuffle(Lines)

            For Each Line In Lines
                Bezugsquellen = Bezugsquellen +
                                "[-][LINK,E=" + FieldAt(Line, 2, ";"c, "") + "]" +
                                FieldAt(Line, 1, ";"c, "") + "[]" + vbNewLine
            Next

            Bezugsquellen = Bezugsquellen + "[<]"

        Next

    End Function

    Private Sub OnFormLoad(o As Object, e As EventArgs) Handles MyBase.Load

        CncMachine.Save_Settings = True
        CAM_Setup_Changed = True

        'Steuerung
        For HW As Hardware = Hardware.Caption_Hardware To Hardware.Ramps
            Dim Info As New c_HW_Info(HW)
            ' Caption entries get a None info object as their value, blue text and no indent; real
            ' controllers carry their own info, black text and an indent of 20.
            CS_LST_Controller.Add(Info.Name, Info.Is_Caption.SelectObject(New c_HW_Info(Hardware.None), Info), Info.Name, -1, "Segoe UI", Info.Is_Caption.SelectColor(Color.Blue, Color.Black), Info.Is_Caption.SelectInt(0, 20), True)
        Next



        CS_LST_Spindle_Preset.Add({Ü("CS_LST_Spindle_Preset_Reset", Nothing), 'Das Setzen der Presets
                                   "AMB 800 FME",
                                   "AMB 1050 FME",
                                   "AMB 1050 FME-U",
                                   "Chinaspindel",
                                   "Mafell FM1000"})


        With CS_LST_Preset
            ' A blue caption row with no value heads the list, and only presets whose "Preset
            ' Group" is LPT are added below it.
            .Add(Ü("Preset_Caption_LPT", Nothing), Nothing, "", -1, "Segoe UI", Color.Blue, 0, True)
            For Each c In IO_funktionen.List_Res("CNC_Preset_")
                With New c_Setting("", True, IO_funktionen.Get_Res_Str(c), Sprache_Basis.LNG, False, "")
                    If .ReadString("Preset Group", "").Gleich("LPT") Then
                        ' The resource name is stored as the entry's tag, so the chosen preset can
                        ' be found again by that name.
                        CS_LST_Preset.Add(.ReadString("Preset Name", ""), Nothing, c, -1, "Segoe UI", Nothing, 20, True)
                    End If
                End With
            Next
        End With

        SpindleTypeList.Clear()
        For Each Art In {RegisterIndex.Frequency2, RegisterIndex.Resistance, RegisterIndex.Current2, RegisterIndex.Voltage}
            ' The enum name serves both as the translation key suffix and as the entry tag.
            SpindleTypeList.Add(Ü("SNS_Typ_" + Art.ToString, Nothing), Nothing, Art.ToString, -1, "Segoe UI", Nothing, 0, True)
        Next


        CS_LST_S_Preset.Clear()

        ' Entry names come from the "Items" key of the _SNS_Presets resource, split at semicolons.
        For Each S In (New c_Setting("", True,
                                   IO_funktionen.Get_Res_Str("_SNS_Presets"), "", False, "")).ReadString("Items", "").Split_Str(";", False, False, False)

            ' Names containing "CAPT_" become blue, unindented caption rows with the last flag
            ' False. SNS_Reset is translated but otherwise added like a normal entry.
            Dim Sys As Boolean = S.Enthält("CAPT_")
            If S = "SNS_Reset" OrElse Sys Then S = Ü(S, Nothing)

            CS_LST_S_Preset.Add(S, Nothing, "", -1, "Segoe UI", Sys.SelectColor(Color_Blau, Color.Black), Sys.SelectInt(0, 20), Not Sys)

        Next


        'Höhe-Listen vorbereiten
        CS_LST_S_Conversion.Paint_Grid = True

        ' Input controls are created only after every list above has been filled.
        Create_Input_Controls()

    End Sub

    Private Sub OnVisibleChanged(o As Object, e As EventArgs) Handles Me.VisibleChanged

        'ESC abfragen
        EscapePressed = True

        ' The open state of the dialog is kept in step with its visibility.
        CNC_Setup_DLG_Open = Visible

        ' Showing fills the controls from the configuration; hiding reads them back before the
        ' main layout is rebuilt and an unconnected machine connects to the port chosen.
        RW_Config(Not Me.Visible)
        If Me.Visible Then
            Sonstige.Reset(t_Update, 25)
        Else
            ' Closing rebuilds the main layout, and a machine that is not active is then
            ' initialized with the settings just read back.
            dlg_CNC.Hauptlayout()
            If Not CncMachine.Active Then CncMachine.Init()
        End If

    End Sub

    ''' <summary>
    ''' Runs on Shown rather than on resize, so the layout is recalculated each time the dialog is
    ''' shown.
    ''' </summary>
    Private Sub OnResized(o As Object, e As EventArgs) Handles Me.Shown
        Update_Layout()
    End Sub

    ''' <summary>
    ''' R True copies control values into CncMachine and related globals; R False fills the controls
    ''' from them. An exception in any step ends the whole call silently, and every step after it is
    ''' skipped.
    ''' </summary>
    Public Sub RW_Config(ByVal R As Boolean)

        Try

            With CncMachine

                'STEUERUNG spezifisch
                If Not R Then
                    ' The controller list is only written here and is never read back by this
                    ' method.
                    ControlFields.S(CS_LST_Controller, .HardwareInfo.Name, R)
                End If

                Dim last_port = .Port
                ControlFields.S(CS_LST_Ports, .Port, R)
                ' When reading, an empty port selection does not discard an earlier COM port. For
                ' example, with "COM3" set and nothing chosen in the list, Port stays "COM3".
                If R AndAlso
                   .Port = "" AndAlso
                   last_port.Enthält("COM") Then
                    .Port = last_port
                End If

                For A As Axis = Axis.AxisX To Axis.AxisZ
                    ' Control names are derived from the axis name without "Axis", so AxisX
                    ' addresses "CS_UD_Steps_Rev_X".
                    ControlFields.D(Me, "CS_UD_Steps_Rev_" & A.ToString.Replace("Axis", ""), .Step_Rev(A), R)
                    ControlFields.D(Me, "CS_UD_Distance_Rev_" & A.ToString.Replace("Axis", ""), .Dist_Rev(A), R)
                    ControlFields.D(Me, "CS_UD_Max_Feed_" & A.ToString.Replace("Axis", ""), .Fmax(A), R)
                    ControlFields.D(Me, "CS_UD_Inertia_" & A.ToString.Replace("Axis", ""), .Inertia(A), R)

                    ControlFields.B(Me, "CS_CHK_Invert_" & A.ToString.Replace("Axis", ""), .Inverted(A), R)
                    ControlFields.D(Me, "CS_UD_Current_" & A.ToString.Replace("Axis", ""), .Strom(A), R)
                Next

                ControlFields.D(CS_UD_Acc_Dist, .Acc_Dist, R)
                ControlFields.D(CS_UD_Min_F, .Fmin, R)

                ControlFields.D(CS_UD_Pulse_Length, .Step_Length, R)
                ControlFields.D(CS_UD_Pulse_Pause, .Step_Pause, R)

                ControlFields.B(CS_CHK_ENA_Invert, .ENA_Output_INV, R)
                ControlFields.B(CS_CHK_Pulse_Invert, .Step_INV, R)

                ControlFields.B(CS_CHK_XY_Swap, .XY_Swap, R)


                ' Pins need their own translation step because the controls hold one function per
                ' pin, while the adapter holds one pin per function.
                If R Then
                    Get_LPT_Config()
                Else
                    Set_LPT_Config()
                End If

                ' Every sub-section is processed in the same direction; RW_SNS also receives False
                ' as an extra argument.
                RW_FM(R)
                RW_IP(R)
                RW_SNS(R, False)
                RW_MMS(R)
                RW_OP(R)

                RW_Ref(R)
                RW_ATC(R)
                RW_TLS(R)
                RW_TP(R)
                RW_MKB(R)
                RW_GP(R)
                RW_HR(R)
                RW_WC(R)
                RW_MA(R)
                RW_MISC(R)

                ControlFields.D(CS_UD_Scale, modul_paint.Scale, R)

                ControlFields.B(CS_CHK_Tooltips, Tips_Hide, R)

            End With


        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Does nothing unless a file or a preset is given. Otherwise it loads the settings, pushes
    ''' them into the controls, retranslates, relayouts, and shows any preset information
    ''' afterwards.
    ''' </summary>
    Public Sub Open_and_Explain(Optional ByVal Datei As String = "", Optional ByVal Preset As String = "", Optional ByVal SubKey As String = "")

        If Datei = "" AndAlso Preset = "" Then Exit Sub
        CncMachine.OS_Settings(Datei, True, Preset, SubKey)
        RW_Config(False)
        Global_Events.Send_Translate()
        Update_Layout()
        If CncMachine.Preset_Info <> "" Then Dialogs.Show_Message(CncMachine.Preset_Info, Nothing, True)

    End Sub

#Region "PARDA"

    Private Sub SetPinFunction(ByVal Pin As Integer, Funktion As LineFunction)
        ' Pins rejected by Pin_OK are skipped, so no control lookup is made for them.
        If CncMachine.LPT.Pin_OK(Pin) Then _
            ControlFields.E(Me, "CS_LST_Pin_" & Pin, Funktion, False)
    End Sub

    Private Sub Set_LPT_Config()

        With CncMachine.LPT

            ' Every output pin is first reset to Unused, so a pin that is not assigned below shows
            ' Unused.
            For Each Pin In .OUT_PINS
                SetPinFunction(Pin, LineFunction.Unused)
            Next

            For Each Axe In {Axis.AxisX, Axis.AxisY, Axis.AxisZ}
                For i = 0 To 1
                    ' Adding the axis to Dir_X or Step_X relies on these functions following the
                    ' Axis order, the same ranges Get_LPT_Config uses to decode them. Each axis
                    ' has two slots.
                    SetPinFunction(.LPT_DIR(Axe, i), LineFunction.Dir_X + Axe)
                    SetPinFunction(.LPT_STP(Axe, i), LineFunction.Step_X + Axe)
                Next
            Next

            SetPinFunction(.LPT_SPINDLE, LineFunction.Spindle)
            For i = 0 To 5
                SetPinFunction(.LPT_OUTPUT(i), LineFunction.Output_1 + i)
            Next
            SetPinFunction(.LPT_PWM, LineFunction.PWM)

            ' Three high-active and three low-active enable slots share one function per polarity.
            For i = 0 To 2
                SetPinFunction(.LPT_ENA_H(i), LineFunction.Enable_H)
                SetPinFunction(.LPT_ENA_L(i), LineFunction.Enable_L)
            Next
            SetPinFunction(.LPT_ENA_W, LineFunction.Watchdog)

        End With

    End Sub

    Private Sub Get_LPT_Config()

        ' A fresh adapter is built, so any function that no pin selects keeps the new adapter's
        ' initial value.
        CncMachine.LPT = New c_LPT_Adapter

        Dim ENA_H_Count As Integer = 0
        Dim ENA_L_Count As Integer = 0

        Dim X_DIR_Cnt(2) As Integer
        Dim X_STP_Cnt(2) As Integer

        With CncMachine.LPT

            For Each Pin In .OUT_PINS
                Dim LPF As LineFunction
                ' Reads the function currently selected for this pin.
                ControlFields.E(Me, "CS_LST_Pin_" & Pin, LPF, True)

                Select Case LPF
                    Case LineFunction.Dir_X To LineFunction.Dir_Z
                        Dim Axe As Axis = CType(LPF - LineFunction.Dir_X, Axis)
                        ' At most two direction pins per axis are taken: the counter check stops
                        ' after two, and the slot index is capped at 1.
                        If X_DIR_Cnt(Axe) < 2 Then .LPT_DIR(Axe, mathematik.Min(IntHelper.Post_Inc(X_DIR_Cnt(Axe), 1, Integer.MaxValue), 1)) = Pin

                    Case LineFunction.Step_X To LineFunction.Step_Z
                        Dim Axe As Axis = CType(LPF - LineFunction.Step_X, Axis)
                        If X_STP_Cnt(Axe) < 2 Then .LPT_STP(Axe, mathematik.Min(IntHelper.Post_Inc(X_STP_Cnt(Axe), 1, Integer.MaxValue), 1)) = Pin

                    Case LineFunction.Spindle : .LPT_SPINDLE = Pin
                    ' Output_1 to Output_6 map to output indices 0 to 5.
                    Case LineFunction.Output_1 To LineFunction.Output_6 : .LPT_OUTPUT(LPF - LineFunction.Output_1) = Pin
                    Case LineFunction.PWM : .LPT_PWM = Pin


                    ' Up to three enable pins of each polarity are kept, with the slot index
                    ' capped at 2.
                    Case LineFunction.Enable_H : If ENA_H_Count < 3 Then .LPT_ENA_H(mathematik.Min(IntHelper.Post_Inc(ENA_H_Count, 1, Integer.MaxValue), 2)) = Pin
                    Case LineFunction.Enable_L : If ENA_L_Count < 3 Then .LPT_ENA_L(mathematik.Min(IntHelper.Post_Inc(ENA_L_Count, 1, Integer.MaxValue), 2)) = Pin
                    Case LineFunction.Watchdog : .LPT_ENA_W = Pin

                End Select
            Next

        End With

    End Sub

#End Region

#Region "LIVE"

    Private Sub SubscribeToChanges()
        ' Every call adds another handler, so calling this twice makes HandleControlEvent run
        ' twice per change.
        AddHandler Global_Events.Change, AddressOf HandleControlEvent
    End Sub

#End Region

End Class
End Namespace
