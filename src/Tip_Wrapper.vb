' Delays tip requests with a timer before they reach DLG_Tip. Tip, ShowF1Tip, ShowPicture and
' Tip_Hide all go through STP, which records the last id, parameter and picture and restarts
' T_Tip. The tick builds the text from the id plus "_Tip" and the semicolon-split parameter. While
' Tips_Hide is set, tips appear only with F1 held or with "Forced" in the id.
Namespace Calleza
Public Module Tip_Wrapper

	Public Tips_Hide As Boolean = False 'Hide Tips
	Private Tip_L_ID As String = "" 'ID
	Private Tip_L_P As String = "" 'Parameter
	Private Tip_L_Pic As Bitmap = Nothing
	Public F1TipId As String = "" 'Main Help für F1
	Private Tip_F1_P As String = "" 'Main Help für F1
	Public Tip_Center As Control = Nothing 'Tipfenster über Tip_Center anzeigen

	Public Tip_Autoclose_Strecke As Integer = 0

	Public Sub Tip(ID As String, Optional P As String = "")

		' An id containing a double quote is ignored entirely.
		If Enthält(ID, """") Then Exit Sub

		If Tips_Hide Then
			Tip_F1_P = P
			If Was_Diff(F1TipId, ID) Then STP("", "", Nothing, False)
		End If

		If Tips_Hide AndAlso Not Enthält(ID, "Forced") AndAlso
			Not KEY_P(Keys.F1, True, False) Then Exit Sub

		' Repeating the same id and parameter leaves the pending timer alone.
		If Tip_L_ID = ID AndAlso Tip_L_P = P Then Exit Sub

		STP(ID, P, Nothing, False)

	End Sub

	Public Sub ShowF1Tip()
		If Tip_L_ID = F1TipId AndAlso Tip_L_P = Tip_F1_P Then Exit Sub
		STP(F1TipId, Tip_F1_P, Nothing, False)
	End Sub

	Public Sub ShowPicture(Pic As Bitmap)
		If Tip_L_Pic Is Pic Then Exit Sub
		STP("", "", Pic, False)
	End Sub

	Public Sub Tip_Hide(Optional Force As Boolean = False)
		If KEY_P(Keys.F1, True, False) Then Exit Sub
		STP("", "", Nothing, Force)
	End Sub

	Private Sub STP(ID As String, P As String, Pic As Bitmap, Optional Force As Boolean = False)

		If Startup Then Exit Sub
		' Holding Shift keeps the current tip in place unless Force is passed.
		If KEY_SHIFT() AndAlso Tip_L_ID <> "" AndAlso Not Force Then Exit Sub

		T_Tip.Stop()

		Dim I = 500
		' The delay is 500 ms for a first tip. It drops to 10 ms when one tip or picture replaces
		' another, for forced ids, and while F1 is held.
		If (ID <> "" AndAlso Tip_L_ID <> "") OrElse ((Pic IsNot Nothing AndAlso Tip_L_Pic IsNot Nothing) OrElse
		(ID.Contains("Forced") OrElse KEY_P(Keys.F1, True, False))) Then I = 10

		Tip_L_ID = ID : Tip_L_P = P : Tip_L_Pic = Pic

		If ID <> "" OrElse (Pic IsNot Nothing) Then
			Reset(T_Tip, I)
		Else
			' An empty request hides the window, except while F1 is held.
			If Not KEY_P(Keys.F1, True, False) Then DLG_Tip.Visible = False
		End If

	End Sub

	Friend WithEvents T_Tip As New Timer
	Private Sub T_Tip_T(o As Object, e As EventArgs) Handles T_Tip.Tick
		T_Tip.Stop()
		Dim Str As List(Of String) = Nothing
		' An empty parameter passes Nothing instead of a list.
		If Tip_L_P <> "" Then Str = Split_Str(Tip_L_P, ";", False, False, False)
		DLG_Tip.Anzeigen(Ü(Tip_L_ID & "_Tip", Str), Tip_L_Pic)
	End Sub

End Module
End Namespace
