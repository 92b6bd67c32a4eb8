' A settings dialog for the postprocessor object PP. On Load it fills the preset and
' special-formatter lists, copies PP and Einstellungen values into the controls through Update_PP,
' and subscribes to the global Change and Forward events. OnGlobalChange handles events not
' filtered out by EV_Filter with "PP_": presets, length and feed choices, Z inversion, opening and
' saving files, and OK. Update_PP calls PP.SyncControls(False) before setting controls, while
' PP.SyncControls(True) runs whenever the dialog is hidden and before a save.
Namespace Calleza
Partial Public Class DLG_PP
    Inherits DialogForm

    Private Sub Initialize() Handles Me.Load
        Einstellungen.CAM_Setup_Changed = True
        ControlFields.List_PPs(PP_LST_Presets)
        ' CType(Nothing, SignalFormat) only gives List_Values the enum type, and one list entry is
        ' added for each SignalFormat value.
        For Each F As SignalFormat In Enum_Extensions.List_Values(CType(Nothing, SignalFormat))
            PP_LST_Special_Formatter.Add(Strings.Alt(Ü("PP_LST_Special_Formatter_" + F.ToString, Nothing), F.ToString), Nothing, F.ToString, F, "Segoe UI", Nothing, 0, True)
        Next
        Update_PP()
        ' Removing before adding keeps a repeated Load from registering the handler twice, which
        ' would make every global event run twice.
        RemoveHandler Global_Events.Change, AddressOf OnGlobalChange
        AddHandler Global_Events.Change, AddressOf OnGlobalChange
        RemoveHandler Global_Events.Forward, AddressOf OnGlobalForward
        AddHandler Global_Events.Forward, AddressOf OnGlobalForward
    End Sub

    Private Overloads Sub OnShown(o As Object, e As EventArgs) Handles Me.Shown
        ' Layout is only computed while the dialog is actually visible.
        If Visible Then Update_Layout()
    End Sub

    Private Overloads Sub OnVisibleChanged(o As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Every way of hiding the dialog, OK included, goes through this PP.SyncControls(True) call.
        If Visible = False Then PP.SyncControls(True)
    End Sub

    Public Sub OnGlobalChange(e As eInfo)
        If Not EV_Filter(e, "PP_") Then
            Select Case e.ContentType
                Case "TAB"
                    Update_Layout()
                Case "Preset"
                    PP.Preset(e.TXT, e.Tag_S)
                    ' The controls are refreshed so they show the values the preset just applied
                    ' to PP.
                    Update_PP()
                Case "L"
                    Einstellungen.Length_CNC = e.Tag_I
                Case "F"
                    Einstellungen.Feed_CNC = e.Tag_I
                Case "Invert Z"
                    ' The sign of the scale carries the inversion and the magnitude is kept: with
                    ' a scale of 2.5, checking gives -2.5, and unchecking then gives 2.5 again.
                    PP_UD_Scale_Z.Value = Math.Abs(PP_UD_Scale_Z.Value) * SelectInt(PP_CHK_Z_Invert.Checked, -1, 1)
                Case "Scale Z"
                    ' This is the reverse direction, so a scale typed as -1 checks the box and 1
                    ' clears it.
                    PP_CHK_Z_Invert.Checked = PP_UD_Scale_Z.Value < 0
                Case "Open"
                    If DLG_Open(FileFormat.PP, "", "", Nothing, False) Then
                        PP.Open(D_Open.FileName, "", False)
                        ' Update_PP then selects "Custom" in the preset list, because the loaded
                        ' file replaces the values of any named preset.
                        Einstellungen.Steuerungspreset = "Custom"
                        Update_PP()
                    End If
                Case "Save"
                    If DLG_Save(FileFormat.PP, "", "", "", Nothing) Then
                        ' The same PP.SyncControls(True) call as on hiding, made before PP.Save writes the
                        ' file.
                        PP.SyncControls(True)
                        PP.Save(D_Save.FileName)
                    End If
                Case "OK"
                    ' OK only hides the dialog; the PP.SyncControls(True) call happens in OnVisibleChanged.
                    Visible = False
            End Select
        End If
    End Sub

    Private Sub Update_PP()
        PP.SyncControls(False)
        PP_LST_Presets.Set_S(Einstellungen.Steuerungspreset, False)
        PP_LST_L_CNC.Set_Tag_I(Einstellungen.Length_CNC)
        PP_LST_F_CNC.Set_Tag_I(Einstellungen.Feed_CNC)
        ' The checkbox is derived from the sign of PP.CoordZ.Scale rather than stored separately.
        PP_CHK_Z_Invert.Checked = PP.CoordZ.Scale < 0
        ' The length choice cannot be changed while PP.Lock_Units is set.
        PP_LST_L_CNC.Enabled = Not PP.Lock_Units
    End Sub

    Private Sub OnGlobalForward(e As eInfo)
        ' Mouse-down on the external postprocessor field opens a program file dialog, then copies
        ' the chosen D_Open.FileName into the field.
        If Gleich(e.Name, "PP_EDT_Ext_PP") AndAlso e.EVNT = UiEvent.M_Dn Then
            If DLG_Open(FileFormat.EXE, "", "", Nothing, False) Then PP_EDT_Ext_PP.Text = D_Open.FileName
        End If
    End Sub

    Private Sub Update_Layout()
        Call ControlFields.Tag(Me)
        ' Only the selected tab's panel is laid out and the tab sized to it. For any other SEL_TAB
        ' value no panel is laid out, but the steps after the Select still run.
        Select Case PP_TAB.SEL_TAB
            Case "PP_TAB_Preset"
                Call ControlFields.Grid_Layout(PP_PNL_Presets, "RS", Nothing)
                PP_TAB.Adjust_to_Panel(PP_PNL_Presets)
            Case "PP_TAB_Texts"
                Call ControlFields.Grid_Layout(PP_PNL_Texts, "RS", Nothing)
                PP_TAB.Adjust_to_Panel(PP_PNL_Texts)
            Case "PP_TAB_Values"
                Call ControlFields.Grid_Layout(PP_PNL_Values, "RS", Nothing)
                PP_TAB.Adjust_to_Panel(PP_PNL_Values)
            Case "PP_TAB_CMDs"
                Call ControlFields.Grid_Layout(PP_PNL_CMDs, "RS", Nothing)
                PP_TAB.Adjust_to_Panel(PP_PNL_CMDs)
            Case "PP_TAB_Format"
                Call ControlFields.Grid_Layout(PP_PNL_Format, "RS", Nothing)
                PP_TAB.Adjust_to_Panel(PP_PNL_Format)
        End Select
        ControlFields.U(PP_TAB, 0, 0, -1, -1, TriState.UseDefault, TriState.UseDefault, Nothing, Nothing, "NONE")
        Call ControlFields.Hide_Tagged(Me)
        ' The client size is adjusted last, after the tab has been sized and tagged controls
        ' hidden.
        ControlFields.Adjust_ClientSize(Me, True)
    End Sub


End Class
End Namespace
