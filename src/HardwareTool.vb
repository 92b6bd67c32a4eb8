' Tool hardware choices with None at zero; TATB has the value four here.
Namespace Calleza
Public Enum HardwareTool
    None
    TA
    LP
    HW
    TATB
End Enum
End Namespace
