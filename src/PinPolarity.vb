' Pin polarity choices, with NPN at zero and PNP at one.
Namespace Calleza
Public Enum PinPolarity
    NPN
    PNP
End Enum
End Namespace
