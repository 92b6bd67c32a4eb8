' Defines four modes with explicit integer values 0 through 3.
Namespace Calleza
Public Enum IoMode
    First = 0
    Second = 1
    Third = 2
    Fourth = 3
End Enum
End Namespace
