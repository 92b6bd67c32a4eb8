Namespace Calleza
Public Class c_DXF_Matrix
    ''' <summary>
    ''' Number of cells per axis. RX and RY are derived from it in the constructor, so it has to be
    ''' set before construction.
    ''' </summary>
    Public Size As Int32 = 200
    Private RX As Double
    Private RY As Double
    Private MX As Double
    Private MY As Double
    Private DXF As DxfDrawing
    ''' <summary>
    ''' Jagged array indexed Cells(X)(Y), holding indices into DXF.Lines. A line index appears in
    ''' every cell that passed the distance test in Update_All, so one line usually sits in several
    ''' cells.
    ''' </summary>
    Public Cells()() As List(Of Int32)


    ''' <summary>
    ''' The smaller cell side, used by Get_Lines as the sampling step, so no axis is sampled coarser
    ''' than its cells.
    ''' </summary>
    Public Function Cellsize() As Double
        Return Min(RX, RY)
    End Function
    Public Sub New(DXF As DxfDrawing)
        Me.DXF = DXF
        With DXF.Bereich
            MX = .MinPoint.X
            MY = .MinPoint.Y
            ' Example: a diagonal of (400, 100) with Size 200 gives RX = 2 and RY = 0.5, so cells
            ' need not be square.
            RX = .Diagonal().X / Size
            RY = .Diagonal().Y / Size
        End With
        Update_All()
    End Sub
    Public Function CellIndexX(X As Double) As Int32
        ' Example with MX = 0 and RX = 2: X = 5 gives Floor(2.5) = 2. X = -3 gives -2, which is
        ' clamped to 0. Points outside the area therefore map to the border cells and never to an
        ' invalid index.
        Return Clamp(CInt(Math.Floor((X - MX) / RX)), 0, Size - 1)
    End Function
    Public Function CellIndexY(Y As Double) As Int32
        Return Clamp(CInt(Math.Floor((Y - MY) / RY)), 0, Size - 1)
    End Function
    Public Function Cell_Center(X As Int32, Y As Int32) As _Punkt.Point4D
        ' Inverse of CellIndexX and CellIndexY at the cell's middle. Example: X = 2 with RX = 2
        ' and MX = 0 gives 2.5 * 2 + 0 = 5.
        Return New _Punkt.Point4D((X + 0.5) * RX + MX, (Y + 0.5) * RY + MY, 0, 0)
    End Function
    Public Sub Update_All()
        ' Invalidates the Get_I cache, because no call with a Range of 0 or more can match
        ' Int32.MinValue.
        L_Range = Int32.MinValue
        Create(Cells, Size - 1, Size - 1)
        With DXF
            ' TW is VEC_L of the two cell sides squared, quartered and raised by 1 percent. A line
            ' is filed in a cell only if its SA2D to the cell centre is below TW, so cells of the
            ' line's bounding box that it passes far from stay empty.
            Dim TW As Double = VEC_L(RX, RY, 0) * VEC_L(RX, RY, 0) / 4 * 1.01
            For I = 0 To .C_Lines - 1
                With .Lines(I)

                    ' Only the cells of the line's axis-aligned bounding box are tested.
                    ' CellIndexX and CellIndexY clamp it to the grid.
                    For X = CellIndexX(Min(.Start.X, .[End].X)) To CellIndexX(Max(.Start.X, .[End].X))
                        For Y As Integer = CellIndexY(Min(.Start.Y, .[End].Y)) To CellIndexY(Max(.Start.Y, .[End].Y))
                            AddIf(Cells(X)(Y), .SA2D(Cell_Center(X, Y)) < TW, I)
                        Next
                    Next
                End With
            Next
        End With
    End Sub
    ''' <summary>
    ''' Returns True only when every cell from index 10 to Size - 10 on both axes is empty. In other
    ''' words, all filed lines lie in the outer band of about ten cells. With Size 200 the band
    ''' covers cells 0 to 9 and 191 to 199.
    ''' </summary>
    Public Function No_Stray_Objects() As Boolean
        For X = 10 To Size - 10
            For Y As Integer = 10 To Size - 10
                If Cells(X)(Y).Count <> 0 Then
                    Return False
                End If
            Next
        Next
        Return True
    End Function
    ''' <summary>
    ''' The cache key is the last cell and range asked for. A repeated query for the same cell and
    ''' range returns the stored list without rescanning, so Aktiv changes made since then are not
    ''' seen.
    ''' </summary>
    Private L_IX As Int32 = Int32.MinValue
    Private L_IY As Int32 = Int32.MinValue
    Private L_Range As Int32 = Int32.MinValue
    Private L_List As List(Of Int32)
    Public Function Get_I(P As _Punkt.Point4D, Optional Range As Int32 = 0) As List(Of Int32)
        Dim PX As Int32 = CellIndexX(P.X)
        Dim PY As Int32 = CellIndexY(P.Y)
        ' On a hit, the same list instance is handed out again, so callers must not modify the
        ' list Get_I returns.
        If L_IX = PX AndAlso L_IY = PY AndAlso L_Range = Range Then
            Return L_List
        End If

        Dim R As New List(Of Int32)
        ' Scans a square of (2 * Range + 1)² cells, clipped at the grid edge. Example: Range 1 at
        ' cell (0, 5) scans X 0 to 1 and Y 4 to 6.
        For X = Clamp(PX - Range, 0, Size - 1) To Clamp(PX + Range, 0, Size - 1)
            For Y As Integer = Clamp(PY - Range, 0, Size - 1) To Clamp(PY + Range, 0, Size - 1)
                For Each I In Cells(X)(Y)
                    If DXF.Lines(I).Aktiv Then R.Add(I)
                Next
            Next
        Next
        ' Distinct is needed because a line filed in several scanned cells would otherwise appear
        ' once per cell.
        L_List = R.Distinct.ToList
        L_IX = PX
        L_IY = PY
        L_Range = Range
        Return L_List
    End Function
    Public Function Get_L(P As _Punkt.Point4D, Optional Range As Int32 = 0) As List(Of _Linie.Segment2)
        Dim R As New List(Of _Linie.Segment2)
        For Each I In Get_I(P, Range)
            R.Add(DXF.Lines(I))
        Next
        Return R
    End Function
    ''' <summary>
    ''' Returns Nothing when Nearest_Index finds no line within ring 10.
    ''' </summary>
    Public Function Nearest_Line(P As _Punkt.Point4D, Ignore_Used As Boolean) As _Linie.Segment2
        Dim I As Integer = Nearest_Index(P, Ignore_Used)
        If I = -1 Then Return Nothing
        Return DXF.Lines(I)
    End Function
    Public Function Punkt_auf_Line(P As _Punkt.Point4D) As Boolean
        ' Passing Nothing for the Boolean gives False, so lines marked Used are excluded from the
        ' nearest-line search.
        Return Nearest_Line(P, Nothing).P_auf_L(P, 0.000001)
    End Function
    Public Function Nearest_Point_Line(P As _Punkt.Point4D, Endpunkte_Only As Boolean) As _Linie.Segment2
        Dim PL As New _Linie.Segment2(Double.MinValue)
        Dim RD As Double = Double.MaxValue
        Dim FI As Int32 = -1
        ' Grows the search square ring by ring. Once a first candidate appears at ring R, FI
        ' becomes R + 1, so one more ring is scanned, because a nearer endpoint can lie in a
        ' neighbouring cell. Example: a hit at R = 0 returns after R = 1. Each ring rescans the
        ' inner cells, since Get_L covers the whole square.
        For R = 0 To 10
            For Each L In Get_L(P, R)
                ' With Endpunkte_Only set, only endpoints whose R equals 1 are considered. The
                ' test below depends on RD dropping once SIL stores a candidate.
                If Not Endpunkte_Only OrElse L.Start.R = 1 Then PL.SIL(SquaredDistance2D(P, L.Start), RD, L)
                If Not Endpunkte_Only OrElse L.[End].R = 1 Then PL.SIL(SquaredDistance2D(P, L.[End]), RD, L)
            Next
            If RD <> Double.MaxValue AndAlso FI = -1 Then FI = R + 1
            If R = FI Then Return PL
        Next
        Return PL
    End Function
    ''' <summary>
    ''' Uses the same ring scheme as Nearest_Point_Line but returns the point. If nothing is found
    ''' within ring 10, PP is returned as declared.
    ''' </summary>
    Public Function Nearest_Point(P As _Punkt.Point4D, Endpunkte_Only As Boolean) As _Punkt.Point4D
        Dim PP As _Punkt.Point4D
        Dim RD As Double = Double.MaxValue
        Dim FI As Int32 = -1
        For R = 0 To 10
            For Each L In Get_L(P, R)
                If Not Endpunkte_Only OrElse L.Start.R = 1 Then PP.ReplaceIfCloser(P, L.Start, RD)
                If Not Endpunkte_Only OrElse L.[End].R = 1 Then PP.ReplaceIfCloser(P, L.[End], RD)
            Next
            If RD <> Double.MaxValue AndAlso FI = -1 Then FI = R + 1
            If R = FI Then Return PP
        Next
        Return PP
    End Function
    Public Function Nearest_Index(P As _Punkt.Point4D, Ignore_Used As Boolean) As Int32
        Dim I As Int32 = -1
        Dim R As Double = Double.MaxValue
        ' Steps through rings 0, 2, 4 up to 10 and stops at the first ring that yields any
        ' candidate, without the extra ring used by the point searches. A line marked Used is
        ' passed as a non-candidate unless Ignore_Used is set.
        For RN = 0 To 10 Step 2

            For Each II In Get_I(P, RN)
                With DXF.Lines(II)
                    I.SITL(Ignore_Used OrElse Not .Used, .SA2D(P), R, II)
                End With
            Next
            If R <> Double.MaxValue OrElse RN >= 10 Then Exit For
        Next
        Return I
    End Function
    ''' <summary>
    ''' Collects the lines within one ring of P, plus the two grid lines nearest P when both grid
    ''' spacings are non-zero, plus the two lines through the zero point. These are ranked by SA2D
    ''' to P, and the two top-ranked lines that pass the angle loop are intersected.
    ''' </summary>
    Public Function Nearest_Schnittpunkt(P As _Punkt.Point4D) As _Punkt.Point4D
        Dim LL0 As New List(Of _Linie.Segment2)
        For Each LL In Get_L(P, 1)
            ' Start.R is reused as the sort key for each collected line.
            LL.Start.R = LL.SA2D(P)
            LL0.Add(LL)
        Next


        If modul_paint.Screen.Grid.X <> 0 AndAlso modul_paint.Screen.Grid.Y <> 0 Then
            For Each LLX In {Raster_Nearest_X_Line(P), Raster_Nearest_Y_Line(P)}
                LLX.Start.R = LLX.SA2D(P)
                LL0.Add(LLX)
            Next
        End If
        For Each LLN In {Nullpunkt_X_Line(P), Nullpunkt_Y_Line(P)}
            LLN.Start.R = LLN.SA2D(P)
            LL0.Add(LLN)
        Next

        If LL0.Count < 2 Then Return Nothing
        LL0.Sort(Function(A, B) A.Start.R.CompareTo(B.Start.R))
        Dim L1 = LL0(0)
        Dim L2 = LL0(1)
        Dim INDEX = 2

        ' L2 moves down the sorted list while O_Range holds for the absolute Winkeldifferenz
        ' between 2 and 178. When the list runs out, the last line tried stays in L2.
        Do While O_Range(mathematik.Abs(L1.Winkeldifferenz(L2)), 2, 178)
            If INDEX >= LL0.Count Then Exit Do
            L2 = LL0(INDEX)
            INDEX += 1
        Loop

        ' Two lines with the same non-zero oBJ, or two lines sharing an endpoint, give no
        ' intersection point.
        If L1.oBJ = L2.oBJ AndAlso L1.oBJ <> 0 Then Return Nothing
        If L1.Start = L2.Start OrElse L1.Start = L2.[End] OrElse L1.[End] = L2.Start OrElse L1.[End] = L2.[End] Then Return Nothing
        Return L1.Geradenschnitt(L2)
    End Function

    ''' <summary>
    ''' Seeds the search: for each line near P that P lies on (tolerance 0.0001), a two-point
    ''' contour from P to each of its endpoints. Endpoints where TK.Incl_P holds, duplicates and
    ''' zero-length contours are skipped.
    ''' </summary>
    Private Function Start_Zweig(P As _Punkt.Point4D) As List(Of Contour2)
        Dim Ans As _Punkt.Point4D = P
        Dim Result As New List(Of Contour2)

        For Each L In Get_L(Ans, 1).Where(Function(x) x.P_auf_L(Ans, 0.0001))
            For Each PP As _Punkt.Point4D In {L.Start, L.[End]}.Where(Function(x) Not TK.Incl_P(x))
                Dim NK As New Contour2({Ans, PP})
                If Result.Enthält(NK) OrElse Ans = PP Then Continue For
                Result.Add(NK)
            Next
        Next
        Return Result
    End Function
    Private Sub Follow_Zweig(K As Contour2, Zweige As List(Of Contour2))

        ' VPL and AP are the last two points of K. Continuing lines must touch AP within a squared
        ' distance of 1e-7 and turn by less than 179 in P_Linienwinkel.
        Dim VPL = K.S_Last
        Dim AP = K.Last
        Dim PU As New List(Of _Punkt.Point4D)
        For Each L In Get_L(AP, 1)
            If SquaredDistance2D(AP, L.[End]) <= 0.0000001 AndAlso P_Linienwinkel(VPL, AP, L.Start) < 179 AndAlso Not K.Incl_P(L.Start) AndAlso Not TK.Incl_P(L.Start) Then PU.AddUnique(L.Start)
            If SquaredDistance2D(AP, L.Start) <= 0.0000001 AndAlso P_Linienwinkel(VPL, AP, L.[End]) < 179 AndAlso Not K.Incl_P(L.[End]) AndAlso Not TK.Incl_P(L.[End]) Then PU.AddUnique(L.[End])
        Next
        ' Every candidate after the first becomes a new branch. The copies are made before K
        ' grows, so each branch ends in only its own new point, while K itself takes PU.First.
        For I = 1 To PU.Count - 1
            Zweige.Add(K.Copy(False, False))
            Zweige.Last.Add(PU(I))
        Next
        If PU.Count > 0 Then K.Add(PU.First)
        ' At a dead end, K is extended one unit past its last line's end and its Tag_I is set to
        ' Int32.MinValue, the same value the callers pass to Shortest.
        If PU.Count = 0 Then
            K.Add(Interp_P3D(K.L_Line, L2D(K.L_Line) + 1))
            K.Tag_I = Int32.MinValue
        End If
    End Sub

    Private LMT As New List(Of Int32)
    Public Function Manuelle_Konturerkennung(Start As _Punkt.Point4D, Ziel As _Punkt.Point4D) As Contour2
        Dim T1 = Now
        Dim Back As Int32 = 0
        ' Keeps a rolling history of Last_Maus_Move_Px_Diff. Past 100 entries the oldest 90 are
        ' dropped, leaving 11.
        LMT.Add(Last_Maus_Move_Px_Diff)
        If LMT.Count > 100 Then LMT.RemoveRange(0, 90)
        ' Time budget in milliseconds. It is 150, or 50 if any of the last five recorded values
        ' exceeds 20.
        Dim [TO] As Int32 = 150
        For I = LMT.Count - 1 To Max(LMT.Count - 5, 0) Step -1
            IntHelper.SetIfTrue([TO], LMT(I) > 20, 50)
        Next
        Dim NL = Start_Zweig(Start)
        Do
            ' AndAlso binds tighter than OrElse, so the loop ends when NL is empty. Otherwise it
            ' ends only on iterations where Post_Inc's result is a multiple of 20 and either the
            ' time budget has passed or NL holds more than 500 contours.
            If NL.Count = 0 OrElse Post_Inc(Back, 1, Int32.MaxValue) Mod 20 = 0 AndAlso (Millisekunden(T1) > [TO] OrElse NL.Count > 500) Then Exit Do
            Dim SN = NL.Shortest(Int32.MinValue)
            Dim SZ = Ziel_Erreicht(SN, Ziel)
            If SZ IsNot Nothing Then Return SZ
            Dim AP = SN.S_Last
            Dim AQ = SN.Last
            Dim Add As New _Punkt.Point4D(Double.MinValue)
            Dim NoAdd As Boolean = False
            For Each L In Get_L(AQ, 1)
                If SquaredDistance2D(AQ, L.[End]) <= 0.0000001 AndAlso P_Linienwinkel(AP, AQ, L.Start) < 179 AndAlso Not SN.Incl_P(L.Start) Then
                    ' An endpoint where TK.Incl_P holds is still accepted when its line passes
                    ' through Ziel, so the target can always be reached.
                    If Not TK.Incl_P(L.Start) OrElse L.P_auf_L(Ziel, 0.000001) Then
                        Add = L.Start
                    End If
                End If
                If SquaredDistance2D(AQ, L.Start) <= 0.0000001 AndAlso P_Linienwinkel(AP, AQ, L.[End]) < 179 AndAlso Not SN.Incl_P(L.[End]) Then
                    If Not TK.Incl_P(L.[End]) OrElse L.P_auf_L(Ziel, 0.000001) Then
                        Add = L.[End]
                    End If
                End If
                If Add.X <> Double.MinValue Then
                    ' In the in-place branch, SN itself grows. In the other branch, a copy of SN
                    ' gets its last point replaced rather than appended, making it an alternative
                    ' to the point the in-place branch appended at the same vertex.
                    If ReadInverseAndSet(NoAdd) Then
                        SN.Add(Add)
                        Dim SZn = Ziel_Erreicht(SN, Ziel)
                        If SZn IsNot Nothing Then Return SZn
                    Else
                        Dim NS As Contour2 = SN.Copy(False, False)
                        NS.Points(NS.Count - 1) = Add
                        Dim SZj = Ziel_Erreicht(NS, Ziel)
                        If SZj IsNot Nothing Then Return SZj
                        NL.Add(NS)
                    End If
                    Add = New _Punkt.Point4D(Double.MinValue)
                End If
            Next
            ' Contours that gained no point are dropped from NL, so dead ends are not picked again
            ' by Shortest.
            If NoAdd = False Then NL.Remove(SN)
        Loop
        ' Fallback passes grow fronts from both Start and Ziel with Follow_Zweig. Pass 2 accepts a
        ' Schnittpunkt of two fronts only if it is shorter than five times the straight distance;
        ' for example, points 10 apart allow length under 50. Pass 3 accepts any non-empty
        ' JoinNear. Each pass restarts the clock.
        Dim TH = Distance2D(Start, Ziel) * 5
        For x = 2 To 3
            T1 = Now
            Dim LC As Int32 = 0
            Dim N1 = Start_Zweig(Start)
            Dim N2 = Start_Zweig(Ziel)
            Do
                Dim D1 As Contour2 = N1.Shortest(Int32.MinValue)
                If D1 IsNot Nothing Then Follow_Zweig(D1, N1)
                Dim D2 As Contour2 = N2.Shortest(Int32.MinValue)
                If D2 IsNot Nothing Then Follow_Zweig(D2, N2)
                ' Both fronts have nothing left to extend, so this pass ends.
                If D1 Is Nothing AndAlso D2 Is Nothing Then Exit Do
                If D1 IsNot Nothing Then
                    For Each ZZ In N2
                        If x = 2 Then
                            Dim S As Contour2 = D1.Schnittpunkt(ZZ)
                            If S.Count > 0 AndAlso S.Länge < TH Then Return S
                        End If
                        If x = 3 Then
                            Dim SN = D1.JoinNear(ZZ)
                            If SN.Count > 0 Then Return SN
                        End If
                    Next
                End If
                If D2 IsNot Nothing Then
                    For Each ZZ In N1
                        If x = 2 Then
                            Dim S As Contour2 = ZZ.Schnittpunkt(D2)
                            If S.Count > 0 AndAlso S.Länge < TH Then Return S
                        End If
                        If x = 3 Then
                            Dim SN = ZZ.JoinNear(D2)
                            If SN.Count > 0 Then Return SN
                        End If
                    Next
                End If
                If Post_Inc(LC, 1, Int32.MaxValue) Mod 20 = 0 AndAlso Millisekunden(T1) > [TO] Then Exit Do
            Loop
        Next
        ' An empty contour signals that all three passes failed.
        Return New Contour2()
    End Function
    ''' <summary>
    ''' If the last segment passes through Ziel, the final point is moved onto Ziel, trimming the
    ''' overshoot to the line's far endpoint. K itself is changed, and a copy is returned.
    ''' </summary>
    Private Function Ziel_Erreicht(K As Contour2, Ziel As _Punkt.Point4D) As Contour2
        If K.L_Line.P_auf_L(Ziel, 0.000001) Then
            K.Points(K.Count - 1) = Ziel
            Return K.Copy(False, False)
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Finds an unused line that starts or ends at P. Passes run from strict to loose: first the
    ''' same layer with start Z within 0.001 of P.Z, then any layer, each with squared endpoint
    ''' tolerances 0, 1e-5 and 1e-3 (about 0.03). The nearer endpoint is passed first with direction
    ''' 1 or -1, and the returned line is marked Used.
    ''' </summary>
    Public Function Finde_Fortsetzung(P As _Punkt.Point4D, Layer As Int32, Start_Obj As Int32, Autosearch As Boolean) As c_Fortsetzung
        Dim R0 As New c_Fortsetzung

        For MLV = 0 To 1
            For Each MT In {0, 0.00001, 0.001}
                Dim L As New List(Of c_Fortsetzung)
                For Each I In Get_I(P, 1)
                    With DXF.Lines(I)
                        If .Used Then Continue For
                        If Not (MLV = 1 OrElse (Math.Abs(.Start.Z - P.Z) < 0.001 AndAlso .Layer = Layer)) Then Continue For
                        If SquaredDistance2D(P, .Start) > MT AndAlso SquaredDistance2D(P, .[End]) > MT Then Continue For
                        If SquaredDistance2D(P, .Start) < SquaredDistance2D(P, .[End]) Then
                            L.Add(New c_Fortsetzung(.Start, .[End], I, 1))
                        Else
                            L.Add(New c_Fortsetzung(.[End], .Start, I, -1))
                        End If
                    End With
                Next
                If L.Count = 1 Then
                    DXF.Lines(L.First.Index).Used = True
                    Return L.First
                End If
                If L.Count > 0 Then
                    Dim DL As Double = Double.MaxValue
                    Dim RL As c_Fortsetzung = L.First
                    For Each C In L
                        ' Among several candidates, the one chosen has the unit direction closest
                        ' to that of Vorschau.L_Line, so the path turns least.
                        Dim DC As Double = Distance2D(Dir_Vec(New _Linie.Segment2(C.LastPoint, C.Point), 1), Dir_Vec(Vorschau.L_Line, 1))
                        If DC < DL Then
                            DL = DC
                            RL = C
                        End If
                    Next
                    DXF.Lines(RL.Index).Used = True
                    If Autosearch = False Then
                        For Each FF In L
                            ' Without Autosearch, candidates whose LastPoint is no farther from P
                            ' than the chosen one's are marked Used as well, and so are not
                            ' offered again.
                            If SquaredDistance2D(P, FF.LastPoint) <= SquaredDistance2D(P, RL.LastPoint) Then DXF.Lines(FF.Index).Used = True
                        Next
                    End If
                    Return RL
                End If
            Next
        Next
        ' Last resort: the nearest endpoint of any unused line within distance 0.1 (squared 0.01),
        ' on any layer or Z.
        Dim [TO] As Double = 0.1 ^ 2
        For Each I In Get_I(P, 1)
            With DXF.Lines(I)
                If .Used Then Continue For
                If AssignIfLower(SquaredDistance2D(P, .Start), [TO]) Then R0 = New c_Fortsetzung(.Start, .[End], I, 1)
                If AssignIfLower(SquaredDistance2D(P, .[End]), [TO]) Then R0 = New c_Fortsetzung(.[End], .Start, I, -1)
            End With
        Next
        If R0.Index > -1 Then DXF.Lines(R0.Index).Used = True
        Return R0
    End Function
    ''' <summary>
    ''' Rasterises a closed, resized copy of K, leaving the caller's contour untouched. First its
    ''' vertices are marked, then samples spaced half a cell apart along it, and then every other
    ''' cell with any corner whose Is_Inside equals Inside. Aktiv lines filed in the marked cells
    ''' are returned once each, so boundary cells contribute lines in both modes.
    ''' </summary>
    Public Function Get_Lines(K As Contour2, Inside As Boolean) As List(Of _Linie.Segment2)
        Dim B()() As Boolean = Nothing
        Create(B, Size - 1, Size - 1)

        K = K.Copy(False, False)
        K.Close()
        K.Resize()

        For Each P In K.Points
            B(CellIndexX(P.X))(CellIndexY(P.Y)) = True
        Next

        For Each P In K.Interpolationskontur(Cellsize() / 2, 0, False, False).Points
            B(CellIndexX(P.X))(CellIndexY(P.Y)) = True
        Next

        For X = 0 To Size - 1
            For Y As Integer = 0 To Size - 1
                Dim PP = Cell_Center(X, Y)
                If B(X)(Y) = False Then
                    If K.Is_Inside(PP + New _Punkt.Point4D(-RX / 2, -RY / 2, 0, 0)) = Inside OrElse
                        K.Is_Inside(PP + New _Punkt.Point4D(+RX / 2, -RY / 2, 0, 0)) = Inside OrElse
                        K.Is_Inside(PP + New _Punkt.Point4D(+RX / 2, +RY / 2, 0, 0)) = Inside OrElse
                        K.Is_Inside(PP + New _Punkt.Point4D(-RX / 2, +RY / 2, 0, 0)) = Inside Then B(X)(Y) = True
                End If
            Next
        Next

        Dim RI As New List(Of Int32)
        For X = 0 To Size - 1
            For Y As Integer = 0 To Size - 1
                If B(X)(Y) Then
                    For Each I In Cells(X)(Y)
                        If DXF.Lines(I).Aktiv Then RI.Add(I)
                    Next
                End If
            Next
        Next
        Dim R As New List(Of _Linie.Segment2)
        For Each I In RI.Distinct
            R.Add(DXF.Lines(I))
        Next
        Return R
    End Function
    ''' <summary>
    ''' Scans the cells covering the square P ± R and keeps the Aktiv lines whose A2D to P is at
    ''' most R, each once.
    ''' </summary>
    Public Function Get_Umfeld(P As _Punkt.Point4D, R As Double) As List(Of _Linie.Segment2)
        Dim RI As New List(Of Int32)
        For X = CellIndexX(P.X - R) To CellIndexX(P.X + R)
            For Y As Integer = CellIndexY(P.Y - R) To CellIndexY(P.Y + R)
                For Each I In Cells(X)(Y)
                    If DXF.Lines(I).Aktiv Then
                        If DXF.Lines(I).A2D(P) <= R Then RI.Add(I)
                    End If
                Next
            Next
        Next
        Dim Result As New List(Of _Linie.Segment2)
        For Each I In RI.Distinct
            Result.Add(DXF.Lines(I))
        Next
        Return Result
    End Function
    ''' <summary>
    ''' Looks only in the cell containing P and returns the Aktiv lines that P lies on within 1e-6.
    ''' </summary>
    Public Function Get_Berührend(P As _Punkt.Point4D) As List(Of _Linie.Segment2)
        Dim R As New List(Of _Linie.Segment2)
        For Each I In Cells(CellIndexX(P.X))(CellIndexY(P.Y))
            Dim L = DXF.Lines(I)
            AddIf(R, L.Aktiv AndAlso L.P_auf_L(P, 0.000001), L)
        Next
        Return R
    End Function

End Class
End Namespace
