' Builds short hash strings with HashBuilder, one over the attached screen layout and one over a
' file's bytes.
Option Infer On

Namespace Calleza
Module m_Hash_Functions
    Public Function H_Screens() As String
        Dim H As New HashBuilder
        For Each Scr As Screen In System.Windows.Forms.Screen.AllScreens
            ' The mode goes in once per screen, so the screen count and order change the result.
            H.H(Version.CNC_Mode())
            H.H(Scr.DeviceName)
            H.H(Scr.Bounds)
            H.H(Scr.WorkingArea)
            H.H(Scr.Primary)
        Next
        Return H.To_Str(8, False)
    End Function

    Public Function H_File(D As String) As String
        Dim H As New HashBuilder
        H.H(Read_Binaryfile(D), 0, -1)
        Return H.To_Str(8, False)
    End Function

End Module


End Namespace
