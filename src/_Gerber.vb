' Holds one module-wide Boolean flag, _Gerber_Import_MSG, which starts True.
Namespace Calleza
Public Module _Gerber
    Public _Gerber_Import_MSG As Boolean = True
End Module
End Namespace
