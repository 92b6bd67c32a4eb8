Namespace Calleza
''' <summary>
''' One reading of the test board: OK False without an answer, TST its status byte, USB and V24
''' the currents in mA, INP the target's inputs.
''' </summary>
Public Structure TestReading
    Public OK As Boolean
    Public TST As Byte
    Public USB As Double
    Public V24 As Double
    Public INP As UInt32
End Structure
End Namespace
