' Mirrors the Windows LASTINPUTINFO layout: a size field followed by a tick count.
Namespace Calleza
Public Structure Lastinputinfo
    Public Size As UInteger
    Public Time As UInteger
End Structure
End Namespace
