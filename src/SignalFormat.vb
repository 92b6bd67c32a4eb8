' Byte-sized signal format choices, from Off at zero to Didras at three.
Namespace Calleza
Public Enum SignalFormat As Byte
    Off
    VHF
    ISEL_NCP
    Didras
End Enum
End Namespace
