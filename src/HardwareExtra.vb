' Extra hardware choice, with None at zero and TATB at one.
Namespace Calleza
Public Enum HardwareExtra
    None
    TATB
End Enum
End Namespace
