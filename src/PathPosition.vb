' Stores an index, a numeric position and a 4D point together.
Namespace Calleza
Public Class PathPosition
    Public Index As Integer
    Public Pos As Double
    Public Point As _Punkt.Point4D
    Public Sub New(Index As Integer, Pos As Double, P As _Punkt.Point4D)
        Me.Index = Index
        Me.Pos = Pos
        Me.Point = P
    End Sub
End Class
End Namespace
