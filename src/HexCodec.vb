Imports System.Runtime.InteropServices

Namespace Calleza
Public NotInheritable Class HexCodec
    ''' <summary>
    ''' Eight bytes seen as integers, Single or Double. B08 is bits 0-7, B16 bits 8-15 (the
    ''' little-endian byte order the boards use).
    ''' </summary>
    <StructLayout(LayoutKind.Explicit)>
    Public Structure ByteSplitter
        <FieldOffset(0)> Public B08 As Byte
        <FieldOffset(1)> Public B16 As Byte
        <FieldOffset(0)> Public U16 As UInt16
        <FieldOffset(0)> Public U32 As UInt32
        <FieldOffset(0)> Public I32 As Int32
        <FieldOffset(0)> Public S As Single
        <FieldOffset(0)> Public D As Double
        <FieldOffset(0)> Private U64 As UInt64

        ''' <summary>The whole-number part of V, e.g. a PWM value.</summary>
        Public Sub New(V As Double)
            I32 = CInt(V)
        End Sub
        ''' <summary>The bit pattern of the Single V.</summary>
        Public Sub New(V As Single)
            S = V
        End Sub
        ''' <summary>C bytes of B from A on, low byte first.</summary>
        Public Sub New(B() As Byte, A As Integer, C As Integer)
            For I As Integer = C - 1 To 0 Step -1
                U64 = (U64 << 8) Or B(A + I)
            Next
        End Sub

        Public Function ByteShift16() As Byte
            Return B16
        End Function

        ''' <summary>The first C bytes, low byte first.</summary>
        Public Function To_Bytearray(C As Integer) As Byte()
            Dim R(C - 1) As Byte
            For I As Integer = 0 To C - 1
                R(I) = CByte((U64 >> (8 * I)) And &HFFUL)
            Next
            Return R
        End Function

        ''' <summary>All eight bytes as 16 hex digits; HEX_IMP reads them back.</summary>
        Public Function HEX_EXP() As String
            Return U64.ToString("X16")
        End Function
        Public Sub HEX_IMP(T As String)
            U64 = Convert.ToUInt64(T.Trim, 16)
        End Sub
    End Structure
End Class
End Namespace
