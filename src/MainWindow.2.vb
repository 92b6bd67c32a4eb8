' Partial main-window form that drives the canvas through timers and mouse handlers. A resize
' timer rebuilds the screen geometry and previews once the window settles, a simulation timer
' advances the playback position, and an info timer polls request flags. The move, rotate, scale
' and tile handlers turn mouse deltas into calls such as T_Shift, which keeps running totals in
' TS_DX, TS_DY and TS_DA, updates the numeric boxes and moves the selection around
' Transform.P_Ref. The Set_* helpers copy a SelectionState into edit controls and show a
' multi-selection text when its C is above 1.
Imports Calleza.ControlFields
Namespace Calleza
Partial Public Class MainWindow
    Inherits Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents T_ReSize As New Timer
    ''' <summary>
    ''' The handler stops the timer first, so it runs once per restart. While Startup is set it
    ''' re-arms itself and returns, so the rebuild waits until startup has finished.
    ''' </summary>
    Private Sub T_ReSize_T(ByVal o As Object, ByVal e As System.EventArgs) Handles T_ReSize.Tick
        T_ReSize.Stop()

        modul_paint.Screen.Suppress = False

        If Startup Then ' Diese Msg würde den Startupvorgang stören
            T_ReSize.Start()
            Exit Sub
        End If

        Update_MW(RenderQuality.Overlay)

        modul_paint.Screen.Height = MW_Anzeige.Height
        modul_paint.Screen.Width = MW_Anzeige.Width
        ' The centre is half the canvas size, so an 800 by 600 canvas gives (400, 300). ID changes
        ' on every resize that is applied.
        modul_paint.Screen.Center = New Point4D(MW_Anzeige.Width / 2, MW_Anzeige.Height / 2, 0, 0)
        modul_paint.Screen.ID += 1
        modul_paint.Screen.Resized = True

        If IsInArray(PM, ProcessingMode.STL_PREVIEW) Then
            STL.Create_Preview(False, True)
        End If

        If IsInArray(PM, ProcessingMode.STL_FREI, ProcessingMode.STL_BLOCK) Then
            STL.Create_Preview(True, True)
        End If

        ' This full redraw comes after the screen geometry and the previews have been updated.
        Neuzeichnen(RenderQuality.Complete_Update, "")
    End Sub

    Private Sub RestartResizeTimer() Handles Me.Resize, Me.Shown

        ' Every Resize or Shown calls Reset with 250, so a run of resize events ends in a single
        ' Tick after they stop.
        Reset(T_ReSize, 250)

    End Sub

    Private Sub OnCanvasEnter() Handles MW_Anzeige.MouseEnter
        ' The help id is "MW_Anzeige_Sim" in SIM mode and "MW_Anzeige" otherwise. Leaving the
        ' canvas clears it.
        F1TipId = "MW_Anzeige" & SelectText(PM = ProcessingMode.SIM, "_Sim", "")
    End Sub

    Private Sub OnCanvasLeave() Handles MW_Anzeige.MouseLeave
        F1TipId = ""
    End Sub

    ''' <summary>
    ''' Sim_Speed is a multiplier on the playback step. Sim_Pos is compared against
    ''' Gcode.Prog_Length.
    ''' </summary>
    Public Sim_Speed As Double = 1 ' Normal x1
    Public Sim_Pos As Double = 0
    Public Sim_Start_Item As Integer = 0
    Public Sim_Maus_Scroll As Boolean = False

    Public Sub Sim_Start()
        ' The item's Level indexes TN_Col, so only levels 0 to 3 are valid. Level 1 rows are blue
        ' and the other levels are black, each indented by Level * 20.
        Dim TN_Col() As Color = {Color.Black, Color.Blue, Color.Black, Color.Black}
        Me.MW_LST_SIM.Clear()
        For Each SIi As c_Simitem In Gcode.Sim_List

            MW_LST_SIM.Add_Zeile(SIi.Name, SIi.Level * 20, "", SIi, 0, TN_Col(SIi.Level), "", True)
        Next
        MW_LST_SIM.Refresh()

        ' The simulation starts with its position at the program end and its speed back at x1.
        Sim_Pos = Gcode.Prog_Length
        Sim_Speed = 1
        Sim_Start_Item = 0
        Complete_Simrepaint(RenderQuality.Complete)
    End Sub

    Friend WithEvents T_Sim As New Timer
    Private Sub T_Sim_T(ByVal o As Object, ByVal e As System.EventArgs) Handles T_Sim.Tick
        ' Once the advanced position reaches Prog_Length, it is clamped to the end, the timer
        ' stops and the play button is deactivated.
        If Pre_Inc(Sim_Pos, Sim_Speed) >= Gcode.Prog_Length Then
            Sim_Pos = Gcode.Prog_Length
            T_Sim.Stop()
            MW_BTN_SIM_Play.Aktiv = False
        End If
        Neuzeichnen(RenderQuality.Normal, "")
    End Sub

    Friend WithEvents t_Info As New Timer
    Private Sub t_Info_T() Handles t_Info.Tick
        ' The timer is stopped while the handler runs and restarted at the end, so ticks never
        ' overlap. Each flag is read through ReadAndReset.
        t_Info.Stop()

        If ReadAndReset(CAM_MSG_Refresh) Then
            MW_Anzeige.Refresh() ' Reaktivität der Punktanzeige verbessern 
        End If
        If ReadAndReset(SIM_TIP_Request) Then
            F1TipId = "MW_Anzeige_Sim"
            Tip_Center = MW_Anzeige
            ShowF1Tip()
        End If

        t_Info.Start()
    End Sub


    Private Sub T_Move_Flip_Scale_Mouse_Down()

        ' On a plain click the selection source comes from SM or a held key: O for nearest drawing
        ' entity, L for layer, F or D for file, and otherwise the nearest object.
        If Cursor = Cursors.Default Then
            If SM = SelectionSource.DRW OrElse KEY_P(Keys.O, True, False) Then
                DXF.Select_Nearest(Maus.Start)
            ElseIf SM = SelectionSource.LAYER OrElse KEY_P(Keys.L, True, False) Then
                DXF.Select_Layer(Maus.Start)
            ElseIf SM = SelectionSource.FILE OrElse KEY_P(Keys.F, True, False) OrElse KEY_P(Keys.D, True, False) Then
                DXF.Select_File(Maus.Start)
            Else
                OBJ.Select_Nearest(Maus.Start)
            End If

            If Transform.Any_Selected() Then
                Transform.Get_P_Ref()
                ' A successful selection arms a drag that waits for a large mouse move, so a click
                ' does not nudge what it just selected.
                Transform.Wait_Large_Mouse_Move = True
                Cursor = Cursor_Move_XY
            Else
                Transform.Reset()
            End If
        End If

        ' In flip mode the X-axis cursor flips with -1 and the Y-axis cursor with +1.
        If Cursor = Cursor_Move_X AndAlso CurrentMode = MachiningOperation.T_Flip Then
            T_Flip(-1)
        End If

        If Cursor = Cursor_Move_Y AndAlso CurrentMode = MachiningOperation.T_Flip Then
            T_Flip(+1)
        End If

        Update_MW(RenderQuality.Overlay)
    End Sub

    Public Sub T_Ref_Maus_Up()
        ' The undo entry is recorded first. Selected objects take the snap point as their
        ' reference point before selected drawing entities are considered, and either case returns
        ' to the last mode through AM_Start(AM_Last).
        UNDO_ADD(UndoType.OBJ, "T_Ref")
        If OBJ.Any_Selected() Then
            OBJ.Set_Referenzpunkt(PS.SnapPoint)
            AM_Start(AM_Last)
            Exit Sub
        End If
        If DXF.Any_Selected() Then
            Transform.P_Ref_DRW = PS.SnapPoint
            AM_Start(AM_Last)
            Exit Sub
        End If

        ' With nothing selected, the nearest object is selected, its reference point is fetched
        ' and snapping is set to Auto.
        OBJ.Select_Nearest(Maus.Start)
        Transform.Get_P_Ref()
        PS.Modus = SnapMode.Auto
        Update_MW(RenderQuality.Overlay)
    End Sub

    Private Sub T_Move_Mouse_L_Move()
        ' Holding Shift suppresses moving entirely.
        If KEY_SHIFT() Then Exit Sub
        If Transform.Wait_Large_Mouse_Move Then
            ' The drag is ignored until the mouse delta, measured in screen units by SCR_Dist,
            ' reaches 20.
            If SCR_Dist(VEC_L(Delta(Maus))) < 20 Then Exit Sub
            Transform.Wait_Large_Mouse_Move = False
        End If


        If Cursor = Cursor_Rotate Then
            Dim DA As Double = Winkel(Transform.P_Ref, Maus.End) - Winkel(Transform.P_Ref, Maus.Start)
            ' With grid align on, the rotation step is rounded with Runden to a step of 15.
            If MW_CHK_T_Grid_Align.Checked Then DA = Runden(DA, 15)
            T_Shift(Da:=DA)
            ' Maus.Start only advances when a step was applied. With grid align, small rotations then
            ' add up until rounding to 15 gives a nonzero step, instead of being lost on every
            ' move.
            If DA Then Maus.Start = Maus.End
            Exit Sub
        End If

        Dim DX = Maus.End.X - Maus.Start.X
        Dim DY = Maus.End.Y - Maus.Start.Y

        ' Within 30 screen units of the reference point, the delta comes from the snap point PS.SnapPoint,
        ' so the reference point lands exactly on it.
        If SCR_Dist(Distance2D(Transform.P_Ref, Maus.End)) < 30 Then
            DX = PS.SnapPoint.X - Transform.P_Ref.X
            DY = PS.SnapPoint.Y - Transform.P_Ref.Y

        ElseIf MW_CHK_T_Grid_Align.Checked Then
            ' A grid value of zero on an axis falls back to rounding that axis with a step of 1.
            If modul_paint.Screen.Grid.X Then
                DX = Runden(DX, modul_paint.Screen.Grid.X)
            Else
                DX = Runden(DX, 1)
            End If

            If modul_paint.Screen.Grid.Y Then
                DY = Runden(DY, modul_paint.Screen.Grid.Y)
            Else
                DY = Runden(DY, 1)
            End If

        End If

        ' The cursor picks the axis: X only, Y only, or both.
        If Cursor = Cursor_Move_X Then
            T_Shift(Dx:=DX)
        End If

        If Cursor = Cursor_Move_Y Then
            T_Shift(Dy:=DY)
        End If

        If Cursor = Cursor_Move_XY Then
            T_Shift(Dx:=DX, Dy:=DY)
        End If

        ' Maus.Start advances by the applied delta, not to Maus.End. The part cut off by grid rounding
        ' carries over into the next move.
        Maus.Start.X += DX
        Maus.Start.Y += DY
    End Sub

    Private Sub T_Scale_Mouse_L_Move()
        ' The scale factor is the ratio of the new distance to the old one. For example, moving
        ' from 10 to 15 units away gives 1.5. A start distance of 0 yields 1, which avoids
        ' dividing by zero.
        Dim F = Distance2D(Transform.P_Ref, Maus.Start) ' Abstand zum bezugspunkt wird als fakto für Skalierung ausgewertet
        Dim N = Distance2D(Transform.P_Ref, Maus.End)

        T_Scale(SelectDouble(F > 0, N / F, 1), Nothing)

        ' Resetting Maus.Start makes each move apply only the factor since the last move, so
        ' successive factors multiply.
        Maus.Start = Maus.End
    End Sub

    Private Sub T_Tile_Mouse_L_Move()

        Dim V = OBJ.Get_Bereich(True, SelectionKind.All, False).MinPoint

        ' When the mouse is nearer the area's minimum point horizontally than vertically, the Y
        ' tile box changes by the vertical delta. Otherwise the X box changes by the horizontal
        ' delta.
        If Math.Abs(Maus.End.X - V.X) < Math.Abs(Maus.End.Y - V.Y) Then
            MW_UD_T_Tile_Y.Value += Delta(Maus).Y
        Else
            MW_UD_T_Tile_X.Value += Delta(Maus).X
        End If

        T_Tile(True)

        Maus.Start = Maus.End
    End Sub

    Public Sub TS_CLR()
        ' This clears the running totals that T_Shift accumulates between undo entries.
        TS_DX = 0
        TS_DY = 0
        TS_DA = 0
    End Sub

    Sub T_Shift(Optional DX As Double = 0, Optional DY As Double = 0, Optional DA As Double = 0, Optional Set_UD As Boolean = True, Optional Undo As Boolean = False)
        ' All-zero deltas return early unless Undo is set. Calling with only Undo:=True therefore
        ' records an undo entry and clears the totals.
        If DX = 0 AndAlso DY = 0 AndAlso DA = 0 AndAlso Not Undo Then Exit Sub

        If Not Transform.Any_Selected() Then
            ' Without any selection the transform state is reset and nothing is moved.
            Transform.Reset()
            Exit Sub
        End If

        TS_DX += DX
        TS_DY += DY
        TS_DA += DA

        ' The undo entry is added after this call's deltas are added to the totals, and the totals
        ' are then cleared.
        If Undo Then
            UNDO_ADD(UndoType.T_Move, "T_Shift")
            TS_CLR()
        End If


        If Set_UD Then
            MW_UD_T_Move_X.Value += DX
            MW_UD_T_Move_Y.Value += DY
            ' The angle box moves opposite to DA.
            MW_UD_T_Move_A.Value -= DA
        End If

        If DX <> 0 OrElse DY <> 0 Then
            OBJ.Shift_Selected(DX, DY)
            DXF.Shift_Selected(DX, DY)
            ' The selected objects, the drawing entities, the frame and the reference point all
            ' shift by the same delta, which keeps them aligned.
            Transform.Rahmen.T_Shift(DX, DY)

            Transform.P_Ref += New Point4D(DX, DY, 0, 0)
        End If

        If DA Then
            ' The rotation is centred on the current reference point.
            Dim R As New Rotation2D(DA, Transform.P_Ref)
            OBJ.Rotate_Selected(R)
            DXF.Rotate_Selected(R)
            Transform.Rahmen.T_Rotate(R)

            R.RotateInPlace(Transform.P_Ref)
        End If

        ' Only a shift that touches selected drawing entities marks the drawing as dirty.
        If DXF.Count_Selected() Then DXF.Dirty = True

        Neuzeichnen(RenderQuality.Normal, "")
    End Sub

    Private Braille_MSG As Boolean = False

    Friend WithEvents T_DXF_Edit As New Timer
    Friend WithEvents T_Text_Type As New Timer
    Friend WithEvents T_Init As New Timer
    Dim T_Init_C As Integer = 0
    Dim Init_Ctrls_Done As Boolean = False

    Public Restore_Backup_Pointer As Integer = 0

    Dim _lastMouseX As Integer = 0
    Dim _lastMouseY As Integer = 0

    Public Ignore_1_Keypress As Boolean = False

    Public Text_Typing_Cache As String = ""

    Private Sub Set_Tool(ByRef L As SelectionState)
        ' The tool is set only when C is above 0. Exactly one selected value sets it to S, and
        ' several set it to an empty string.
        If L.C > 0 Then
            TLS.Tool = SelectText([L].C = 1, [L].S, "")
            MW_LST_Tools.Scroll_To_Tool("", False)
        End If
    End Sub

    Private Sub Set_Txt(ByRef L As SelectionState, C As EditField, Optional TXT_None As String = "")
        ' A single empty value shows the translated TXT_None in light grey. Several values show
        ' the multi-selection text in grey, and a single value shows S in black. A C of 0 leaves
        ' the field unchanged.
        If [L].C = 1 AndAlso [L].S = "" Then U(C, -1, -1, -1, -1, TriState.UseDefault, TriState.UseDefault, Nothing, Color.LightGray, Sprache.T(TXT_None, Nothing, True, 0))
        If [L].C > 1 Then U(C, -1, -1, -1, -1, TriState.UseDefault, TriState.UseDefault, Nothing, Color.Gray, Ü("MULTI_SELECTION", Nothing))
        If [L].C = 1 AndAlso [L].S <> "" Then U(C, -1, -1, -1, -1, TriState.UseDefault, TriState.UseDefault, Nothing, Color.Black, [L].S)
    End Sub

    Private Sub Set_UD(ByRef L As SelectionState, C As SteppedNumberBox, Optional NA As Boolean = False)
        ' When NA is set, only the text is overridden and the step bounds are left alone.
        If NA Then
            C.Override_Text(Ü("NOT_APPLICABLE", Nothing))
            Exit Sub
        End If
        C.Next_UP_Value = L.MAX
        C.Next_DN_Value = L.MIN
        ' With nothing selected, the value is set to Double.MinValue and "---" is shown.
        If L.C = 0 Then
            C.Value = Double.MinValue
            C.Override_Text("---")
        End If
        If L.C = 1 Then
            C.Text_Override = False
            C.Value = L.V
        End If
        If L.C > 1 Then C.Override_Text(Ü("MULTI_SELECTION", Nothing))
    End Sub


    Private Sub Set_LST(ByRef L As SelectionState, C As DropDown)
        If L.C = 0 Then
            C.Text = ""
        ElseIf L.C = 1 Then
            ' A single value selects the index given by L.V, converted with CInt.
            C.Set_Index(CInt(L.V))
        Else
            C.Text = Ü("Diverse", Nothing)
        End If
    End Sub

    Private Sub Set_LST_Tool(ByRef L As SelectionState, C As DropDown)

        ' One value selects the entry by its tag string. Zero or several values clear the tag to
        ' -1 and show "Diverse".
        If L.C = 1 Then C.Set_Tag_S(L.S)
        If L.C <> 1 Then
            C.Set_Tag_I(-1)
            C.Text = Ü("Diverse", Nothing)
        End If
    End Sub

End Class
End Namespace
