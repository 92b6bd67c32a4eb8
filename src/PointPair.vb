Namespace Calleza
Public Class PointPair
    Public First As _Punkt.Point4D
    Public Second As _Punkt.Point4D

    Public Sub New(P As _Punkt.Point4D, D As _Punkt.Point4D, Optional Log As Boolean = False)
        Me.First = P
        Me.Second = D
    End Sub

    Public Sub New(F As BinaryFile)
        ReadWrite(F)
    End Sub

    Public Sub ReadWrite(F As BinaryFile)
        F.IoPoint(First)
        F.IoPoint(Second)
    End Sub

End Class
End Namespace
