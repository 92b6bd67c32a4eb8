' Byte-sized register selectors, running from DIR at zero to CFG at seven.
Namespace Calleza
Public Enum PortRegister As Byte
    DIR
    DST
    DCL
    OUT
    OST
    OCL
    INP
    CFG
End Enum
End Namespace
