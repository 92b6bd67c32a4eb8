Namespace Calleza
''' <summary>
''' Touch keypad for number and text fields in CNC mode: digits, point, minus, backspace, OK and
''' cancel. Valid tells whether the entry in TXT was confirmed with OK.
''' </summary>
Public Class dlg_Numpad
    Inherits Form

    Public TXT As New TextBox
    Public Valid As Boolean = False

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.Manual
        ShowInTaskbar = False
        TopMost = True
        KeyPreview = True
        Dim S As Integer = CInt(ControlFields.H_Def * 2.5)
        TXT.Font = ControlFields.Get_Font(1.5, True, False)
        TXT.Bounds = New Rectangle(0, 0, 4 * S, S)
        Controls.Add(TXT)
        Dim Tasten() As String = {"7", "8", "9", "<", "4", "5", "6", "-", "1", "2", "3", ".", "0", "ESC", "OK"}
        For N As Integer = 0 To Tasten.Length - 1
            Dim B As New Button With {.Text = Tasten(N), .Font = TXT.Font, .Tag = Tasten(N),
                .Bounds = New Rectangle((N Mod 4) * S, S + (N \ 4) * S, If(Tasten(N) = "OK", 2 * S, S), S)}
            AddHandler B.Click, AddressOf Taste
            Controls.Add(B)
        Next
        ClientSize = New Size(4 * S, 5 * S)
    End Sub

    ''' <summary>Opens the keypad below C, starting with C's text unless Leer; Modal waits for it to close.</summary>
    Public Sub Anzeigen(C As Control, Modal As Boolean, Leer As Boolean)
        Valid = False
        TXT.Text = If(Leer, "", C.Text)
        Dim P As Point = C.PointToScreen(New Point(0, C.Height))
        Dim A As Rectangle = System.Windows.Forms.Screen.FromControl(C).WorkingArea
        Location = New Point(Math.Max(A.Left, Math.Min(P.X, A.Right - Width)), Math.Max(A.Top, Math.Min(P.Y, A.Bottom - Height)))
        If Modal Then ShowDialog() Else Show()
    End Sub

    Private Sub Taste(o As Object, e As EventArgs)
        Select Case CStr(CType(o, Button).Tag)
            Case "OK" : Valid = True : Hide()
            Case "ESC" : Hide()
            Case "<" : If TXT.Text <> "" Then TXT.Text = TXT.Text.Substring(0, TXT.Text.Length - 1)
            Case Else : TXT.Text &= CStr(CType(o, Button).Tag)
        End Select
    End Sub

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.KeyCode = Keys.Enter Then Valid = True : Hide()
        If e.KeyCode = Keys.Escape Then Hide()
    End Sub
End Class
End Namespace
