' Axis names, valued zero to four in declaration order.
Namespace Calleza
Public Enum Axis
    AxisX
    AxisY
    AxisZ
    AxisA
    AxisN
End Enum
End Namespace
