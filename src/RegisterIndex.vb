' Register indices zero to five, with Preset set apart at 100.
Namespace Calleza
Public Enum RegisterIndex
    Resistance
    Current2
    Voltage
    Frequency2
    PF
    PS
    Preset = 100

End Enum
End Namespace
