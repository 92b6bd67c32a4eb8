' Holds sixteen output slots with display text, per-output locks and automatic start and stop
' flags, and syncs all ten values of each slot under an "Output n " key prefix.
Namespace Calleza
Public Class OutputSettings
    Public Name() As String = AC_STR(16, "Output ", 1)
    ''' <summary>
    ''' This list has 20 entries while the sync loop reads only indices 0 to 15; the first five
    ''' carry named pictures and the rest "None".
    ''' </summary>
    Public Picture() As String = {"Flood", "Mist", "Vac", "Compressor", "Light", "None", "None", "None", "None", "None", "None", "None", "None", "None", "None", "None", "None", "None", "None", "None"}
    Public Text() As String = AC_STR(16)
    Public Description() As String = AC_STR(16)

    Public Spindle_Lock() As Double = CreateDoubleArray(16, 0)
    Public CNC_Lock() As Boolean = CreateBoolArray(16, False)

    Public Autostart_Calleza() As Boolean = CreateBoolArray(16, False)
    Public Autostart_CNC() As Boolean = CreateBoolArray(16, False)
    Public Autostop_Pause() As Boolean = CreateBoolArray(16, False)
    Public Autostop_End() As Boolean = CreateBoolArray(16, False)

    Public Sub SyncSettings(ByVal S As c_Setting)

        With S
            .Comment("Outputs")
            ' i = 4 writes "Output 5 name", "Output 5 pic" and so on; the picture key here is
            ' "pic", not "picture" as in the macro slots.
            For i = 0 To 15
                Dim V As String = "Output " & (i + 1) & " "
                .SyncString(Name(i), V & "name")
                .SyncString(Picture(i), V & "pic")
                .SyncString(Text(i), V & "text")
                .SyncString(Description(i), V & "description")
                .SyncDouble(Spindle_Lock(i), V & "spindle lock")
                .SyncBool(CNC_Lock(i), V & "CNC lock")
                .SyncBool(Autostart_Calleza(i), V & "autostart Calleza")
                .SyncBool(Autostart_CNC(i), V & "autostart CNC start")
                .SyncBool(Autostop_Pause(i), V & "autostop CNC pause")
                .SyncBool(Autostop_End(i), V & "autostop CNC end")
                .Comment()
            Next
        End With
    End Sub
End Class
End Namespace
