' Wraps Dialog_Form in shared helpers that show a message or ask for a number, text or yes/no
' answer. Each Ask helper works through the form's shared inputs or result, so the order matters:
' set the input, open the dialog, then read the answer back.
Namespace Calleza
Public Class Dialog_Helper
    Public Shared Sub Show_Message(Text As String, Optional Args() As String = Nothing, Optional Modal As Boolean = True)
        Dialog_Form.Open_Dialog(Dialog_Type.Message, Text, Args, Modal)
    End Sub

    Public Shared Function Ask_Number(Text As String, Value As Double, Unit As _U, Min_Value As Double, Max_Value As Double, Optional Args() As String = Nothing) As Double

        ' Unit and limits are set before Value, and Value is read back from the same input once
        ' Open_Dialog returns.
        With Dialog_Form.Number_Input
            .Unit = Unit
            .Min = Min_Value
            .Max = Max_Value
            .Value = Value

            Dialog_Form.Open_Dialog(Dialog_Type.Number, Text, Args, True)

            Return .Value
        End With
    End Function

    Public Shared Function Ask_Text(Text As String, Optional Default_Text As String = "", Optional Args() As String = Nothing) As String
        With Dialog_Form.Text_Input
            .Text = Default_Text

            Dialog_Form.Open_Dialog(Dialog_Type.Text, Text, Args, True)

            Return .Text
        End With
    End Function

    Public Shared Function Ask_Yes_No(Text As String, Optional Args() As String = Nothing) As Boolean
        Dialog_Form.Open_Dialog(Dialog_Type.Yes_No, Text, Args, True)

        Return Dialog_Form.Result
    End Function

End Class

Public Enum Dialog_Type
    Message
    Yes_No
    Number
    Text
End Enum
End Namespace
