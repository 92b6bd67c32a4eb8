' Lists the hotkeys of the selected hotkey tab as rows of a label and an edit field. The list is
' rebuilt whenever the dialog becomes visible or a global TAB change arrives. Update_Layout clears
' the panel, reads the hotkey resource line by line, and then lays out and resizes the panel and
' the dialog.
Namespace Calleza
Public Class HotkeyDialog
    Private Sub DLG_KB_Load(o As Object, e As EventArgs) Handles Me.Load
        CAM_Setup_Changed = True
        ' Removing the handler before adding it keeps a reloaded dialog from subscribing twice.
        RemoveHandler Global_Events.Change, AddressOf HandleGlobalChange
        AddHandler Global_Events.Change, AddressOf HandleGlobalChange
    End Sub
    Private Sub _VC() Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        Update_Layout()
    End Sub
    Public Sub HandleGlobalChange(e As eInfo)
        If EV_Filter(e, "HK_") Then Exit Sub
        If Not e.ContentType = "TAB" Then Exit Sub
        Update_Layout()
    End Sub
    Public Sub Update_Layout()
        ' Disposing a child removes it from the collection, so the loop runs backwards to keep the
        ' remaining indices valid.
        For I As Integer = HotkeyPanel.Controls.Count - 1 To 0 Step -1
            HotkeyPanel.Controls(I).Dispose()
        Next
        HotkeyPanel.Controls.Clear()
        HotkeyPanel.Controls.Add(New InfoLabel("HK_LBL_Aktion", "X=1;Y=1", Nothing))
        HotkeyPanel.Controls.Add(New InfoLabel("HK_LBL_Hotkey", "X=2;Y=1", Nothing) With {.TextAlign = ContentAlignment.TopLeft})
        Dim Y As Integer = 2
        For Each S As String In Split_Str(My.Resources._Hotkeys, vbCrLf, True, True, False)
            ' Only lines whose second field is CAM and whose third field equals HK_TAB.SEL_TAB
            ' without its HK_TAB_ prefix become rows; field 0 names the action.
            If S.FieldAt(1, ";"c, "").Gleich("CAM") AndAlso S.FieldAt(2, ";"c, "").Gleich(Strings.Remove(HK_TAB.SEL_TAB, "HK_TAB_")) Then
                Dim Aktion As String = S.FieldAt(0, ";"c, "")
                Dim L As New InfoLabel("HK_" & Aktion, "X=1;Y=" & Y, HotkeyPanel)
                Dim X As New EditField("HK_EDT_" & Aktion, "KEY;" & Aktion, "", "X=2;Y=" & Post_Inc(Y, 1, Integer.MaxValue), 1, 200, HotkeyPanel)
            End If
        Next
        HotkeyPanel.BringToFront()
        Send_Translate()
        ControlFields.Grid_Layout(HotkeyPanel, "RS", Nothing)
        HK_TAB.Adjust_to_Controls(HotkeyPanel)
        ControlFields.Adjust_ClientSize(Me, False)
    End Sub

End Class
End Namespace
