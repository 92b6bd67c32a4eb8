' Shows a check box as a square bitmap the height of the control, with an optional caption. Its
' checked state is stored through Standards under the control's Name, not in a field. Resize_Me
' sets text, font and bounds, and rebuilds the four box bitmaps when the height changes. _P picks
' a bitmap for the checked and enabled state and places it by alignment. Clicks and Enter or Space
' toggle Checked and raise Changed locally and through Global_Events.
Namespace Calleza
Public Class ImageCheckBox
  Inherits cB_USER

  Public Sub New()
    InitializeComponent()
    Me.DoubleBuffered() = True
    Me.ForeColor() = Drawing.Color.Black
    Me.BackColor = Drawing.Color.White
    AddHandler Global_Events.Translate, AddressOf _Translate
  End Sub

  Public Sub New(Name As String, CT As String, ST As String, LO As String, Optional Parent As Windows.Forms.Control = Nothing)
    ' Runs the parameterless constructor first so that colours and the Translate subscription are
    ' set up.
    Me.New
    If ST = "" Then ST = Name
    Me.Name = Name
    Me.ConfigText = CT
    Me.SourceText = ST
    Me.LayoutKey = LO
    Me.NominalSize = New Drawing.Size(100, 20)
    Me.TabIndex = 100
    If Parent IsNot Nothing Then Parent.Controls.Add(Me)
  End Sub

  Public Function Suggest_Width() As Integer
    Set_TXT()
    ControlFields.Update_Font(Me, 1, False, False)
    ' Set_TXT runs first so the measured caption matches what gets drawn; the font is updated at
    ' scale 1.
    Return Str_W(Text, Me.Font) + ControlFields.W_Box()
  End Function

  Public Function Suggest_Height()
    Return ControlFields.H_Def()
  End Function

  ''' <summary>
  ''' Only the width can be overridden; Adjust_Height ignores its argument.
  ''' </summary>
  Dim My_SZ As Drawing.Size = New Drawing.Size(-1, -1)
  Public Sub Adjust_Width(W As Integer)
    If My_SZ.Width.SetIfDifferent(W) Then Resize_Me()
  End Sub

  Public Sub Adjust_Height(H As Integer)
  End Sub

  Public Sub Resize_Me()
    Set_TXT()
    ControlFields.Update_Font(Me, 1, False, False)
    ControlFields.U(Me, -1, -1, ScaledWidth(My_SZ, NominalSize), ScaledHeight(My_SZ, NominalSize), TriState.UseDefault, TriState.UseDefault, Nothing, Nothing, "NONE")
    ' The box bitmaps are rebuilt only when the height changes, as squares with side Height; the
    ' desaturated pair is used while disabled.
    If CheckYes.Height <> Me.Height Then
      CheckYes = Render_BMP("Checked", Me.Height, Me.Height, False, 0, True)
      CheckNo = Render_BMP("Unchecked", Me.Height, Me.Height, True, 0, True)
      CheckYesInverted = Desaturate_and_Lighten(CheckYes, True)
      CheckNoInverted = Desaturate_and_Lighten(CheckNo, True)
    End If
  End Sub

  Private _Def As Boolean = False
  <ComponentModel.DisplayName("_10_Def")>
  Property DefaultChecked As Boolean
    Get
      Return _Def
    End Get
    Set
      _Def = Value
    End Set
  End Property

  <ComponentModel.Browsable(False), ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
  Property Checked As Boolean
    Get
      ' Both GB and SB here receive the control's Name, and DefaultChecked is passed to GB.
      Return Standards.GB(Name, DefaultChecked)
    End Get
    Set
      Standards.SB(Name, Value)
      Refresh()
    End Set
  End Property

  Public Tabkeyselected As Boolean = False
  Protected Overrides Function ProcessCmdKey(ByRef M As Windows.Forms.Message, K As Windows.Forms.Keys) As Boolean
    ' If Tab_Key_Handling consumes the key, it goes no further.
    If Tab_Key_Handling(Me, K) Then Return True
    ' Enter or Space toggles and raises Changed, and the key still passes to the base handler.
    If K = Windows.Forms.Keys.Enter OrElse K = Windows.Forms.Keys.Space Then
      Checked = Not Checked
      Send_Change()
    End If
    Return MyBase.ProcessCmdKey(M, K)
  End Function

  Public Sub Set_TXT()
    ' Centred or no-text layouts draw only the box, so the caption is blanked.
    If Props.No_Text OrElse Props.Align = Alignment.C Then
      Text = ""
      Exit Sub
    End If
    ' The designer shows the raw SourceText; at run time Ü supplies the displayed text.
    If Me.DesignMode = True Then
      Text = SourceText
      Exit Sub
    End If
    Text = Ü(SourceText, Nothing)
  End Sub

  Private Sub _MC(o As Object, e As EventArgs) Handles MyBase.MouseClick
    If Translatorservice(Me, e) Then Exit Sub
    Checked = Not Checked
    Send_Change()
  End Sub

  Private Sub _P(o As Object, e As Windows.Forms.PaintEventArgs) Handles MyBase.Paint
    With e.Graphics
      Make_HQ(e.Graphics)
      If Me.DesignMode Then
        ' The designer view draws a frame, the raw source text and a freshly rendered checked box
        ' at the right.
        .DrawRectangle(Drawing.Pens.Black, 0, 0, Me.Width - 1, Me.Height - 1)
        .DrawString(SourceText, ControlFields.Font_Def, Drawing.Brushes.Black, 0.0!, 0.0!)
        .DrawImage(Render_BMP("Checked", Me.Height, Me.Height, False, 0, True), Me.Width - Me.Height, 0)
        Exit Sub
      End If
      Dim BMP = SelectBitmap(Checked, CheckYes, CheckNo)
      If Me.Enabled = False Then BMP = SelectBitmap(Checked, CheckYesInverted, CheckNoInverted)
      Dim Br = SelectBrush(Me.Enabled, Drawing.Brushes.Black, Drawing.Brushes.Gray)
      ' A blue frame marks selection by Tab; _LF clears it.
      If Tabkeyselected Then .DrawRectangle(Pen_Thick_Blue, 2, 2, Me.Width - 4, Me.Height - 4)
      ' BC puts the box at the left and the text from x = Height; R puts the box at the right edge
      ' and right-aligns the text to end at Width - Height.
      If Props.Align = Alignment.BC Then
        .DrawImage(BMP, 0, 0)
        .DrawString(Text, Me.Font(), Br, CSng(Me.Height), 0)
      End If
      ' Example: Width 100, Height 20 puts the box at x = 40.
      If Props.Align = Alignment.C Then .DrawImage(BMP, CInt(Me.Width / 2 - Me.Height / 2), 0)
      If Props.Align = Alignment.R Then
        .DrawImage(BMP, Me.Width - Me.Height, 0)
        .DrawString(Text, Me.Font(), Br, CSng(Me.Width - Me.Height), 0, Rechtsbündig)
      End If
    End With
  End Sub

  Private Sub _LF(o As Object, e As EventArgs) Handles MyBase.LostFocus
    ' Repaints only when ReadAndReset returns True.
    If Tabkeyselected.ReadAndReset Then Refresh()
  End Sub

  Private Sub _Translate()
    Resize_Me()
  End Sub

  Private Sub _Disposed(o As Object, e As EventArgs) Handles MyBase.Disposed
    RemoveHandler Global_Events.Translate, AddressOf _Translate
  End Sub

  Delegate Sub ChangedEventHandler(e As eInfo)
  Public Shadows Event Changed As ChangedEventHandler

  Private Sub Send_Change()
    ' Aktiv carries the new Checked value.
    Dim E As New eInfo(Me, 0, 0, "") With {.Aktiv = Checked}
    RaiseEvent Changed(E)
    Global_Events.Send_Change(E)
  End Sub

End Class
End Namespace
