Namespace Calleza
''' <summary>
''' Error report: shows the error text (crash) or stays empty (Alt+F6), takes a comment and which
''' parts to send; OK confirms the report.
''' </summary>
Public Class dlg_Error
    Inherits Form

    Friend ER_txt_Error As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Location = New Point(8, 8), .Size = New Size(420, 100)}
    Friend ER_txt_Comment As New TextBox With {.Multiline = True, .Location = New Point(8, 116), .Size = New Size(420, 80)}
    Friend CHK_Comment As New CheckBox With {.Checked = True, .Location = New Point(8, 204), .Size = New Size(420, 20)}
    Friend CHK_Config As New CheckBox With {.Checked = True, .Location = New Point(8, 226), .Size = New Size(420, 20)}
    Friend CHK_Project As New CheckBox With {.Location = New Point(8, 248), .Size = New Size(420, 20)}
    Friend CHK_Files As New CheckBox With {.Location = New Point(8, 270), .Size = New Size(420, 20)}
    Private ReadOnly BTN_OK As New Button With {.DialogResult = DialogResult.OK, .Location = New Point(248, 300), .Size = New Size(88, 26)}
    Private ReadOnly BTN_Cancel As New Button With {.DialogResult = DialogResult.Cancel, .Location = New Point(340, 300), .Size = New Size(88, 26)}

    Public Sub New()
        Name = "dlg_Error"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(436, 334)
        AcceptButton = BTN_OK : CancelButton = BTN_Cancel
        Controls.AddRange(New Control() {ER_txt_Error, ER_txt_Comment, CHK_Comment, CHK_Config, CHK_Project, CHK_Files, BTN_OK, BTN_Cancel})
    End Sub

    Private Sub _Shown(o As Object, e As EventArgs) Handles Me.Shown
        Text = Ü("ER_Caption")
        CHK_Comment.Text = Ü("ER_CHK_Comment") : CHK_Config.Text = Ü("ER_CHK_Config")
        CHK_Project.Text = Ü("ER_CHK_Project") : CHK_Files.Text = Ü("ER_CHK_Files")
        BTN_OK.Text = Ü("OK") : BTN_Cancel.Text = Ü("Cancel")
    End Sub
End Class
End Namespace
