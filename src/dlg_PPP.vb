Namespace Calleza
''' <summary>
''' Asks for the controller's post-processor preset before the first G-code file is written
''' (Steuerungspreset still empty). A click on a preset loads it.
''' </summary>
Public Class dlg_PPP
    Inherits DialogForm

    Private WithEvents PPP_LST_Presets As New EntryList With {.Name = "PPP_LST_Presets", .Dock = DockStyle.Fill}
    Private WithEvents PPP_BTN_OK As New Button With {.Name = "PPP_BTN_OK", .Text = "OK", .Dock = DockStyle.Bottom}

    Public Sub New()
        SourceText = "dlg_PPP"
        ClientSize = New Size(300, 360)
        Controls.Add(PPP_LST_Presets)
        Controls.Add(PPP_BTN_OK)
    End Sub

    Private Sub OnLoad(o As Object, e As EventArgs) Handles Me.Load
        ControlFields.List_PPs(PPP_LST_Presets)
    End Sub

    Private Sub OnPreset(e As eInfo) Handles PPP_LST_Presets.Changed
        PP.Preset(e.TXT, e.Tag_S)
    End Sub

    Private Sub OnOK(o As Object, e As EventArgs) Handles PPP_BTN_OK.Click
        Visible = False
    End Sub
End Class
End Namespace
