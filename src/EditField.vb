' A single- or multi-line text box whose layout settings come from ControlFields.Get_Props under
' LayoutKey, and whose ConfigText can turn it into a hotkey recorder. In normal use the text
' captured on GotFocus is the revert point for Escape, and any key marks the field edited. Enter,
' Tab or losing focus commit through Send_Change, which raises Changed and
' Global_Events.Send_Change only for edited text. When the first ConfigText field is KEY, key
' presses are stored in Hotkeys under the second field instead of being typed.
Imports Calleza.ControlFields
Imports System.ComponentModel

Namespace Calleza
Public Class EditField : Inherits TextBox

#Region "Init"

  Public Sub New()
    MyBase.New()

    AutoSize = False
    ' Subscribed for the field's whole lifetime and removed again in the Disposed handler.
    AddHandler Global_Events.Translate, AddressOf Translate
    ForeColor = Color.Black
    BackColor = Color.White
    BorderStyle = BorderStyle.FixedSingle
  End Sub

  Public Sub New(Name As String, CT As String, ST As String, LO As String, Optional Linecount As Integer = 1, Optional Width As Integer = 80, Optional Parent As Control = Nothing)
    Me.New()
    If ST = "" Then ST = Name
    Me.Name = Name
    Me.ConfigText = CT
    Me.SourceText = ST
    Me.LayoutKey = LO
    Me.Linecount = Linecount
    MyBase.Multiline = Linecount > 1
    NominalSize = New Size(Width, H_Base)
    TabIndex = 100
    If Parent IsNot Nothing Then Parent.Controls.Add(Me)
  End Sub

#End Region

#Region "Properties"

  <DisplayName("_01_CT")> Public Shadows Property ConfigText As String = ""
  <DisplayName("_02_ST")> Public Shadows Property SourceText As String = ""
  <DisplayName("_03_SZ")> Public Property NominalSize As Size = New Size(1, 1)
  <DisplayName("_04_LO")> Public Property LayoutKey As String = ""
  <DisplayName("_05_Options")> Public Property Options As String = ""
  <DisplayName("_10_Linecount")> Public Property Linecount As Integer = 1

#End Region 'Properties
   
#Region "Maus"

  Private Sub FWD(E As UiEvent)
    If Get_Props.FWD Then Send_Forward(Me, E)
  End Sub

  Private Sub E_MD(o As Object, e As MouseEventArgs) Handles Me.MouseDown
    FWD(UiEvent.M_Dn)
  End Sub

  Private Sub E_MU(o As Object, e As MouseEventArgs) Handles Me.MouseUp
    FWD(UiEvent.M_L_Up)
  End Sub

  Private Sub E_ME(o As Object, e As EventArgs) Handles Me.MouseEnter
    Tip(SourceText, "")
    FWD(UiEvent.M_Enter)
  End Sub

  Private Sub E_ML(o As Object, e As EventArgs) Handles Me.MouseLeave
    Tip_Hide(False)
    FWD(UiEvent.M_Leave)
  End Sub

#End Region 'Maus

#Region "Resize ganz facettiert"
  
  Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
    If Visible Then
      Set_Hotkey()
      Resize_Me()
    End If
  End Sub

  Public Function Suggest_Width(Optional C As Control = Nothing) As Integer
    Update_Font(Me, Get_Props.Scale, Get_Props.Bold, False)
    If Not Get_Props.Measure Then Return 0
    If C Is Nothing Then
      ' Width is the text width plus 10 percent, clamped to the scaled W_Min and W_Max, but never
      ' under the scaled nominal width. With Scale 1, W_Min 50, W_Max 200 and nominal 80, text 100
      ' wide gives 110 and text 300 wide gives 200.
      Return CInt(mathematik.Max(mathematik.Clamp(Str_W(Text, Font) * 1.1, Get_Props.W_Min * modul_paint.Scale, Get_Props.W_Max * modul_paint.Scale), NominalSize.Width * modul_paint.Scale))
    Else
      ' With a control given, the upper bound is 80 percent of the width of the screen holding
      ' that control instead of W_Max.
      Return CInt(mathematik.Max(mathematik.Clamp(Str_W(Text, Font) * 1.1, Get_Props.W_Min * modul_paint.Scale, System.Windows.Forms.Screen.GetBounds(C).Width * 0.8), NominalSize.Width * modul_paint.Scale))
    End If
  End Function

  Public Function Suggest_Height() As Integer
    Return CInt(H_Textbox(Linecount) * Get_Props.Scale)
  End Function

  Private My_SZ As New Size(-1, -1)

  Public Sub Adjust_Width(W As Integer)
    If My_SZ.Width.SetIfDifferent(W) Then Resize_Me()
  End Sub

  Public Sub Adjust_Height(H As Integer)
    If My_SZ.Height.SetIfDifferent(H) Then Resize_Me()
  End Sub

  Public Sub Resize_Me()
    If Not DesignMode Then
      Update_Font(Me, Get_Props.Scale, Get_Props.Bold, Get_Props.Mono)
      U(Me, -1, -1, My_SZ.Width.ValueOrFallback(CInt(NominalSize.Width * modul_paint.Scale)), My_SZ.Height.ValueOrFallback(CInt(H_Textbox(Linecount) * Get_Props.Scale)), TriState.UseDefault, TriState.UseDefault, Get_Props.TB_Color, Nothing, "NONE")
    End If
  End Sub

#End Region 'Resize ganz facettiert

#Region "Get_Props"

  Public Props As _Props
  Public Function Get_Props() As _Props
    ' Loaded once per field and then cached, so a LayoutKey changed after the first call is not
    ' picked up.
    If Not Props.Loaded Then Props = ControlFields.Get_Props(LayoutKey)
    Return Props
  End Function

#End Region 'Get_Props

#Region "Keyboard"

  Private Function Is_Hotkey() As Boolean
    ' For example, ConfigText "KEY;Save" makes this a hotkey field that edits the Hotkeys entry
    ' "Save".
    Return Gleich(FieldAt(ConfigText, 0, ";"c, ""), "KEY")
  End Function

  Protected Overrides Function ProcessCmdKey(ByRef M As Message, K As Keys) As Boolean
    If Not Multiline AndAlso Not Is_Hotkey() Then
      ' A single-line text longer than nine characters with Count_Last_Char above nine is reverted
      ' to the focus-time text and the field loses focus, consuming the key.
      If Text.Length > 9 AndAlso Text.Count_Last_Char > 9 Then
        Escape()
        Deselect_Active_Control(Me)
        Return True
      End If
      If CNC_Mode() Then dlg_CNC.Tastatur(False, True)
      ' Enter commits and still reaches the base class. Tab and Shift+Tab commit and move focus,
      ' passing True only for plain Tab.
      If K = Keys.Enter Then
        Send_Change()
        Return MyBase.ProcessCmdKey(M, K)
      ElseIf K.ToString.ContainsAny("Tab", "Tab, Shift") Then
        Send_Change()
        Focus_Next(Me, K.ToString = "Tab")
        Return True
      End If
    End If
    ' Every key is consumed here, so Escape and the Edited line below never apply to hotkey
    ' fields. A fixed HKY_Props entry overrides the pressed key, and the field turns salmon when
    ' Count_Value finds the key more than once in Hotkeys. Exceptions are swallowed and the key is
    ' still consumed.
    If Is_Hotkey() Then
      Try
        Dim VK As String = Get_Hotkey(True, True)
        Dim T As String = FieldAt(ConfigText, 1, ";"c, "")
        If Get_Value(HKY_Props, T).Fixed <> "" Then
          Dialogs.Show_Message("MSG_Key_Fixed", Nothing, True)
          VK = Get_Value(HKY_Props, T).Fixed
        End If
        Hotkeys(T) = VK
        BackColor = (Count_Value(Hotkeys, VK) > 1).SelectColor(Color.LightSalmon, Color.White)
        Edited = True
        Send_Change()
        KEYS_Update_Hot()
        Text = Get_Value(Hotkeys, T).To_Hotkey
        Return True
      Catch ex As Exception
        Return True
      End Try
    End If
    If K = Keys.Escape Then
      Escape()
      Return True
    End If
    ' Any other key counts as an edit, even one that leaves the text unchanged, so the next commit
    ' still raises Changed.
    Edited = True
    Return MyBase.ProcessCmdKey(M, K)
  End Function

  Public Sub Escape()
    ' Last_Text is captured on GotFocus, and clearing Edited keeps the following commit from
    ' raising anything.
    If Text <> Last_Text Then Text = Last_Text
    Edited = False
  End Sub

  Protected Overrides Function IsInputKey(Key As Keys) As Boolean
    If Key = Keys.Tab Then Return True Else Return MyBase.IsInputKey(Key)
  End Function

#End Region

#Region "Ganze Zahlen, Ganzzahlen, Kommazahlen"

  Private Edited As Boolean = False
  Private Last_Text As String = ""
  Private Last_Value As Double = Double.MinValue

  Public Sub Update_Value(V As Double, Unit As Unit2)
    ' Text is rewritten only when Was_Diff reports a new value. Send_Change resets Last_Value to
    ' Double.MinValue after each commit, and commas become periods in the shown number.
    If Last_Value.Was_Diff(V) Then
      Text = D2S(V, Unit, "", False, -1, False, False, "").Replace(",", ".")
    End If
  End Sub

  Private Highlighted As Boolean = False
  Private Sub _LF() Handles Me.LostFocus
    Send_Change()
    Highlighted = False
    If Is_Hotkey() Then Send_Translate()
  End Sub

#End Region

#Region "Auswahl"

  Private Sub _MC() Handles Me.MouseClick
    If Not Maus_Blocked() Then
      If Not Focused Then Focus()
      If Text.Length = 10003 Then Text = AppPaths.Clicken
      ' Clicking a hotkey field without a fixed value clears its binding, so the next key press
      ' records a new one.
      If Is_Hotkey() AndAlso Get_Value(HKY_Props, FieldAt(ConfigText, 1, ";"c, "")).Fixed = "" Then
        Hotkeys(FieldAt(ConfigText, 1, ";"c, "")) = ""
        Text = ""
        KEYS_Update_Hot()
      End If
      If Not MultiLine AndAlso Not Highlighted Then Highlight(Nothing)
      Send_Forward(Me, UiEvent.M_Dn)
      If CNC_Mode() AndAlso Options.Enthält("Touchable") AndAlso CncMachine.KeyboardMap.TouchEnabled AndAlso CncMachine.KeyboardMap.T_Active Then
        ' The numpad is shown modal and owned by this field. Its text replaces the field's text
        ' only when it reports Valid, and is then committed at once.
        dlg_Numpad.Anzeigen(Me, True, False)
        If dlg_Numpad.Valid Then
          Text = dlg_Numpad.TXT.Text
          Edited = True
          Send_Change()
        End If
      End If
    End If
  End Sub

  Private Sub _GF(o As Object, e As EventArgs) Handles Me.GotFocus
    Last_Text = Text
  End Sub

  Public Sub Highlight(Optional S As String = Nothing)
    If S IsNot Nothing Then Text = S
    Focus()
    SelectAll()
    Highlighted = True
  End Sub

  Public Sub Cursor_to_End()
    SelectionStart = Text.Length
  End Sub

  Private Sub _EN(o As Object, e As EventArgs) Handles Me.Enter
    If CNC_Mode() Then dlg_CNC.Tastatur(False, True)
  End Sub

#End Region

#Region "Zeichnung"

  Public Sub Redraw_Border(G As Drawing.Graphics)
    If Not Visible Then Exit Sub
    G.DrawRectangle(Pens.Black, Left + 1, Top - 1, Width - 2, Height + 2)
  End Sub

#End Region

#Region "Umtopfen"

  Public Sub Set_Hotkey()
    If Is_Hotkey() Then Text = Get_Value(Hotkeys, FieldAt(ConfigText, 1, ";"c, "")).To_Hotkey
  End Sub

  Private Sub Translate()
    Set_Hotkey()
    Resize_Me()
  End Sub

#End Region 'Umtopfen

#Region "Senden"

  Public Shadows Event Changed(e As eInfo)

  Public Sub Send_Change()
    ' Changed and the global change event fire only when ReadAndReset on Edited returns True,
    ' carrying the current text.
    If Edited.ReadAndReset() Then
      Dim E As New eInfo(Me, 0, 0, "") With {.TXT = Text}
      RaiseEvent Changed(E)
      Global_Events.Send_Change(E)
    End If
    Last_Value = Double.MinValue
  End Sub

#End Region 'Senden

#Region "Translatorservice"

  Private Sub _TS(o As Object, e As MouseEventArgs) Handles Me.MouseClick
    Translatorservice(Me, e)
  End Sub

#End Region 'Translatorservice

  Private Sub _Disposed(o As Object, e As EventArgs) Handles MyBase.Disposed
    RemoveHandler Global_Events.Translate, AddressOf Translate
  End Sub
End Class
End Namespace
