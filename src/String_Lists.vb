' Extension helpers for List(Of String): adding only non-empty or not-yet-present items, copying,
' left-padding every item to a common width, and joining the items into lines that end in CRLF.
Imports System
Imports System.Runtime.CompilerServices

Namespace Calleza
Module String_Lists


    <System.Diagnostics.DebuggerStepThrough()>
    <Extension()>
    Public Sub AddNonEmpty(ByRef L As List(Of String), S As String)
        If S Is Nothing OrElse S = "" Then Return
        L.Add(S)
    End Sub

    <Extension>
    Public Function AddIfUnique(ByRef L As List(Of String), ByVal S As String, Optional ByVal B As Boolean = True) As Boolean
        ' When B is False, nothing is added and False is returned, which lets a caller make the
        ' add depend on a condition.
        If B AndAlso L.Contains(S) = False Then
            L.Add(S)
            Return True
        End If
        Return False
    End Function

    <Extension>
    Public Sub AddAllUnique(ByRef L As List(Of String), ByVal S As List(Of String))

        For Each SS As String In S
            ' Each item is checked against L as L grows, so duplicates inside S are skipped too.
            AddIfUnique(L, SS)
        Next
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    <Extension()>
    Public Function Copy(L As List(Of String)) As List(Of String)
        ' The result is a new list holding the same strings, so adding to or removing from one
        ' list does not change the other.
        Copy = New List(Of String)
        For Each S As String In L
            Copy.Add(S)
        Next
    End Function


    <Extension()>
    Public Sub PadLeftAll(ByRef L As List(Of String), Optional ByVal C As Char = " "c)
        If L.Count = 0 Then Return

        Dim MAX_CH As Integer = 0
        For Each V In L
            IntHelper.SetIfHigher(MAX_CH, V.Length)
        Next

        For I As Integer = 0 To L.Count - 1
            ' Items are padded to MAX_CH; for example {"7", "123"} becomes {"  7", "123"}.
            L(I) = L(I).PadLeft(MAX_CH, C)
        Next
    End Sub


    <System.Diagnostics.DebuggerStepThrough()>
    <Runtime.CompilerServices.Extension()>
    Public Function To_Str(L As List(Of String), Optional ByVal Front As String = "", Optional ByVal Back As String = "") As String
        Dim VRU As String = ""
        For Each S As String In L
            ' Every item, the last one included, ends with vbCrLf; an empty list gives "".
            VRU = VRU + Front + S + Back + vbCrLf
        Next
        Return VRU
    End Function


End Module
End Namespace
