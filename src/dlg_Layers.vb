Namespace Calleza
''' <summary>
''' The layers of the drawing: a tick switches a layer on or off for machining, Select selects its
''' lines, Delete removes the layer with its lines.
''' </summary>
Public Class dlg_Layers
    Inherits Form

    Private WithEvents Liste As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
    Private WithEvents BTN_Select As New Button With {.Text = "Select", .Dock = DockStyle.Bottom}
    Private WithEvents BTN_Delete As New Button With {.Text = "Delete", .Dock = DockStyle.Bottom}
    Private Füllen As Boolean = False

    Public Sub New()
        Text = "Layers"
        FormBorderStyle = FormBorderStyle.SizableToolWindow
        ShowInTaskbar = False
        Size = New Size(300, 400)
        Controls.Add(Liste)
        Controls.Add(BTN_Select)
        Controls.Add(BTN_Delete)
    End Sub

    Public Sub Anzeigen()
        Update_Liste()
        If Not Visible Then Show(mw)
        BringToFront()
    End Sub

    Public Sub Update_Liste()
        Füllen = True
        Liste.Items.Clear()
        For Each L As _Layer In DXF.Layers
            Liste.Items.Add(L.Datei & ": " & L.Name, L.Enabled)
        Next
        Füllen = False
    End Sub

    Private Sub Liste_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles Liste.ItemCheck
        If Füllen Then Exit Sub
        DXF.Layers(e.Index).Enabled = e.NewValue = CheckState.Checked
        DXF.Update_Layers()
        Neuzeichnen(RenderQuality.Normal, "")
    End Sub

    Private Sub BTN_Select_Click(sender As Object, e As EventArgs) Handles BTN_Select.Click
        If Liste.SelectedIndex = -1 Then Exit Sub
        DXF.Select_Layer(Liste.SelectedIndex, False)
        Neuzeichnen(RenderQuality.Normal, "")
    End Sub

    Private Sub BTN_Delete_Click(sender As Object, e As EventArgs) Handles BTN_Delete.Click
        If Liste.SelectedIndex = -1 Then Exit Sub
        DXF.Delete_Layer(Liste.SelectedIndex, True)
        Update_Liste()
        Neuzeichnen(RenderQuality.Normal, "")
    End Sub
End Class
End Namespace
