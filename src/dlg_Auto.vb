' Sets up an automatic search dialog where the user picks what to detect and the drill and CP
' ranges. OK records an undo step and passes every choice to Autosearch.Autosearch. Control
' changes arrive through Global_Events.Change and are handled by _C. Enter and Escape act as OK
' and Cancel. On Shown, the three panels are stacked and the window is sized to fit.
Imports Calleza.ControlFields
Namespace Calleza
Public Class dlg_Auto
    Private Sub _L() Handles Me.Load
        Set_UD_Values({AU_UD_Drill_A, AU_UD_Drill_B, AU_UD_CP_A, AU_UD_CP_B}, {T_D("") * 0.95, T_D("") * 1.05, T_D("") * 1.05, T_D("") * 10})
        AU_CHK_Frame.Checked = False
        ' Removing the handler first keeps _C registered once, so a repeated Load does not run it
        ' twice per event.
        RemoveHandler Global_Events.Change, AddressOf _C
        AddHandler Global_Events.Change, AddressOf _C
    End Sub

    Private Sub _KD(ByVal o As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then OK()
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub _C(ByVal e As eInfo)
        ' Events are ignored while Updating is set or when EV_Filter rejects them for the AU_
        ' prefix.
        If Updating OrElse EV_Filter(e, "AU_") Then Exit Sub
        Select Case e.ContentType
            Case "OK" : OK()
            Case "Cancel" : Me.Close()
            Case "DA" : RaiseToMinimum(AU_UD_Drill_B.Value, e.Value)
            Case "DB" : LowerToMaximum(AU_UD_Drill_A.Value, e.Value)
            Case "PA" : RaiseToMinimum(AU_UD_CP_B.Value, e.Value)
            Case "PB" : LowerToMaximum(AU_UD_CP_A.Value, e.Value)
            ' Only the sender stays checked, and only if e.Aktiv is true, so each group holds at
            ' most one checked box and may hold none.
            Case "C", "O" : For Each chk As ImageCheckBox In Find_GRP(AU_PNL_2, e.ContentType) : chk.Checked = (chk Is e.Sender) AndAlso e.Aktiv : Next
        End Select
    End Sub

    Private Sub OK()
        ' The undo step is recorded before Autosearch, so the detection result can be undone.
        UNDO_ADD(UndoType.ALL, "DLG Auto")
        Me.Close()
        Autosearch.Autosearch(AU_CHK_drill.Checked, AU_CHK_CP.Checked, AU_CHK_C1.Checked, AU_CHK_C2.Checked, AU_CHK_CE.Checked, AU_CHK_CC.Checked, AU_CHK_CCI.Checked, AU_CHK_CCA.Checked, AU_CHK_OE.Checked, AU_CHK_OC.Checked, AU_UD_Drill_A.Value, AU_UD_Drill_B.Value, AU_UD_CP_A.Value, AU_UD_CP_B.Value, AU_CHK_Frame.Checked)
    End Sub

    Private Sub _SN() Handles Me.Shown
        If T_Laser(TLS.Tool) Then
            AU_CHK_drill.Checked = False
            AU_CHK_CP.Checked = False
        End If
        ' Each panel is placed at the previous panel's Bottom, so these calls must run in this
        ' order, before Adjust_ClientSize.
        Grid_Layout(AU_PNL_1, "RS", Nothing) : U(AU_PNL_1, 0, 0, -1, -1, TriState.UseDefault, TriState.UseDefault, Nothing, Nothing, "NONE")
        Grid_Layout(AU_PNL_2, "RS", Nothing) : U(AU_PNL_2, 0, AU_PNL_1.Bottom, -1, -1, TriState.UseDefault, TriState.UseDefault, Nothing, Nothing, "NONE")
        Grid_Layout(AU_PNL_3, "RS", Nothing) : U(AU_PNL_3, 0, AU_PNL_2.Bottom, -1, -1, TriState.UseDefault, TriState.UseDefault, Nothing, Nothing, "NONE")
        Adjust_ClientSize(Me, False)
    End Sub
End Class
End Namespace
