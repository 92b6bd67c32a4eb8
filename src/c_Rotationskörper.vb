' Normalizes two closed DXF contours so the part hangs below Y = 0 with its left edge on the axis
' X = 0 and the cutter profile F sits on the origin, then derives turning paths from them.
' Aktualisieren stores the allowances and limits, builds the offset contours and calls Calc, which
' fills Offset_R, Offset_F and the horizontal clearing lines. Prog_Schruppen turns those lines
' into G-code and Prog_Schlichten follows Offset_F. Paint draws all of it, with X mirrored about
' the axis.
Namespace Calleza
''' <summary>
''' Builds a turned part from two closed DXF contours: the part and the cutter profile F.
''' Valid stays False on every early exit of the constructor.
''' </summary>
Public Class c_Rotationskörper
    Public Schrittweite As Double = 0.1
    Public Valid As Boolean = False

    Public Offset_R As Contour2
    Public Offset_F As Contour2

    Public RoughToolName As String = ""
    Public FinishToolName As String = ""
    Public Shift_Down As Double = 0

    Public Stepover_R As Double = 0
    Public Stepover_F As Double = 0

    Private Räumlinien As New List(Of _Linie.Segment2)

    Public Tiefe As Double = 0
    Public H_Fräser As Double = 0

    Public RoughRadius As Double
    Public FinishRadius As Double

    Private Objekt_Original As Contour2
    Private O_Paint_R As Contour2
    Private O_Paint_L As Contour2
    Private O_R As Contour2
    Private O_F As Contour2
    Private F As Contour2

    Private A_R As Double = 0
    Private A_F As Double = 0
    Private DPP_R As Double = 0
    Private DPP_F As Double = 0

    Public R_Min As Double = 0
    Public R_Max As Double = 0
    Public ZLimit As Double = 0
    Public Z_Add As Double = 0

    Private printed As Boolean = False
    Private Calc_Run As Boolean = False

    Public Sub New()
        Nullpunkt = Nothing
        OBJ.Items.Clear()
        Dim LK As New List(Of Contour2)
        With DXF
            If .C_Lines = 0 Then Exit Sub
            ' Used flags are cleared first so the Used test below reflects only contours traced in
            ' this run.
            .Unuse_All()
            For i As Integer = 0 To .C_Lines - 1
                If Not .Lines(i).Used AndAlso .Lines(i).Aktiv Then
                    Automatik.Automatik(DXF, .Lines(i).Start, True, i)
                    If Vorschau.Count = 0 Then Debugging.Write("Nichts gefunden", "", "", "", "", "", "", "", "", "", "", "") : Exit Sub
                    If Not Vorschau.Is_Closed(0.01) Then Debugging.Write("Kontur nicht geschlossen", "", "", "", "", "", "", "", "", "", "", "") : Exit Sub
                    LK.Add(Vorschau.Copy(False, False))
                End If
            Next
        End With
        ' Any count but two aborts; with two, the one whose bounding box reaches lower becomes
        ' the part and the other becomes F.
        If LK.Count > 2 Then Debugging.Write("Zu viele Konturen", "", "", "", "", "", "", "", "", "", "", "") : Exit Sub
        If LK.Count < 2 Then Exit Sub
        Objekt_Original = LK.First
        If LK.Count = 2 Then F = LK.Last
        If LK.Count = 2 AndAlso New BoundingBox(LK.First, True).MinPoint.Y > New BoundingBox(LK.Last, True).MinPoint.Y Then Objekt_Original = LK.Last : F = LK.First

        ' Moves the part so its bounding box starts at X = 0 and ends at Y = 0. A box spanning Y 5
        ' to 25 shifts by -5 - 20 = -25 and then spans -20 to 0, so Tiefe becomes 20 and
        ' RoughRadius becomes the box width.
        Dim LI As New BoundingBox(Objekt_Original, True) : Objekt_Original.Shift_Me(New _Punkt.Point4D(-LI.MinPoint.X, -LI.MinPoint.Y - LI.Diagonal().Y, 0, 0))
        LI = New BoundingBox(Objekt_Original, True) : Tiefe = LI.Diagonal().Y : RoughRadius = LI.MaxPoint.X
        ' The cutter profile is moved so its lower left corner lies on the origin; its width
        ' becomes FinishRadius and its height H_Fräser.
        Dim LI2 As New BoundingBox(F, True) : F.Shift_Me(New _Punkt.Point4D(-LI2.MinPoint.X, -LI2.MinPoint.Y, 0, 0)) : LI2 = New BoundingBox(F, True) : FinishRadius = LI2.MaxPoint.X : H_Fräser = LI2.MaxPoint.Y

        If Objekt_Original.Is_Uhrzeigersinn() Then Objekt_Original.Umdrehen_Me()
        Objekt_Original.Count -= 1
        Valid = True
    End Sub

    Public Sub Paint(ByVal G As Graphics)
        ' Gray marks the stock up to Y = 0. The white copies of F along Offset_R below erase what
        ' the cutter sweeps, and the dashed line at X = 0 is the rotation axis.
        Fill_Rect(G, New _Punkt.Point4D(-1000, -1000, 0, 0), New _Punkt.Point4D(1000, 0, 0, 0), Brushes.Gray)
        If F IsNot Nothing Then F.Paint(G, Pens.Red, False)
        If O_Paint_L IsNot Nothing AndAlso O_Paint_R IsNot Nothing Then
            For Each XK In {O_Paint_L, O_Paint_R}
                G.FillPolygon(Brush_Callezablau, XK.To_Scr_Polygon())
                XK.Paint(G, Pens.Black, False)
            Next
        End If
        If O_R IsNot Nothing Then O_R.Paint(G, Pens.Black, False)
        If O_F IsNot Nothing Then O_F.Paint(G, Pens.Gray, False)
        For Each XL In Räumlinien : Draw_L(G, XL, Pens.Crimson, True) : Next
        Draw_L(G, New _Linie.Segment2(0, -1000, 0, 1000), Pen_Thick_Dashed_Black, False)
        If Offset_R IsNot Nothing Then
            Offset_R.Paint(G, Pen_Thick_Crimson, False)
            For i As Integer = 0 To Offset_R.Count - 1
                Dim XK = F.Copy(False, False)
                XK.T_Shift(Offset_R.Points(i).X, Offset_R.Points(i).Y)
                G.FillPolygon(Brushes.White, XK.To_Scr_Polygon())
                G.FillPolygon(Brushes.White, XK.Mirror(-1, 1, Offset_R.Points(i)).To_Scr_Polygon())
            Next
        End If
        If F IsNot Nothing Then
            G.FillPolygon(Brushes.DimGray, F.To_Scr_Polygon())
            G.FillPolygon(Brushes.DimGray, F.Mirror(-1, 1, Nothing).To_Scr_Polygon())
        End If
    End Sub

    ''' <summary>
    ''' Stores the allowances, step-downs and radial limits, rebuilds the roughing offset O_R and
    ''' the finishing offset O_F lowered by Z_Add, and recomputes the path from O_R only; O_F is
    ''' just drawn.
    ''' </summary>
    Public Sub Aktualisieren(ByVal AR As Double, ByVal AF As Double, ByVal DPP_R As Double, ByVal DPP_F As Double, ByVal R_Min As Double, ByVal R_Max As Double, ByVal Z_Lim As Double, ByVal Z_Add As Double)
        Me.A_R = AR
        Me.A_F = AF
        Me.DPP_R = DPP_R
        Me.DPP_F = DPP_F
        Me.R_Min = R_Min
        Me.R_Max = R_Max
        Me.ZLimit = mathematik.Min(Z_Lim, Tiefe)
        Me.Z_Add = Z_Add
        O_R = New _Offset(SelectionKind.Part, Direction.Direct, A_R, Objekt_Original, False, False).Offset : O_R.T_Shift(0, -Z_Add)
        O_F = New _Offset(SelectionKind.Part, Direction.Direct, A_F, Objekt_Original, False, False).Offset : O_F.T_Shift(0, -Z_Add)
        O_Paint_R = Objekt_Original.Copy(False, False) : O_Paint_R.T_Shift(0, -Z_Add)
        O_Paint_L = O_Paint_R.Copy(False, False) : O_Paint_L.T_Mirror(-1, 1, Nothing)
        Neuzeichnen(RenderQuality.Normal, "")

        Calc(O_R)

    End Sub

    ''' <summary>
    ''' Smallest vertical distance between any point of PL, moved by Shift, and those segments of LL
    ''' whose X range covers that point, or Double.MaxValue when none does. E.g. point (2,5) over
    ''' segment (0,0)-(4,4) gives 5 - 2 = 3.
    ''' </summary>
    Public Function MeasureGapY(ByVal PL() As _Punkt.Point4D, ByVal LL() As _Linie.Segment2, ByVal Shift As _Punkt.Point4D) As Double
        MeasureGapY = Double.MaxValue
        For Each XP In PL
            XP += Shift
            For Each XL In LL
                If XL.Start.X > XL.[End].X Then XL = New _Linie.Segment2(XL.[End], XL.Start)

                If XP.X >= XL.Start.X AndAlso XP.X <= XL.[End].X Then
                    MeasureGapY.SetIfLower(Math.Abs(XP.Y - _Linie.Interp_X(XL, XP.X).Y))
                End If
            Next
        Next
    End Function

    Public Function MeasureGapX(ByVal PL() As _Punkt.Point4D, ByVal LL() As _Linie.Segment2, ByVal Shift As _Punkt.Point4D) As Double
        MeasureGapX = Double.MaxValue
        For Each XP In PL
            XP += Shift
            For Each XL In LL
                If XL.Start.Y > XL.[End].Y Then XL = New _Linie.Segment2(XL.[End], XL.Start)

                If XP.Y >= XL.Start.Y AndAlso XP.Y <= XL.[End].Y Then
                    MeasureGapX.SetIfLower(Math.Abs(XP.X - _Linie.Interp_Y(XL, XP.Y).X))
                End If
            Next
        Next
    End Function

    ''' <summary>
    ''' Finds where the cutter can sit over O: first by dropping it vertically at each X step, then
    ''' by sliding it sideways along steep walls, giving OR3.
    ''' </summary>
    Public Sub Calc(ByVal O As Contour2)
        Calc_Run = True

        Dim AZL = ZLimit + Z_Add

        ' The cutter is F plus its mirror in X. For F with 5 points, FPL holds 10 points and FLL
        ' holds 8 segments.
        Dim FPL(F.Count * 2 - 1) As _Punkt.Point4D
        Dim FLL(F.Count * 2 - 3) As _Linie.Segment2
        For i As Integer = 0 To F.Count - 1
            FPL(i * 2) = F.Points(i)
            FPL(i * 2 + 1) = _Punkt.Scale_Mirror(F.Points(i), -1, 1, Nothing)
        Next
        For i As Integer = 0 To F.Count - 2
            FLL(i * 2) = F.Line_Old(i)
            FLL(i * 2 + 1) = F.Line_Old(i)
            _Linie.Scale_Mirror_Me(FLL(i * 2 + 1), -1, 1, Nothing)
        Next

        Dim OPL(O.Count - 1) As _Punkt.Point4D
        Dim OLL(O.Count - 2) As _Linie.Segment2
        For i As Integer = 0 To O.Count - 1
            OPL(i) = O.Points(i)
        Next
        For i As Integer = 0 To O.Count - 2
            OLL(i) = O.Line_Old(i)
        Next

        ' The cutter starts 10000 above each sample. The smaller gap (cutter points onto part
        ' segments, or part points onto cutter segments with the shift reversed) is how far it can
        ' drop.
        Dim Pos As Double = 10000
        Dim OR2 As New Contour2
        For i As Double = R_Min To R_Max Step Schrittweite
            Dim XP As New _Punkt.Point4D(i, Pos, 0, 0)
            Dim A = mathematik.Min(MeasureGapY(FPL, OLL, XP), MeasureGapY(OPL, FLL, -XP))
            ' With A = 10003 the cutter reaches -3; if ZLimit + Z_Add = 2 it stops at -2. A sample
            ' with no overlapping segment gets A = Double.MaxValue and so lands at -AZL.
            OR2.Add(New _Punkt.Point4D(i, mathematik.Max(Pos - A, -AZL), 0, 0))
            Suggest_Repaint(False)
            DoEvents_Sleep(10)
        Next
        For i As Integer = 0 To OR2.Count - 1
            mathematik.ClampInPlace(OR2.Points(i).Y, -AZL, Double.MaxValue)
        Next

        Dim OR3 As New Contour2(New _Punkt.Point4D(R_Min, Tiefe, 0, 0))
        For i As Integer = 0 To OR2.Count - 2

            Dim P0 = OR2.Points(i), P1 = OR2.Points(i + 1)
            OR3.Add(P0)
            ' A jump of more than three steps is filled by probing sideways from the lower
            ' sample's X toward the higher one, one step in Y at a time, skipping levels above 0.
            ' E.g. for P0 (1.0,-5), P1 (1.1,-2) and step 0.1, D = 1 and RAR = 1.0, giving points
            ' (1.0 + A, j) for j from -4.9 to -2.1.
            If Math.Abs(P0.Y - P1.Y) > Schrittweite * 3 Then
                Dim D As Double = Math.Sign(P1.Y - P0.Y)
                Dim RAR = P0.X : If P1.Y < P0.Y Then RAR = P1.X
                For j As Double = P0.Y + D * Schrittweite To P1.Y - D * Schrittweite Step D * Schrittweite
                    If j > 0 Then Exit For
                    Dim XP As New _Punkt.Point4D(RAR, j, 0, 0)
                    Dim A = mathematik.Min(MeasureGapX(FPL, OLL, XP), MeasureGapX(OPL, FLL, -XP))
                    OR3.Add(New _Punkt.Point4D(RAR + A * D, j, 0, 0))
                    Suggest_Repaint(False)
                    DoEvents_Sleep(10)
                Next
            End If
        Next

        OR3.Add(OR2.Last)
        OR3.Add_C(New _Punkt.Point4D(R_Max, OR3.Last.Y, 0, 0), 0.01, True)
        OR3.Add(New _Punkt.Point4D(R_Max, Tiefe, 0, 0))

        For i As Integer = 0 To OR3.Count - 1
            mathematik.ClampInPlace(OR3.Points(i).Y, -AZL, Double.MaxValue)
        Next

        Calc_Räumlinien(OR3)

        Offset_R = OR3.Copy(False, False)
        Offset_F = OR3.Copy(False, False)

        Neuzeichnen(RenderQuality.Normal, "")

        Calc_Run = False
    End Sub

    ''' <summary>
    ''' The clearing lines are rebuilt from the loaded Offset_R using the current ZLimit, Z_Add and
    ''' DPP_R, which the file does not hold.
    ''' </summary>
    Public Sub Load()
        SerializeState(New BinaryFile("d:\temp\SOR.dat", True, False, False, True, False))
        Calc_Räumlinien(Offset_R)
    End Sub

    ''' <summary>
    ''' Passes RoughRadius, FinishRadius, Tiefe, Offset_R and Offset_F through F in this fixed
    ''' order, which every file handled here must follow; F is closed even if a step throws.
    ''' </summary>
    Public Sub SerializeState(ByVal F As BinaryFile)
        Try
            F.IoDouble(RoughRadius) : F.IoDouble(FinishRadius) : F.IoDouble(Tiefe) : F.IoContourItem(Offset_R) : F.IoContourItem(Offset_F)
        Finally
            F.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Cuts K at levels DPP_R apart, from one step above -(ZLimit + Z_Add) up to 0, and pairs the
    ''' sorted crossings into segments; a level with an odd crossing count adds nothing. E.g. ZLimit
    ''' 6, Z_Add 0 and DPP_R 2 give levels -4, -2 and 0.
    ''' </summary>
    Public Sub Calc_Räumlinien(ByVal K As Contour2)
        Räumlinien.Clear()
        For Z As Double = -ZLimit - Z_Add + DPP_R To 0 Step DPP_R
            Dim L = K.Schnittpunktliste(Z)
            L.Sort()
            If L.Count Mod 2 = 0 Then
                For i As Integer = 0 To L.Count - 1 Step 2
                    Räumlinien.Add(New _Linie.Segment2(L(i), Z, L(i + 1), Z))
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes and returns the next line: preferably one overlapping LL and exactly DPP_R lower,
    ''' ranked by End.X; failing that, one on the highest remaining level. L must not be empty, as
    ''' PosI would stay -1.
    ''' </summary>
    Public Function Next_Räumlinie(ByVal L As List(Of _Linie.Segment2), ByVal LL As _Linie.Segment2) As _Linie.Segment2
        Dim Pos As Double = Double.MinValue
        Dim PosI As Integer = -1
        For i As Integer = 0 To L.Count - 1
            If _Linie.Überlappend(L(i), LL) AndAlso (LL.Start.Y - L(i).Start.Y).Ungefähr(DPP_R) Then
                IntHelper.SetHighestWithIndex(PosI, L(i).[End].X, Pos, i)
            End If
        Next

        If PosI = -1 Then
            Pos = Double.MinValue
            Dim ZO As Double = Double.MinValue : For Each XMMR In L : ZO.SetIfHigher(XMMR.[End].Y) : Next
            For i As Integer = 0 To L.Count - 1
                If ZO.Ungefähr(L(i).Start.Y) Then IntHelper.SetHighestWithIndex(PosI, L(i).[End].X, Pos, i)
            Next
        End If

        Next_Räumlinie = L(PosI)
        L.RemoveAt(PosI)
    End Function

    ''' <summary>
    ''' Starting at P.X, steps 0.05 in direction Dir until a vertical segment from just above P up
    ''' to Y 10000 no longer collides with Offset_R, giving an X where the cutter can come straight
    ''' down.
    ''' </summary>
    Public Function Dive_X(ByVal P As _Punkt.Point4D, ByVal Dir As Double) As Double
        Dive_X = P.X

        While Offset_R.Kollision(New _Linie.Segment2(Dive_X + Dir * 0.01, P.Y + 0.01, Dive_X + Dir * 0.01, 10000))
            Dive_X += Dir * 0.05
        End While
    End Function

    ''' <summary>
    ''' Each line is entered at the first clear X from its right end, brought to depth Z = -Y by
    ''' Helix_2_Level, widened by a spiral out to its right end and then in to its left end, with a
    ''' full circle after each spiral.
    ''' </summary>
    Public Sub Prog_Schruppen()
        Dim XRL = Lists.Copy(Räumlinien) : If XRL.Count = 0 Then Exit Sub
        Dim Start As New _Punkt.Point4D
        Dim I As New MachiningItem
        Dim Letztes_Z As Double = 0
        Dim Letzte_Mitte As New _Linie.Segment2(Double.MinValue, 0, Double.MinValue, 0)

        With Gcode
            .Set_FS(RoughToolName, False, False)

            While XRL.Count > 0
                Dim Mitte = Next_Räumlinie(XRL, Letzte_Mitte)
                Dim Z = -Mitte.Start.Y
                Dim RA_R = Mitte.[End].X, RA_L = Mitte.Start.X
                Dim Einstich_X = Dive_X(Mitte.[End], -1)
                If Letztes_Z >= Z OrElse Letztes_Z = 0 Then
                    If Letztes_Z <> 0 Then
                        ' X moves toward larger values from the last line's left end until the
                        ' column above is clear of Offset_R; Math.Sign(.Pos.X) keeps the current
                        ' side of the axis.
                        .LinearMoveX(Dive_X(Letzte_Mitte.Start, 1) * Math.Sign(.Pos.X), True)
                    End If
                    .Anfahren(New _Punkt.Point4D(Einstich_X, 0, 0, 0), False, False)
                    .RapidMoveZ(Letztes_Z - c_Bremshöhe) : .LinearMoveZ(Letztes_Z, True)
                End If
                .LinearMoveX(Einstich_X * Math.Sign(.Pos.X), True)
                I.Helix_2_Level(TLS.Tool, False, Start, Einstich_X, Z, 360, True, 1000)
                If RA_R - Einstich_X > 0.01 Then I.Prog_Spirale(Start, Einstich_X, RA_R, T_Stepover(RoughToolName, 100, 1)) : .G23_Kreis(Start, RA_R, 360, Not Gleichlauf, Double.MinValue, True, Double.MinValue)
                I.Prog_Spirale(Start, RA_R, RA_L, T_Stepover(RoughToolName, 100, 1)) : .G23_Kreis(Start, RA_L, 360, Not Gleichlauf, Double.MinValue, True, Double.MinValue)
                Letztes_Z = Z : Letzte_Mitte = Mitte
            End While
            .LinearMoveX(Dive_X(Letzte_Mitte.Start, 1) * Math.Sign(.Pos.X), True)
            .G00_Sicher(False)
        End With
    End Sub


    ''' <summary>
    ''' A start point on the axis at height Tiefe is inserted into Offset_F first. The cutter
    ''' approaches at that X, lowers to Shift_Down and then follows the interpolated contour.
    ''' </summary>
    Public Sub Prog_Schlichten()
        Dim I As New MachiningItem
        With Gcode
            .Set_FS(FinishToolName, True, False)
            Offset_F.Insert(0, New _Punkt.Point4D(0, Tiefe, 0, 0))
            .Anfahren(New _Punkt.Point4D(Offset_F.First.X, 0, 0, 0), False, False)
            .RapidMoveZ(Shift_Down - c_Bremshöhe) : .LinearMoveZ(Shift_Down, True)

            ' Points every half stepover; Y becomes depth as -Y, as in roughing.
            For Each XP In Offset_F.Interpolationskontur(Stepover_F / 2, 0, True, False).Points : I.Bogenüberleitung(Nothing, XP.X, -XP.Y) : Next
            .G00_Sicher(False)
        End With
    End Sub

End Class
End Namespace
