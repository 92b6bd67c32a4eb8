Namespace Calleza
Public Module UInt64Extensions
    ''' <summary>Sets bit I to State.</summary>
    <Runtime.CompilerServices.Extension> Public Sub SetBit(ByRef V As UInt64, I As Integer, State As Boolean)
        If State Then V = V Or (1UL << I) Else V = V And Not (1UL << I)
    End Sub
    ''' <summary>Clears bit I when Clear is True.</summary>
    <Runtime.CompilerServices.Extension> Public Sub ClearBit(ByRef V As UInt64, I As Integer, Clear As Boolean)
        If Clear Then V = V And Not (1UL << I)
    End Sub
End Module
End Namespace
