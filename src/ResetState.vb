' Reset states numbered from zero, starting with the bracketed All member.
Namespace Calleza
Public Enum ResetState
    [All]
    None
    Manual
    Init
    Lock
End Enum
End Namespace
