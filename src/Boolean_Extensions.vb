' Condenses small boolean idioms into named calls: flag reads that clear or set the flag as they
' return, ternary-style picks between two values of one type, and a text round trip for a single
' flag. The ByRef members change the caller's variable, so each returned value reflects the state
' before the write. Every Select member receives both candidates already evaluated, unlike the If
' operator, so neither side is skipped.
Imports System
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text


Namespace Calleza
Module Boolean_Extensions


''' <summary>
''' Consumes a one-shot flag: the caller sees True once, and the flag is cleared for the next read.
''' </summary>
<Runtime.CompilerServices.Extension> Public Function ReadAndReset(ByRef B As Boolean) As Boolean

    ReadAndReset = B
    B = False

End Function

''' <summary>
''' Returns True only on the first call for a flag that starts False, because the flag is set before
''' any later call.
''' </summary>
<Runtime.CompilerServices.Extension> Public Function ReadInverseAndSet(ByRef B As Boolean) As Boolean

    ReadInverseAndSet = Not B
    B = True

End Function


<Runtime.CompilerServices.Extension> Public Function ReadAndSet(ByRef B As Boolean) As Boolean

    ReadAndSet = B
    B = True

End Function

Public Function ReadInverseAndReset(ByRef B As Boolean) As Boolean

    ReadInverseAndReset = Not B
    B = False

End Function

''' <summary>
''' With the default V, a condition latches A to True; a False B leaves A as it was, so nothing here
''' clears it.
''' </summary>
<Runtime.CompilerServices.Extension> Public Sub SetIfTrue(ByRef A As Boolean, ByVal B As Boolean, Optional ByVal V As Boolean = True)

    If B Then A = V

End Sub

Public Sub SetIfFalse(ByRef A As Boolean, ByVal B As Boolean, ByVal V As Boolean)

    If Not B Then A = V

End Sub


<Runtime.CompilerServices.Extension> Public Function SelectBitmap(ByVal A As Boolean, ByVal T As Bitmap, ByVal F As Bitmap) As Bitmap

    If A Then Return T Else Return F

End Function

<Runtime.CompilerServices.Extension> Public Function SelectColor(ByVal B As Boolean, ByVal T As Color, ByVal F As Color) As Color

    If B Then Return T Else Return F

End Function

<Runtime.CompilerServices.Extension> Public Function SelectPen(ByVal B As Boolean, ByVal T As Pen, ByVal F As Pen) As Pen

    If B Then Return T Else Return F

End Function


Public Function SelectPoint(ByVal B As Boolean, ByVal T As _Punkt.Point4D, ByVal F As _Punkt.Point4D) As _Punkt.Point4D

    If B Then Return T Else Return F

End Function


<Runtime.CompilerServices.Extension> Public Function SelectBrush(ByVal A As Boolean, ByVal T As Brush, ByVal F As Brush) As Brush

    If A Then Return T Else Return F

End Function


<Runtime.CompilerServices.Extension> Public Function SelectDouble(ByVal B As Boolean, Optional ByVal T As Double = 1, Optional ByVal F As Double = 0) As Double

    If B Then Return T Else Return F

End Function

''' <summary>
''' Turns the flag into a sign factor, for example True gives 1 and False gives -1 to multiply a
''' distance by.
''' </summary>
<Runtime.CompilerServices.Extension> Public Function Pos_Neg(ByVal B As Boolean) As Double

    If B Then Return 1 Else Return -1

End Function

<Runtime.CompilerServices.Extension> Public Function SelectInt(ByVal B As Boolean, Optional ByVal T As Integer = 1, Optional ByVal F As Integer = 0) As Integer

    If B Then Return T Else Return F

End Function

<Runtime.CompilerServices.Extension> Public Function SelectByte(ByVal B As Boolean, Optional ByVal T As Byte = 1, Optional ByVal F As Byte = 0) As Byte

    If B Then Return T Else Return F

End Function

Public Function SelectEnum(ByVal B As Boolean, ByVal T As [Enum], ByVal F As [Enum]) As [Enum]

    If B Then Return T Else Return F

End Function

<Runtime.CompilerServices.Extension> Public Function SelectText(ByVal B As Boolean, Optional ByVal T As String = "yes", Optional ByVal F As String = "no") As String

    If B Then Return T Else Return F

End Function

Public Function SelectTexts(ByVal B As Boolean, ByVal T() As String, ByVal F() As String) As String()

    If B Then Return T Else Return F

End Function


<Runtime.CompilerServices.Extension> Public Function YesNoLetter(ByVal B As Boolean) As String

    If B Then Return "Y" Else Return "N"
End Function


Public Function SelectOption(ByVal B As Boolean, ByVal T As Contour2, ByVal F As Contour2) As Contour2

    If B Then Return T Else Return F

End Function


<Runtime.CompilerServices.Extension> Public Function SelectObject(ByVal B As Boolean, ByVal T As Object, ByVal F As Object) As Object

    If B Then Return T Else Return F

End Function


''' <summary>
''' R selects the direction. False appends "Y" or "N" plus ";" to S. True hands S and the ";"
''' separator to Bis_First and Ab_First, sets V through To_B and replaces S, so the separator
''' written here is the one passed to the read helpers.
''' </summary>
Public Sub STR_IO(ByRef V As Boolean, ByRef S As String, ByVal R As Boolean)

    If Not R Then S &= YesNoLetter(V) & ";"

    If R Then
        V = To_B(Bis_First(S, ";"c, False), False)
        S = Ab_First(S, ";"c, True)
    End If


End Sub

End Module
End Namespace
