' Alignment values: single letters plus two-letter combinations of them, numbered from zero.
Namespace Calleza
Public Enum Alignment
    L
    R
    C
    T
    B
    TL
    TC
    TR
    CL
    CR
    BL
    BC
    BR

End Enum
End Namespace
