' Runs a two-step inlay workflow on carve machining items. When shown in step 0, it saves a
' backup, takes default rough and rest tools from per-tool tallies over carve items, and derives
' default depths. Positive deletes open carve contours, rebuilds the drawing from the rest,
' recomputes each item and starts programming. Negative mirrors those contours inside a margin
' box, runs autosearch and programs again. Prog stores the step, which selects the enabled button,
' and OK restores the backup and closes.
Imports Calleza.ControlFields
Namespace Calleza
Public Class dlg_Inlay

    Public Schritt As Integer = 0 '0 = Klick auf Positiv, 1 = Klick auf Negativ
    ''' <summary>
    ''' Snapshot from mw.Save taken only in step 0; OK restores it, undoing the changes made by both
    ''' steps.
    ''' </summary>
    Private Backup As String = ""
    ''' <summary>
    ''' Starts as the current tool and is replaced by Start_Inlay only if at least one carve item
    ''' exists.
    ''' </summary>
    Private T1 As String = TLS.Tool
    Private TR As String = ""
    ''' <summary>
    ''' Largest offset-contour radius over carve items, only ever raised, starting at 0; it sets the
    ''' default positive depth.
    ''' </summary>
    Private R_Max As Double

#Region "Standards"

    Private Sub _L() Handles Me.Load
        ' Removing first keeps repeated loads from attaching _C twice.
        RemoveHandler Change, AddressOf _C
        AddHandler Change, AddressOf _C
    End Sub

    Private Sub _C(ByVal e As eInfo)
        If Updating Then Exit Sub
        If EV_Filter(e, "IL_") Then Exit Sub
        Select Case e.ContentType
            Case "Z_Pos"
                ' Negative depth stays twice the positive depth in both directions, e.g. positive
                ' 1.5 gives negative 3.
                IL_UD_Depth_Neg.Value = e.Value * 2
                Update_Inlay(False)
            Case "Z_Neg"
                IL_UD_Depth_Pos.Value = e.Value / 2
                Update_Inlay(False)


            Case "Update"
                Update_Inlay(False)

            Case "Positive"
                Create_Positive()

            Case "Negative"
                Create_Negative()

            Case "OK"
                mw.Restore_Backup(Backup)
                Me.Close()

        End Select
    End Sub

#End Region

#Region "Ablauf"

    Public Sub Start_Inlay()

        Dim om1 As New Dictionary(Of String, Integer)
        Dim om2 As New Dictionary(Of String, Integer)

        For Each o As MachiningItem In OBJ.Items
            If o.Kind = SelectionKind.Carve Then
                om1.Zählen(o.ToolRough)
                If o.ToolRest <> "" Then om2.Zählen(o.ToolRest)
                R_Max.SetIfHigher(o.OffsetContour.P_Max.R)
            End If

        Next

        If om1.Count > 0 Then T1 = om1.Max
        If om2.Count > 0 Then TR = om2.Max

        IL_LST_T1.Set_Tag_S(T1)
        IL_LST_TR.Set_Tag_S(TR)

        ' The upper limit is 0.475 of the depth for an unbounded radius, and the default value
        ' comes from R_Max.
        IL_UD_Depth_Pos.Max = T_R2Z(T1, Double.MaxValue, False, True, True, True) * 0.475
        IL_UD_Depth_Pos.Value = T_R2Z(T1, R_Max, False, True, True, True)

        IL_UD_Depth_Neg.Max = IL_UD_Depth_Pos.Max * 2
        IL_UD_Depth_Neg.Value = IL_UD_Depth_Pos.Value * 2


        Update_Inlay(False)

        Update_Layout()


    End Sub

    Public Sub Create_Positive()
        For Each o As MachiningItem In OBJ.Items
            ' Only carve items whose main contour is open at tolerance 0.01 get selected, so
            ' Del_SEL removes them and only closed shapes remain.
            o.Selected = (o.Kind = SelectionKind.Carve) AndAlso (Not o.MainContour.Is_Closed(0.01))
        Next
        OBJ.Del_SEL()

        DXF = New DxfDrawing(Nothing)
        For Each o As MachiningItem In OBJ.Items.Where(Function(F) F.Kind = SelectionKind.Carve)
            o.MainContour.ExportDxf()
        Next
        DXF.Tidy_Up(True, True)


        Dim tlo As Date = Now
        For Each o As MachiningItem In OBJ.Items.Where(Function(F) F.Kind = SelectionKind.Carve)
            ' Progress and a redraw happen at most every half second, with the fraction index over
            ' count minus one.
            If tlo.Timeout(0.5) Then
                CAM_MSG("OBJ_Autosearch", Nothing, OBJ.Items.IndexOf(o) / (OBJ.Items.Count - 1), False)
                Neuzeichnen(RenderQuality.Overlay, "")
            End If
            o.Previous_Carve_Result = New Contour2()
            o.Neuberechnen(False, False, False, True)
        Next

        CAM_MSG_CLR("OBJ_Autosearch", ResetState.None)

        Prog(1)

    End Sub

    Public Sub Create_Negative()
        ' The margin is twice the rough tool's radius at the negative depth, and it is later added
        ' around the area.
        Dim Rand As Double = T_Z2R(IL_LST_T1.Selected_Tag_S, IL_UD_Depth_Neg.Value) * 2
        Debugging.Write(CStr(Rand), "", "", "", "", "", "", "", "", "", "", "")

        ' The old drawing's area centre is read before DXF is replaced.
        Transform.P_Ref = DXF.Bereich.Mitte
        DXF = New DxfDrawing(Nothing)

        For Each o As MachiningItem In OBJ.Items.Where(Function(F) F.Kind = SelectionKind.Carve)
            o.MainContour.ExportDxf()
        Next

        OBJ.Select_All()
        OBJ.Del_SEL()

        DXF.Select_All()
        ' Flips x only, so the negative is the mirror image of the positive.
        DXF.Scale_Mirror_Selected(-1, 1)
        DXF.Tidy_Up(True, True)
        DXF.Bereich.Add_Rand(Rand)

        ' The widened area's box edges become lines, framing the mirrored shapes.
        For Each l As Segment2 In DXF.Bereich.Box
            DXF.Add_Line(l, 0, True, -1)
        Next
        DXF.Tidy_Up(True, True)

        Nullpunkt = DXF.Bereich.MinPoint

        TLS.Tool = IL_LST_T1.Selected_Tag_S
        mw.MW_LST_Tools.Refresh()

        Autosearch.Autosearch(False, False, False, False, False, False, True, False, False, False, 0, 0, 0, 0, False)

        Update_Inlay(True)

        Prog(2)

    End Sub

    ''' <summary>
    ''' Programming runs with the dialog hidden, and the new step is stored only after Programmieren
    ''' returns.
    ''' </summary>
    Private Sub Prog(ByVal Schritt As Integer)
        Me.Visible = False

        Return_Inlay = True
        Programming.Programmieren(False, False, False)

        Me.Schritt = Schritt
    End Sub

    Private Sub Update_Inlay(ByVal Negativ As Boolean)

        For Each o As MachiningItem In OBJ.Items.Where(Function(F) F.Kind = SelectionKind.Carve)

            o.ToolRough = IL_LST_T1.Selected_Tag_S
            ' In the negative pass the rest tool is set only when the checkbox is ticked.
            If Negativ = False OrElse IL_CHK_TR.Checked Then o.ToolRest = IL_LST_TR.Selected_Tag_S

            o.Tiefe_Soll = IL_UD_Depth_Pos.Value
            If Negativ Then o.Carve_Deepen = IL_UD_Depth_Pos.Value
            o.Tiefe_Start = 0

            ' The stepdown is the rough tool's diameter at 85% of depth for the positive pass, or
            ' at the floor-roughness depth for the negative pass.
            o.Carve_Zustellung_Override = T_Z2R(o.ToolRough, Negativ.SelectDouble(IL_UD_Depth_Pos.Value * 0.85, IL_UD_Floor_Roughness.Value)) * 2


            o.Carve_Is_Inlay = True

        Next


    End Sub

    Private Sub Update_Layout()

        Grid_Layout(IL_PNL_1, "RS", Nothing)
        ControlFields.U(IL_PNL_1, 0, 0, -1, -1, TriState.UseDefault, TriState.UseDefault, Nothing, Nothing, "NONE")

        Adjust_ClientSize(Me, False)

        ' After step 2, neither button is enabled.
        IL_BTN_Positive.Enabled = (Schritt = 0)
        IL_BTN_Negative.Enabled = (Schritt = 1)

    End Sub

    Private Sub _VC(ByVal o As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        DLG_Inlay_Open = Me.Visible
        If Me.Visible Then
            Hinweiskonturen.Clear()

            ' The backup and defaults are taken only before the first step, so reshowing after
            ' Prog keeps the user's settings.
            If Schritt = 0 Then Backup = mw.Save(True)
            If Schritt = 0 Then Start_Inlay()


            Update_Layout()
        End If
    End Sub

#End Region

End Class
End Namespace
