Namespace Calleza
''' <summary>
''' On-screen keyboard for touch screens: the typed text is in TXT; Valid tells whether it was
''' confirmed (Enter) rather than cancelled.
''' </summary>
Public Class dlg_keyboard
    Inherits DialogForm

    Public WithEvents TXT As New TextBox
    Public Valid As Boolean
    Private ReadOnly Reihen As String() = {"1234567890-+", "QWERTZUIOP=.", "ASDFGHJKL<>,", "YXCVBNM*/()"}

    Public Sub New()
        Dim B As Integer = ControlFields.H_Def() * 3, R As Integer = ControlFields.Rand()
        Name = "dlg_keyboard" : SourceText = "dlg_keyboard"
        TXT.Font = ControlFields.Font_LB
        TXT.SetBounds(R, R, 12 * (B + R) - R, B)
        Controls.Add(TXT)
        For Y As Integer = 0 To Reihen.Length - 1
            For X As Integer = 0 To Reihen(Y).Length - 1
                Taste(Reihen(Y)(X).ToString, R + X * (B + R), R + (Y + 1) * (B + R), B)
            Next
        Next
        Dim Z As Integer = R + (Reihen.Length + 1) * (B + R)
        Taste(" ", R, Z, 6 * (B + R) - R)
        Taste("<-", R + 6 * (B + R), Z, 2 * (B + R) - R)
        Taste("ESC", R + 8 * (B + R), Z, 2 * (B + R) - R)
        Taste("OK", R + 10 * (B + R), Z, 2 * (B + R) - R)
        ClientSize = New Size(12 * (B + R) + R, Z + B + R)
    End Sub

    Private Sub Taste(T As String, X As Integer, Y As Integer, W As Integer)
        Dim K As New Button With {.Text = T, .Font = ControlFields.Font_LB, .TabStop = False}
        K.SetBounds(X, Y, W, ControlFields.H_Def() * 3)
        AddHandler K.Click, Sub()
                                Select Case T
                                    Case "<-" : If TXT.Text <> "" Then TXT.Text = TXT.Text.Substring(0, TXT.Text.Length - 1)
                                    Case "ESC" : Valid = False : Hide()
                                    Case "OK" : Valid = True : Hide()
                                    Case Else : TXT.Text &= T
                                End Select
                            End Sub
        Controls.Add(K)
    End Sub

    Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then TXT.Text = "" : Valid = False
    End Sub

    Private Sub _KD(o As Object, e As KeyEventArgs) Handles TXT.KeyDown
        If e.KeyCode = Keys.Enter Then Valid = True : Hide()
        If e.KeyCode = Keys.Escape Then Valid = False : Hide()
    End Sub
End Class
End Namespace
