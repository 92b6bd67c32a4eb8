' Holds the lock and flag shared with Dialog_Info, and wraps that form's default instance in
' static helpers that preset its input controls, show it modally and read back the outcome.
Namespace Calleza
Public Module M_Dlg
    Public Dialog_Lock As New Object
    Public Dialog_Active As Boolean = False
End Module

Public Class Dlg
    Public Shared Sub Info(msg As String, arg As String)
        ' Wraps the single argument in a one-element array for the message text.
        Dialog_Info.Show_Dialog(Dialog_Mode.Info, msg, New String() {arg}, True)
    End Sub
    Public Shared Sub Info(msg As String, Optional args As String() = Nothing, Optional modal As Boolean = True)
        Dialog_Info.Show_Dialog(Dialog_Mode.Info, msg, args, modal)
    End Sub
    Public Shared Function Input_Number(msg As String, value As Double, unit As _U, min As Double, max As Double, _
                               Optional args As String() = Nothing) As Double
        With Dialog_Info.UD_Value
            .Unit = unit
            .Min = min
            .Max = max
            .Value = value
            Dialog_Info.Show_Dialog(Dialog_Mode.Number, msg, args, True)
            ' Result is not consulted, so a cancelled dialog still yields the control's current
            ' value.
            Return .Value
        End With
    End Function
    Public Shared Function Input_Text(msg As String, Optional default_Text As String = "", Optional args As String() = Nothing) As String
        With Dialog_Info.Edt_Input
            .Text = default_Text
            Dialog_Info.Show_Dialog(Dialog_Mode.Text, msg, args, True)
            Return .Text
        End With
    End Function
    Public Shared Function Yes_No(msg As String, Optional args As String() = Nothing) As Boolean
        Dialog_Info.Show_Dialog(Dialog_Mode.Yes_No, msg, args, True)
        ' If Show_Dialog returned early, this is the Result left by the previous dialog.
        Return Dialog_Info.Result
    End Function
End Class

Public Enum Dialog_Mode
    Info = 0
    Yes_No = 1
    Number = 2
    Text = 3
End Enum
End Namespace
