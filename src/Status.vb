' Declares four status values, numbered 0 through 3 in declared order.
Namespace Calleza
Public Enum Status
    ''' <summary>
    ''' Value 0, so an unassigned Status field reads as None.
    ''' </summary>
    None
    Active
    Pending
    Done
End Enum
End Namespace
