Namespace Calleza
''' <summary>
''' Tool list options: the folder of a shared tool list (c_Tools.Path, empty for none). OK keeps the
''' folder with the CAM settings and reopens the tool list from it.
''' </summary>
Public Class dlg_TLO
    Inherits DialogForm

    Private WithEvents TLO_EDT_Path As New TextBox With {.Name = "TLO_EDT_Path", .Dock = DockStyle.Top}
    Private WithEvents TLO_BTN_Browse As New Button With {.Name = "TLO_BTN_Browse", .Text = "...", .Dock = DockStyle.Top}
    Private WithEvents TLO_BTN_OK As New Button With {.Name = "TLO_BTN_OK", .Text = "OK", .Dock = DockStyle.Bottom}

    Public Sub New()
        SourceText = "dlg_TLO"
        ClientSize = New Size(420, 90)
        Controls.Add(TLO_BTN_Browse)
        Controls.Add(TLO_EDT_Path)
        Controls.Add(TLO_BTN_OK)
    End Sub

    Private Sub OnShown(o As Object, e As EventArgs) Handles Me.Shown
        TLO_EDT_Path.Text = c_Tools.Path
    End Sub

    Private Sub OnBrowse(o As Object, e As EventArgs) Handles TLO_BTN_Browse.Click
        Using D As New FolderBrowserDialog With {.SelectedPath = TLO_EDT_Path.Text}
            If D.ShowDialog(Me) = DialogResult.OK Then TLO_EDT_Path.Text = D.SelectedPath
        End Using
    End Sub

    Private Sub OnOK(o As Object, e As EventArgs) Handles TLO_BTN_OK.Click
        Visible = False
        If c_Tools.Path = TLO_EDT_Path.Text.Trim Then Exit Sub
        c_Tools.Path = TLO_EDT_Path.Text.Trim
        CAM_Setup_Changed = True
        TLS.Open()
    End Sub
End Class
End Namespace
