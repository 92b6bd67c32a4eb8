' Extension helpers for dictionaries: counting how often Double or String keys occur, choosing a
' Double key from the counts, and looking up, counting and removing entries by value in
' String-to-String maps. The Get_Value overloads never fail on a missing key; they insert a blank
' entry and return it. Remove_Value takes the dictionary ByRef and hands the caller a filtered
' copy instead of deleting in place.
Namespace Calleza
Module Dictionary_Extensions

    '##Inc
    <System.Diagnostics.DebuggerStepThrough()>
    <Runtime.CompilerServices.Extension>
    Public Sub Inc(ByVal D As Dictionary(Of Double, Integer), ByVal Key As Double)
        ' The first time a key is seen, its count starts at 1.
        If D.ContainsKey(Key) Then
            D(Key) += 1
        Else
            D.Add(Key, 1)
        End If
    End Sub

    '##Max_Min
    <System.Diagnostics.DebuggerStepThrough()>
    <Runtime.CompilerServices.Extension>
    Public Function Max_Min(ByVal D As Dictionary(Of Double, Integer)) As String
        ' ZW and ZB start at the lowest Integer and Double values, so an empty dictionary returns
        ' the string form of Double.MinValue.
        Dim ZW As Integer = Integer.MinValue
        Dim ZB As Double = Double.MinValue
        For Each KV In D
            Double_Extensions.SetHighestWithIndex(ZB, KV.Value, ZW, KV.Key)
        Next
        For Each KV In D
            ' This second pass starts only after the first pass has fixed ZW, and compares each
            ' count against it; ZB after this loop is what gets returned.
            Double_Extensions.SITL(ZB, KV.Value = ZW, KV.Key)
        Next
        Return CStr(ZB)
    End Function

    '##Zählen
    <System.Diagnostics.DebuggerStepThrough()>
    <Runtime.CompilerServices.Extension()>
    Public Sub Zählen(ByVal D As Dictionary(Of String, Integer), ByVal S As String)
        If D.ContainsKey(S) Then D(S) += 1 Else D.Add(S, 1)
    End Sub

    '##Remove_Value
    <System.Diagnostics.DebuggerStepThrough()>
    <Runtime.CompilerServices.Extension>
    Public Sub Remove_Value(ByRef D As Dictionary(Of String, String), ByVal S As String)
        ' If no entry holds S, D is left as it is. Otherwise every pair with a different value is
        ' copied, so every key mapped to S is dropped, not only the first one.
        If D.ContainsValue(S) Then
            Dim ZW As New Dictionary(Of String, String)
            For Each KV As KeyValuePair(Of String, String) In D
                If KV.Value <> S Then
                    ZW.Add(KV.Key, KV.Value)
                End If
            Next
            ' Assigning to the ByRef parameter replaces the caller's variable with the copy; any
            ' other reference to the old instance still sees the removed entries.
            D = ZW
        End If

    End Sub

    '##Key
    <System.Diagnostics.DebuggerStepThrough()>
    <System.Runtime.CompilerServices.Extension>
    Public Function Key(ByRef D As Dictionary(Of String, String), ByVal S As String) As String
        ' Searching for an empty value always gives "", so "" also means no match. If several keys
        ' hold S, the first one in enumeration order wins.
        If S = "" Then Return ""
        For Each KV As KeyValuePair(Of String, String) In D
            If KV.Value = S Then Return KV.Key
        Next
        Return ""
    End Function

    '##Get_Value
    <System.Diagnostics.DebuggerStepThrough()>
    <Runtime.CompilerServices.Extension>
    Public Function Get_Value(ByRef D As Dictionary(Of String, String), ByVal K As String) As String
        If D.ContainsKey(K) Then
            Return D(K)
        Else
            ' A miss stores "" under K, so reading the dictionary can make it grow, and
            ' ContainsKey(K) is true afterwards.
            D(K) = ""
            Return ""
        End If
    End Function

    '##Count_Value
    <System.Diagnostics.DebuggerStepThrough()>
    <Runtime.CompilerServices.Extension>
    Public Function Count_Value(ByRef D As Dictionary(Of String, String), ByVal K As String) As Integer
        For Each KV As String In D.Values
            ' The function's own name is the counter and starts at 0; the condition excludes an
            ' empty K, so blank values are never counted.
            IntHelper.IncrementIfTrue(Count_Value, K <> "" AndAlso KV = K)
        Next
        Return Count_Value
    End Function



    <System.Diagnostics.DebuggerStepThrough()>
    <Runtime.CompilerServices.Extension>
    Public Function Get_Value(ByRef D As Dictionary(Of String, m_Tastatur.HotkeyInfo), ByVal K As String) As m_Tastatur.HotkeyInfo
        If D.ContainsKey(K) Then
            Return D(K)
        Else
            ' A miss stores Nothing under K, so ContainsKey(K) becomes true while the value read
            ' back is still Nothing.
            D(K) = Nothing
            Return Nothing
        End If
    End Function

End Module
End Namespace
