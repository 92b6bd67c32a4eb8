Namespace Calleza
Partial Public Class CncDialog

    Private WC_Process As Process

    Public Sub New()
        InitializeComponent()
        ReDim AdcChannels(7), LED(15), OutputButtons(15), MacroButtons(9), MmsButtons(4)
        Init_Controls()
        ' The tool changer's lists, each header as wide as its rows: the tool list edits name and
        ' length, the socket list a socket's tool number.
        Dim T3 = {LabelContentType.TXT, LabelContentType.TXT, LabelContentType.TXT}
        HeaderColumns = New c_Spalten_Def(T3, {50, 200, 100}, {"", "", ""}, {False, False, False})
        ToolColumns = New c_Spalten_Def(T3, {50, 200, 100}, {"", "N", "L"}, {False, True, True})
        SocketHeaderColumns = New c_Spalten_Def(T3, {100, 50, 200}, {"", "", ""}, {False, False, False})
        SocketColumns = New c_Spalten_Def(T3, {100, 50, 200}, {"", "I", ""}, {False, True, False})
        MissingColumns = New c_Spalten_Def(T3, {50, 100, 200}, {"", "", ""}, {False, False, False})

        components = New System.ComponentModel.Container
        Timer25Ms = New Timer(components) With {.Interval = 25}
        Timer100Ms = New Timer(components) With {.Interval = 100}
        TProgstart = New Timer(components) With {.Interval = 50}
        T_Init = New Timer(components) With {.Interval = 200}

        AddHandler Global_Events.Change, AddressOf HandleCommandInfo
        AddHandler Global_Events.Forward, AddressOf HandleMacroInfo
        AddHandler Global_Events.Translate, AddressOf OnLayoutRefresh

        For Each C As Control In {CNC_LBL_Pos_X, CNC_LBL_Pos_Y, CNC_LBL_Pos_Z}
            AddHandler C.MouseDown, AddressOf OnAxisMouseDown
            AddHandler C.MouseUp, AddressOf OnLabelMouseUp
        Next
        For Each C As Control In {CNC_EDT_Pos_X, CNC_EDT_Pos_Y, CNC_EDT_Pos_Z}
            AddHandler C.MouseWheel, AddressOf OnAxisMouseWheel
        Next
        AddHandler Activated, AddressOf OnActivated
        AddHandler FormClosing, AddressOf OnFormClosing
        AddHandler VisibleChanged, AddressOf OnVisibleStart
        AddHandler Resize, AddressOf OnLayoutRefresh

        ' Drag and drop between the tool lists: a place's tool back to the tool list, a tool into
        ' the magazine.
        AddHandler CNC_LST_TLM_Sockets.MouseMove, AddressOf Socket_Unloads
        AddHandler ToolList.MouseMove, AddressOf Socket_Loads
        AddHandler CNC_LST_TLM_Missing.MouseMove, AddressOf Socket_Loads
        For Each L As EntryList In {ToolList, CNC_LST_TLM_Sockets}
            L.AllowDrop = True
            AddHandler L.DragEnter, AddressOf Drag_Enters
            AddHandler L.DragDrop, AddressOf Dragdrops
        Next
        AllowDrop = True
        AddHandler DragEnter, AddressOf OnMainDragEnter
        AddHandler DragDrop, AddressOf OnMainDragDrop

        AddHandler CNC_EDT_CMD.Click, AddressOf _CMD_TCL
        AddHandler CNC_EDT_CMD.KeyDown, AddressOf _CMD_KD
    End Sub

#Region "Layout"
    ''' <summary>
    ''' Left: program buttons, position, feed and speed, sliders, outputs and macros; middle: the
    ''' view; right: the code list, or the panel of the current task (probing, tools, levelling).
    ''' </summary>
    Public Sub Hauptlayout()
        If InvokeRequired Then BeginInvoke(New MethodInvoker(AddressOf Hauptlayout)) : Exit Sub
        Dim R As Integer = ControlFields.Rand(), H As Integer = ControlFields.H_Def(), B As Integer = H * 3

        ' Task buttons in one row.
        Dim X As Integer = R
        For Each C As Control In New Control() {CNC_BTN_Open, CNC_BTN_Play, CNC_BTN_CNC, CNC_BTN_AT, CNC_BTN_Surfacescan, CNC_BTN_TLM, CNC_BTN_LVL, CNC_BTN_Längensensor,
                                                 CNC_BTN_Home, CNC_BTN_Schleppmesser, CNC_BTN_Spindle, CNC_BTN_Keyboard, CNC_BTN_Touch, CNC_BTN_Webcam, CNC_BTN_Setup}
            Dim Zeigen As Boolean = True
            If C Is CNC_BTN_Schleppmesser Then Zeigen = CncMachine.MISC.Show_DragK_BTN
            If C Is CNC_BTN_Längensensor Then Zeigen = CncMachine.MISC.Show_TLS_BTN
            If C Is CNC_BTN_Surfacescan Then Zeigen = CncMachine.MISC.Show_SSCN_BTN
            If C Is CNC_BTN_Home Then Zeigen = CncMachine.MISC.Show_Home_BTN
            If C Is CNC_BTN_Touch Then Zeigen = CncMachine.KeyboardMap.TouchEnabled
            If C Is CNC_BTN_Webcam Then Zeigen = CncMachine.WC.Prog <> ""
            ControlFields.U(C, X, R, B, B, If(Zeigen, TriState.True, TriState.False))
            If Zeigen Then X += B + R
        Next

        ' Position, feed and speed.
        Dim Y As Integer = R + B + R
        For Each Z In {(CNC_LBL_Pos_X, CNC_EDT_Pos_X), (CNC_LBL_Pos_Y, CNC_EDT_Pos_Y), (CNC_LBL_Pos_Z, CNC_EDT_Pos_Z), (CNC_LBL_F, CNC_EDT_F), (CNC_LBL_S, CNC_EDT_S)}
            ControlFields.U(Z.Item1, R, Y, H * 2, H * 2, TriState.True)
            ControlFields.U(Z.Item2, R * 2 + H * 2, Y, H * 8, H * 2, TriState.True)
            Y += H * 2 + R
        Next
        Dim Links As Integer = R * 3 + H * 10
        For Each S As Control In {CNC_SLD_F, CNC_SLD_S}
            ControlFields.U(S, R, Y, Links - R * 2, H, TriState.True) : Y += H + R
        Next
        ControlFields.U(CNC_SLD_MMS, R, Y, Links - R * 2, H, If(CncMachine.Mms.Show, TriState.True, TriState.False))
        If CncMachine.Mms.Show Then Y += H + R
        ControlFields.U(CNC_EDT_CMD, R, Y, Links - R * 2, H * 2, TriState.True) : Y += H * 2 + R

        ' Outputs, macros and spray programs: only configured ones are shown.
        Dim N As Integer = 0, K As Integer = Math.Max((Links - R) \ (B + R), 1)
        Dim Knöpfe As New List(Of Control)
        For I As Integer = 0 To OutputButtons.CNT
            OutputButtons(I).Visible = I < CncMachine.Outputs_Available() AndAlso CncMachine.OutputSettings.Picture(I) <> "None"
            If OutputButtons(I).Visible Then Knöpfe.Add(OutputButtons(I))
        Next
        For I As Integer = 0 To MacroButtons.CNT
            MacroButtons(I).Visible = CncMachine.Macros.Picture(I) <> "None"
            If MacroButtons(I).Visible Then Knöpfe.Add(MacroButtons(I))
        Next
        For I As Integer = 0 To MmsButtons.CNT
            MmsButtons(I).Visible = CncMachine.Mms.Picture(I) <> "None"
            If MmsButtons(I).Visible Then Knöpfe.Add(MmsButtons(I))
        Next
        For Each C In Knöpfe
            ControlFields.U(C, R + (N Mod K) * (B + R), Y + (N \ K) * (B + R), B, B)
            N += 1
        Next
        If N > 0 Then Y += ((N - 1) \ K + 1) * (B + R)

        ' Inputs and analog channels.
        For I As Integer = 0 To LED.CNT
            LED(I).Visible = I < CncMachine.Firmware.INP_CNT
            If LED(I).Visible Then ControlFields.U(LED(I), R + (I Mod 2) * (Links \ 2), Y + (I \ 2) * (H + R \ 2), Links \ 2 - R, H)
        Next
        Y += ((CncMachine.Firmware.INP_CNT + 1) \ 2) * (H + R \ 2) + R
        For Each A In AdcChannels
            A.Update_Value()
            If A.Visible Then ControlFields.U(A, R, Y, Links - R * 2, H) : Y += H + R \ 2
        Next
        ControlFields.U(CNC_PIC_MM, R, Y, Links - R * 2, H * 4, TriState.True) : Y += H * 4 + R
        ControlFields.U(CNC_PIC_Stop, R, Y, B, B, If(CncMachine.MISC.Show_Stop_BTN, TriState.True, TriState.False))

        ' Right column: the task panel or the code list.
        Dim Rechts As Integer = H * 20
        Dim Oben As Integer = R + B + R
        Dim Unten As Integer = Math.Max(ClientSize.Height - R, Oben + H * 10)
        Dim XR As Integer = Math.Max(ClientSize.Width - Rechts - R, Links + H * 10)
        Dim Panel As Control = Nothing
        Select Case Aufgabe
            Case ProbeMode.TLM : Panel = CNC_PNL_TLM
            Case ProbeMode.LVL : Panel = CNC_pnl_Planen
            Case ProbeMode.CNC
            Case Else : Panel = CNC_PNL_AT
        End Select
        For Each P As Control In {CNC_PNL_AT, CNC_PNL_TLM, CNC_pnl_Planen}
            If P IsNot Panel Then P.Visible = False
        Next
        ControlFields.U(CNC_PNL_AT_XYZ, , , , , If(Aufgabe = ProbeMode.AT_XYZ, TriState.True, TriState.False))
        For Each C As Control In {CNC_BTN_AT_XYZ, CNC_BTN_AT_EA, CNC_BTN_AT_IS, CNC_BTN_AT_CR, CNC_BTN_AT_CRA, CNC_BTN_AT_CC, CNC_BTN_AT_DC, CNC_BTN_AT_Auto}
            C.Visible = Aufgabe <> ProbeMode.CNC AndAlso Aufgabe <> ProbeMode.TLM AndAlso Aufgabe <> ProbeMode.LVL
        Next
        Dim YR As Integer = Oben
        If CNC_BTN_AT_XYZ.Visible Then
            Dim XB As Integer = XR
            For Each C As Control In {CNC_BTN_AT_XYZ, CNC_BTN_AT_EA, CNC_BTN_AT_IS, CNC_BTN_AT_CR, CNC_BTN_AT_CRA, CNC_BTN_AT_CC, CNC_BTN_AT_DC, CNC_BTN_AT_Auto}
                ControlFields.U(C, XB, YR, H * 2, H * 2) : XB += H * 2 + R
            Next
            YR += H * 2 + R
        End If
        If Panel IsNot Nothing Then
            ControlFields.Grid_Layout(Panel)
            ControlFields.U(Panel, XR, YR, Rechts, Math.Max(Unten - YR, H), TriState.True)
            If Aufgabe = ProbeMode.AT_XYZ Then ControlFields.Grid_Layout(CNC_PNL_AT_XYZ) : ControlFields.U(CNC_PNL_AT_XYZ, XR, Math.Max(Unten - H * 8, YR), Rechts, H * 8) : CNC_PNL_AT_XYZ.BringToFront()
            CNC_LST_Code.Visible = False
        Else
            ControlFields.U(CNC_LST_Code, XR, YR, Rechts, Math.Max(Unten - YR, H), TriState.True)
        End If

        ' The view takes the rest.
        ControlFields.U(CNC_Anzeige, Links, Oben, Math.Max(XR - Links - R, H), Math.Max(Unten - Oben, H), TriState.True)
        Invalidate()
    End Sub

    Private Sub OnLayoutRefresh()
        Hauptlayout()
    End Sub
#End Region

#Region "Tasks and helpers"
    ''' <summary>
    ''' Switches the window's task: CNC (run programs), a probing task (probe points are
    ''' collected, AT_XYZ touches edges), surface scan, tools or levelling.
    ''' </summary>
    Public Sub Starte_Aufgabe(M As ProbeMode, Silent As Boolean)
        Aufgabe = M
        With CncMachine
            Select Case M
                Case ProbeMode.CNC, ProbeMode.TLM, ProbeMode.Surfacescan : .PR_M_Set(ToolpathMode.None)
                Case ProbeMode.AT_XYZ : .PR_M_Set(ToolpathMode.Edge) : Antasten = M
                Case Else : .PR_M_Set(ToolpathMode.Collect) : If M <> ProbeMode.LVL Then Antasten = M
            End Select
        End With
        For Each C As Control In Controls
            If TypeOf C Is ImageButton AndAlso ContainsEnumName(CType(C, ImageButton).ConfigText, ProbeMode.CNC) Then CType(C, ImageButton).UpdateActive(M)
        Next
        CNC_BTN_AT.Aktiv = M <> ProbeMode.CNC AndAlso M <> ProbeMode.TLM AndAlso M <> ProbeMode.LVL AndAlso M <> ProbeMode.Surfacescan
        If Not Silent Then CNC_MSG_CLR("", ResetState.Lock)
        If M = ProbeMode.TLM Then Update_Tool_List(False)
        Hauptlayout()
    End Sub

    ''' <summary>An edge touched in AT_XYZ: the axis of the last travel gets its zero.</summary>
    Public Sub AT_XYZ_Probe_Hit()
        CncMachine.Antasten(CncMachine.Trail_Axis(), False, True, False)
    End Sub

    ''' <summary>XY offset of a touched edge: the probe's radius.</summary>
    Public Function Messversatz() As Double
        Return CNC_UD_AT_D.Value / 2
    End Function
    ''' <summary>Thickness of the aid (plate) under the tool when Z is touched.</summary>
    Public Function Hilfsmitteldicke() As Double
        Return CNC_UD_AT_H.Value
    End Function
    Public Function Werkzeugradius() As Double
        Return CNC_UD_AT_D.Value / 2
    End Function
    Public Function Tasttiefe() As Double
        Return CNC_UD_Tasttiefe.Value
    End Function

    ''' <summary>Keyboard jogging on or off; on moves the focus off the input fields.</summary>
    Public Sub Tastatur(Optional An As Boolean = True, Optional Sprechen As Boolean = False)
        If InvokeRequired Then BeginInvoke(Sub() Tastatur(An, Sprechen)) : Exit Sub
        CncMachine.KB_Active = An AndAlso CncMachine.KeyboardMap.KeyboardEnabled
        CNC_BTN_Keyboard.Aktiv = CncMachine.KB_Active
        If CncMachine.KB_Active Then ActiveControl = Nothing
        If Sprechen Then Sound.Speak("Keyboard", If(CncMachine.KB_Active, "On", "Off"))
    End Sub

    Public Sub Goto_Codeline(I As Integer)
        If CncMachine.CNC_Fred_Running Then Exit Sub
        CncMachine.Aktuelle_Zeile = Math.Max(0, Math.Min(I, CncMachine.NC_Lines.Count - 1))
        CNC_LST_Code.Update_Line()
        CNC_Anzeige.Repaint()
    End Sub

    ''' <summary>Colour of the position fields (absolute display is crimson).</summary>
    Public Sub Set_Display_Color(C As Color)
        For Each E As Control In {CNC_EDT_Pos_X, CNC_EDT_Pos_Y, CNC_EDT_Pos_Z}
            E.ForeColor = C
        Next
    End Sub

    Public Sub Set_Caption(D As String, Optional Info As String = "")
        Text = Ü(SourceText, Nothing) & If(D <> "", " - " & IO.Path.GetFileName(D), "") & If(Info <> "", " (" & Info & ")", "")
    End Sub

    Public Sub Reset_View()
        CNC_Anzeige.Reset_Ansicht()
    End Sub

    Public Sub Focus_Anzeige()
        If InvokeRequired Then BeginInvoke(New MethodInvoker(AddressOf Focus_Anzeige)) : Exit Sub
        CNC_Anzeige.Focus()
    End Sub

    ''' <summary>Play shows a running program; Open is locked meanwhile.</summary>
    Public Sub Update_Playbuttons(Running As Boolean)
        CNC_BTN_Play.Aktiv = Running
        CNC_BTN_Open.Enabled = Not Running
        CNC_BTN_Setup.Enabled = Not Running
    End Sub

    ''' <summary>True while the webcam program (WC.Prog) runs.</summary>
    Private Function WC_Active() As Boolean
        Return WC_Process IsNot Nothing AndAlso Not WC_Process.HasExited
    End Function
    ''' <summary>Starts the webcam program unless it runs.</summary>
    Public Sub Webcam_Show()
        If Not WC_Active() Then Webcam_Toggle()
    End Sub
    Private Sub Webcam_Toggle()
        Try
            If WC_Active() Then
                WC_Process.CloseMainWindow()
            Else
                WC_Process = Process.Start(CncMachine.WC.Prog)
            End If
        Catch ex As Exception
            CNC_MSG("Webcam_Fail", {CncMachine.WC.Prog}, ResetState.Lock, False, 0)
        End Try
        CNC_BTN_Webcam.Aktiv = WC_Active()
    End Sub
#End Region

#Region "Timers"
    ''' <summary>Positions and the keyboard/mouse jog.</summary>
    Private Sub Timer25Ms_Tick(sender As Object, e As EventArgs) Handles Timer25Ms.Tick
        With CncMachine
            If Not .Active Then Exit Sub
            Dim P As _Punkt.Point4D = If(.Display_Abs, .Abs_Pos(), .Pos).MillimeterValue
            If Not CNC_EDT_Pos_X.Focused Then CNC_EDT_Pos_X.Text = D2S(P.X, Unit2.Length, "", False)
            If Not CNC_EDT_Pos_Y.Focused Then CNC_EDT_Pos_Y.Text = D2S(P.Y, Unit2.Length, "", False)
            If Not CNC_EDT_Pos_Z.Focused Then CNC_EDT_Pos_Z.Text = D2S(P.Z, Unit2.Length, "", False)
            If Last_Paint_Pos <> .Pos Then Last_Paint_Pos = .Pos : CNC_Anzeige.Invalidate()
            If .Ready AndAlso Not .CNC_Fred_Running Then .KB_Check()
        End With
    End Sub

    ''' <summary>Inputs, analog values, current line, overrides, feed, speed and status messages.</summary>
    Private Sub Timer100Ms_Tick(sender As Object, e As EventArgs) Handles Timer100Ms.Tick
        With CncMachine
            For I As Integer = 0 To Math.Min(LED.CNT, .Firmware.INP_CNT - 1)
                LED(I).Checked = .State.INP.IsBitClear(I)
            Next
            For Each A In AdcChannels : A.Update_Value() : Next
            CNC_LST_Code.Update_Line()
            ' Overrides may also come from the pendant knobs or the keyboard.
            CNC_SLD_F.Value = .FeedOverride : CNC_SLD_S.Value = .SpeedOverride : CNC_SLD_MMS.Value = .MMS_OVR
            If Not CNC_EDT_F.Focused Then CNC_EDT_F.Text = D2S(.Feed, Unit2.Feed, "", False)
            If Not CNC_EDT_S.Focused Then CNC_EDT_S.Text = D2S(.Rpm, Unit2.rpm, "", False)
            If ReadAndReset(CNC_MSG_Refresh) Then
                Dim T As String
                SyncLock CNC_MSG_SL
                    T = String.Join(vbCrLf, CNC_MSG_List.Select(Function(x) x.Translated))
                End SyncLock
                Dim B As New Bitmap(Math.Max(CNC_PIC_MM.Width, 1), Math.Max(CNC_PIC_MM.Height, 1))
                Using G As Graphics = Graphics.FromImage(B)
                    G.Clear(Color.White)
                    TextRenderer.DrawText(G, T, Font, New Rectangle(0, 0, B.Width, B.Height), Color.Black, TextFormatFlags.WordBreak)
                End Using
                CNC_PIC_MM.Image = B
            End If
        End With
    End Sub

    ''' <summary>A requested program start (Play, pendant, keyboard, macro RUN) starts when the machine is free.</summary>
    Private Sub TProgstart_Tick(sender As Object, e As EventArgs) Handles TProgstart.Tick
        With CncMachine
            If Not .Req_Prog_Start OrElse Not .Active Then Exit Sub
            If Not .Modus(ControlMessage.Frei, ControlMessage.Statustimer) Then Exit Sub
            TProgstart.Stop()
            .Req_Prog_Start = False
            .Program_Start()
            CNC_Anzeige.Repaint()
            TProgstart.Start()
        End With
    End Sub

    ''' <summary>After the window is first shown: layout, then connect.</summary>
    Private Sub T_Init_Tick(sender As Object, e As EventArgs) Handles T_Init.Tick
        Init_Step += 1
        Select Case Init_Step
            Case 1 : Hauptlayout()
            Case 2
                T_Init.Stop()
                CncMachine.Init()
                Starte_Aufgabe(Aufgabe, True)
        End Select
    End Sub

    Private Sub CncDialog_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Timer25Ms.Start() : Timer100Ms.Start() : TProgstart.Start()
        If Init_Step = 0 Then T_Init.Start()
    End Sub
#End Region

End Class
End Namespace
