' Keeps an in-memory debug log as one string, newest entry first, with each line prefixed by a
' seconds:hundredths timestamp. Up to twelve values are joined with tabs before being stored.
Namespace Calleza
Module Debugging


    Public DebugWindow As Boolean = False
    Public DB_TXT As String = ""
    Public Sub Write(S As String, P() As String)
        Write(Format(S, P))
    End Sub
    Public Sub Write(Optional S1 As String = "", Optional S2 As String = "", Optional S3 As String = "",
                  Optional S4 As String = "", Optional S5 As String = "", Optional S6 As String = "",
                  Optional S7 As String = "", Optional S8 As String = "", Optional S9 As String = "",
                  Optional S10 As String = "", Optional S11 As String = "", Optional S12 As String = "")
        DB_OUT(Verketten({S1, S2, S3, S4, S5, S6, S7, S8, S9, S10, S11, S12}, vbTab, "", "", False, -1))
    End Sub

    Private Sub DB_OUT(S As String)
        ' Prepending puts the newest entry at the start of the text.
        DB_TXT = Now.ToString("ss:ff") & " " & S & vbNewLine & DB_TXT
        ' Past 50000 characters only the first 2500, the newest entries, are kept.
        If DB_TXT.Length > 50000 Then DB_TXT = DB_TXT.Substring(0, 2500)
    End Sub

End Module
End Namespace
