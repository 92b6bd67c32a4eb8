' Declares Win32 entry points for key state, joystick position, synthetic key presses, window
' placement and sleep control. Two of them are wrapped with guards, one for a missing process and
' one for a failing joystick call.
Namespace Calleza
    Friend NotInheritable Class NativeMethods
        Public Declare Function GetAsyncKeyState Lib "user32.dll" (Key As Integer) As Short
        Public Declare Function joyGetPosEx Lib "winmm.dll" (ID As Integer, ByRef JoyEX As JoyinfoEX) As Integer
        Public Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)
        Public Declare Function GetWindowRect Lib "user32.dll" (hwnd As IntPtr, ByRef lpRect As Rectangle) As Integer
        Public Declare Function SetForegroundWindow Lib "user32" (hwnd As IntPtr) As Integer
        Public Declare Function ShowWindow Lib "user32" (ByVal handle As System.IntPtr, ByVal nCmdShow As Integer) As Integer
        Public Declare Function SetThreadExecutionState Lib "kernel32" (ByVal esFlags As EXECUTION_STATE) As EXECUTION_STATE
        Public Declare Function SetWindowPos Lib "user32" (hwnd As IntPtr, hWndInsertAfter As IntPtr, X As Integer, Y As Integer, cx As Integer, cy As Integer, flags As Integer) As Boolean
    End Class

    Public Module Native_Wrapper
        ''' <summary>
        ''' Returns without acting when the process is missing or has exited, since it no longer has
        ''' a window to place; Pos is passed as the insert-after handle value.
        ''' </summary>
        Public Sub Set_WND_Pos(P As Process, L As Point, W As Integer, H As Integer, Flags As Integer, Optional Pos As Integer = 0)
            If P Is Nothing Then Exit Sub
            If P.HasExited Then Exit Sub
            NativeMethods.SetWindowPos(P.MainWindowHandle, New IntPtr(Pos), L.X, L.Y, W, H, Flags)
        End Sub

        ''' <summary>
        ''' Returns -1 instead of throwing when the native call raises, for example when winmm.dll
        ''' cannot be loaded; otherwise the winmm result code passes through.
        ''' </summary>
        Public Function Joy_Get_Pos_EX(ID As Integer, ByRef JoyEX As JoyinfoEX) As Integer
            Try
                Return NativeMethods.joyGetPosEx(ID, JoyEX)
            Catch ex As Exception
                Return -1
            End Try
        End Function
    End Module
End Namespace
