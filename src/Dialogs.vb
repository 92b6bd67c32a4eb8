Namespace Calleza
''' <summary>
''' Thin wrappers around Message_Form. Results are read from the form right after Display returns.
''' </summary>
Public Class Dialogs
    Public Overloads Shared Sub Show_Message(Text As String, Arg As String)
        Message_Form.Display(Message_Type.Info, Text, {Arg}, True)
    End Sub

    Public Overloads Shared Sub Show_Message(Text As String, Optional Args As String() = Nothing, Optional Modal As Boolean = True)
        Message_Form.Display(Message_Type.Info, Text, Args, Modal)
    End Sub

    ''' <summary>
    ''' Shows the message only when B is True.
    ''' </summary>
    Public Overloads Shared Sub Show_Message(B As Boolean, Text As String, Optional Args As String() = Nothing, Optional Modal As Boolean = True)
        If B Then Message_Form.Display(Message_Type.Info, Text, Args, Modal)
    End Sub

    ''' <summary>
    ''' Unit, limits and start value are set on the number box before the form is shown.
    ''' </summary>
    Public Overloads Shared Function Ask_Number(Text As String, Value As Double, Unit As Unit2, Min As Double, Max As Double, Optional Args As String() = Nothing) As Double
        With Message_Form.Number_Box
            .Unit = Unit
            .Min = Min
            .Max = Max
            .Value = Value
            ' Value is read straight after Display, so this call must stay modal.
            Message_Form.Display(Message_Type.Number, Text, Args, True)
            Return .Value
        End With
    End Function

    Public Overloads Shared Function Ask_Text(Text As String, Optional Default_Text As String = "", Optional Args As String() = Nothing) As String
        With Message_Form.Text_Field
            .Text = Default_Text
            ' Text is read straight after Display, so this call must stay modal.
            Message_Form.Display(Message_Type.Text, Text, Args, True)
            Return .Text
        End With
    End Function

    Public Overloads Shared Function Ask_Yes_No(Text As String, Optional Args As String() = Nothing) As Boolean
        Message_Form.Display(Message_Type.Yes_No, Text, Args, True)
        ' Answer is read straight after Display, so this call must stay modal.
        Return Message_Form.Answer
    End Function
End Class
End Namespace
