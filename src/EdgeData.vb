Namespace Calleza
''' <summary>A probed edge: the line L and the probing direction D.</summary>
Public Structure EdgeData
    Public L As _Linie.Segment2
    Public D As _Punkt.Point4D
End Structure
End Namespace
