' Status codes stored as Byte; 3 and 4 are unassigned, so Handrad is 5.
Namespace Calleza
Public Enum c_cnc_status As Byte
    MAN_Move = 0
    CNC_Move = 1
    Pause = 2
    Handrad = 5
End Enum
End Namespace
