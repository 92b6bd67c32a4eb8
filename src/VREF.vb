' Byte codes 128 to 134 set explicitly; V4096 holds 130 and V2500 holds 131.
Namespace Calleza
Public Enum VREF As Byte
    V1024 = 128
    V2048 = 129
    V2500 = 131
    V4096 = 130
    VCC = 133
    V_EXT = 134

End Enum
End Namespace
