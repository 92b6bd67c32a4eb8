Namespace Calleza
''' <summary>
''' Translator: shows a text ID with its base-language text and lets the user write the text of
''' the current language, which is saved to the user's language file and applied at once.
''' </summary>
Public Class dlg_TR
    Inherits Form

    Private ReadOnly TR_EDT_ID As New TextBox With {.Location = New Point(8, 8), .Size = New Size(420, 20)}
    Private ReadOnly TR_EDT_Base As New TextBox With {.Multiline = True, .ReadOnly = True, .Location = New Point(8, 34), .Size = New Size(420, 60)}
    Private ReadOnly TR_EDT_Text As New TextBox With {.Multiline = True, .Location = New Point(8, 100), .Size = New Size(420, 60)}
    Private WithEvents TR_BTN_Save As New Button With {.Location = New Point(340, 166), .Size = New Size(88, 26)}

    Public Sub New()
        Name = "dlg_TR"
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(436, 200)
        Controls.AddRange(New Control() {TR_EDT_ID, TR_EDT_Base, TR_EDT_Text, TR_BTN_Save})
        AddHandler TR_EDT_ID.Leave, Sub() Find_Translation(TR_EDT_ID.Text)
    End Sub

    ''' <summary>Shows the entry of ID (a control's SourceText).</summary>
    Public Sub Find_Translation(ID As String)
        TR_EDT_ID.Text = ID
        TR_EDT_Base.Text = Sprache_Basis.Get_Raw(ID)
        TR_EDT_Text.Text = Sprache.Get_Raw(ID)
        Visible = True
        BringToFront()
    End Sub

    Private Sub TR_BTN_Save_Click(o As Object, e As EventArgs) Handles TR_BTN_Save.Click
        If TR_EDT_ID.Text = "" Then Exit Sub
        Sprache.Change_Item(TR_EDT_ID.Text, TR_EDT_Text.Text, True)
        Send_Translate()
    End Sub

    Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
        Text = Ü("dlg_TR") & " (" & Sprache.LNG & ")"
        TR_BTN_Save.Text = Ü("Save")
    End Sub

    Private Sub _FC(o As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then e.Cancel = True : Hide()
    End Sub
End Class
End Namespace
