Namespace Calleza
''' <summary>
''' The tools' parameter sets (ToolPreset): a click selects the active set; the buttons add, rename,
''' delete or decouple the set named in the text field (c_Tools asks whether for all tools).
''' </summary>
Public Class dlg_Preset
    Inherits DialogForm

    Private WithEvents PS_LST As New ListBox With {.Name = "PS_LST", .Dock = DockStyle.Fill}
    Private WithEvents PS_EDT_Name As New TextBox With {.Name = "PS_EDT_Name", .Dock = DockStyle.Bottom}
    Private WithEvents PS_BTN_Add As New Button With {.Name = "PS_BTN_Add", .Text = "+", .Dock = DockStyle.Bottom}
    Private WithEvents PS_BTN_Rename As New Button With {.Name = "PS_BTN_Rename", .Text = "Rename", .Dock = DockStyle.Bottom}
    Private WithEvents PS_BTN_Delete As New Button With {.Name = "PS_BTN_Delete", .Text = "-", .Dock = DockStyle.Bottom}
    Private WithEvents PS_BTN_Decouple As New Button With {.Name = "PS_BTN_Decouple", .Text = "Decouple", .Dock = DockStyle.Bottom}
    Private WithEvents PS_BTN_OK As New Button With {.Name = "PS_BTN_OK", .Text = "OK", .Dock = DockStyle.Bottom}
    Private Names As New List(Of String)
    Private Füllen As Boolean = False

    Public Sub New()
        SourceText = "dlg_Preset"
        ClientSize = New Size(300, 400)
        Controls.Add(PS_LST)
        For Each C As Control In {PS_EDT_Name, PS_BTN_Add, PS_BTN_Rename, PS_BTN_Delete, PS_BTN_Decouple, PS_BTN_OK}
            Controls.Add(C)
        Next
    End Sub

    Private Sub Update_List() Handles Me.Shown
        Füllen = True
        Names = TLS.PS_List("LIST_ALL")
        PS_LST.Items.Clear()
        For Each S As String In Names
            PS_LST.Items.Add(TLS.PS_Name_Translate(S))
        Next
        PS_LST.SelectedIndex = Names.FindIndex(Function(x) Gleich(x, TLS.ActivePs))
        Füllen = False
    End Sub

    Private Sub OnSelect(o As Object, e As EventArgs) Handles PS_LST.SelectedIndexChanged
        If Füllen OrElse PS_LST.SelectedIndex < 0 Then Exit Sub
        TLS.ActivePs = Names(PS_LST.SelectedIndex)
        PS_EDT_Name.Text = PS_LST.SelectedItem.ToString
    End Sub

    Private Sub OnButton(o As Object, e As EventArgs) Handles PS_BTN_Add.Click, PS_BTN_Rename.Click, PS_BTN_Delete.Click, PS_BTN_Decouple.Click, PS_BTN_OK.Click
        Select Case CType(o, Control).Name
            Case "PS_BTN_Add" : TLS.PS_Add(PS_EDT_Name.Text)
            Case "PS_BTN_Rename" : TLS.PS_Rename(PS_EDT_Name.Text, TLS.ActivePs)
            Case "PS_BTN_Delete" : TLS.PS_Delete(TLS.ActivePs)
            Case "PS_BTN_Decouple" : TLS.PS_Decouple(TLS.ActivePs)
            Case "PS_BTN_OK"
                Visible = False
                Exit Sub
        End Select
        Update_List()
    End Sub
End Class
End Namespace
