' Windows thread execution-state bit flags, meant to be combined with Or.
Namespace Calleza
Public Enum EXECUTION_STATE
    ES_CONTINUOUS = &H80000000
    ES_DISPLAY_REQUIRED = &H2
    ES_SYSTEM_REQUIRED = &H1
End Enum
End Namespace
