' Integer-backed enumeration of four modes, numbered zero through three.
Imports System.IO.Compression
Imports System.Math

Namespace Calleza
    Public Enum ModeKind As Integer
        ''' <summary>
        ''' Listed first, yet an uninitialized ModeKind is Mode0, value zero.
        ''' </summary>
        Mode3 = 3
        Mode0 = 0
        Mode1 = 1
        Mode2 = 2

    End Enum
End Namespace
