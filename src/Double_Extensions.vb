' Provides comparison, tracking and conversion helpers for Double values. Several members treat
' Double.MinValue as "no value": HasValue, NDEF and ValueOrFallback test for it, and SetIfLower
' and the TrySetLower variants never take it as a new minimum. The ByRef Set and Post members
' update the caller's variable, and the running-minimum members carry a companion index or item
' alongside the value.
Imports System
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text


Namespace Calleza
Module Double_Extensions



''' <summary>
''' Tol is a percentage of Nom: Nom 200 with Tol 5 accepts 190 through 210, bounds included.
''' </summary>
<Runtime.CompilerServices.Extension> Public Function IsWithinPercent(ByVal D As Double, ByVal Nom As Double, ByVal Tol As Double) As Boolean
    Return D >= Nom * (1 - Tol / 100) AndAlso D <= Nom * (1 + Tol / 100)
End Function


Public Function I_Tol_ABS(ByVal D As Double, ByVal Nom As Double, ByVal Tol As Double) As Boolean
    Return D >= Nom - Tol AndAlso D <= Nom + Tol
End Function




''' <summary>
''' Uses a fixed absolute tolerance of 0.001, exclusive; ABS_Ungefähr below compares magnitudes
''' instead, so 2 and -2 match there.
''' </summary>
<Runtime.CompilerServices.Extension> Public Function Ungefähr(ByVal D As Double, ByVal A As Double) As Boolean
    Return Math.Abs(D - A) < 0.001
End Function

Public Function ABS_Ungefähr(ByVal D As Double, ByVal A As Double) As Boolean
    Return Math.Abs(Math.Abs(D) - Math.Abs(A)) < 0.001
End Function

Public Function Ungleich(ByVal D As Double, ByVal A As Double, ByVal T As Double) As Boolean
    Return Not Gleich(D, A, T)
End Function

Public Function IsOne(ByVal D As Double) As Boolean
    Return D = 1
End Function



<Runtime.CompilerServices.Extension> Public Function ContainsValue(ByVal D As Double, ByVal V() As Double) As Boolean

    For Each A As Double In V
        If D = A Then Return True
    Next

End Function


Function None(ByVal D As Double, ByVal ParamArray V() As Double) As Boolean
    Return Not ContainsValue(D, V)
End Function




''' <summary>
''' Returns D as it was before the step, while D itself moves by V and is capped at Limit through
''' Min.
''' </summary>
Public Function Post_Inc_Limited(ByRef D As Double, ByVal V As Double, ByVal Limit As Double) As Double
    Post_Inc_Limited = D
    D = Min(D + V, Limit)
End Function

Public Function Post_Dec_Limited(ByRef D As Double, ByVal V As Double, ByVal Limit As Double) As Double
    Post_Dec_Limited = D
    D = Max(D - V, Limit)
End Function

''' <summary>
''' V and N are parallel arrays: the first exact match in V returns N at the same index, so N must
''' be at least as long as V.
''' </summary>
<Runtime.CompilerServices.Extension> Public Function Translate(ByRef D As Double, ByVal V() As Double, ByVal N() As Double, Optional ByVal Def As Double = 0) As Double

    For I As Integer = 0 To UBound(V)
        If D = V(I) Then Return N(I)
    Next

    Return Def

End Function


<Runtime.CompilerServices.Extension> Public Function Translate(ByRef D As Double, ByVal V() As Double, ByVal N() As String, Optional ByVal Def As String = "") As String

    For I As Integer = 0 To UBound(V)
        If D = V(I) Then Return N(I)
    Next

    Return Def

End Function


Public Sub SIT(ByRef D As Double, ByVal B As Boolean, ByVal V As Double)

    If B Then D = V

End Sub


<Runtime.CompilerServices.Extension> Public Sub SITL(ByRef D As Double, ByVal B As Boolean, ByVal V As Double)

    If B AndAlso V < D Then D = V

End Sub


<Runtime.CompilerServices.Extension> Public Sub SetIfHigher(ByRef D As Double, ByVal V As Double)

    If V > D Then D = V

End Sub


Public Sub SetHighestWithIndex(ByRef D As Double, ByVal V As Integer, ByRef M As Integer, ByVal T As Double)
    If V > M Then M = V : D = T
End Sub


<Runtime.CompilerServices.Extension> Public Sub SetIfLower(ByRef D As Double, ByVal V As Double)

    If V <> Double.MinValue AndAlso V < D Then D = V

End Sub


''' <summary>
''' Works like SetIfLower but ignores negative V, so only zero or positive values can become the new
''' minimum.
''' </summary>
Public Sub SILNN(ByRef D As Double, ByVal V As Double)

    If V >= 0 AndAlso V < D Then D = V

End Sub


Public Function TrySetLower(ByRef D As Double, ByVal V As Double)
    If V <> Double.MinValue AndAlso V < D Then D = V : Return True
    Return False
End Function

Public Function TrySetLowerOrEqual(ByRef D As Double, ByVal V As Double)
    If V <> Double.MinValue AndAlso V <= D Then D = V : Return True
    Return False
End Function


Public Sub Inc_IT(ByRef D As Double, ByVal B As Boolean)

    If B Then D += 1

End Sub

Public Sub Dec_IT(ByRef D As Double, ByVal B As Boolean)

    If B Then D -= 1

End Sub

''' <summary>
''' Returns the values from V to B spaced by Steps, ending on B, in either direction, and Steps is
''' made positive in the caller's variable as well. Once a step comes within 10% of a step of B, B
''' is added in its place so no sliver interval remains: V 0, B 1, Steps 0.33 gives 0, 0.33, 0.66,
''' 1, since 0.99 lies within 0.033 of B. V equal to B returns just V.
''' </summary>
Public Function StepRange(ByRef Steps As Double, ByVal V As Double, ByVal B As Double) As List(Of Double)


    Dim _R As New List(Of Double)

    Steps = Math.Abs(Steps)
    ' A zero step goes straight to B.
    If Steps = 0 Then Steps = Math.Abs(B - V)

    Dim _Tol As Double = Steps * 0.1

    Do
        _R.Add(V)

        If B > V Then V += Steps : If V >= (B - _Tol) Then _R.Add(B) : Return _R
        If B < V Then V -= Steps : If V <= (B + _Tol) Then _R.Add(B) : Return _R

    Loop While B <> V

    Return _R

End Function

<Runtime.CompilerServices.Extension> Public Function Valid(ByVal D As Double) As Boolean
    Return Not Double.IsNaN(D)
End Function


Public Function HasValue(ByVal D As Double) As Boolean
    Return Not Double.IsNaN(D) AndAlso D <> Double.MinValue
End Function

<Runtime.CompilerServices.Extension> Public Function NDEF(ByVal D As Double) As Boolean
    Return Double.IsNaN(D) OrElse D = Double.MinValue
End Function

''' <summary>
''' Scans from the start and stops at the first element not below V, returning the index before it:
''' {1, 3, 5} with V 4 gives 1. V at or below D(0) and an empty array both give 0, and V above all
''' gives the last index.
''' </summary>
Public Function Floor_Index(ByVal D() As Double, ByVal V As Double) As Integer

    Floor_Index = 0

    For A As Integer = 0 To UBound(D)
        If D(A) >= V Then Exit For
        Floor_Index = A
    Next
End Function


''' <summary>
''' Hands each distance to AssignMinIf together with the running minimum R and the candidate index
''' A; an empty array returns 0.
''' </summary>
Public Function Round_Index(ByVal D() As Double, ByVal V As Double) As Integer

    Round_Index = 0
    Dim R As Double = Double.MaxValue

    For A As Integer = 0 To UBound(D)
        AssignMinIf(Math.Abs(D(A) - V), R, Round_Index, A)
    Next
End Function


<Runtime.CompilerServices.Extension> Public Function ValueOrFallback(ByVal D As Double, ByVal V As Double) As Double
    If D = Double.MinValue Then Return V Else Return D
End Function

<Runtime.CompilerServices.Extension> Function Interpolieren(ByVal D As Double, ByVal In_Low As Double, ByVal In_High As Double, ByVal Out_Low As Double, ByVal Out_High As Double) As Double

    ' A zero-width input range would divide by zero, so Out_Low is returned instead. Otherwise the
    ' value maps linearly without clamping: 5 in 0..10 onto 100..200 gives 150, and 15 gives 250.
    If In_High - In_Low = 0 Then Return Out_Low

    Return Out_Low + (D - In_Low) / (In_High - In_Low) * (Out_High - Out_Low)
End Function


''' <summary>
''' R False appends the ByteSplitter's HEX_EXP text for V plus ";" to S. R True loads the text
''' Bis_First returns for ";" through HEX_IMP, reads V back and replaces S with Ab_First's result.
''' </summary>
Public Sub STR_IO(ByRef V As Double, ByRef S As String, ByVal R As Boolean)

    If Not R Then
        Dim Tmp As New HexCodec.ByteSplitter
        Tmp.D = V
        S &= Tmp.HEX_EXP & ";"
    End If

    If R Then
        Dim Tmp As New HexCodec.ByteSplitter
        Tmp.HEX_IMP(Bis_First(S, ";"c, False))
        V = Tmp.D
        S = Ab_First(S, ";"c, True)
    End If

End Sub


    <Runtime.CompilerServices.Extension> Public Sub SetIfLower(ByRef I As Integer, ByVal V As Integer)

        If V < I Then I = V

    End Sub

''' <summary>
''' Keeps the item S whose V is the smallest seen so far; M holds that smallest V and has to start
''' above any real value.
''' </summary>
<Runtime.CompilerServices.Extension> Public Sub SetIfLower(ByRef I As MachiningItem, V As Double, ByRef M As Double, S As MachiningItem)
    If V < M Then
        M = V
        I = S
    End If
End Sub
End Module
End Namespace
