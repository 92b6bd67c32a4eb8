' Analog channel names, valued zero to four in declaration order.
Namespace Calleza
Public Enum AnalogChannel
    F
    S
    X
    Y
    Z
End Enum
End Namespace
