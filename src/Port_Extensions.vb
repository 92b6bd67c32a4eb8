Namespace Calleza
''' <summary>
''' A port pin like "E2" in one EEPROM byte: the port as 1 (A) to 7 (G) in the high nibble, the
''' bit in the low nibble; 0 is no pin.
''' </summary>
Public Module Port_Extensions
    <Runtime.CompilerServices.Extension> Public Function Byte_2_Port(B As Byte) As String
        If (B >> 4) < 1 OrElse (B >> 4) > 7 Then Return ""
        Return ChrW(AscW("A"c) + (B >> 4) - 1) & (B And 7)
    End Function
    <Runtime.CompilerServices.Extension> Public Function Port_2_Byte(P As String) As Byte
        If P Is Nothing OrElse P.Length < 2 Then Return 0
        Return CByte(((AscW(Char.ToUpperInvariant(P(0))) - AscW("A"c) + 1) << 4) Or (S2I(P.Substring(1), 0) And 7))
    End Function
End Module
End Namespace
