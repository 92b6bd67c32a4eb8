' Hardware profile choices, numbered zero to two in declaration order.
Namespace Calleza
Public Enum HardwareProfile
    ESTL
    ICE
    HEX
End Enum
End Namespace
