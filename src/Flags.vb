' Holds one module-level Boolean, Flag_ESC, which starts False.
Namespace Calleza
Module Flags
    Public Flag_ESC As Boolean = False
End Module
End Namespace
