' Holds ten macro slots, each with seven text settings synced per slot, plus three per-slot arrays
' of flags and owners that SyncSettings leaves out.
Namespace Calleza
Public Class MacroSettings

    Public Name() As String = AC_STR(10)

    Public Picture() As String = AC_STR(10, "None")
    Public Text() As String = AC_STR(10)
    Public Description() As String = AC_STR(10)

    Public Makro() As String = AC_STR(10)
    Public Release() As String = AC_STR(10)
    Public Repeat() As String = AC_STR(10)

    ''' <summary>
    ''' Pressed, Repeating and Action_Owner are never passed to S, so they exist only in memory.
    ''' </summary>
    Public Pressed() As Boolean = CreateBoolArray(10, False)
    Public Repeating() As Boolean = CreateBoolArray(10, False)
    Public Action_Owner() As InputSource = CreateInt32Array(10, 0)

    Public Sub SyncSettings(ByVal S As c_Setting)

        With S
            .Comment("Macros")
            ' Slot i uses the prefix "Macro i+1 ", so i = 0 gives keys such as "Macro 1 name" and
            ' "Macro 1 release".
            For i = 0 To 9
                Dim V As String = "Macro " & (i + 1) & " "
                .SyncString(Name(i), V & "name")
                .SyncString(Picture(i), V & "picture")
                .SyncString(Text(i), V & "text")
                .SyncString(Description(i), V & "description")
                .SyncString(Makro(i), V & "macro")
                .SyncString(Release(i), V & "release")
                .SyncString(Repeat(i), V & "repeat")
                .Comment()
            Next
        End With
    End Sub

End Class
End Namespace
