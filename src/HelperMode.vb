' Integer-backed enumeration of four helper modes; None is zero, the default value.
Imports System.Xml.Serialization
Imports System.IO.Compression

Namespace Calleza
Public Enum HelperMode As Integer
    None = 0
    Primary = 1
    Secondary = 2
    Tertiary = 3
End Enum
End Namespace
