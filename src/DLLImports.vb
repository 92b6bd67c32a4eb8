' Declares the ntdll timer-resolution call for use through platform invoke.
Namespace Calleza
Public Module DLLImports
    <System.Runtime.InteropServices.DllImport("ntdll.dll")>
    Public Sub NtSetTimerResolution(ByVal neu As UInteger, ByVal ändern As Boolean, ByRef alt As UInteger)
    End Sub

End Module
End Namespace
