' Provides integer helpers for range checks, conditional updates, table lookups and index
' arithmetic, plus Double, Char and Boolean overloads of the same patterns. The ByRef members
' write straight to the caller's variable, and most report whether a write happened or return the
' value before or after it. Several pairs compute the same answer in opposite senses, so the
' choice between them only decides which outcome reads as True.
Imports System
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Namespace Calleza
Module IntHelper

    <Runtime.CompilerServices.Extension> Public Function I_Range(ByVal I As Integer, ByVal MI As Integer, ByVal MA As Integer) As Boolean
        Return (I >= MI AndAlso I <= MA)
    End Function


    ''' <summary>
    ''' O is late-bound and must expose Count; a Nothing O gives False rather than an error.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function I_Range(ByVal I As Integer, ByVal O As Object) As Boolean
        If O Is Nothing Then Return False
        Return (I >= 0 AndAlso I < O.Count)
    End Function

    <Runtime.CompilerServices.Extension> Public Function I_Range(ByVal I As Integer, ByVal O As Array) As Boolean
        Return (I >= 0 AndAlso I <= UBound(O))
    End Function

    <Runtime.CompilerServices.Extension> Public Function O_Range(ByVal I As Integer, ByVal MI As Integer, ByVal MA As Integer) As Boolean
        Return (I < MI OrElse I > MA)
    End Function

    <Runtime.CompilerServices.Extension> Public Function O_Range(ByVal I As Integer, ByVal O As Object) As Boolean
        Return (I < 0 OrElse I >= O.Count)
    End Function


    Function IsOne(ByVal I As Integer) As Boolean
        Return I = 1
    End Function


    <Runtime.CompilerServices.Extension> Public Function SetIfDifferent(ByRef I As Integer, ByVal V As Integer) As Boolean

        If I = V Then Return False

        I = V
        SetIfDifferent = True

    End Function

    Function I_Same(ByRef I As Integer, ByVal V As Integer) As Boolean

        If I = V Then Return True

        I = V
        I_Same = False

    End Function


    Public Function SetIfChanged(ByRef I As Integer, ByVal V As Integer) As Boolean

        If I <> V Then I = V : Return True

    End Function


    <Runtime.CompilerServices.Extension> Public Function ContainsInt(ByVal I As Integer, ByVal ParamArray V() As Integer) As Boolean

        For Each A As Integer In V
            If I = A Then Return True
        Next

    End Function


    Public Function NotContainsInt(ByVal I As Integer, ByVal ParamArray V() As Integer) As Boolean
        Return Not ContainsInt(I, V)
    End Function

    Public Function NotContainsUInt(ByVal I As UInteger, ByVal V() As UInteger) As Boolean
        Return Not ContainsUInt(I, V)
    End Function


    Public Function ContainsUInt(ByVal I As UInteger, ByVal V() As UInteger) As Boolean

        For Each A As UInteger In V
            If I = A Then Return True
        Next

    End Function


    <Runtime.CompilerServices.Extension> Public Function Pre_Inc(ByRef I As Integer, Optional ByVal V As Integer = 1) As Integer

        I += V

        Return I

    End Function


    <Runtime.CompilerServices.Extension> Public Function Pre_Dec(ByRef I As Integer, Optional ByVal V As Integer = 1) As Integer

        I -= V

        Return I

    End Function


    <Runtime.CompilerServices.Extension> Public Function Post_Inc(ByRef I As Integer, Optional ByVal V As Integer = 1, Optional ByVal MA As Integer = Integer.MaxValue) As Integer

        Post_Inc = I

        I += V
        If I > MA Then I = MA

    End Function

    <Runtime.CompilerServices.Extension> Public Function Post_Dec(ByRef I As Integer, Optional ByVal V As Integer = 1, Optional ByVal MI As Integer = Integer.MinValue) As Integer

        Post_Dec = I

        I -= V
        If I < MI Then I = MI

    End Function

    Public Sub DecrementIfAbove(ByRef I As Integer, ByVal V As Integer)

        If I > V Then I -= 1

    End Sub

    Public Sub DecrementIfTrue(ByRef I As Integer, ByVal B As Boolean)

        If B Then I -= 1

    End Sub

    Public Sub IncrementIfBelow(ByRef I As Integer, ByVal V As Integer)

        If I < V Then I += 1

    End Sub

    <Runtime.CompilerServices.Extension> Public Sub IncrementIfTrue(ByRef I As Integer, ByVal B As Boolean)

        If B Then I += 1

    End Sub

    <Runtime.CompilerServices.Extension> Public Sub SetIfTrue(ByRef I As Integer, ByVal B As Boolean, ByVal V As Integer)

        If B Then I = V

    End Sub


    <Runtime.CompilerServices.Extension> Public Sub SetIfHigher(ByRef I As Integer, ByVal V As Integer)

        If V > I Then I = V

    End Sub


    Public Sub SetLowestWithIndex(ByRef I As Integer, ByVal V As Double, ByRef M As Double, ByVal E As Integer)

        If V < M Then M = V : I = E

    End Sub


    ''' <summary>
    ''' Works like SetLowestWithIndex, but candidates with B False are skipped.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Sub SITL(ByRef I As Integer, ByVal B As Boolean, ByVal V As Double, ByRef M As Double, ByVal E As Integer)

        If B AndAlso V < M Then M = V : I = E

    End Sub


    Public Sub SetHighestWithIndex(ByRef I As Integer, ByVal V As Double, ByRef M As Double, ByVal E As Integer)

        If V > M Then M = V : I = E

    End Sub


    ''' <summary>
    ''' A and B are parallel arrays: the first index whose A entry equals V picks B at that index. D
    ''' is returned when nothing matches, and the loop runs from 0 to CNT(A).
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function Translate(ByRef V As Integer, ByVal A() As Integer, ByVal B() As Integer, Optional ByVal D As Integer = 0) As Integer

        For I As Integer = 0 To CNT(A)
            If V = A(I) Then Return B(I)
        Next

        Return D

    End Function


    <Runtime.CompilerServices.Extension> Public Function Translate(ByRef V As Integer, ByVal A() As Integer, ByVal B() As Double, Optional ByVal D As Double = 0) As Double

        For I As Integer = 0 To CNT(A)
            If V = A(I) Then Return B(I)
        Next

        Return D

    End Function

    <Runtime.CompilerServices.Extension> Public Function Translate(ByRef V As Integer, ByVal A() As Integer, ByVal B() As String, Optional ByVal D As String = "") As String

        For I As Integer = 0 To CNT(A)
            If V = A(I) Then Return B(I)
        Next

        Return D

    End Function

    <Runtime.CompilerServices.Extension> Public Function Translate(ByRef V As Integer, ByVal A() As Integer, ByVal B() As Boolean, Optional ByVal D As Boolean = False) As Boolean

        For I As Integer = 0 To CNT(A)
            If V = A(I) Then Return B(I)
        Next

        Return D

    End Function



    ''' <summary>
    ''' Any value other than B switches to B, and only B switches to A: with A 1 and B 2, I 1 gives
    ''' 2, I 2 gives 1, and I 7 gives 2.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function Toggle(ByRef I As Integer, ByVal A As Integer, ByVal B As Integer) As Integer

        If I = B Then I = A Else I = B

        Return I

    End Function

    ''' <summary>
    ''' -1 is the "no value" sentinel here and is replaced by B.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Function ValueOrFallback(ByVal A As Integer, ByVal B As Integer) As Integer

        If A = -1 Then Return B Else Return A

    End Function


    Function FirstIfOne(ByRef I As Integer, ByVal A As Integer, ByVal B As Integer) As Integer

        If I = 1 Then Return A Else Return B

    End Function


    Function SecondIfOne(ByRef I As Integer, ByVal A As Integer, ByVal B As Integer) As Integer

        If I = 1 Then Return B Else Return A

    End Function

    Public Function L_IDX(ByVal I As Integer, ByVal C As Integer) As Integer

        If I < 0 Then
            Return C - 1 + ((I + 1) Mod C)
        Else
            Return I Mod C
        End If

    End Function
    Public Function Sign(ByVal I As Integer) As Integer

        Return Math.Sign(I)

    End Function

    Public Function ABS(ByVal I As Integer) As Integer

        Return System.Math.Abs(I)

    End Function



    ''' <summary>
    ''' Produces spreadsheet-style column letters, a base-26 numbering without a zero digit: 1 gives
    ''' "A", 26 gives "Z" and 27 gives "AA". Subtracting one before each digit is what makes 26 give
    ''' "Z" rather than "BA", and 0 gives an empty string.
    ''' </summary>
    Public Function ToLetters(ByVal V As Integer) As String

        Dim Str As String = ""

        While V <> 0
            V -= 1
            Str = Chr(Asc("A") + (V Mod 26)) & Str
            V \= 26
        End While

        Return Str

    End Function


    ''' <summary>
    ''' V of zero or less gives an empty string.
    ''' </summary>
    Public Function Repeat_Char(ByVal V As Integer, ByVal C As Char) As String

        Dim Str As String = ""

        For I As Integer = 0 To V - 1
            Str &= C
        Next

        Return Str

    End Function



''' <summary>
''' Accepts the bounds in either order, so I_Range(5, 10, 0) is True; both ends are included.
''' </summary>
<Runtime.CompilerServices.Extension> Public Function I_Range(ByVal D As Double, ByVal A As Double, ByVal B As Double) As Boolean
    Return (D >= A AndAlso D <= B) OrElse (D >= B AndAlso D <= A)
End Function

<Runtime.CompilerServices.Extension> Public Function I_Range(ByVal D As Double, ByVal O As Array) As Boolean
    Return D >= 0 AndAlso D <= CNT(O)
End Function

<Runtime.CompilerServices.Extension> Public Function O_Range(ByVal D As Double, ByVal A As Double, ByVal B As Double) As Boolean
    Return Not I_Range(D, A, B)
End Function

<Runtime.CompilerServices.Extension> Public Function I_Range(ByVal C As Char, ByVal MN As Char, ByVal MX As Char) As Boolean
    Return C >= MN AndAlso C <= MX
End Function

<Runtime.CompilerServices.Extension> Public Function Post_Inc(ByRef D As Double, Optional ByVal V As Double = 1) As Double

    Post_Inc = D
    D += V

End Function

<Runtime.CompilerServices.Extension> Public Function Post_Dec(ByRef D As Double, Optional ByVal V As Double = 1) As Double

    Post_Dec = D
    D -= V

End Function

<Runtime.CompilerServices.Extension> Public Function Pre_Inc(ByRef D As Double, Optional ByVal V As Double = 1) As Double

    D += V

    Return D

End Function

<Runtime.CompilerServices.Extension> Public Function Pre_Dec(ByRef D As Double, Optional ByVal V As Double = 1) As Double

    D -= V

    Return D

End Function

''' <summary>
''' Returns whether B changed, writing V only then.
''' </summary>
<Runtime.CompilerServices.Extension> Public Function SetIfDifferent(ByRef B As Boolean, ByVal V As Boolean)

    If B = V Then SetIfDifferent = False : Exit Function

    B = V
    SetIfDifferent = True

End Function

''' <summary>
''' Flips B in place and returns the new value.
''' </summary>
<Runtime.CompilerServices.Extension> Public Function Toggle(ByRef B As Boolean) As Boolean
    Toggle = Not B
    B = Toggle
End Function

End Module
End Namespace
