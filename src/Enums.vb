' Three zero-based enumerations of tool remeasure, automation and measurement mode choices.
Namespace Calleza
Public Enum ToolRemeasureMode
    Never
    Session
    Prog
    Always
End Enum

Public Enum ToolAutoMode
    Always
    Manual
    Measurement
End Enum

Public Enum ToolMeasureMode
    Man_Work
    Man_Free
    Man_Fixed
    Auto
End Enum
End Namespace
