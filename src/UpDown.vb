' Direction values matching each sign: U is 1, D is -1 and N is 0.
Namespace Calleza
Public Enum UpDown
    U = 1
    D = -1
    N = 0
End Enum
End Namespace
