' A numeric input control that pairs a text box with an up/down strip painted at its right edge.
' Typed text is evaluated into Value, while the mouse wheel and clicks on the strip step Value up
' or down. Value has no field of its own: its setter clamps the number, formats the text and
' stores it through Standards under Name, and its getter reads it back under the same key. Edits
' flow from the Txt events to Read_Textbox, then to Value and Send_Change, which raises Changed
' and passes the same eInfo to Global_Events. Undo_Value is captured on focus so that Escape can
' restore it.
Namespace Calleza
Partial Public Class SteppedNumberBox
    Inherits cB_USER

    ''' <summary>
    ''' Every other constructor chains here, so the Translate and Unit_Change handlers are attached
    ''' once per instance and detached again in _Disposed.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Me.DoubleBuffered = True
        ' Add any initialization after the InitializeComponent() call.
        Txt.AutoSize = False
        AddHandler Global_Events.Translate, AddressOf Translate
        AddHandler Global_Events.Unit_Change, AddressOf Unit_Change
        Txt.ForeColor = Color.Black
        Txt.BackColor = Color.White
        Txt.BorderStyle = BorderStyle.FixedSingle
    End Sub
    Public Sub New(ByVal [Name] As String, CT As String, ST As String, LO As String, Min As Double, Max As Double, Unit As Unit2, Optional Parent As Control = Nothing)
        Me.New()
        ' SourceText feeds the tooltip and the key of the auto-value text, so an empty ST falls
        ' back to Name.
        If ST = "" Then ST = Name
        Me.Name = Name
        Me.ConfigText = CT
        Me.SourceText = ST
        Me.LayoutKey = LO
        Me.Min = Min
        Me.Max = Max
        Me.Unit = Unit
        If Parent IsNot Nothing Then Parent.Controls.Add(Me)
    End Sub
    ''' <summary>
    ''' Applies fixed defaults: unit Float_4, range -1000 to 1000000 and height H_Base. Parent is
    ''' required here, and a Nothing Parent throws at Controls.Add.
    ''' </summary>
    Public Sub New(Name As String, CT As String, ST As String, LO As String, Parent As Control)
        Me.New
        Me.Name = Name
        Me.ConfigText = CT
        Me.SourceText = ST
        Me.LayoutKey = LO
        Me.NominalSize = New Size(Me.Width, ControlFields.H_Base)
        Me.Unit = Unit2.Float_4
        Me.Min = -1000
        Me.Max = 1000000
        Parent.Controls.Add(Me)
    End Sub
    Public Sub New(X As Integer, Y As Integer, L As Integer, ST As String, CT As String, Min As Double, Max As Double, Unit As Unit2)
        Me.New
        Me.ConfigText = CT
        ' Name is taken from CT, and position and width are applied through ControlFields.U with
        ' X, Y and L.
        Me.Name = CT
        Me.SourceText = ST
        Me.Min = Min
        Me.Max = Max
        Me.Unit = Unit
        ControlFields.U(Me, X, Y, L)
    End Sub
    Public Overrides Property Text As String
        Get
            Return Txt.Text
        End Get
        Set(value As String)
            ' The comparison avoids raising TextChanged again, which would rerun the
            ' repeated-character check in _TC.
            If Txt.Text <> value Then Txt.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Only the inner text box is disabled; Refresh is needed because _P passes Enabled into
    ''' Render_BMP to draw the strip.
    ''' </summary>
    Public Overloads Property Enabled As Boolean
        Get
            Return Txt.Enabled
        End Get
        Set(value As Boolean)
            Txt.Enabled = value
            Refresh()
        End Set
    End Property

    Public Text_Override As Boolean = False
    Public Highlighted As Boolean = False
    ''' <summary>
    ''' Double.MinValue means no preset target, and ME_MD then falls back to ordinary stepping.
    ''' </summary>
    Public Next_UP_Value As Double = Double.MinValue
    Public Next_DN_Value As Double = Double.MinValue
    Public Sub Highlight()
        Focus()
        Txt.SelectAll()
        Highlighted = True
    End Sub
    Public Sub Override_Text(S As String)
        ' The flag is set before Text so that the Value setter leaves this text in place until
        ' Read_Textbox or Up_Down clears it.
        Text_Override = True
        Me.Text = S
    End Sub

    Private Sub TXT_KD(o As Object, e As Windows.Forms.KeyEventArgs) Handles Txt.KeyDown
        ' Ctrl+V is counted as an edit here because pasting produces none of the characters Txt_KP
        ' counts.
        If e.Control AndAlso e.KeyCode = Keys.V Then Edited = True
        If CncMachine.Active Then dlg_CNC.Tastatur(False, True)
    End Sub
    Private Sub Txt_KP(o As Object, e As KeyPressEventArgs) Handles Txt.KeyPress
        Select Case e.KeyChar
            ' Only digits, separators, arithmetic signs, parentheses and space mark an edit; for
            ' example, typing "12*3" sets Edited, so leaving the box evaluates the expression.
            Case ","c, "."c, "+"c, "-"c, "*"c, "/"c, "("c, ")"c, CChar(" "), "0"c To "9"c : Edited = True
        End Select
    End Sub
#Region "CNC_AUTOMATIK"
    Private My_SZ As New Size(-1, -1)
#End Region
    Private Sub _TC(o As Object, e As EventArgs) Handles Txt.TextChanged
        Dim T_L As Integer = Text.Length
        ' A run of six equal characters needs at least six characters, and the check applies only
        ' in CNC mode.
        If T_L < 6 OrElse Not CNC_Mode() Then Exit Sub
        Dim Differs As Boolean = False
        ' Compares the five characters before the last with the last one; for "1444444" (length
        ' 7), indices 1 to 5 all equal index 6, so Differs stays False and the box reverts.
        For io As Integer = T_L - 6 To T_L - 2
            ' Differs ends up True as soon as one of the five characters before the last one differs
            ' from the last one.
            Boolean_Extensions.SetIfTrue(Differs, Text(io) <> Text(T_L - 1), True)
        Next
        If Not Differs Then
            Escape()
            dlg_CNC.ActiveControl = Nothing
        End If
    End Sub
    Private Sub TXT_LF(o As Object, e As EventArgs) Handles Txt.LostFocus, Txt.Leave
        ' Refocus is False so that leaving the box does not pull focus back through Highlight.
        Read_Textbox(False)
        Highlighted = False
    End Sub
    Sub Read_Textbox(Optional Refocus As Boolean = True)
        If Not Edited Then Exit Sub
        Text_Override = False
        Dim S As String = Text
        ' Auto passes Double.MinValue as the third argument, which is the marker the Value setter
        ' leaves unclamped and shows as the _Autovalue text; otherwise DefaultValue is passed.
        Value = Matheval(S, Unit, Boolean_Extensions.SelectDouble(Auto, Double.MinValue, DefaultValue), False)
        ' Empty input leaves the Name_USER_EDIT entry untouched; Fall_N_DEF_und_Standards reads
        ' that key back when restoring a value.
        If Not S = "" Then Standards.SD(Name & "_USER_EDIT", Value)
        ' Force False leaves the decision to the Edited check in Send_Change, and the raw text S
        ' travels in the eInfo.
        Send_Change(False, S, Refocus)
    End Sub

    Private Sub Txt_MM(o As Object, e As MouseEventArgs) Handles Txt.MouseMove
        If Not IsLeftButton(e) Then Exit Sub
        Highlight()
    End Sub
    Private Sub Txt_CL(o As Object, e As EventArgs) Handles Txt.Click
        ' The numpad opens only when Options contains "Touchable" and both keyboard-map flags are
        ' on; Exit Sub ends the click either way.
        If Strings.Enthält(Options, "Touchable") AndAlso CncMachine.KeyboardMap.TouchEnabled AndAlso CncMachine.KeyboardMap.T_Active Then
            dlg_Numpad.Anzeigen(Me, True, False)
            If dlg_Numpad.Valid Then
                Text = dlg_Numpad.TXT.Text
                Edited = True
                Read_Textbox()
            End If
            Exit Sub
        End If
    End Sub
#Region "USER_DEFINED"
    ''' <summary>
    ''' Last_Value holds the value before the latest write for the eInfo; Undo_Value is what Escape
    ''' restores.
    ''' </summary>
    Dim Last_Value As Double = Double.MinValue
    Dim Undo_Value As Double = 0
    Dim Touchable As Boolean = False
    Private UP_DN As UpDown = UpDown.N
    Private Sub Up_Down(Dir As Integer)
        Text_Override = False
        Dim L As List(Of Double) = EH.Steps(Unit)
        ' With a step list, the value moves along the list by index: for L = {0, 1, 2, 5, 10},
        ' Value 2 and Dir +1 give index 3, so the result is 5.
        If Steps AndAlso L.Count > 1 Then
            Dim I As Integer = Doublelist_Nearest_Index(L, Math.Abs(Value))
            ' Near zero the sign of Value is 0, so the direction comes from Dir alone: Value
            ' becomes L(1) * Dir.
            If I = 0 Then
                Value = L(1) * Dir
            Else
                ' Multiplying by Math.Sign(Value) makes up move toward larger numbers for negative
                ' values too: Value -2 with Dir +1 moves from index 2 to index 1, giving -1. The
                ' index is clamped to the list ends.
                Value = Math.Sign(Value) * L(mathematik.Clamp(I + Math.Sign(Value) * Dir, 0, L.Count - 1))
            End If
        Else
            ' An Inc of -1 selects EH.Inc(Unit) as the step width; any other value is used
            ' directly, and the sum is passed to Runden with the same width.
            Dim Step_Width As Double = Boolean_Extensions.SelectDouble(Inc = -1, EH.Inc(Unit), Inc)
            Value = Runden(Value + Step_Width * Dir, Step_Width)
        End If
        ' The default Force is True, so every step raises Changed.
        Send_Change()
    End Sub
    Private Sub UD_MouseWheel(o As Object, e As MouseEventArgs) Handles Me.MouseWheel
        If CncMachine.KB_Active Then Exit Sub
        Up_Down(Math.Sign(e.Delta))
    End Sub
#Region "Events"
    Private Sub _ME(o As Object, e As EventArgs) Handles Me.MouseEnter, Txt.MouseEnter
        FWD(UiEvent.M_Enter)
    End Sub
    Private Sub _ML(o As Object, e As EventArgs) Handles Me.MouseLeave, Txt.MouseLeave
        ' Clears the hovered half so the strip repaints without a highlight.
        If UP_DN <> UpDown.N Then
            UP_DN = UpDown.N
            Refresh()
        End If
        FWD(UiEvent.M_Leave)
    End Sub
    Private Sub _E(o As Object, e As EventArgs) Handles Me.Enter
        FWD(UiEvent.Enter)
    End Sub
    Private Sub _L(o As Object, e As EventArgs) Handles Me.Leave
        FWD(UiEvent.Leave)
    End Sub
    Private Sub _MD(o As Object, e As MouseEventArgs) Handles Me.MouseDown, Txt.MouseDown
        FWD(UiEvent.M_Dn)
    End Sub
    Private Sub _MU(o As Object, e As MouseEventArgs) Handles Me.MouseUp, Txt.MouseUp
        If IsLeftButton(e) Then FWD(UiEvent.M_L_Up)
        If IsRightButton(e) Then FWD(UiEvent.M_R_Up)
    End Sub
    Private Sub E_ME(o As Object, e As EventArgs) Handles Me.MouseEnter, Txt.MouseEnter
        Tip(SourceText, "") : FWD(UiEvent.M_Enter)
    End Sub
    Private Sub E_ML(o As Object, e As EventArgs) Handles Me.MouseLeave, Txt.MouseLeave
        Tip_Hide(False) : FWD(UiEvent.M_Leave)
    End Sub
    Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then Resize_Me()
    End Sub
    ''' <summary>
    ''' Returns the larger of the text width plus the strip width plus 2, and the scaled nominal
    ''' width.
    ''' </summary>
    Public Function Suggest_Width() As Integer
        ControlFields.Update_Font(Txt, Get_Props.Scale, False, False)
        Return mathematik.Max(Str_W(Txt.Text, Txt.Font) + ControlFields.W_Box + 2, NominalSize.Width * modul_paint.Scale)
    End Function
    Public Function Suggest_Height()
        Return ControlFields.H_Def * Get_Props.Scale
    End Function
    Public Sub Adjust_Width(W As Integer)
        If Get_Props.Fixed_W Then Exit Sub
        ' Resizes only when the stored width actually changes; a fixed width ignores the request.
        If IntHelper.SetIfDifferent(My_SZ.Width, W) Then Resize_Me()
    End Sub
    Public Sub Adjust_Height(H As Integer)

    End Sub
    Public Sub Resize_Me()
        ' Reapplies the setter so the text is reformatted with the current unit, language and
        ' range. This also updates Last_Value and clamps to Min and Max.
        Value = Value
        If Get_Props.Align = Alignment.L Then Txt.TextAlign = HorizontalAlignment.Left
        ControlFields.Update_Font(Txt, Get_Props.Scale, False, False)
        ControlFields.U(Me, , , ScaledWidth(My_SZ, NominalSize), ScaledHeight(My_SZ, NominalSize))
        ' The text box stops W_Box * Scale + 1 short of the right edge, which is exactly where _P
        ' draws the strip.
        ControlFields.U(Txt, , , Me.Width - ControlFields.W_Box * Get_Props.Scale - 1, ScaledHeight(My_SZ, NominalSize), , , Get_Props.TB_Color)
        Refresh()
    End Sub
    Private Sub Unit_Change()
        ' Reformats the text for the new unit through the setter.
        Me.Value = Me.Value
    End Sub
    Private Sub _MM(o As Object, e As MouseEventArgs) Handles Me.MouseMove
        If Maus_Blocked() Then Exit Sub
        ' The upper half selects U and the lower half D; with Height 24, Y = 12 gives U and Y = 13
        ' gives D. Repainting happens only when the half changes.
        If UP_DN <> UpDown.U AndAlso e.Y <= Me.Height / 2 Then UP_DN = UpDown.U : Refresh()
        If UP_DN <> UpDown.D AndAlso e.Y > Me.Height / 2 Then UP_DN = UpDown.D : Refresh()
    End Sub
    Private Sub _MC(o As Object, e As MouseEventArgs) Handles Me.MouseClick, Txt.MouseClick
        If Maus_Blocked() Then Exit Sub
        If IsLeftButton(e) Then FWD(UiEvent.M_L_Click)
        If IsRightButton(e) Then FWD(UiEvent.M_R_Click)
        If Not DesignMode AndAlso CncMachine.Active Then dlg_CNC.Tastatur(False, True)
    End Sub
    Private Sub _MDC(o As Object, e As MouseEventArgs) Handles Me.MouseDoubleClick, Txt.MouseDoubleClick
        If Maus_Blocked() Then Exit Sub
        If IsLeftButton(e) Then FWD(UiEvent.M_L_Double_Click)
        If IsRightButton(e) Then FWD(UiEvent.M_R_Double_Click)
    End Sub
    ''' <summary>
    ''' The checks run in order: the Order special case, then restoring an empty or unparsable
    ''' entry, then the multi-selection presets, then ordinary stepping in the hovered direction.
    ''' </summary>
    Private Sub ME_MD(o As Object, e As EventArgs) Handles Me.MouseDown
        If Maus_Blocked() Then Exit Sub
        If Spezialfall_Bearbeitungsreihenfolge(UP_DN) Then
            Highlight()
            Exit Sub
        End If
        If Fall_N_DEF_und_Standards() Then Exit Sub
        ' In multi-selection text no common value exists, so the Next_UP_Value and Next_DN_Value
        ' presets supply the target when they are set.
        If Text = M_Sprache.Ü("MULTI_SELECTION", Nothing) Then
            If UP_DN = UpDown.U Then
                If Not Next_UP_Value = Double.MinValue Then
                    Me.Value = Next_UP_Value
                    Send_Change()
                    Exit Sub
                End If
            ElseIf UP_DN = UpDown.D Then
                If Not Next_DN_Value = Double.MinValue Then
                    Me.Value = Next_DN_Value
                    Send_Change()
                    Exit Sub
                End If
            End If
        End If
        Up_Down(UP_DN)
    End Sub
    Private Sub TXT_MD(o As Object, e As EventArgs) Handles Txt.MouseDown
        If Maus_Blocked() Then Exit Sub
        ' Passing 0 makes the Order case fill an empty entry but never step on a click in the
        ' text.
        If Spezialfall_Bearbeitungsreihenfolge(0) Then
            Highlight()
            Exit Sub
        End If
        If Fall_N_DEF_und_Standards() Then Exit Sub
        If Touchable AndAlso CncMachine.KeyboardMap.TouchEnabled Then
            dlg_Numpad.Anzeigen(Me, True, False)
            If dlg_Numpad.Valid Then
                Text = dlg_Numpad.TXT.Text
                Read_Textbox()
            End If
        End If
        If Boolean_Extensions.ReadInverseAndSet(Highlighted) Then Highlight()
    End Sub
    Private Function Spezialfall_Bearbeitungsreihenfolge(Dir As Integer) As Boolean
        ' Once ConfigText is "Order", every branch returns True, so the caller highlights and
        ' stops.
        If Not ConfigText = "Order" Then Return False
        If S2D(Text, Nothing, Double.MinValue) = Double.MinValue Then
            ' An unparsable entry becomes the highest order plus 10 (for example, 37 gives 47)
            ' before rounding to a multiple of 10.
            Me.Value = Runden(OBJ.Get_Max_Reihenfolge() + 10, 10)
            Send_Change()
            Return True
        ElseIf Not Dir = 0 Then
            Me.Value = Runden(Me.Value + 10 * Dir, 10)
            Send_Change()
            Return True
        End If
        Return True
    End Function
    Private Function Fall_N_DEF_und_Standards() As Boolean
        ' Touchable boxes and multi-selection text are left to the caller.
        If Touchable OrElse Text = M_Sprache.Ü("MULTI_SELECTION", Nothing) Then Return False
        ' When the value or the text is not a number, the last user entry is restored
        ' (DefaultValue if none) and reported, except for MW_UD_NP_Margin, which is only
        ' highlighted.
        If Me.Value = Double.MinValue OrElse S2D(Text, Nothing, Double.MinValue) = Double.MinValue Then
            If Name = "MW_UD_NP_Margin" Then
                Highlight()
                Return True
            End If
            Me.Value = Standards.GD(Name & "_USER_EDIT", DefaultValue)
            Send_Change()
            Highlight()
            Return True
        End If
        Return False
    End Function
#End Region
#Region "Properties"
    <System.ComponentModel.DisplayName("_05_Options")>
    Public Property Options As String = ""
    <System.ComponentModel.DisplayName("_10_Def")>
    Public Property DefaultValue As Double = 0
    <System.ComponentModel.DisplayName("_11_Min")>
    Public Property Min As Double = 0
    <System.ComponentModel.DisplayName("_12_Max")>
    Public Property Max As Double = Double.MaxValue
    <System.ComponentModel.DisplayName("_13_Auto")>
    Public Property Auto As Boolean = False
    <System.ComponentModel.DisplayName("_14_Unit")>
    Public Property Unit As Unit2 = Unit2.None
    <System.ComponentModel.DisplayName("_15_Inc")>
    Public Property Inc As Double = -1
    <System.ComponentModel.DisplayName("_16_Steps")>
    Public Property Steps As Boolean = True
    <System.ComponentModel.DisplayName("_17_Stellen")>
    Public Property Stellen As Integer = -1
    <System.ComponentModel.DisplayName("_18_Custom_Format")>
    Public Property Custom_Format As String = ""
#Region "Datenwert"
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows Property Value As Double
        Get
            If DesignMode Then Return 0
            Return Standards.GD(Name, DefaultValue)
        End Get
        Set(NewValue As Double)
            If DesignMode Then Exit Property

            ' Captured before the write so the eInfo from Send_Change carries both the old and the
            ' new value.
            Last_Value = Me.Value
            ' With Auto, Double.MinValue passes through unclamped as the auto marker; otherwise
            ' clamping applies, so Min 0, Max 100 and 150 give 100.
            If Not (NewValue = Double.MinValue AndAlso Auto) Then
                NewValue = mathematik.Clamp(NewValue, Min, Max)
            End If
            If Not Text_Override Then
                If NewValue = Double.MinValue Then
                    Text = M_Sprache.Ü(SourceText & "_Autovalue", Nothing)
                Else
                    Text = Boolean_Extensions.SelectText(Bracket, "(", "") & D2S(NewValue, Unit, "", True, Stellen, Unit = Unit2.Length, False, Custom_Format) & Boolean_Extensions.SelectText(Bracket, ")", "")
                End If
            End If
            Standards.SD(Name, NewValue)
            Refresh()
        End Set
    End Property
#End Region
#End Region
#End Region
#Region "Paint"
    Shadows Sub _P(o As Object, e As PaintEventArgs) Handles Me.Paint
        ' The bitmap name follows the hover state ("UD_U", "UD_D" or "UD_N") and is drawn at the
        ' right edge, W_Box * Scale wide.
        e.Graphics.DrawImage(Render_BMP("UD_" + UP_DN.ToString, CInt(ControlFields.W_Box * Get_Props.Scale), Me.Height, True, 0, Enabled), CInt(Me.Width - ControlFields.W_Box * Get_Props.Scale - 1), 0)
    End Sub
#End Region
#Region "ESC"
    Protected Overrides Function ProcessCmdKey(ByRef M As System.Windows.Forms.Message, ByVal K As System.Windows.Forms.Keys) As Boolean
        If K = Keys.Enter Then
            Read_Textbox()
            Highlight()
            FWD(UiEvent.Key_Enter)
            Return True
        End If
        ' Keys is a flags enum, so Tab combined with Shift formats as "Tab, Shift", which the next
        ' check catches.
        If K.ToString = "Tab" Then
            Read_Textbox()
            Focus_Next(Me, True)
            Return True
        End If
        If K.ToString = "Tab, Shift" Then
            Read_Textbox()
            Focus_Next(Me, False)
            Return True
        End If
        If K = Keys.Escape Then
            Escape()
            FWD(UiEvent.Key_ESC)
            Return True
        End If
        ' Delete and Backspace always count as edits. With Auto, the text is cleared and read, so
        ' Matheval receives the empty entry and the auto marker as fallback; otherwise the key
        ' goes to the base class as normal.
        If Enum_Extensions.IsInArray(K, New [Enum]() {Keys.Delete, Keys.Back}) Then
            Edited = True
            If Auto Then
                If Not Name = "MW_UD_NP_Margin" Then
                    Text = ""
                    Read_Textbox()
                    Highlight()
                    Return True
                End If
            End If
        End If
        Return MyBase.ProcessCmdKey(M, K)
    End Function
#End Region
#Region "GOTFOCUS"
    Private Sub _GF() Handles Me.GotFocus, Txt.GotFocus
        Global_Events.Send_Drop_Up()
        ' Undo_Value is refreshed only when Strings.Was_Diff returns True for
        ' ControlFields.Last_CTRL and Name.
        If Strings.Was_Diff(ControlFields.Last_CTRL, Name) Then Undo_Value = Value
    End Sub
    Public Sub Escape()
        Value = Undo_Value
        ' Reverting always raises Changed, because Force defaults to True.
        Send_Change()
    End Sub
#End Region
#Region "TRANSLATE"
    Private Sub Translate()
        Resize_Me()
    End Sub
#End Region
#Region "EVENTS"
    Public Bracket As Boolean = False
    Public Edited As Boolean = False
    Public Event Changed(e As eInfo)
    ''' <summary>
    ''' The Text parameter hides the Text property inside this method, so the eInfo carries the
    ''' caller's string, empty by default. The same eInfo goes to both the local Changed event and
    ''' Global_Events.
    ''' </summary>
    Private Overloads Sub Send_Change(Optional Force As Boolean = True, Optional Text As String = "", Optional Refocus As Boolean = True)
        If Not Boolean_Extensions.ReadInverseAndReset(Edited) OrElse Force Then
            If Refocus Then Highlight()
            Dim e As New eInfo(Me, Me.Value, Last_Value, Text)
            RaiseEvent Changed(e)
            Global_Events.Send_Change(e)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Without this, Global_Events would keep calling Translate and Unit_Change on a disposed
    ''' control.
    ''' </summary>
    Private Sub _Disposed(o As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler Global_Events.Translate, AddressOf Translate
        RemoveHandler Global_Events.Unit_Change, AddressOf Unit_Change
    End Sub
End Class
End Namespace
