' A settings dialog that moves global configuration values into its controls and back through one
' shared list in RW_Config. On load it hooks the global Translate and Forward events, fills the
' preset list, loads the settings into the controls and selects the current preset. Any handled
' control change writes all controls back before acting on the change's content type, and hiding
' the dialog writes them back once more.
Namespace Calleza
Public Class DLG_GE
    Private Scale_Restart_Tip As Boolean = True
    Private Sub _L() Handles Me.Load
        ' Removing each handler before adding it stops a repeated Load from attaching it twice, so
        ' Trans_Resize and _F run once per event.
        RemoveHandler Global_Events.Translate, AddressOf Trans_Resize
        AddHandler Global_Events.Translate, AddressOf Trans_Resize
        RemoveHandler Global_Events.Forward, AddressOf _F
        AddHandler Global_Events.Forward, AddressOf _F
        CAM_Setup_Changed = True
        ControlFields.List_PPs(GE_LST_Presets)
        ' The flag passes unchanged to every ControlFields call, so one list of field pairs serves
        ' both directions: Load uses False, while hiding and changes use True.
        RW_Config(False)
        GE_LST_Presets.Set_S(Steuerungspreset, False)
    End Sub
    Private Sub Trans_Resize() Handles Me.Shown
        ' Trans_Resize also runs on the global Translate event, so the check skips layout while
        ' the dialog is hidden.
        If Visible Then
            ControlFields.Grid_Layout(Me, "", Nothing)
            ControlFields.Adjust_ClientSize(Me, False)
        End If
    End Sub
    Private Sub _VC(o As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Not Visible Then
            RW_Config(True)
        End If
    End Sub
    Private Sub _CL(o As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.Closing, Me.FormClosing
        mw.BringToFront()
    End Sub
    Sub RW_Config(R As Boolean)
        ControlFields.S(GE_LST_Sprache, Sprache.LNG, R)
        ControlFields.S(GE_LST_Basissprache, Sprache_Basis.LNG, R)
        ControlFields.D(GE_UD_Scale, modul_paint.Scale, R)
        ControlFields.S(GE_EDT_DXF_App, DXF_Editor, R)
        ControlFields.B(GE_CHK_Tooltips, Tips_Hide, R)
        ControlFields.E(GE_LST_L_DXF, Length_DXF, R)
        ControlFields.E(GE_LST_L_STL, Length_STL, R)
        ControlFields.E(GE_LST_L_CNC, Length_CNC, R)
        ControlFields.E(GE_LST_L_Calleza, Length_Calleza, R)
        ControlFields.E(GE_LST_F_CNC, Feed_CNC, R)
        ControlFields.E(GE_LST_F_Calleza, Feed_Calleza, R)
        ControlFields.D(GE_UD_Clearance, Sicherheitshöhe, R)
        ControlFields.D(GE_UD_Fly_Low, Fly_Low, R)
        ControlFields.B(GE_LST_Cut_Dir, Gleichlauf, R)
        ControlFields.B(GE_LST_Z_Origin, Z0_Unten, R)
        ControlFields.E(GE_LST_Start, Startstrategie, R)
        ControlFields.E(GE_LST_End, Endstrategie, R)
    End Sub
    Private Sub _C(e As eInfo) Handles GE_BTN_OK.Changed, GE_LST_Cut_Dir.Changed, GE_LST_F_Calleza.Changed, GE_LST_L_Calleza.Changed, GE_LST_Presets.Changed, GE_LST_Sprache.Changed, GE_UD_Scale.Changed
        ' All fields are written back before the Select, so the actions below work with the
        ' current control values.
        RW_Config(True)
        Select Case e.ContentType
            Case "Sprache"
                LNG_Change(e.Tag_S, False)
            Case "Basissprache"
                LNG_Change(e.Tag_S, True)
            Case "Scale"
                Send_Translate()
                ' Scale_Restart_Tip decides whether the restart message appears again on later
                ' scale changes.
                If Scale_Restart_Tip.ReadAndReset Then
                    Dialogs.Show_Message("MSG_Scale_Restart", Nothing, True)
                End If
            Case "Unit Change"
                Send_Unit_Change()
            Case "Dir Change"
                OBJ.Neuberechnen(True, True, True, False, False, "")
            Case "Preset"
                PP.Preset(e.TXT, e.Tag_S)
            Case "OK"
                Close()
        End Select
    End Sub
    Private Sub _F(e As eInfo)
        If Gleich(e.Name, "GE_EDT_DXF_App") AndAlso e.EVNT = UiEvent.M_Dn Then
            ' The path enters the text box only when the picker returns True, and RW_Config(True)
            ' stores it later.
            If DLG_Open(FileFormat.EXE, Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles), "", Nothing, False) Then GE_EDT_DXF_App.Text = D_Open.FileName
        End If
    End Sub

End Class
End Namespace
