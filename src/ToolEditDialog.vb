Namespace Calleza
''' <summary>
''' Edits the selected tool of TLS in its active parameter set. Controls are named after what they
''' edit: TE_V_/TE_C_/TE_B_ plus a ToolProperty, TE_B_T_ plus a ToolType, TE_SDR_Vc/SD plus the
''' set's suffix (cutting speed and chip load per flute, derived from speed and feed; speeds are
''' kept per second).
''' </summary>
Partial Class ToolEditDialog
    Inherits DialogForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents TE_B_T_Laser As ImageButton
    Friend WithEvents TE_E_Name As EditField
    Friend WithEvents TE_V_H_Cut As SteppedNumberBox
    Friend WithEvents TE_L_Typ As InfoLabel
    Friend WithEvents TE_B_T_Bohrer As ImageButton
    Friend WithEvents TE_B_T_Gewinde As ImageButton
    Friend WithEvents TE_B_T_Profil As ImageButton
    Friend WithEvents TE_B_T_Fase As ImageButton
    Friend WithEvents TE_B_T_Gravur As ImageButton
    Friend WithEvents TE_B_T_Kegel As ImageButton
    Friend WithEvents TE_B_T_Kugel As ImageButton
    Friend WithEvents TE_B_T_Radius As ImageButton
    Friend WithEvents TE_B_T_Normal As ImageButton
    Friend WithEvents TE_V_Number As SteppedNumberBox
    Friend WithEvents TE_V_Flutes As SteppedNumberBox
    Friend WithEvents TE_V_Diameter As SteppedNumberBox
    Friend WithEvents TE_V_Angle As SteppedNumberBox
    Friend WithEvents TE_V_R_Edge As SteppedNumberBox
    Friend WithEvents TE_V_Offset As SteppedNumberBox
    Friend WithEvents TE_V_Tip_Dia As SteppedNumberBox
    Friend WithEvents TE_P_Typ As PictureControl
    Friend WithEvents TE_B_OK As ImageButton
    Friend WithEvents TE_B_Cool_Mist As ImageButton
    Friend WithEvents TE_B_Cool_Flood As ImageButton
    Friend WithEvents TE_E_Comment As RichTextControl
    Friend WithEvents TE_B_Locked As ImageButton
    Friend WithEvents TE_L_PS As EntryList
    Friend WithEvents TE_V_Dpp_F As SteppedNumberBox
    Friend WithEvents TE_V_Dpp_D As SteppedNumberBox
    Friend WithEvents TE_V_Dpp As SteppedNumberBox
    Friend WithEvents TE_V_Plunge_Angle As SteppedNumberBox
    Friend WithEvents TE_V_F As SteppedNumberBox
    Friend WithEvents TE_V_F_F As SteppedNumberBox
    Friend WithEvents TE_V_Fz As SteppedNumberBox
    Friend WithEvents TE_V_FZ_F As SteppedNumberBox
    Friend WithEvents TE_V_Rpm As SteppedNumberBox
    Friend WithEvents TE_SDR_Vc_F As SteppedNumberBox
    Friend WithEvents TE_V_Fz_D As SteppedNumberBox
    Friend WithEvents TE_V_Stepover As SteppedNumberBox
    Friend WithEvents TE_SDR_Vc_D As SteppedNumberBox
    Friend WithEvents TE_V_Rpm_F As SteppedNumberBox
    Friend WithEvents TE_V_Rpm_D As SteppedNumberBox
    Friend WithEvents TE_SDR_Vc As SteppedNumberBox
    Friend WithEvents TE_SDR_SD_D As SteppedNumberBox
    Friend WithEvents TE_SDR_SD_F As SteppedNumberBox
    Friend WithEvents TE_L_Default As InfoLabel
    Friend WithEvents TE_L_Finishing As InfoLabel
    Friend WithEvents TE_L_Drilling As InfoLabel
    Friend WithEvents TE_SDR_SD As SteppedNumberBox
    Friend WithEvents TE_V_Step_Height As SteppedNumberBox
    Friend WithEvents TE_V_T_Stepover As SteppedNumberBox
    Friend WithEvents TE_V_T_Width As SteppedNumberBox
    Friend WithEvents TE_V_T_Osc As SteppedNumberBox
    Friend WithEvents TE_P_Preview As PictureControl
    Friend WithEvents TE_V_Pitch As SteppedNumberBox
    Friend WithEvents TE_V_IT_D1 As SteppedNumberBox
    Friend WithEvents TE_V_OT_D1 As SteppedNumberBox
    Friend WithEvents TE_V_IT_D2 As SteppedNumberBox
    Friend WithEvents TE_V_OT_D2 As SteppedNumberBox
    Friend WithEvents TE_G_BL As PanelControl
    Friend WithEvents TE_B_T_T_Slot As ImageButton
    Friend WithEvents TE_LBL_Number As InfoLabel
    Friend WithEvents TE_G_SD As PanelControl
    Friend WithEvents TE_L_Z_Wiggle As InfoLabel
    Friend WithEvents TE_L_Pierce_Time As InfoLabel
    Friend WithEvents TE_V_Z_Wiggle As SteppedNumberBox
    Friend WithEvents TE_V_Pierce_Time As SteppedNumberBox
    Friend WithEvents TE_L_Lead_In As InfoLabel
    Friend WithEvents TE_V_Lead_In As SteppedNumberBox
    Friend WithEvents TE_C_Round_Tabs As ImageCheckBox
    Friend WithEvents TE_L_TH_Starts As InfoLabel
    Friend WithEvents TE_V_TH_Starts As SteppedNumberBox
    Friend WithEvents TE_L_TH_Finish As InfoLabel
    Friend WithEvents TE_V_TH_Finish As SteppedNumberBox
    Friend WithEvents TE_V_Peck As SteppedNumberBox
    Friend WithEvents TE_L_Peck As InfoLabel
    Friend WithEvents TE_L_IT_D2 As InfoLabel
    Friend WithEvents TE_L_OT_D1 As InfoLabel
    Friend WithEvents TE_L_IT_D1 As InfoLabel
    Friend WithEvents TE_L_OT_D2 As InfoLabel
    Friend WithEvents TE_L_Pitch As InfoLabel
    Friend WithEvents TE_L_Step_Height As InfoLabel
    Friend WithEvents TE_L_T_Osc As InfoLabel
    Friend WithEvents TE_L_T_Width As InfoLabel
    Friend WithEvents TE_L_T_Stepover As InfoLabel
    Friend WithEvents TE_L_Stepover As InfoLabel
    Friend WithEvents TE_L_SDR_SD As InfoLabel
    Friend WithEvents TE_L_SDR_Vc As InfoLabel
    Friend WithEvents TE_L_Rpm As InfoLabel
    Friend WithEvents TE_L_Fz As InfoLabel
    Friend WithEvents TE_L_F As InfoLabel
    Friend WithEvents TE_L_Plunge_Angle As InfoLabel
    Friend WithEvents TE_L_Dpp As InfoLabel
    Friend WithEvents TE_L_Center_Dia As InfoLabel
    Friend WithEvents TE_V_Center_Dia As SteppedNumberBox
    Friend WithEvents TE_G_BR As PanelControl
    Friend WithEvents TE_B_T_Obenunten As ImageButton
    Friend WithEvents TE_G_M As PanelControl
    Friend WithEvents TE_C_TDD As ImageCheckBox
    Friend WithEvents TE_C_TDT As ImageCheckBox
    Friend WithEvents TE_L_TDH As InfoLabel
    Friend WithEvents TE_V_TDH As SteppedNumberBox
    Friend WithEvents TE_L_Z_Shift As InfoLabel
    Friend WithEvents TE_V_Z_Shift As SteppedNumberBox
    Friend WithEvents TE_L_LOC As InfoLabel
    Friend WithEvents TE_V_LOC As SteppedNumberBox
    Friend WithEvents TE_L_Flutes As InfoLabel
    Friend WithEvents TE_L_Diameter As InfoLabel
    Friend WithEvents TE_L_Tip_Dia As InfoLabel
    Friend WithEvents TE_L_H_Cut As InfoLabel
    Friend WithEvents TE_L_Offset As InfoLabel
    Friend WithEvents TE_L_R_Edge As InfoLabel
    Friend WithEvents TE_L_Angle As InfoLabel
    Friend WithEvents TE_G_LU As PanelControl
    Friend WithEvents TE_L_Name As InfoLabel

    Private Füllen As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub OnLoad(o As Object, e As EventArgs) Handles Me.Load
        RemoveHandler Global_Events.Change, AddressOf OnGlobalChange
        AddHandler Global_Events.Change, AddressOf OnGlobalChange
        RemoveHandler Global_Events.Tool_Change, AddressOf Update_TE
        AddHandler Global_Events.Tool_Change, AddressOf Update_TE
    End Sub

    Private Sub OnShown(o As Object, e As EventArgs) Handles Me.Shown
        Update_TE()
        ControlFields.Grid_Layout(Me, "", Nothing)
        ControlFields.Adjust_ClientSize(Me, False)
    End Sub

    ''' <summary>Fills every control from the selected tool.</summary>
    Public Sub Update_TE()
        If Not Visible OrElse TLS.Count = 0 Then Exit Sub
        Füllen = True
        For Each C As Control In All_Controls(Me)
            Dim P As ToolProperty = Prop_Of(C.Name)
            If TypeOf C Is SteppedNumberBox AndAlso C.Name.StartsWith("TE_V_") Then
                CType(C, SteppedNumberBox).Value = TLS.GetValueByName(P)
            ElseIf TypeOf C Is ImageCheckBox Then
                CType(C, ImageCheckBox).Checked = TLS.GetValueByName(P) = 1
            ElseIf TypeOf C Is ImageButton AndAlso C.Name.StartsWith("TE_B_T_") Then
                CType(C, ImageButton).Aktiv = TLS.GetToolType().ToString = C.Name.Substring(7)
            ElseIf TypeOf C Is ImageButton AndAlso P <> ToolProperty.None Then
                CType(C, ImageButton).Aktiv = TLS.GetValueByName(P) = 1
            ElseIf C.Name.StartsWith("TE_SDR_") Then
                Dim S As String = Set_Suffix(C.Name)
                Dim Rpm As Double = TLS.GetValueByName(Set_Prop(ToolProperty.Rpm, S))
                If C.Name.StartsWith("TE_SDR_Vc") Then
                    CType(C, SteppedNumberBox).Value = Math.PI * T_D("") * Rpm / 60
                ElseIf Rpm > 0 AndAlso T_Flutes("") > 0 Then
                    CType(C, SteppedNumberBox).Value = TLS.GetValueByName(Feed_Prop(S)) * 60 / (Rpm * T_Flutes(""))
                End If
            End If
            ' A locked tool only offers unlocking, the parameter sets and OK.
            If Not {"TE_B_Locked", "TE_B_OK", "TE_L_PS"}.Contains(C.Name) AndAlso Not TypeOf C Is PanelControl Then C.Enabled = Not TLS.Locked
        Next
        TE_E_Name.Text = TLS.GetString(ToolProperty.Name)
        TE_E_Comment.Text = TLS.GetString(ToolProperty.Comment)
        TE_P_Preview.BackgroundImage = TLS.Selected_TI.BMP
        TE_L_PS.Clear()
        For Each S As String In TLS.PS_List()
            TE_L_PS.Add_Zeile(TLS.PS_Name_Translate(S), 0, S)
        Next
        TE_L_PS.Set_S(TLS.PS_Name_Translate(TLS.Selected_TI.Selected_PS.Name), False)
        Füllen = False
    End Sub

    Private Sub OnGlobalChange(e As eInfo)
        If Füllen OrElse EV_Filter(e, "TE_") Then Exit Sub
        Dim P As ToolProperty = Prop_Of(e.Name)
        If e.Name.StartsWith("TE_V_") Then
            TLS.Upd_From_D(P, e.Value)
        ElseIf e.Name = "TE_E_Name" OrElse e.Name = "TE_E_Comment" Then
            TLS.Upd_From_S(P, e.TXT)
        ElseIf e.Name.StartsWith("TE_B_T_") Then
            TLS.Upd_From_S(ToolProperty.Type, e.Name.Substring(7))
        ElseIf e.Name.StartsWith("TE_C_") OrElse (e.Name.StartsWith("TE_B_") AndAlso P <> ToolProperty.None) Then
            ' On/off properties toggle between 1 and 0.
            TLS.Upd_From_D(P, SelectInt(TLS.GetValueByName(P) = 1, 0, 1))
        ElseIf e.Name.StartsWith("TE_SDR_") Then
            Dim S As String = Set_Suffix(e.Name)
            If e.Name.StartsWith("TE_SDR_Vc") Then
                ' Cutting speed gives the spindle speed at the tool diameter.
                If T_D("") > 0 Then TLS.Upd_From_D(Set_Prop(ToolProperty.Rpm, S), e.Value * 60 / (Math.PI * T_D("")))
            Else
                ' Chip load per flute gives the feed.
                TLS.Upd_From_D(Feed_Prop(S), e.Value * TLS.GetValueByName(Set_Prop(ToolProperty.Rpm, S)) * T_Flutes("") / 60)
            End If
        ElseIf e.Name = "TE_L_PS" Then
            TLS.ActivePs = e.Tag_S
        ElseIf e.Name = "TE_B_OK" Then
            Visible = False
            Exit Sub
        End If
        Update_TE()
    End Sub

    ''' <summary>The property a control name ends with (TE_V_Diameter: Diameter), None if it names none.</summary>
    Private Shared Function Prop_Of(Name As String) As ToolProperty
        For Each Pre As String In {"TE_V_", "TE_C_", "TE_B_", "TE_E_"}
            If Name.StartsWith(Pre) Then Return Strings.To_E(Name.Substring(Pre.Length), ToolProperty.None)
        Next
        Return ToolProperty.None
    End Function

    ''' <summary>The set suffix of a TE_SDR_ name: "" plain, "_F" finishing, "_D" drilling.</summary>
    Private Shared Function Set_Suffix(Name As String) As String
        Dim S As String = Name.Substring(Name.LastIndexOf("_"c))
        Return If(S = "_F" OrElse S = "_D", S, "")
    End Function

    Private Shared Function Set_Prop(P As ToolProperty, Suffix As String) As ToolProperty
        Return Strings.To_E(P.ToString & Suffix, P)
    End Function

    ''' <summary>The feed the chip load belongs to; drilling feeds along Z.</summary>
    Private Shared Function Feed_Prop(Suffix As String) As ToolProperty
        Return If(Suffix = "_D", ToolProperty.Fz_D, Set_Prop(ToolProperty.F, Suffix))
    End Function

    Private Shared Iterator Function All_Controls(Parent As Control) As IEnumerable(Of Control)
        For Each C As Control In Parent.Controls
            Yield C
            For Each K As Control In All_Controls(C)
                Yield K
            Next
        Next
    End Function

End Class
End Namespace
