' Byte-sized plane choices, valued zero to four in declaration order.
Namespace Calleza
Public Enum AxisPlane As Byte
    XY_0
    XY_45
    XY_90
    XY_135
    Z
End Enum
End Namespace
