' Provides character class tests built on one linear search, ContainsChar, plus a letter-to-index
' conversion.
Imports System
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Namespace Calleza
Module Char_Extensions

<Runtime.CompilerServices.Extension> Public Function Is_Operator(ByVal C As Char) As Boolean
    Return ContainsChar(C, {"*"c, "/"c, "+"c, "-"c})
End Function

<Runtime.CompilerServices.Extension> Public Function Is_Number(ByVal C As Char) As Boolean
    ' Accepts any character that can appear in a written number, including both decimal separators
    ' and signs, so it does not prove that C is a digit.
    Return ContainsChar(C, {"0"c, "1"c, "2"c, "3"c, "4"c, "5"c, "6"c, "7"c, "8"c, "9"c, "."c, ","c, "+"c, "-"c})
End Function

Public Function Is_Math(ByVal C As Char) As Boolean
    Return ContainsChar(C, {"0"c, "1"c, "2"c, "3"c, "4"c, "5"c, "6"c, "7"c, "8"c, "9"c, "."c, ","c, "+"c, "-"c, "*"c, "/"c, "("c, ")"c, " "c})
End Function

Public Function ContainsChar(ByVal C As Char, ByVal L() As Char) As Boolean
    For Each _Vgl As Char In L
        If C = _Vgl Then Return True
    Next
End Function

<Runtime.CompilerServices.Extension> Public Function Is_None_Of(ByVal C As Char, ByVal ParamArray L() As Char) As Boolean
    Return Not ContainsChar(C, L)
End Function

Public Function ToLetterIndex(ByVal C As Char) As Byte
    ' 'A' gives 0 and 'C' gives 2; characters below 'A' make the difference negative, and CByte
    ' raises an OverflowException.
    Return CByte(Asc(C) - Asc("A"))
End Function

End Module
End Namespace
