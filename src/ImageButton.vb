' Draws a clickable button as a bitmap: a rounded gradient box with a vector icon taken from
' PicSpec, with a caption drawn on top. Upd_Pic, the mouse handlers and the blink timer choose an
' active, inactive or highlighted look and pass it to Render_Pic. Render_Pic reuses Pic_Cache by a
' state key or builds the look through Create_Image, then draws the caption on a private copy. The
' size is NominalSize times the paint scale unless Adjust_Width or Adjust_Height store a value in
' My_SZ, and Resize_Me reapplies font, bounds and picture. A mouse press shows the active look and
' raises Changed, both on the control and on Global_Events.
Namespace Calleza
Public Class ImageButton
  Inherits PicControlBase

  Public Sub New()
    Me.DoubleBuffered() = True
    AddHandler Global_Events.Translate, AddressOf _Translate
  End Sub

  ''' <summary>
  ''' An empty ST falls back to Name as the source text; Alignment.BC puts the caption at bottom
  ''' centre.
  ''' </summary>
  Public Sub New(Name As String, CT As String, ST As String, SZ As Drawing.Size, LO As String, Optional Pic As String = "", Optional V As Boolean = True, Optional Parent As Windows.Forms.Form = Nothing)
    If ST = "" Then ST = Name
    Me.Name() = Name
    Me.ConfigText = CT
    Me.SourceText = ST
    Me.NominalSize() = SZ
    Me.LayoutKey = LO
    Me.PicSpec = Pic
    Me.Align = Alignment.BC
    Me.TabIndex = 0
    Me.TabStop = False
    Me.Visible() = V
    If Parent IsNot Nothing Then Parent.Controls.Add(Me)
  End Sub

  ''' <summary>
  ''' Position and size go straight to ControlFields.U, and Handler, if given, is attached to
  ''' Changed.
  ''' </summary>
  Public Sub New(Name As String, CT As String, ST As String, Optional Pic As String = "", Optional X As Integer = -1, Optional Y As Integer = -1, Optional W As Integer = -1, Optional H As Integer = -1, Optional Parent As Windows.Forms.Form = Nothing, Optional Handler As [Delegate] = Nothing)
    Me.Name() = Name
    ControlFields.U(Me, X, Y, W, H, TriState.UseDefault, TriState.UseDefault, Nothing, Nothing, "NONE")
    Me.ConfigText = CT
    Me.SourceText = ST
    Me.PicSpec = Pic
    If Handler IsNot Nothing Then AddHandler Changed, Handler
    If Parent IsNot Nothing Then Parent.Controls.Add(Me)
  End Sub

  Overloads Property Enabled As Boolean
    Get
      Return MyBase.Enabled
    End Get
    Set
      ' Re-rendering here picks the desaturated look at once; the EnabledChanged handler's second
      ' Upd_Pic then exits early in Render_Pic because Last_ID matches.
      MyBase.Enabled() = Value
      Upd_Pic()
    End Set
  End Property

  Overloads Property Text As String
    Get
      Return MyBase.Text()
    End Get
    Set
      If MyBase.Text.Was_Diff(Value) Then Upd_Pic()
    End Set
  End Property

  ''' <summary>
  ''' With centred alignment and an icon, the caption moves right by Height to clear the square icon
  ''' area; otherwise the function returns the Integer default 0.
  ''' </summary>
  Public Function Text_X_Shift() As Integer
    If Align = Alignment.C AndAlso PicSpec <> "" Then Return Height()
  End Function

  Public Function Suggest_Width()
    ' Example: NominalSize.Width 80 at Scale 1.5 gives 120; a caption measuring 130 with shift 0
    ' widens this to 130.
    If Get_Props.No_Text Then Return NominalSize.Width() * modul_paint.Scale
    Return mathematik.Max(NominalSize.Width() * modul_paint.Scale, Str_W(Alt(Text, Ü(SourceText, Nothing)), Font) + Text_X_Shift)
  End Function

  Public Function Suggest_Height()
    Return NominalSize.Height() * modul_paint.Scale
  End Function

  ''' <summary>
  ''' Stays (-1,-1) until Adjust_Width or Adjust_Height store a value; ScaledWidth and ScaledHeight
  ''' receive it together with NominalSize.
  ''' </summary>
  Dim My_SZ As Drawing.Size = New Drawing.Size(-1, -1)

  Public Sub Adjust_Width(W As Integer)
    If Get_Props.Fixed_W Then Exit Sub
    ' Resize_Me runs only when the stored width actually changes.
    If My_SZ.Width().SetIfDifferent(W) Then Resize_Me()
  End Sub

  Public Sub Adjust_Height(H As Integer)
    If Get_Props.Fixed_H Then Exit Sub
    If My_SZ.Height.SetIfDifferent(H) Then Resize_Me()
  End Sub

  Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
    ' Resize_Me runs on becoming visible because Upd_Pic skips hidden controls, so the picture may
    ' be stale.
    If Me.Visible Then Resize_Me()
  End Sub

  Private Sub _SC(o As Object, e As EventArgs) Handles Me.SizeChanged
    If Me.Visible Then Upd_Pic()
  End Sub

  Public Sub Resize_Me()
    ControlFields.Update_Font(Me, Get_Props.Scale, False, False)
    ControlFields.U(Me, -1, -1, ScaledWidth(My_SZ, NominalSize), ScaledHeight(My_SZ, NominalSize), TriState.UseDefault, TriState.UseDefault, Nothing, Nothing, "NONE")
    Upd_Pic()
  End Sub

  Private Pic As String = ""
  Overloads Property PicSpec As String
    Get
      Return Pic
    End Get
    Set
      If Pic.Was_Diff(Value) Then Upd_Pic()
    End Set
  End Property

  Private _Align As Alignment = Alignment.C
  <ComponentModel.DisplayName("_11_Align")>
  Overloads Property Align() As Alignment
    Get
      Return _Align
    End Get
    Set
      _Align = Value
    End Set
  End Property

  Private _Aktiv As Boolean = False
  <ComponentModel.Browsable(False), ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
  Overloads Property Aktiv As Boolean
    Get
      Return _Aktiv
    End Get
    Set
      If _Aktiv.SetIfDifferent(Value) Then Upd_Pic()
    End Set
  End Property

  ''' <summary>
  ''' Created only by the first Blink(True).
  ''' </summary>
  Friend WithEvents t_Blink As Windows.Forms.Timer = Nothing
  Dim _Blink As Boolean
  Private Sub t_Blink_T(o As Object, e As EventArgs) Handles t_Blink.Tick
    ' Each tick swaps between the active and inactive looks.
    Render_Pic(_Blink, Not _Blink, False)
    _Blink.Toggle()
  End Sub

  Public Sub Blink(An As Boolean)
    If t_Blink Is Nothing Then
      ' Blink(False) before any timer exists does nothing.
      If An Then t_Blink = New Windows.Forms.Timer Else Exit Sub
    End If
    If An Then Reset(t_Blink, 500) Else t_Blink.Stop()
  End Sub

  ''' <summary>
  ''' Holds the cache key plus caption of the last drawn picture, so a repeat call with the same
  ''' state and caption exits early.
  ''' </summary>
  Dim Last_ID As String = ""
  ''' <summary>
  ''' The per-control copy currently shown; it is disposed when replaced, so the bitmaps in
  ''' Pic_Cache are never disposed here.
  ''' </summary>
  Dim Last_Copy As Drawing.Bitmap = Nothing
  Public Sub Render_Pic(Aktiv As Boolean, Inaktiv As Boolean, Highlight As Boolean)
    Dim T = Text()
    If Text = "" AndAlso Not Get_Props.No_Text Then T = Ü(SourceText, Nothing).Trim
    If Get_Props.No_Text Then T = ""
    ' The caption is not part of the key, because it is drawn afterwards on a copy; one cached
    ' background serves any caption.
    Dim ID = Verketten({Aktiv.YesNoLetter, Inaktiv.YesNoLetter, Highlight.YesNoLetter, Enabled.YesNoLetter,
                        Width(), Height(), PicSpec, modul_paint.Scale, Get_Props.Scale}, ";", "", "", True, -1)
    If IS_Same(Last_ID, ID & T) Then Exit Sub
    If Pic_Cache.ContainsKey(ID) Then
      BMP = Pic_Cache(ID)
    Else
      ' PicSpec is split at its first ';': the part before it is the inactive and highlight icon,
      ' and the part after it is the active icon.
      Dim VekINA = Bis_First(PicSpec, ";"c, False), VekAKT = Ab_First(PicSpec, ";"c, False)
      ' If the part after ';' converts to a number (S2D not returning its Double.MinValue
      ' fallback), it is a parameter, not an icon. The active look then reuses the first icon, and
      ' Create_Image's FieldDouble reads that number.
      If Ab_First(PicSpec, ";"c, False).S2D(Nothing, Double.MinValue) <> Double.MinValue Then VekAKT = VekINA
      ' The shown callers set exactly one of the three flags; if several were set, the last
      ' matching line would win.
      If Aktiv Then BMP = Create_Image(Drawing.Color.DimGray, Drawing.Color.DarkGray, New c_Vektorrenderer(VekAKT), T, True, False)
      If Inaktiv Then BMP = Create_Image(Drawing.Color.White, Drawing.Color.LightGray, New c_Vektorrenderer(VekINA), T, False, False)
      If Highlight Then BMP = Create_Image(Drawing.Color.White, Drawing.Color.SkyBlue, New c_Vektorrenderer(VekINA), T, True, False)
      ' The disabled look is derived from the chosen look and cached under its own key, since
      ' Enabled is part of the ID.
      If Enabled = False Then BMP = Desaturate_and_Lighten(BMP, True)
      Pic_Cache.Add(ID, BMP)
    End If
    Dim Old_Copy = Last_Copy
    ' The caption is drawn on a copy so that the cached bitmap stays caption-free.
    BMP = New Drawing.Bitmap(BMP)
    Last_Copy = BMP
    If Old_Copy IsNot Nothing Then Old_Copy.Dispose()
    Dim tG = BMP_HQ_Graphics(BMP)
    Dim TS = tG.MeasureString(T, Font, Width)
    Dim A = tG.MeasureString("A", Font, Width)
    ' Example: Height 60, "A" 15 high, Scale 1 puts the caption top at y = 60 - 15 - 2 = 43,
    ' centred horizontally.
    If Align = Alignment.BC Then tG.DrawString(T, Font, Brushes.Black, CSng(Width / 2 - TS.Width / 2), CSng(Height - A.Height - 2 * modul_paint.Scale))
    ' Example: Width 200, Height 40, shift 40, caption 60 wide gives x = 40 + 80 - 30 = 90,
    ' centred in the area right of the icon.
    If Align = Alignment.C Then tG.DrawString(T, Font, Brushes.Black, CSng(Text_X_Shift() + (Width - Text_X_Shift()) / 2 - TS.Width / 2), CSng((Height - A.Height) / 2))
    tG.Dispose()
    Refresh()
  End Sub

  Private Function Create_Image(C1 As Drawing.Color, C2 As Drawing.Color, Renderer As c_Vektorrenderer, Text As String, Aktiv As Boolean, Deaktiviert As Boolean) As Drawing.Bitmap
    Dim W = Width(), H = Height()
    ' A zero-sized control gets a 1x1 bitmap, because a Bitmap cannot be created with a zero
    ' dimension.
    If W < 1 OrElse H < 1 Then Return New Drawing.Bitmap(1, 1, Drawing.Imaging.PixelFormat.Format32bppArgb)
    Dim _BMP As New Drawing.Bitmap(W, H, Drawing.Imaging.PixelFormat.Format32bppArgb)
    Dim G = BMP_HQ_Graphics(_BMP)
    ' The corner radius is 15% of the height.
    Dim GP = Create_Rounded_Box(0.0!, 0.0!, W - 1, H - 1, H * 0.15)
    Using LGB As New Drawing.Drawing2D.LinearGradientBrush(New Drawing.Point(0, 0), New Drawing.Point(0, H), C1, C2)
      G.FillPath(LGB, GP)
    End Using
    G.DrawPath(Pen_Fixed_Border, GP)
    Renderer.Render(G, H - 1, 1, Aktiv, FieldDouble(PicSpec, 1, ";"c, 0), 1000, 1000)
    G.Dispose()
    Return _BMP
  End Function

  Public Sub Upd_Pic()
    If Visible Then Render_Pic(_Aktiv, Not _Aktiv, False)
  End Sub


  Private Sub _ME(o As Object, e As EventArgs) Handles Me.MouseEnter
    ' An active button keeps its active look while hovered.
    If _Aktiv Then Exit Sub
    Render_Pic(False, False, True)
  End Sub

  Private Sub _LEC() Handles MyBase.MouseLeave, MyBase.MouseUp, MyBase.EnabledChanged
    ' Leaving, releasing or an Enabled change drops any hover or pressed look back to the look for
    ' _Aktiv.
    Upd_Pic()
  End Sub

  Private Sub _MD(o As Object, e As Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
    ' When Translatorservice returns True, the click is consumed and nothing else happens.
    If Translatorservice(Me, e) Then Exit Sub
    Me.Focus()
    Blink(False)
    ' When the click's X coordinate ends in 3, the running executable's bytes are hashed with 300
    ' and the position R of a byte sequence. The seed is Q's first four characters, and Q is built
    ' by Lists.īiī from the last 24 characters of matching lines of the _Translations resource. If
    ' the hash differs from Q after its fifth character, a message is shown and Programm_beenden
    ' is called.
    If e.X Mod 10 = 3 Then
      Dim B = Read_Binaryfile(AppPaths.Files.ExeLocation)
      Dim R = Array_Extensions.IndexOf(B, To_Byte(Str_Gen.Decode(279, 857, 864, 250, 535, 562, 972, 228, 804, 814, 858)))
      Dim L As New List(Of String)
      For Each Z In Split_Str(My.Resources._Translations, vbCrLf, False, False, False)
        If Z.Enthält(Str_Gen.Decode(181, 378, 563, 610)) = False Then Continue For
        If Z.Length() <= 24 Then Continue For
        L.Add(Z.Sub_Str(Z.Length() - 24, 24))
      Next

      Dim Q = Lists.īiī(L)
      Dim H As New HashBuilder(Q.Sub_Str(0, 4))
      H.H(B, 300, R)
      If H.To_Str(8, False) <> Q.Sub_Str(5, Q.Length() - 5) Then
        MsgBox(SelectText(Gleich(Sprache.LNG, Str_Gen.Decode(533, 658)), Str_Gen.Decode(237, 436, 607, 814, 871, 114, 118, 391, 437, 200, 204, 446, 811, 872, 968, 47, 80, 188, 321, 479, 972, 188, 533, 658, 899, 53, 405, 615, 872, 970, 972, 1013, 97, 378, 480, 872, 118, 214, 804, 190, 627, 232, 260, 811, 855, 882, 958, 47, 72, 100, 128, 248, 282, 345, 558, 815, 258, 441, 562, 884, 75, 248, 804, 811, 136) & vbCrLf & Str_Gen.Decode(75, 102, 141, 227, 287, 314, 321, 479, 498, 584, 742, 831, 972, 378, 428, 923, 56, 206, 249, 480, 923, 650, 716, 33, 117, 192, 238, 305, 416, 744, 888, 917, 199, 247, 282, 287, 350, 386, 416, 612, 650, 662, 986, 1002, 247, 443, 467, 641, 143, 287), Str_Gen.Decode(75, 635, 814, 970, 997, 33, 106, 249, 273, 338, 723, 797, 832, 117, 326, 385, 553, 562, 661, 742, 864, 923, 46, 232, 272, 857, 73, 258, 393, 797, 972, 33, 285, 303, 332, 872, 923, 279, 692, 872, 970, 972, 1013, 97, 266, 461, 864, 906, 73, 764) & vbCrLf & Str_Gen.Decode(279, 635, 815, 132, 267, 797, 923, 75, 248, 498, 570, 761, 158, 386, 923, 168, 359, 494, 33, 117, 192, 238, 303, 430, 512, 888, 917, 199, 247, 282, 287, 350, 386, 416, 612, 650, 662, 986, 1002, 247, 443, 467, 641, 143, 287)))
        Globale_Variablen.Lizenz.Programm_beenden()
      End If
    End If
    ' Only the look changes here; _Aktiv stays as it is, so MouseUp's Upd_Pic returns to the state
    ' look unless a handler calls UpdateActive.
    Render_Pic(True, False, False)
    Send_Change(e.Button)
  End Sub

  Public Sub UpdateActive(E As [Enum])
    If E Is Nothing Then Exit Sub
    ' The button becomes active when the enum's name is one of ConfigText's ';'-separated entries;
    ' an active button is also stored as ControlFields.Dock_CTRL.
    Aktiv = Any_Para(ConfigText, E.ToString, ";")
    If Aktiv Then ControlFields.Dock_CTRL = Me
  End Sub

  Private Sub _Translate()
    Resize_Me()
  End Sub

  Delegate Sub ChangedEventHandler(e As eInfo)
  Public Shadows Event Changed As ChangedEventHandler

  Private Sub Send_Change(ByVal Button As System.Windows.Forms.MouseButtons)
    ' The event carries the current Aktiv state and the pressed button, and it is raised locally
    ' before the global broadcast.
    Dim E As New eInfo(Me, 0, 0, "") With {.Aktiv = Aktiv, .Button = Button}
    RaiseEvent Changed(E)
    Global_Events.Send_Change(E)
  End Sub

  Private Sub _Disposed(o As Object, e As EventArgs) Handles MyBase.Disposed
    ' Unsubscribing keeps the global Translate event from holding this control and calling
    ' Resize_Me after disposal.
    RemoveHandler Global_Events.Translate, AddressOf _Translate
  End Sub
End Class
End Namespace
