' Byte command codes with explicit values: Normal is one and Identify is three.
Namespace Calleza
Public Enum TWI_CMD As Byte
    Normal = 1
    Identify = 3
End Enum
End Namespace
