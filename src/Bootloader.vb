' Bootloader choices numbered from zero, with None as the first value.
Namespace Calleza
Public Enum Bootloader
    None
    M328
    M2560
    Calleza
End Enum
End Namespace
