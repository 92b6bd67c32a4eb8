' Drives an automatic overcut dialog for corners of the selected machining items. Any change of a
' control arrives through Global_Events.Change in _C, which reapplies the control limits in
' Set_Restraints and reruns Autofreifräsen as a preview. Showing the dialog clears existing
' overcuts, guesses a target edge length from the right-angle corners and previews. OK clears the
' preview, records an undo entry and runs the final pass. Hiding clears the markers and returns to
' selection mode.
Namespace Calleza
Public Class dlg_Overcut
    Inherits DialogForm
    Private MSG_Shown As Boolean = False

    Private Sub _L(o As Object, e As EventArgs) Handles Me.Load

        ' Removing before adding keeps a single subscription, so a reload does not make _C run
        ' twice per event.
        RemoveHandler Global_Events.Change, AddressOf _C
        AddHandler Global_Events.Change, AddressOf _C
        Me.OC_LST_Typ.Set_Index(0)
        Me.OC_UD_Angle.Value = 90
        Me.OC_UD_Tolerance.Value = 1
        Me.OC_CHK_Slots.Checked = False
        OC_CHK_Tenons.Checked = False
        Me.Set_Restraints()
    End Sub
    Private Sub Set_Restraints()
        ' The compensation range is always 80% to 120% of the target length, e.g. length 10 allows
        ' 8 to 12.
        Me.OC_UD_COMP.Min = Me.OC_UD_Length.Value * 0.8
        Me.OC_UD_COMP.Max = Me.OC_UD_Length.Value * 1.2

        ' Slots, tenons or list index 1 fix the corner criteria to exactly 90° with tolerance 1
        ' and lock those inputs.
        Dim Fest As Boolean = Me.OC_CHK_Slots.Checked OrElse Me.OC_CHK_Tenons.Checked OrElse Me.OC_LST_Typ.Selected_Index = 1

        If Fest Then
            Me.OC_UD_Angle.Value = 90
            Me.OC_UD_Angle.Value = 90
            Me.OC_UD_Tolerance.Value = 1
        End If

        For Each C As Control In {Me.OC_UD_Angle, Me.OC_UD_Tolerance, Me.OC_LBL_Angle, Me.OC_LBL_Tolerance}
            C.Enabled = Not (Fest)
        Next

        Me.OC_UD_Length.Enabled = Fest OrElse Me.OC_LST_Typ.Selected_Index = 2

        ' Compensation only matters when slots or tenons are checked, since only then is it passed
        ' on meaningfully.
        Me.OC_UD_COMP.Enabled = Me.OC_CHK_Slots.Checked OrElse Me.OC_CHK_Tenons.Checked

    End Sub

    Private Sub _KD(o As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then OK()
        If e.KeyCode = Keys.Escape Then Abbrechen()
    End Sub
    Private Sub _VC() Handles Me.VisibleChanged
        If Me.Visible = False Then
            modul_paint.Markierpunkte.Clear()
            modul_paint.Markierlinien.Clear()
            Arbeitsmodusmodul.AM_Start(MachiningOperation.Selektieren)
        Else
            Arbeitsmodusmodul.CurrentMode = MachiningOperation.Auto_Overcut
            ' Existing overcuts are cleared first so the preview starts from the bare contour.
            For Each I As MachiningItem In OBJ.SEL_Items
                I.Clear_Freifräsungen()
            Next
            Me.Guess_Length()
            Autofreifräsen(True)
            Me.Update_Layout()
        End If
    End Sub

    Private Sub _C(e As eInfo)
        ' When EV_Filter returns True the event is ignored; only events that pass it reach the
        ' code below.
        If EV_Filter(e, "OC_") Then Exit Sub
        If e.ContentType = "OK" Then OK() : Exit Sub
        If e.ContentType = "Cancel" Then Abbrechen() : Exit Sub
        ' A type change resets the angle and re-guesses the length before the limits are
        ' reapplied.
        If e.ContentType = "Typ" Then Me.OC_UD_Angle.Value = 90 : Guess_Length()

        Set_Restraints()

        Autofreifräsen(True)
    End Sub

    Public Sub OK()
        For Each I As MachiningItem In OBJ.SEL_Items.Where(Function(x) x.Automatisch_Freifräsbar)
            I.Clear_Freifräsungen()
        Next
        ' The undo entry is added after the preview overcuts are cleared and before the final,
        ' non-preview pass writes them.
        M_UNDO.UNDO_ADD(M_UNDO.UndoType.ALL, "DLG Overcut")
        Autofreifräsen(False)
        Schliessen()
    End Sub
    Public Sub Abbrechen()
        For Each I As MachiningItem In OBJ.SEL_Items.Where(Function(x) x.Automatisch_Freifräsbar)
            I.Clear_Freifräsungen()
        Next
        Schliessen()
    End Sub
    Public Sub Schliessen()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds a histogram of the lengths of edges meeting at near-right corners (88° to 92°),
    ''' rounded to 0.1. For example, a 40×20 rectangle counts 40 four times and 20 four times.
    ''' Max_Min then picks the target from it, with 10 used when nothing qualifies.
    ''' </summary>
    Private Sub Guess_Length()
        If OBJ.Any_Selected = False Then Exit Sub
        Dim LD As New Dictionary(Of Double, Integer)
        Dim EL As Double
        For Each I As MachiningItem In OBJ.SEL_Items.Where(Function(x) x.Automatisch_Freifräsbar)
            ' The contour without colinear points is cached once in K1_Copy, and later passes
            ' reuse it.
            If I.K1_Copy.Count = 0 Then
                I.MainContour.Kill_Colinearity(1)
                I.K1_Copy = I.MainContour.Copy(False, False)
            End If

            For XI As Integer = 0 To I.K1_Copy.Count - 1
                ' Hole contours run the other way, so the turn angle's sign is flipped to get the
                ' inner corner angle.
                If I_Range(180 - I.K1_Copy.TurnAngle(XI) * (I.Kind = SelectionKind.Hole).SelectInt(-1, 1), 88, 92) Then
                    For DX As Integer = -1 To 0
                        EL = Runden(L2D(I.K1_Copy.Line_Old(XI + DX)), 0.1)
                        If LD.ContainsKey(EL) Then LD(EL) += 1 Else LD.Add(EL, 1)
                    Next
                End If
            Next
        Next
        Me.OC_UD_Length.Value = (LD.Count > 0).SelectDouble(LD.Max_Min, 10)
        Me.OC_UD_COMP.Min = Me.OC_UD_Length.Value * 0.8
        Me.OC_UD_COMP.Max = Me.OC_UD_Length.Value * 1.2
        Me.OC_UD_COMP.Value = (LD.Count > 0).SelectDouble(LD.Max_Min, 10)
    End Sub

    ''' <summary>
    ''' Preview only sets markers and recomputes; the final pass is the same code with Preview
    ''' False.
    ''' </summary>
    Public Sub Autofreifräsen(Preview As Boolean)


        Markierpunkte.Clear()
        Markierlinien.Clear()
        If OBJ.Any_Selected = False Then Exit Sub
        Dim TR As Double = T_R("")
        Dim Außen As Boolean = Me.OC_LST_Typ.Selected_Tag_I = 1
        Dim Innen As Boolean = Me.OC_LST_Typ.Selected_Tag_I = 2

        Dim TL = Me.OC_UD_Length.Value
        ' The angle window is padded by 0.01 and clamped to 30..150; angle 90 with tolerance 1
        ' gives 88.99..91.01.
        Dim WIMIN = mathematik.Max(Me.OC_UD_Angle.Value - Me.OC_UD_Tolerance.Value - 0.01, 30)
        Dim WIMAX = mathematik.Min(Me.OC_UD_Angle.Value + Me.OC_UD_Tolerance.Value + 0.01, 150)

        If Außen Then WIMIN = 89 : WIMAX = 91
        Dim WI As Double
        For Each I As MachiningItem In OBJ.SEL_Items.Where(Function(x) x.Automatisch_Freifräsbar)

            ' Restoring from the cache keeps repeated previews from acting on an already modified
            ' contour.
            If I.K1_Copy.Count > 0 Then I.MainContour = I.K1_Copy.Copy(False, False)
            I.Freifräspunkte.Clear()
            For XI As Integer = 0 To I.MainContour.Count - 1
                WI = 180 - I.MainContour.TurnAngle(XI) * (I.Kind = SelectionKind.Hole).SelectInt(-1, 1)
                If I_Range(WI, WIMIN, WIMAX) Then
                    Dim DL As _Linie.Segment2 = I.MainContour.Line_Vor(XI)
                    Dim DL2 As _Linie.Segment2 = I.MainContour.Line_Nach(XI)
                    Dim DIV = L2D(DL)
                    Dim DIN = L2D(DL2)
                    Dim HasCorrectLengths = I_Tol_ABS(DIV, TL, 0.01) OrElse I_Tol_ABS(DIN, TL, 0.01)
                    ' Only for type tag 1 does a corner need an adjacent edge of the target
                    ' length, within 0.01.
                    Dim erlaubt = If((Not Außen) OrElse Innen, True, HasCorrectLengths)

                    Dim add As Boolean = False
                    For Each PA As Integer In {1, -1}
                        ' The search runs only for tag 2 or when a tag 1 corner was rejected, and
                        ' only for Part items.
                        If Not (erlaubt = False OrElse Innen) Then Continue For

                        Dim DL3 As _Linie.Segment2 = New _Linie.Segment2(I.MainContour.PointAt(XI), I.MainContour.PointAt(XI + PA))
                        If I.Kind <> SelectionKind.Part Then Continue For
                        Dim DIX As Double = L2D(DL3)
                        ' The edge to the neighbour must lie strictly between half the target
                        ' length and the target length.
                        If Not (DIX > TL / 2 AndAlso DIX < TL) Then Continue For

                        Dim SU As Double = 0
                        Dim PP As Integer = XI + PA
                        ' The walk covers at most CNT-2 further segments in direction PA, and it
                        ' stops early once 1.5 × TL has been summed.
                        Dim PE = XI + (I.MainContour.CNT - 2) * PA
                        For F As Integer = PP To PE Step PA
                            Dim DL4 = New _Linie.Segment2(I.MainContour.PointAt(F), I.MainContour.PointAt(F + PA))
                            SU += L2D(DL4)
                            ' A segment longer than TL/2 that is perpendicular within 1° closes
                            ' the edge, which is then extended to the intersection. A match with
                            ' TL within 0.01 accepts the corner.
                            If L2D(DL4) > TL / 2 AndAlso I_Tol_ABS(mathematik.Abs(Winkeldifferenz(DL4, DL3)), 90, 1) Then
                                DL3.End = _Linie.Geradenschnitt(DL4, DL3)
                                If I_Tol_ABS(L2D(DL3), TL, 0.01) Then erlaubt = True : add = True : Exit For
                            End If
                            If SU > 1.5 * TL Then Exit For
                        Next
                    Next

                    If erlaubt Then

                        If Preview Then Markierpunkte.Add(I.MainContour.PointAt(XI))

                        ' Offset points have Z 1. Other accepted corners get a point on the vertex
                        ' with Z 0, and each point's R holds the vertex index.
                        If Außen OrElse (Innen AndAlso I_Tol_ABS(WI, 90, 1) AndAlso (HasCorrectLengths OrElse add)) Then
                            ' For non-Part items the longer edge is chosen: the edges are swapped
                            ' and the new DL is reversed. DIV and DIN keep their original values.
                            If I.Kind <> SelectionKind.Part AndAlso DIV < DIN Then Swap(DL, DL2) : DL = Umdrehen(DL)

                            If I.Kind = SelectionKind.Part Then
                                If I_Tol_ABS(DIV, TL, 0.01) OrElse (DIV < DIN AndAlso Not I_Tol_ABS(DIN, TL, 0.01)) Then Swap(DL, DL2) : DL = Umdrehen(DL)
                            End If

                            ' The point lies along DL at the line's length plus TR.
                            I.Freifräspunkte.Add(Change_Z(Change_R(Interp_P2D(DL, L2D(DL) + TR), XI), 1))
                        Else
                            I.Freifräspunkte.Add(Change_Z(Change_R(I.MainContour.PointAt(XI), XI), 0))
                        End If
                    End If
                End If
            Next

            I.Toleranzanpassung(Me.OC_UD_Length.Value, Me.OC_UD_COMP.Value, Me.OC_CHK_Slots.Checked, Me.OC_CHK_Tenons.Checked)
            I.Neuberechnen(True, True, True, False)
        Next

        ' Redrawing happens once, after every item has been recomputed.
        Neuzeichnen(RenderQuality.Normal, "")
    End Sub

    Private Sub Update_Layout()
        ControlFields.Grid_Layout(Me, "RS", Nothing)
    End Sub
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub
End Class
End Namespace
