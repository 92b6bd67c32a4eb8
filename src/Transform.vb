' Holds the shared state of the interactive move, flip, scale and tile transforms for the current
' OBJ and DXF selection. Get_P_Ref resets this state and then rebuilds it from the selection:
' bounding areas, the reference point, the move frame, matching circles for snapping and sample
' edges. It also resets the numeric input fields. Paint draws the frame and the reference cross.
' Check_Mausaktion picks the mouse cursor from the distance to these shapes. All members are
' Shared, so only one transform session exists at a time.
Namespace Calleza
Public Class Transform

    Public Shared Schritt As Integer = 0
    Public Shared Winkel As Double = 0
    Public Shared Winkelvorschlag As Double

    Public Shared P_Ref As New _Punkt.Point4D(0)
    ''' <summary>
    ''' Used as the reference point when the selected item has no defined reference of its own and
    ''' this point is defined.
    ''' </summary>
    Public Shared P_Ref_DRW As New _Punkt.Point4D(-Double.MaxValue)

    Public Shared Bereich As New BoundingBox
    Public Shared Scale_Bereich As New BoundingBox

    Public Shared Rahmen As New Contour2
    Public Shared Wait_Large_Mouse_Move As Boolean = False
    ''' <summary>
    ''' Eight slots are filled from four quadrant lists using i Mod 4, so slots 0-3 and 4-7 draw
    ''' from the same quadrants.
    ''' </summary>
    Public Shared Snaps(7) As _Linie.Segment2

    Public Shared Circlesnap As _Punkt.Point4D
    Public Shared Circlelist As New List(Of _Punkt.Point4D)
    ''' <summary>
    ''' Clears all transform state and tidies up OBJ and DXF. Get_P_Ref calls this first, so nothing
    ''' from the previous selection survives.
    ''' </summary>
    Public Shared Sub Reset()
        Bereich = New BoundingBox
        Scale_Bereich = New BoundingBox
        Rahmen = New Contour2
        MW.Cursor = System.Windows.Forms.Cursors.Default
        Schritt = 0
        Winkel = 0
        Wait_Large_Mouse_Move = False
        OBJ.Tidy_Up()
        DXF.Tidy_Up(False, False)
        For i = 0 To 7 : Snaps(i) = Nothing : Next
        Circlesnap = New _Punkt.Point4D(Double.MinValue)
        Circlelist = New List(Of _Punkt.Point4D)
    End Sub

    ''' <summary>
    ''' Merges the selected areas of OBJ and DXF into one box; the flag is passed to OBJ only.
    ''' </summary>
    Public Shared Function Get_Sel_Area(Scale_Bereich As Boolean) As BoundingBox
        Return New BoundingBox({OBJ.Get_Selected_Area(Scale_Bereich), DXF.Selected_Area})
    End Function

    Public Shared Sub Get_P_Ref()
        Reset()

        If Any_Selected() Then
            Bereich = Get_Sel_Area(False)
            Scale_Bereich = Get_Sel_Area(True)

            Dim Selected = OBJ.SEL_Item
            ' Reference point priority: the selected item's own offset from its area centre, then
            ' P_Ref_DRW, then the centre of the selection area.
            If Not Selected Is Nothing AndAlso _Punkt.IsDefined(Selected.P_Ref) Then
                P_Ref = Selected.P_Ref + Selected.Bereich.Mitte
            ElseIf _Punkt.IsDefined(P_Ref_DRW) Then
                P_Ref = P_Ref_DRW
            Else
                P_Ref = Bereich.Mitte
            End If
            If CurrentMode = MachiningOperation.T_Move Then Rahmen = Bereich.To_Kontur(0)


            Circlesnap = New _Punkt.Point4D(Double.MinValue)
            ' When several drill, circular pocket or marker items are selected, the last one in
            ' the list sets Circlesnap.
            For Each i In OBJ.SEL_Items
                If IsInArray(i.Kind, SelectionKind.Drill, SelectionKind.Circular_Pocket, SelectionKind.Marker) Then Circlesnap = i.MainContour.First
            Next

            If _Punkt.IsDefined(Circlesnap) Then
                For Each K In DXF.Kreise
                    ' DXF circles whose radius matches the snap radius, compared by Gleich with 1,
                    ' are gathered as snap candidates.
                    If Gleich(K.P.R, Circlesnap.R, 1) Then Circlelist.Add(K.P)
                Next
            End If

            Dim WL(3) As List(Of _Linie.Segment2)
            Init(WL)
            For Each i In OBJ.SEL_Items
                For ii = 0 To i.MainContour.Count - 2
                    ' Each contour segment is sorted into one of four lists by the quadrant of its
                    ' midpoint relative to P_Ref.
                    WL(Quadrant(P_Ref, _Linie.Mitte(i.MainContour.Line_Old(ii)))).Add(i.MainContour.Line_Old(ii))
                Next
            Next
            For i = 0 To CNT(Snaps)
                If WL(i Mod 4).Count > 0 Then
                    ' Rnd() * (Count - 1) is converted to an integer index from 0 to Count - 1, so
                    ' one random segment from the quadrant is stored.
                    Snaps(i) = WL(i Mod 4)(Rnd() * (WL(i Mod 4).Count - 1))
                Else
                    Snaps(i) = Nothing
                End If
            Next

        End If

        'reset fields
        MW.MW_UD_T_Move_A.Value = 0
        MW.MW_UD_T_Move_X.Value = 0
        MW.MW_UD_T_Move_Y.Value = 0

        MW.MW_UD_T_Scale_Faktor.Value = 100
        ' With nothing selected, the width and height come from the fresh empty box set by Reset.
        MW.MW_UD_T_Scale_Width.Value = Scale_Bereich.Diagonal.X
        MW.MW_UD_T_Scale_Height.Value = Scale_Bereich.Diagonal.Y

        MW.MW_UD_T_Tile_AX.Value = 2
        MW.MW_UD_T_Tile_AY.Value = 1
        MW.MW_UD_T_Tile_AA.Value = 2
        ' Tile spacing defaults to the selection size plus 1 in each direction, so copies do not
        ' touch.
        MW.MW_UD_T_Tile_X.Value = Bereich.Diagonal.X + 1
        MW.MW_UD_T_Tile_Y.Value = Bereich.Diagonal.Y + 1
        MW.MW_UD_T_Tile_A.Value = 90

    End Sub
    Public Shared Sub Del_Temp()
        OBJ.TMP_Del()
        DXF.TMP_Del()
    End Sub
    Public Shared Function Any_Selected() As Boolean
        Return OBJ.Any_Selected OrElse DXF.Any_Selected
    End Function

    Public Shared Sub Paint(G As Graphics)
        If Any_Selected() Then

            ' The frame and its corner marks are drawn only when its first edge is longer than 10
            ' screen units.
            If CurrentMode = MachiningOperation.T_Move AndAlso SCR_Dist(_Linie.L2D(Rahmen.Line_Old(0))) > 10 Then
                For i = 0 To Rahmen.Count - 1
                    Draw_K(G, Rahmen.Points(i), 6, Pen_Green)
                Next
                Rahmen.Paint(G, Pen_Thick_Dotted_Green, False)
            End If

            ' In flip mode the cross arms are 5000 long, giving the two mirror axes through P_Ref.
            ' Otherwise it is a small marker of size 15.
            Draw_Kreuz_US(G, P_Ref, Pen_Thick_Green, SelectDouble(CurrentMode = MachiningOperation.T_Flip, 5000, 15))
        End If
    End Sub

    Public Shared Sub Check_Mausaktion()
        Dim C As System.Windows.Forms.Cursor = System.Windows.Forms.Cursors.Default

        If Any_Selected() Then
            Select Case CurrentMode
                Case MachiningOperation.T_Move
                    ' Later checks overwrite C, so the order gives priority: near P_Ref beats a
                    ' frame corner, which beats a frame edge, which beats a selected item.
                    Dim LineNR = Rahmen.Nearest_Line(Maus.End, False)
                    If SCR_Dist(OBJ.Nearest_Item(Maus.End, False, True, True, False).Abstand) < 15 OrElse SCR_Dist(DXF.Abstand_Closest_Selected_Line(Maus.End)) < 15 Then
                        C = Cursor_Move_XY
                    End If
                    If SCR_Dist(_Linie.A2D(LineNR, Maus.End)) < 15 Then
                        ' An edge that is more vertical than horizontal gives the X-move cursor,
                        ' otherwise the Y-move cursor.
                        If Math.Abs(_Linie.DX(LineNR)) < Math.Abs(_Linie.DY(LineNR)) Then
                            C = Cursor_Move_X
                        Else
                            C = Cursor_Move_Y
                        End If
                    End If

                    If SCR_Dist(Maus.End, Rahmen.Nearest_P(Maus.End)) < 15 Then C = Cursor_Rotate

                    If SCR_Dist(Maus.End, P_Ref) < 25 Then C = Cursor_Move_XY

                Case MachiningOperation.T_Flip
                    Dim dx = SCR_Dist_ABS(P_Ref.X - Maus.End.X)
                    Dim dy = SCR_Dist_ABS(P_Ref.Y - Maus.End.Y)

                    ' Within 15 screen units of either mirror axis through P_Ref, the nearer axis
                    ' picks the cursor.
                    If Min(dx, dy) < 15 Then
                        If dx < dy Then
                            C = Cursor_Move_X
                        Else
                            C = Cursor_Move_Y
                        End If
                    End If

            End Select
        End If

        ' The cursor is assigned only when it changes.
        If MW.Cursor <> C Then MW.Cursor = C

        Wait_Large_Mouse_Move = False
    End Sub

End Class
End Namespace
