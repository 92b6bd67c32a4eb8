' Holds two interfaces inside a module: one for shapes that can be shifted, rotated, scaled and
' mirrored, one for saving state into a binary file.
Namespace Calleza
Module Interfaces
    Public Interface i_Transformable
        Sub T_Shift(DX As Double, DY As Double)
        Sub T_Rotate(RM As Rotation2D)
        Sub T_Scale(F As Double, Ref As _Punkt.Point4D)
        Sub T_Mirror(DX As Double, DY As Double, Ref As _Punkt.Point4D)
    End Interface

    Public Interface IStateSaver
        Sub Save(F As BinaryFile, Parent As Object)
    End Interface
End Module
End Namespace
