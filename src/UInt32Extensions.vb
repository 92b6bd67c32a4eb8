Namespace Calleza
''' <summary>
''' Bit and byte access on 32-bit words. ByteShift08 is bits 0-7, ByteShift16 bits 8-15 and so
''' on.
''' </summary>
Public Module UInt32Extensions
    <Runtime.CompilerServices.Extension> Public Function ByteShift08(V As UInt32) As Byte
        Return CByte(V And &HFFUI)
    End Function
    <Runtime.CompilerServices.Extension> Public Function ByteShift16(V As UInt32) As Byte
        Return CByte((V >> 8) And &HFFUI)
    End Function
    <Runtime.CompilerServices.Extension> Public Function ByteShift24(V As UInt32) As Byte
        Return CByte((V >> 16) And &HFFUI)
    End Function
    <Runtime.CompilerServices.Extension> Public Function ByteShift32(V As UInt32) As Byte
        Return CByte((V >> 24) And &HFFUI)
    End Function

    ''' <summary>Sets bit I to State.</summary>
    <Runtime.CompilerServices.Extension> Public Sub SetBit(ByRef V As UInt32, I As Integer, State As Boolean)
        If State Then V = V Or (1UI << I) Else V = V And Not (1UI << I)
    End Sub
    ''' <summary>Clears bit I when Clear is True.</summary>
    <Runtime.CompilerServices.Extension> Public Sub ClearBit(ByRef V As UInt32, I As Integer, Clear As Boolean)
        If Clear Then V = V And Not (1UI << I)
    End Sub
    <Runtime.CompilerServices.Extension> Public Function IsBitSet(V As UInt32, I As Integer) As Boolean
        Return (V >> I And 1UI) = 1UI
    End Function
    <Runtime.CompilerServices.Extension> Public Function IsBitClear(V As UInt32, I As Integer) As Boolean
        Return (V >> I And 1UI) = 0UI
    End Function

    ''' <summary>Hex text with at least N digits, e.g. 10 and 1 give "A".</summary>
    <Runtime.CompilerServices.Extension> Public Function TO_HEX(V As UInt32, N As Integer) As String
        Return V.ToString("X" & N)
    End Function
End Module
End Namespace
