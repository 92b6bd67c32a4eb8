' Provides enum comparisons and lookups that work on any enum through the [Enum] base type.
' Membership tests compare boxed values and Is_Diff compares names. The range, Is_Higher and
' Translate members compare numeric values through Convert.ToInt32, which raises an
' OverflowException for values outside the Int32 range.
Imports System
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text


Namespace Calleza
Module Enum_Extensions


<Runtime.CompilerServices.Extension> Function IsInArray(ByVal E As [Enum], ByVal ParamArray Items() As [Enum]) As Boolean
    Return Items.Contains(E)
End Function


<Runtime.CompilerServices.Extension> Function IsNotInArray(ByVal E As [Enum], ByVal ParamArray Items() As [Enum]) As Boolean
    Return Not Items.Contains(E)
End Function

''' <summary>
''' Stores V in E and returns True only when their names differ, so one call both detects and
''' applies a change.
''' </summary>
<Runtime.CompilerServices.Extension> Public Function Is_Diff(ByRef E As [Enum], ByVal V As [Enum]) As Boolean

    If E.ToString = V.ToString Then Return False

    E = V
    Is_Diff = True

End Function


''' <summary>
''' E only supplies its runtime type; the names are those of the whole enum, not of E's value.
''' </summary>
<Runtime.CompilerServices.Extension> Function List_Names(ByRef E As [Enum]) As String()
    Return [Enum].GetNames(E.GetType)
End Function

Function List_Values(ByRef E As [Enum]) As Array
    Return [Enum].GetValues(E.GetType)
End Function


<Runtime.CompilerServices.Extension> Function In_Range(ByVal E As [Enum], ByVal Min As [Enum], ByVal Max As [Enum]) As Boolean

    Return Convert.ToInt32(E) >= Convert.ToInt32(Min) AndAlso Convert.ToInt32(E) <= Convert.ToInt32(Max)
End Function

Function Out_Range(ByVal E As [Enum], ByVal Min As [Enum], ByVal Max As [Enum]) As Boolean

    Return Convert.ToInt32(E) < Convert.ToInt32(Min) OrElse Convert.ToInt32(E) > Convert.ToInt32(Max)
End Function


''' <summary>
''' Raises E to V when V is numerically greater and returns True; otherwise E stays and the function
''' returns its default False.
''' </summary>
Function Is_Higher(ByRef E As [Enum], ByVal V As [Enum]) As Boolean

    If Convert.ToInt32(V) > Convert.ToInt32(E) Then E = V : Return True
End Function

''' <summary>
''' V and N are parallel: the first entry of V with E's numeric value selects N at that index, and
''' DEF is returned when none match.
''' </summary>
<Runtime.CompilerServices.Extension> Public Function Translate(ByRef E As [Enum], ByVal V() As [Enum], ByVal N() As Object, ByVal DEF As Object) As Object

    For I As Integer = 0 To CNT(V)
        If Convert.ToInt32(E) = Convert.ToInt32(V(I)) Then Return N(I)
    Next

    Return DEF

End Function

<Runtime.CompilerServices.Extension> Public Function Translate(ByRef E As [Enum], ByVal V() As [Enum], ByVal N() As Double, Optional ByVal DEF As Double = 0) As Double

    For I As Integer = 0 To CNT(V)
        If Convert.ToInt32(E) = Convert.ToInt32(V(I)) Then Return N(I)
    Next

    Return DEF

End Function

<Runtime.CompilerServices.Extension> Public Function Translate(ByRef E As [Enum], ByVal V() As [Enum], ByVal N() As String, Optional ByVal DEF As String = "") As String

    For I As Integer = 0 To CNT(V)
        If Convert.ToInt32(E) = Convert.ToInt32(V(I)) Then Return N(I)
    Next

    Return DEF

End Function

End Module
End Namespace
