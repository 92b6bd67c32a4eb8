' Declares four enum values numbered 0 to 3, so an unassigned EntryKind defaults to Kind0.
Namespace Calleza
    Public Enum EntryKind
        Kind0
        Kind1
        Kind2
        Kind3
    End Enum
End Namespace
