' Mirrors the Windows JOYINFOEX layout field by field, so reordering or retyping any field breaks
' the layout used in native calls.
Namespace Calleza
Public Structure JoyinfoEX
    Public Size As Integer
    Public Flags As Integer
    Public XPos As Integer
    Public YPos As Integer
    Public ZPos As Integer
    Public RPos As Integer
    Public UPos As Integer
    Public VPos As Integer
    Public Buttons As UInteger
    Public ButtonNumber As Integer
    Public POV As Integer
    Public Reserved1 As Integer
    Public Reserved2 As Integer
End Structure
End Namespace
