' Shuts down the machine through WMI by calling Win32Shutdown on the primary operating system,
' with the shutdown privilege enabled.
Namespace Calleza
    Public Module ShutdownModule
        Public Sub Shutdown()
            For Each FP As Object In GetObject("winmgmts:{(Shutdown)}//./root/cimv2").ExecQuery("select * from Win32_OperatingSystem where Primary=true")
                FP.Win32ShutDown(5)
            Next
        End Sub

    End Module
End Namespace
