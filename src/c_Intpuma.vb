' Buckets integer points into a square grid of at most 500 cells per side spanning 0 to Delta.
' Nearest-point queries search the 3x3 cells around the query, then store the queried point.
Namespace Calleza
Public Class c_Intpuma
	Public Size As Integer = 0
	Public Matrix As List(Of IntPoint)(,) = New List(Of IntPoint)(Size, Size) {}
	Public Delta As Integer
	Public Sub New(LX As Integer, LY As Integer)
		Delta = Max(LX, LY)
		Size = Clamp(Delta, 0, 500)
		ReDim Matrix(Size - 1, Size - 1)
		For I = 0 To Size - 1
			For J = 0 To Size - 1
				Matrix(I, J) = New List(Of IntPoint)
			Next
		Next
	End Sub
	Public Sub Add(P As IntPoint)
		Matrix(CellIndex(P.X), CellIndex(P.Y)).Add(P)
	End Sub
	''' <summary>
	''' With Delta 1000 and Size 500, coordinate 999 maps to cell 499, and negative coordinates
	''' clamp to 0.
	''' </summary>
	Public Function CellIndex(XY As Double) As Integer
		Return Clamp(CInt(Math.Floor(XY / Delta * Size)), 0, Size - 1)
	End Function
	''' <summary>
	''' PC stays Nothing when the nine cells hold no point. Because P is added after the search, a
	''' query never returns itself, but later queries can.
	''' </summary>
	Public Function Closest(P As IntPoint) As IntPoint
		Dim PC As IntPoint = Nothing
		Dim D As Integer = Integer.MaxValue
		Dim X As Integer = CellIndex(P.X)
		Dim Y As Integer = CellIndex(P.Y)
		For I = Clamp(X - 1, 0, Size - 1) To Clamp(X + 1, 0, Size - 1)
			For J = Clamp(Y - 1, 0, Size - 1) To Clamp(Y + 1, 0, Size - 1)
				For Each Q In Matrix(I, J)
					If PointLineHelpers.SquaredDistance(Q, P) < D Then
						D = PointLineHelpers.SquaredDistance(Q, P)
						PC = Q
					End If
				Next
			Next
		Next
		Call Add(P)
		Return PC
	End Function
End Class
End Namespace
