' Shared wrappers around the DLG_Info form: each presets the matching control, shows the dialog in
' its mode, and then reads back the control or Result once the dialog closes.
Namespace Calleza
Public Class Input_Dialog
	Public Shared Sub Show_Message(Text_ID As String, Optional Args() As String = Nothing, Optional Blocking As Boolean = True)
		DLG_Info.Show_Info(íīì.īïĭ, Text_ID, Args, Blocking)
	End Sub

	Public Shared Function Get_Value(Text_ID As String, Start_Value As Double, Value_Unit As _U, Min_Value As Double, Max_Value As Double, Optional Args() As String = Nothing) As Double
		With DLG_Info.UD_Value
			.Unit = Value_Unit 'IF first!
			.Min = Min_Value
			.Max = Max_Value
			.Value = Start_Value
			DLG_Info.Show_Info(íīì.ïĩî, Text_ID, Args)
			' Read after the dialog closes; Result is not checked, so the same read happens on
			' confirm or cancel.
			Return .Value
		End With
	End Function

	Public Shared Function Get_Text(Text_ID As String, Optional Default_Text As String = "", Optional Args() As String = Nothing) As String
		With DLG_Info.EDT_Input
			.Text = Default_Text
			DLG_Info.Show_Info(íīì.ìíí, Text_ID, Args)
			Return .Text
		End With
	End Function

	Public Shared Function Get_Yes_No(Text_ID As String, Optional Args() As String = Nothing) As Boolean
		DLG_Info.Show_Info(íīì.īīī, Text_ID, Args)
		' False when closed with No, Cancel or Escape.
		Return DLG_Info.Result
	End Function

End Class
End Namespace
