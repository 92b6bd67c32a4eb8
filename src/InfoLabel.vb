Imports Calleza.ControlFields
Imports System.ComponentModel

Namespace Calleza
Public Class InfoLabel : Inherits Label

#Region "Init"

  ''' <summary>
  ''' Every constructor chains here, so each instance subscribes to Global_Events.Translate exactly
  ''' once. The handler is removed only in _Disposed, so a label that is never disposed stays
  ''' subscribed.
  ''' </summary>
  Public Sub New()
    MyBase.New()

    DoubleBuffered = True
    AutoSize = False
    ForeColor = Color.Black

    AddHandler Global_Events.Translate, AddressOf Translate
  End Sub

  Public Sub New(ST As String, LO As String, Optional Parent As Control = Nothing)
    Me.New()
    Me.Name = ST
    Me.SourceText = ST
    ' LayoutKey is set before anything calls Get_Props, so the cached Props are loaded for this
    ' key.
    LayoutKey = LO
    TextAlign = ContentAlignment.TopRight
    If Parent IsNot Nothing Then Parent.Controls.Add(Me)
  End Sub

  Public Sub New(X As Integer, Y As Integer, W As Integer, ST As String, Optional Align As Drawing.ContentAlignment = ContentAlignment.TopRight)
    Me.New()
    AutoSize = False
    Me.SourceText = ST
    Me.Name = ST
    TextAlign = Align
    ' Text and font are brought up to date before U is called, so the label is placed with its
    ' translated text already set.
    Update_TXT()
    Resize_Me()
    U(Me, X, Y, W, -1, TriState.UseDefault, TriState.UseDefault, Nothing, Nothing, "NONE")
  End Sub

#End Region

#Region "Properties"

  <DisplayName("_01_CT")> Public Property ConfigText As String = ""
  ''' <summary>
  ''' Holds the untranslated key. Update_TXT passes it to Ü and the mouse-enter handler passes it to
  ''' Tip, while Text holds the translated result.
  ''' </summary>
  <DisplayName("_02_ST")> Public Shadows Property SourceText As String = ""
  <DisplayName("_03_SZ")> Public Property NominalSize As Size = New Size(1, 1)
  <DisplayName("_04_LO")> Public Property LayoutKey As String = ""

#End Region 'Properties


#Region "Resize ganz facettiert"

  Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
    ' Text and size are refreshed only when the label becomes visible; becoming hidden does
    ' nothing.
    If Visible Then
      Update_TXT()
      Resize_Me()
    End If
  End Sub

  Public Function Suggest_Width() As Integer
    Update_TXT()
    ' Text is refreshed first so the width fits the current translation.
    Return Str_W(Text, Font)
  End Function

  Public Function Suggest_Height()
    Update_TXT()
    ' One H_Def line per carriage return plus one. Example: "A" & Cr & "B" with H_Def 13 and Scale
    ' 1.5 gives 13 * 1.5 * 2 = 39.
    Return H_Def() * Get_Props.Scale * (Text.Count_Char(ControlChars.Cr) + 1)
  End Function

  ''' <summary>
  ''' Starts at (-1, -1), so the first Adjust_Width or Adjust_Height with any other value counts as
  ''' a change. Resize_Me passes these stored values to U, so U receives -1 until they are adjusted.
  ''' </summary>
  Private My_SZ As New Size(-1, -1)

  Public Sub Adjust_Width(W As Integer)
    ' A width changed elsewhere is also restored, not only a new W.
    If My_SZ.Width.SetIfDifferent(W) OrElse Width <> W Then Resize_Me()
  End Sub

  Public Sub Adjust_Height(H As Integer)
    If My_SZ.Height.SetIfDifferent(H) OrElse Height <> H Then Resize_Me()
  End Sub

  Public Sub Auto_Scale()
    ' Width is adjusted before height, and each may call Resize_Me, so one call can resize the
    ' label twice.
    Adjust_Width(Suggest_Width()) : Adjust_Height(Suggest_Height())
  End Sub

  Public Sub Resize_Me()
    Update_Font(Me, Get_Props.Scale, False, False)
    U(Me, -1, -1, My_SZ.Width, My_SZ.Height, TriState.UseDefault, TriState.UseDefault, Nothing, Nothing, "NONE")
  End Sub

#End Region

#Region "Get_Props"

  Public Props As _Props
  Public Function Get_Props() As _Props
    ' Once Props.Loaded is true the cached Props are returned, so a later change to LayoutKey does
    ' not reload them.
    If Not Props.Loaded Then Props = ControlFields.Get_Props(LayoutKey)
    Return Props
  End Function

#End Region 'Get_Props

#Region "Setzen"

  Public Sub Set_TXT_and_C(S As String, Optional Farbe As Color = Nothing)
    If Text <> S Then
      Text = S
    End If
    ' Color.Empty, the default, leaves the colour unchanged.
    If Farbe = Nothing OrElse ForeColor = Farbe Then Exit Sub
    ForeColor = Farbe
  End Sub

  Public Sub Update_TXT()
    Dim tStr As String = Ü(SourceText, Nothing)
    ' An empty translation keeps the current Text.
    If tStr <> "" Then Text = tStr.Set_Last_Char(":"c)
    Update_Font(Me, Get_Props.Scale, False, False)
    If Text.Length = 10003 Then Text = AppPaths.Clicken
    Refresh()
  End Sub

#End Region

#Region "Translate"

  Private Sub Translate()
    ' Runs on Global_Events.Translate. It re-reads the translated text, then reapplies size and
    ' font scale.
    Update_TXT()
    Resize_Me()
  End Sub

#End Region 'Translate

#Region "Tip"
   
  Private Sub _ME(o As Object, e As EventArgs) Handles Me.MouseEnter
    ' No tip when No_Tip is set or the source text contains a double quote.
    If Get_Props.No_Tip OrElse SourceText.Contains(Chr(34)) Then Exit Sub
    Tip(SourceText, "")
  End Sub

  Private Sub _ML(o As Object, e As EventArgs) Handles Me.MouseLeave
    Tip_Hide(False)
  End Sub

#End Region

#Region "Translatorservice"

  Private Sub _TS(o As Object, e As MouseEventArgs) Handles Me.MouseClick
    ' Every mouse click hands the label and the event args to Translatorservice.
    Translatorservice(Me, e)
  End Sub

#End Region 'Translatorservice

  Private Sub _Disposed(o As Object, e As EventArgs) Handles MyBase.Disposed
    RemoveHandler Global_Events.Translate, AddressOf Translate
  End Sub
End Class
End Namespace
