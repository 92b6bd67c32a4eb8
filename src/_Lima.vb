' Indexes 2D segments in a square grid of buckets over their bounding box, so that distance,
' neighbourhood and crossing queries only examine segments in nearby cells. Segments are collected
' with the Add overloads. Init then sizes the grid and files each segment index into the cells its
' extent covers, and Einsortieren(Segment2) extends a built grid. Queries map coordinates to cells
' with ColumnOf and RowOf.
Namespace Calleza
Public Class _Lima
	Public Lines As New List(Of Segment2)
	'Line Matrix
	Public Buckets As List(Of Integer)()()
	Public Bounds As New BoundingBox
	Public Resolution As Int32 = 0
	Public Raster As Double = 0.0
	''' <summary>
	''' Side of the square grid, the larger of the bounds' width and height, so cells are
	''' Delta/Resolution wide on both axes.
	''' </summary>
	Public Delta As Double = 0.0
	''' <summary>
	''' Closest segment found by the last Abstand(Point4D) call; its distance seeds the next search.
	''' </summary>
	Public L_Last As New Segment2(Double.MaxValue)
	Public Sub New()
	End Sub
	Public Sub New(K As Contour2, Size As Integer)
		Call Add(K, False)
		Call Init(0.0, Size)
	End Sub
	Public Sub New(K As List(Of Contour2), Raster As Double)
		Call Add(K, True)
		Call Init(Raster)
	End Sub
	Public Sub New(B As BoundingBox, Size As Integer)
		Me.Bounds = B
		Resolution = Size
		Delta = Max(B.Diagonal.X, B.Diagonal.Y)
		Call Init_Matrix()
	End Sub
	Public Sub Serialize(F As BinaryFile)
		Call F.IoLineEntries(Lines)
		If F.IsReading Then
			Bounds = New BoundingBox(F)
		Else
			Bounds.Serialize(F)
		End If
		Call F.IoInt(Resolution)
		Call F.IoInt(Raster)
		Call F.IoInt(Delta)
		' When reading, the bucket lists must exist before the loop below fills them.
		If F.IsReading Then Call Init_Matrix()
		For I = 0 To Resolution - 1
			For J = 0 To Resolution - 1
				Call F.IoIntList(Buckets(I)(J))
			Next
		Next
		Call F.IoDouble(Delta)
		If F.IsReading Then Raster = Delta / Resolution
	End Sub
	''' <summary>
	''' Raster only picks the resolution when Size is -1: Delta 250 with Raster 2 gives 125 cells
	''' per side, and Raster 0.1 gives 2500, clamped to 500. Init_Matrix then overwrites Raster with
	''' Delta/Resolution.
	''' </summary>
	Public Sub Init(Raster As Double, Optional Size As Int32 = -1)
		Bounds = New BoundingBox(Lines)
		Me.Delta = Max(Bounds.Diagonal.X, Bounds.Diagonal.Y)
		If Size = -1 Then Resolution = Clamp(Delta / Raster, 1.0, 500.0) Else Resolution = Size
		Call Init_Matrix()
		For I = 0 To Lines.Count - 1
			Call Einsortieren(I)
		Next
	End Sub
	Private Sub Init_Matrix()
		Call Create(Buckets, Resolution - 1, Resolution - 1)
		Raster = Delta / Resolution
	End Sub
	Public Sub AddIf(B As Boolean, L As Segment2)
		If B Then
			Lines.Add(L)
		End If
	End Sub
	Public Sub Add(L As List(Of Segment2))
		Lines.AddRange(L)
	End Sub
	Public Sub Add(K As Contour2, Close As Boolean)
		Call Add(K.Lines(Close))
	End Sub
	Public Sub Add(K As List(Of Contour2), Close As Boolean)
		For Each X In K
			Call Add(X, Close)
		Next
	End Sub
	''' <summary>
	''' Appends the contour's segments, skipping any that exactly equal an existing segment in
	''' either direction. J holds the index of the last match, so a contour retracing stored lines
	''' in order is usually found next to it before the full scan. N is fixed at the start, so
	''' segments added in this call are never compared with each other, and no buckets are updated.
	''' </summary>
	Public Sub AddContourUnique(K As Contour2)
		Dim N As Int32 = Lines.Count - 1
		Dim J As Int32 = -1
		For Each Y As _Linie.Segment2 In K.Lines(False)
			For Each V In {-1, 1}  'Erster Test: benachbarte Linien
				If J + V >= 0 AndAlso J + V <= N Then
					Dim X As Segment2 = Lines(J + V)
					If (Y.Start.X = X.Start.X AndAlso Y.Start.Y = X.Start.Y AndAlso Y.[End].X = X.[End].X AndAlso Y.[End].Y = X.[End].Y) OrElse (Y.Start.X = X.[End].X AndAlso Y.Start.Y = X.[End].Y AndAlso Y.[End].X = X.Start.X AndAlso Y.[End].Y = X.Start.Y) Then
						J += V
						GoTo Found
					End If
				End If
			Next
			For I = 0 To N           'Zweiter Test: allerall
				Dim X As Segment2 = Lines(I)
				If (Y.Start.X = X.Start.X AndAlso Y.Start.Y = X.Start.Y AndAlso Y.[End].X = X.[End].X AndAlso Y.[End].Y = X.[End].Y) OrElse (Y.Start.X = X.[End].X AndAlso Y.Start.Y = X.[End].Y AndAlso Y.[End].X = X.Start.X AndAlso Y.[End].Y = X.Start.Y) Then
					J = I
					GoTo Found
				End If
			Next
			Call Lines.Add(Y)
Found:
		Next
	End Sub
	''' <summary>
	''' With MinPoint.X 0, Delta 100 and Resolution 10, DX 37 gives column 3, while DX 100 gives 10,
	''' clamped to 9; points outside the bounds fall into edge cells.
	''' </summary>
	Public Function ColumnOf(DX As Double) As Int32
		Return Clamp(CInt(Math.Floor((DX - Bounds.MinPoint.X) / Delta * Resolution)), 0, Resolution - 1)
	End Function
	Public Function RowOf(DY As Double) As Int32
		Return Clamp(CInt(Math.Floor((DY - Bounds.MinPoint.Y) / Delta * Resolution)), 0, Resolution - 1)
	End Function
	Public Function ColumnOffset(DX As Double, Offset As Int32) As Int32
		Return Clamp(CInt(Math.Floor((DX - Bounds.MinPoint.X) / Delta * Resolution)) + Offset, 0, Resolution - 1)
	End Function
	Public Function RowOffset(DY As Double, Offset As Int32) As Int32
		Return Clamp(CInt(Math.Floor((DY - Bounds.MinPoint.Y) / Delta * Resolution)) + Offset, 0, Resolution - 1)
	End Function
	Public Sub Einsortieren(L As Segment2)
		Lines.Add(L)
		Call Einsortieren(Lines.Count - 1)
	End Sub
	''' <summary>
	''' Files the index into every cell overlapped by the segment's axis-aligned extent, not only
	''' the cells it actually crosses.
	''' </summary>
	Public Sub Einsortieren(I As Integer)
		Dim L As Segment2 = Lines(I)
		For J = ColumnOf(Min_X(L)) To ColumnOf(Max_X(L))
			For K = RowOf(Min_Y(L)) To RowOf(Max_Y(L))
				Call Buckets(J)(K).Add(I)
			Next
		Next
	End Sub
	''' <summary>
	''' A segment filed in several of the covered cells appears once per cell in the result.
	''' </summary>
	Public Function Get_Linien_in_Bereich(L As Segment2) As List(Of Segment2)
		Dim LN As New List(Of Segment2)
		For I = ColumnOf(Min_X(L)) To ColumnOf(Max_X(L))
			For J = RowOf(Min_Y(L)) To RowOf(Max_Y(L))
				For Each K In Buckets(I)(J)
					Call LN.Add(Lines(K))
				Next
			Next
		Next
		Return LN
	End Function
	Public Function Get_Umfeld(P As Point4D, R As Double) As List(Of Segment2)
		Dim LN As New List(Of Integer)
		For I = ColumnOf(P.X - R) To ColumnOf(P.X + R)
			For J = RowOf(P.Y - R) To RowOf(P.Y + R)
				For Each K In Buckets(I)(J)
					Call LN.Add(K)
				Next
			Next
		Next
		Dim LLL As New List(Of Segment2)
		For Each I In LN.Distinct
			If A2D(Lines(I), P) <= R Then Call LLL.Add(Lines(I))
		Next
		Return LLL
	End Function
	''' <summary>
	''' Returns at once if the distance to L_Last is already within Min. Otherwise only cells within
	''' one Raster of P are searched, so the seed distance comes back when no nearer segment is
	''' filed there. Each improvement updates L_Last and stops once within Min.
	''' </summary>
	Public Function Abstand(P As Point4D, Optional Min As Double = 0.0) As Double
		Dim MA As Double = A2D(L_Last, P)
		If MA <= Min Then Return MA
		Dim LN As New List(Of Integer)
		For I = ColumnOf(P.X - Raster) To ColumnOf(P.X + Raster)
			For J = RowOf(P.Y - Raster) To RowOf(P.Y + Raster)
				For Each K In Buckets(I)(J)
					Call LN.Add(K)
				Next
			Next
		Next
		For Each K In LN.Distinct
			If AssignIfLower(A2D(Lines(K), P), MA) Then
				L_Last = Lines(K)
				If MA <= Min Then Return MA
			End If
		Next
		Return MA
	End Function
	Public Function Nearest_P(P As Point4D) As Point4D
		Dim Pn As New Point4D(Double.MinValue)
		Dim D As Double = Double.MaxValue
		For I = ColumnOf(P.X - Raster) To ColumnOf(P.X + Raster)
			For J = RowOf(P.Y - Raster) To RowOf(P.Y + Raster)
				For Each K In Buckets(I)(J)
					If AssignIfLower(A2D(Lines(K), P), D) Then Pn = Nearest_2D_P(Lines(K), P)
				Next
			Next
		Next
		Return Pn
	End Function
	''' <summary>
	''' With no candidate segments, the result stays Double.MaxValue.
	''' </summary>
	Public Function Abstand(L As Segment2) As Double
		If Schneidet(L) Then Return 0.0
		Dim D As Double = Double.MaxValue
		For Each LC In Get_Linien_in_Bereich(L)
			SetIfLower(D, Min(A2D(L, LC.Start), A2D(L, LC.[End]), A2D(LC, L.Start), A2D(LC, L.[End])))
		Next
		Return D
	End Function
	Public Function Schneidet(L As Segment2) As Boolean
		Return Get_Linien_in_Bereich(L).Any(Function(x) Schneidet_Alt(L, x))
	End Function
End Class
End Namespace
