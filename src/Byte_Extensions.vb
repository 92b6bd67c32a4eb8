' Handles bit manipulation and text formatting for single bytes and byte arrays. Bit positions
' become masks through Konstanten.B_8, which the set, toggle, clear and test members share, and
' W_Bit picks set or clear from a Boolean. The array formatters follow one pattern: ED is bounded
' through ClampInPlace against CNT(B), then bytes ST through ED inclusive are converted one by
' one, each followed by LM.
Imports System
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text


Namespace Calleza
Module Byte_Extensions


<Runtime.CompilerServices.Extension> Public Function In_Range(ByVal V As Byte, ByVal A As Byte, ByVal B As Byte) As Boolean
    Return V >= A AndAlso V <= B
End Function


''' <summary>
''' Changes B in place and also returns the new byte, so the call can sit inside an expression.
''' </summary>
Function SET_Bit(ByRef B As Byte, ByVal Bit As Byte) As Byte

    B = B Or Konstanten.B_8(Bit)
    SET_Bit = B
End Function


Function TGL_Bit(ByRef B As Byte, ByVal Bit As Byte) As Byte

    B = B Xor Konstanten.B_8(Bit)
    TGL_Bit = B
End Function


Function CLR_Bit(ByRef B As Byte, ByVal Bit As Byte) As Byte

    ' 255 minus the mask is the mask's bitwise complement within a byte, so every other bit
    ' survives the And.
    B = B And CByte(255 - Konstanten.B_8(Bit))
    CLR_Bit = B
End Function


<Runtime.CompilerServices.Extension> Function W_Bit(ByRef B As Byte, ByVal Bit As Byte, ByVal V As Boolean) As Byte

    If V Then Return SET_Bit(B, Bit) Else Return CLR_Bit(B, Bit)
End Function

<Runtime.CompilerServices.Extension> Function TestBit(ByVal B As Byte, ByVal Bit As Byte) As Boolean
    Return (B And Konstanten.B_8(Bit)) <> 0
End Function


Function ToBinaryText(ByVal B As Byte) As String
    ' Pads to eight digits, for example 5 gives "00000101".
    Return Convert.ToString(B, 2).PadLeft(8, "0"c)
End Function

Function TO_HEX(ByVal B As Byte) As String
    Return Convert.ToString(B, 16).PadLeft(2, "0"c).ToUpperInvariant()
End Function

Function TO_DEC(ByVal B As Byte) As String
    Return Convert.ToString((B), 10).PadLeft(3, "0"c)
End Function

''' <summary>
''' Format is a ";"-separated list whose entries start with a one-character bit index followed by a
''' label. For example, the entry "2Ready" adds " Ready" when TestBit(B, 2) is true. The labels
''' follow the binary text and whatever AINE returns for Info.
''' </summary>
Public Function Bit_Debug(ByVal B As Byte, ByVal Format As String, Optional ByVal Info As String = "") As String

    Dim _Return As String = AINE(Info, ": ") & ToBinaryText(B)

    For Each _Str As String In Split_Str(Format, ";", False, False, False)
        If TestBit(B, CByte(S2I(_Str.Chars(0), 0))) Then _Return &= " " & _Str.Substring(1)
    Next

    Return _Return

End Function


Function HI_Nibble(ByVal B As Byte) As Byte
    Return CByte(B >> 4)
End Function

Function LO_Nibble(ByVal B As Byte) As Byte
    Return CByte(B And &HF)
End Function

Public Function To_Char(ByVal B As Byte) As Char
    Return Chr(65 + B)
End Function



''' <summary>
''' For example, TO_HEX({1, 255}, 0, 1, " ") gives "01 FF ", with the separator also after the last
''' byte; ST itself is not bounded.
''' </summary>
Public Function TO_HEX(ByVal B() As Byte, Optional ByVal ST As Integer = 0, Optional ByVal ED As Integer = Integer.MaxValue, Optional ByVal LM As String = "") As String

    Dim _Str As String = ""

    ClampInPlace(ED, 0, CNT(B))

    For A As Integer = ST To ED
        _Str &= TO_HEX(B(A)) & LM
    Next

    Return _Str

End Function


Public Function ToBinaryTextArray(ByVal B() As Byte, Optional ByVal ST As Integer = 0, Optional ByVal ED As Integer = Integer.MaxValue, Optional ByVal LM As String = "") As String

    Dim _Str As String = ""

    ClampInPlace(ED, 0, CNT(B))

    For A As Integer = ST To ED
        _Str &= ToBinaryText(B(A)) & LM
    Next

    Return _Str

End Function

Public Function TO_DEC(ByVal B() As Byte, Optional ByVal ST As Integer = 0, Optional ByVal ED As Integer = Integer.MaxValue, Optional ByVal LM As String = "") As String

    Dim _Str As String = ""

    ClampInPlace(ED, 0, CNT(B))

    For A As Integer = ST To ED
        _Str &= TO_DEC(B(A)) & LM
    Next

    Return _Str

End Function

Public Function TO_STR(ByVal B() As Byte, Optional ByVal ST As Integer = 0, Optional ByVal ED As Integer = Integer.MaxValue, Optional ByVal LM As String = "") As String

    Dim _Str As String = ""

    ClampInPlace(ED, 0, CNT(B))

    For A As Integer = ST To ED
        _Str &= Chr(B(A)) & LM
    Next

    Return _Str

End Function


Public Function Sub_Array(ByVal B() As Byte, Optional ByVal ST As Integer = 0, Optional ByVal ED As Integer = Integer.MaxValue) As Byte()

    ClampInPlace(ED, 0, CNT(B))

    ' The result holds ED - ST + 1 bytes, the inclusive range copied from index 0 onward.
    Dim RT(ED - ST) As Byte

    For A As Integer = ST To ED
        RT(A - ST) = B(A)
    Next


    Return RT

End Function


<Runtime.CompilerServices.Extension> Public Function Translate(ByVal B As Byte, ByVal A() As Integer, ByVal S() As String) As String

    Return IntHelper.Translate(CInt(B), A, S, "")

End Function

End Module
End Namespace
