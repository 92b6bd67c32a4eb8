' Stores a previous point, a current point, an index and a direction; the parameterless
' constructor leaves Index -1 and Dir 0.
Namespace Calleza
Public Class c_Fortsetzung
    Public LastPoint As _Punkt.Point4D
    Public Point As _Punkt.Point4D

    Public Index As Integer = -1
    Public Dir As Integer = 0
    Sub New()
    End Sub
    Sub New(LP As _Punkt.Point4D, P As _Punkt.Point4D, Index As Integer, Dir As Integer)
        Me.LastPoint = LP
        Me.Point = P
        Me.Index = Index
        Me.Dir = Dir
    End Sub
End Class
End Namespace
