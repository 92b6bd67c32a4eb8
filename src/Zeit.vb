' Keeps eleven numbered stopwatches, indices 0 to Max_Watch_Count, for timing code sections and
' writing running totals through Debugging.Write. Time_Start creates Watches(I), so it must run
' before Time_Print, Time_Ticks or Time_Value for the same index. Time_Print sums ticks per index
' and prints on a thinning schedule. Time_Reset clears those sums without touching the stopwatch.
Namespace Calleza
Module Zeit
	'TimeDebugging
	Private Const Max_Watch_Count As Integer = 10
	Private Watches(Max_Watch_Count) As Stopwatch
	Private Watch_Tick_Sums(Max_Watch_Count) As Double
	Private Watch_Tick_Count(Max_Watch_Count) As Integer
	Private Discard_Time_Measurements As Integer = 0
	''' <summary>
	''' Maps a measurement count to a print interval: every call up to 10, then every 10th, 100th
	''' and so on, up to every millionth. For example, a count of 250 maps to 100, so printing
	''' happens at counts 200 and 300.
	''' </summary>
	Public Function Mod_Potenz(I As Integer)
		Select Case I
			Case 0 To Max_Watch_Count
				Return 1
			Case 11 To 100
				Return Max_Watch_Count
			Case 101 To 1000
				Return 100
			Case 1001 To 10000
				Return 1000
			Case 10001 To 100000
				Return 10000
			Case 100001 To 1000000
				Return 100000
			Case Else
				Return 1000000
		End Select
	End Function

	Public Sub Time_Start(Optional I As Integer = 0)
		If Watches(I) Is Nothing Then Watches(I) = New Stopwatch

		With Watches(I)
			.Reset()
			.Start()
		End With
	End Sub


	Public Sub Time_Reset(Optional I As Integer = 0)
		Watch_Tick_Sums(I) = 0
		Watch_Tick_Count(I) = 0
	End Sub

	Public Sub Time_Print(Optional I As Integer = 0, Optional Text As String = "", Optional Force As Boolean = False)
		With Watches(I)
			.Stop()

			' A measurement is summed only when Discard_Time_Measurements.Post_Dec returns 0 or
			' less. With the start value of 0, the first measurement qualifies.
			If Discard_Time_Measurements.Post_Dec(1, Integer.MinValue) <= 0 Then
				Watch_Tick_Sums(I) += .ElapsedTicks
				Watch_Tick_Count(I) += 1

				If Force OrElse Watch_Tick_Count(I) Mod Mod_Potenz(Watch_Tick_Count(I)) = 0 Then
					Dim Time = Watch_Tick_Sums(I)
					Dim ET = "T"
					' Totals above 10000 ticks are divided by Stopwatch.Frequency and labelled S;
					' smaller totals stay in raw ticks, labelled T. At a Frequency of 10,000,000,
					' a 50,000-tick total prints as 0.005 S.
					If Watch_Tick_Sums(I) > 10000 Then Time /= Stopwatch.Frequency : ET = "S"

					Debugging.Write("Timer " & I.ToString.PadLeft(2),
					 Text,
				   .ElapsedTicks.ToString.PadLeft(Max_Watch_Count),
				   Microsoft.VisualBasic.Format(.ElapsedMilliseconds, "0.000").PadLeft(8),
				   Microsoft.VisualBasic.Format(Time, "0.000").PadLeft(Max_Watch_Count) & ET & " tot",
				   Microsoft.VisualBasic.Format(Time / Watch_Tick_Count(I), "0.000").PadLeft(Max_Watch_Count) & ET & " avg",
				   (Watch_Tick_Count(I).ToString.PadLeft(Max_Watch_Count) & "E"), "", "", "", "", "")
				End If
			End If

			Return
		End With
	End Sub

	Public Function Time_Ticks(Optional I As Integer = 0) As Integer
		With Watches(I)
			.Stop()
			' ElapsedTicks is a Long, so it is capped at Integer.MaxValue before CInt; very long
			' runs return the cap instead of overflowing.
			Return CInt(Math.Min(.ElapsedTicks, CLng(Integer.MaxValue)))
		End With
	End Function

	Public Function Time_Value(Optional I As Integer = 0) As Double
		With Watches(I)
			.Stop()

			' ElapsedMilliseconds is a whole number of milliseconds, widened to Double.
			Return .ElapsedMilliseconds
		End With
	End Function

End Module
End Namespace
