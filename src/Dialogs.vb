' Static helpers that show the shared Dlg_Info form in a chosen InfoMode and hand back what the
' user entered. Each Ask_ call first primes the matching input control and always shows the form
' modally.
Namespace Calleza
''' <summary>
''' Thin wrappers around Dlg_Info. Results are read from the form right after Display returns.
''' </summary>
Public Class Dialogs
    Public Overloads Shared Sub Show_Message(Text As String, Arg As String)
        Dlg_Info.Show_Info(InfoMode.Ok, Text, {Arg}, True)
    End Sub

    Public Overloads Shared Sub Show_Message(Text As String, Optional Args As String() = Nothing, Optional Modal As Boolean = True)
        Dlg_Info.Show_Info(InfoMode.Ok, Text, Args, Modal)
    End Sub

    ''' <summary>
    ''' Shows the message only when B is True, so callers can pass a condition instead of wrapping
    ''' the call in an If.
    ''' </summary>
    Public Overloads Shared Sub Show_Message(B As Boolean, Text As String, Optional Args As String() = Nothing, Optional Modal As Boolean = True)
        If B Then Dlg_Info.Show_Info(InfoMode.Ok, Text, Args, Modal)
    End Sub

    ''' <summary>
    ''' Unit, Min, Max and the start Value are set on NumberInput before the form is shown. The
    ''' number returned is NumberInput.Value as the form leaves it.
    ''' </summary>
    Public Overloads Shared Function Ask_Number(Text As String, Value As Double, Unit As Unit2, Min As Double, Max As Double, Optional Args As String() = Nothing) As Double
        With Dlg_Info.NumberInput
            .Unit = Unit
            .Min = Min
            .Max = Max
            .Value = Value
            Dlg_Info.Show_Info(InfoMode.Number, Text, Args, True)
            Return .Value
        End With
    End Function

    Public Overloads Shared Function Ask_Text(Text As String, Optional Default_Text As String = "", Optional Args As String() = Nothing) As String
        With Dlg_Info.TextInput
            .Text = Default_Text
            Dlg_Info.Show_Info(InfoMode.Text, Text, Args, True)
            Return .Text
        End With
    End Function

    Public Overloads Shared Function Ask_Yes_No(Text As String, Optional Args As String() = Nothing) As Boolean
        Dlg_Info.Show_Info(InfoMode.YesNo, Text, Args, True)
        Return Dlg_Info.Result
    End Function
End Class
End Namespace
