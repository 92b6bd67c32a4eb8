' Declares a four-member enumeration whose values run from zero to three, in declaration order.
Namespace Calleza
Public Enum MCodeKind
    ''' <summary>
    ''' None is zero, so an unassigned MCodeKind variable holds this value.
    ''' </summary>
    None
    First
    Second
    Third
End Enum
End Namespace
