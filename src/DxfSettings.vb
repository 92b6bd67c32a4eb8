' Holds one module-wide Boolean flag, Flag_Set_Nullpunkt, which starts False.
Namespace Calleza
Public Module DxfSettings
    Public Flag_Set_Nullpunkt As Boolean = False
End Module
End Namespace
