Namespace Calleza
''' <summary>
''' One status frame of the board. HR_INP starts with all bits set, since the pendant buttons are
''' active low.
''' </summary>
Public Class c_State
    Public Period As Integer
    Public Free As Integer
    Public E_Byte As Byte
    Public INP As UInt32
    Public HR_INP As UInt32 = UInt32.MaxValue
    Public F_MAN As Boolean
    Public F_CNC As Boolean
    Public ADC(4) As UInteger
    Public TWI_Frame As Byte
    ''' <summary>Any error; E_LIM, E_SNS and E_ERR tell which kind of input raised it.</summary>
    Public E As Boolean
    Public E_LIM As Boolean
    Public E_SNS As Boolean
    Public E_ERR As Boolean
End Class
End Namespace
