' Pairs a success flag with a byte array that is shared by copies of the structure.
Namespace Calleza
Public Structure TransferResult
    Dim Success As Boolean
    Dim Data() As Byte
End Structure
End Namespace
