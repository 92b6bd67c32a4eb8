' Interprets a single console-style command line for the CNC controller and carries it out, as
' part of the partial CncController class. The text is normalised and upper-cased, and then
' checked in a fixed order. First come variable assignment, then output, MMS and macro handlers,
' then keyword commands that return early. Anything left is split into parameters whose position
' values add up to one relative move, made after all parameters are read. Early forms return True,
' while any line that reaches the parameter loop ends with False, whatever it ran.
Imports System.Management
Imports System.IO.Compression

Namespace Calleza
Partial Public Class CncController

	'####################################################################################################################################################
	'############################################################  C M D s  #############################################################################
	'####################################################################################################################################################
	Private Function CMD_EXEC(ByVal S As String) As Boolean

		' Normalises the line before any matching: Bis_One_Of with ';', collapsed double spaces,
		' no spaces around '=', then trimmed, so "X = 5" and "X=5" match alike.
		S = Bis_One_Of(S, {";"c}, False).Remove_Double_Spaces.Remove_Space_Around("=").Trim

		' A line with open brackets is refused with a message and False, while an empty line
		' counts as done.
		If S.Enthält_offene_Klammern Then Dialogs.Show_Message("MSG_CMD_OPEN_BRACKETS", {S}, False) : Return False
		If S = "" Then Return True

		' The original casing is kept for the WAIT KEY text. Everything below compares against the
		' upper-cased copy, so the commands are case-insensitive.
		Dim SOriginal As String = S
		S = S.ToUpperInvariant

		'----------------------------------------------------------------------------------------------------------------
		'S = <var>=<wert> (math)
		'----------------------------------------------------------------------------------------------------------------
		If S.StartsWith("<") Then

			' For "<NAME>=expr" the name is the text between "<" and ">=". It is stored
			' upper-cased, since S already is.
			Dim VarName As String = Zwischen(S, "<", ">=", 0, 0)
			If VarName = "" Then Dialogs.Show_Message("CMD_EXEC_CMD_INVALID", {S}, False) : Return False

			' The expression after the "<NAME>=" prefix goes to Matheval with Unit2.None, and the
			' result is stored under that name in Math_Vars.
			Math_Vars(VarName) = Matheval(S.Remove("<" & VarName & ">="), Unit2.None, 0, False)

			Return True
		End If

		' Insert_Vars runs only after the assignment branch, so it never touches assignment lines.
		Insert_Vars(S)

		'----------------------------------------------------------------------------------------------------------------
		'S = DEBUG
		'----------------------------------------------------------------------------------------------------------------
		If Gleich(S, "DEBUG") Then

			dlg_Debug.Show()

			Return True
		End If

		'----------------------------------------------------------------------------------------------------------------
		If CMD_Is_Output(S, False, GCodeCommand.GXX).Valid Then Return True
		' The output, MMS and macro handlers are tried in this order, and the first one that
		' accepts the line ends it with True.
		If CMD_is_MMS(S, False, GCodeCommand.GXX).Valid Then Return True
		If CMD_is_Macro(S) Then Return True

		'----------------------------------------------------------------------------------------------------------------
		If Begins_With(S, "WAIT TIME", False) Then CMD_Wait_ms(Number_After_CMD(S, "WAIT TIME", 1), True, "", False) ' MS
		' The message comes from SOriginal so its casing survives. MSG below passes the
		' upper-cased text instead.
		If Begins_With(S, "WAIT KEY", False) Then CMD_Wait_Key(CMD_Extract_ARG(SOriginal, "MSG", True), False)

		'----------------------------------------------------------------------------------------------------------------
		If Gleich(S, "SHORTEN SOFTLIMIT VIOLATIONS") Then Shorten_Softlimit_Violations = True
		' These two only set the flag and fall through.
		If Gleich(S, "ABORT SOFTLIMIT VIOLATIONS") Then Shorten_Softlimit_Violations = False

		'----------------------------------------------------------------------------------------------------------------
		If Gleich(S, "ATC RESET") Then
			' Clears the tool and socket lists and then refreshes the window's tool list, with no
			' early return.
			Call ToolChanger.Reset_Tool_List()
			Call ToolChanger.Reset_Socket_List()
			CNC_WND.Update_Tool_List(False)
		End If

		'----------------------------------------------------------------------------------------------------------------
		If S.StartsWith("GO") Then
			' Any upper-cased line starting with GO lands here. A number is taken as a 1-based
			' line, so "GO 5" goes to index 4, and anything else is searched as a keyword.
			Dim mSearch As String = S.Remove("GO").Trim
			If IsNumeric(mSearch) Then
				CNC_WND.Goto_Codeline(S2I(mSearch, 0) - 1)
				Return True
			Else
				Call Goto_Keyword({mSearch}, 1)
				Return True
			End If
		End If

		'----------------------------------------------------------------------------------------------------------------
		If S.StartsWith("MSG ") Then CMD_Wait_Key(S.Remove("MSG ").Trim, False) : Return True


		'----------------------------------------------------------------------------------------------------------------
		If Begins_With(S, {"WAIT INPUT", "WARTE EINGANG"}) Then CMD_Wait_Input(CMD_Input_Number(S), CMD_On_Off(S), "", False, -1, "") : Return True
		'----------------------------------------------------------------------------------------------------------------
		If Begins_With(S, {"ESCAPE IF INPUT", "ABBRECHEN FALLS EINGANG"}) Then
			' Does nothing for an input number of -1 or lower. Otherwise EscapePressed is set only
			' when IsBitClear for that input equals the value of CMD_On_Off.
			If CMD_Input_Number(S) <= -1 OrElse State.INP.IsBitClear(CMD_Input_Number(S)) <> CMD_On_Off(S) Then Return True
			EscapePressed = True
			Return True
		End If

		'----------------------------------------------------------------------------------------------------------------
		If Begins_With(S, {"NULLPUNKT ZURÜCK", "ORIGIN BACK"}) Then Call Restore_Origin(True) : Return True

		'----------------------------------------------------------------------------------------------------------------
		If Begins_With(S, {"NP OFFSET", "NULLPUNKT OFFSET", "ORIGIN OFFSET"}) Then
			' Must come before the NP/NULLPUNKT/ORIGIN check, which would also match these
			' prefixes. The space-separated fields are read per axis, and a missing field gives 0.
			S = S.Remove({"NP OFFSET", "NULLPUNKT OFFSET", "ORIGIN OFFSET"}).Trim
			For A As Axis = Axis.AxisX To Axis.AxisZ
				Antastoffset(A) = FieldDouble(S, A, " "c, 0)
			Next
			Return True
		End If

		'----------------------------------------------------------------------------------------------------------------
		If Begins_With(S, {"NP", "NULLPUNKT", "ORIGIN"}) Then
			' Only axes with a field get a new position, because Double.MinValue marks a field as
			' absent. The position becomes Abs_Pos minus the value in steps: with Abs_Pos 1000 and
			' MM2S giving 200, it is set to 800.
			S = S.Remove({"NP", "NULLPUNKT", "ORIGIN"}).Trim

			For A As Axis = Axis.AxisX To Axis.AxisZ
				If FieldDouble(S, A, " "c, Double.MinValue) <> Double.MinValue Then Call Set_Pos(A, Abs_Pos()(A) - MM2S(FieldDouble(S, A, " "c, Double.MinValue), A), False, True)
			Next
			Return True
		End If


		'----------------------------------------------------------------------------------------------------------------
		Dim HasPos As Boolean
		' NewPosOffset gathers a relative move in steps over all parameters, and HasPos decides
		' whether it runs after the loop. NewPos is the frame for the A-forms: Pos, or Abs_Pos
		' while Display_Abs is set.
		Dim NewPosOffset As _Punkt.Point4D
		Dim NewPos As _Punkt.Point4D = Pos : If Display_Abs Then NewPos = Abs_Pos()


		For Each Param As String In Split_CMDs(S)
			' HasPos is set when a parameter's CMD contains any position key. Since the move runs
			' only after the loop, an F anywhere on the line sets its feed.
			Dim CVS As CommandValue2 = Split_CMD_Value(Param)

			'----------------------------------------------------------------------------------------------------------------
			If CVS.CMD.ContainsAny({"X", "Y", "Z", "H", "U", "R", "D", "AX", "AY", "AZ", "AZMIN", "MX", "MY", "MZ", "MZMIN", "XY", "XYZ"}) Then HasPos = True

			'----------------------------------------------------------------------------------------------------------------
			For A As Axis = Axis.AxisX To Axis.AxisZ
				' "AxisX" becomes "X", giving the keys X, AX, MX and X= for each axis.
				Dim AxisLetter As String = A.ToString.Replace("Axis", "")
				Select Case CVS.CMD
					' Each case assigns rather than adds, so a later parameter for the same axis
					' wins. With NewPos.X at 500 steps, AX with 800 steps gives an offset of 300,
					' and MX measures against Abs_Pos instead.
					Case AxisLetter : NewPosOffset(A) = CVS.Steps(A)
					Case "A" & AxisLetter : NewPosOffset(A) = CVS.Steps(A) - NewPos(A)
					Case "M" & AxisLetter : NewPosOffset(A) = CVS.Steps(A) - Abs_Pos()(A)

					' "X=" sets the position in mm directly and adds no offset.
					Case AxisLetter & "=" : Call Set_Pos_MM(A, CVS.Length, True, False)
				End Select
			Next

			'----------------------------------------------------------------------------------------------------------------
			Select Case CVS.CMD

				' The sign given is ignored: H/U always raise Z and R/D always lower it.
				Case "H", "U" : NewPosOffset.Z = Math.Abs(CVS.Steps.Z)
				Case "R", "D" : NewPosOffset.Z = -Math.Abs(CVS.Steps.Z)

				' Never lowers Z: the target minus the current Z is floored at 0. From 1000, a
				' target of 800 gives 0 and a target of 1200 gives 200.
				Case "AZMIN" : NewPosOffset.Z = Max(CVS.Steps.Z - NewPos.Z, 0)
				Case "MZMIN" : NewPosOffset.Z = Max(CVS.Steps.Z - Abs_Pos.Z, 0)

				' XY and XYZ replace the whole offset, dropping any offset from earlier
				' parameters. XYZ aims at the origin plus |Z| above it.
				Case "XY" : NewPosOffset = New _Punkt.Point4D(-NewPos.X, -NewPos.Y, 0, 0)
				Case "XYZ" : NewPosOffset = New _Punkt.Point4D(-NewPos.X, -NewPos.Y, -NewPos.Z + Math.Abs(CVS.Steps.Z), 0)

					'---------------------------------------------------------------------------------------------------------------- 
				Case "P", "PARKEN", "PARK" : Call Parken(False)

					'----------------------------------------------------------------------------------------------------------------
				Case "NZ" : Call MoveAbsolute(Scan_Nullpunkt, Double.MinValue, -1, False, False, -1)

					'----------------------------------------------------------------------------------------------------------------
				Case "LV", "LF" : Call MoveAbsoluteMm(0, 0, Double.MinValue, Feed, False, False, -1, False, False, True)
				' Corner moves within REF.TravelLimit at Feed. The O/U variants also pass
				' TravelLimit.Z, and the others pass Double.MinValue for Z.
				Case "RV", "RF" : Call MoveAbsoluteMm(REF.TravelLimit.X, 0, Double.MinValue, Feed, False, False, -1, False, False, True)
				Case "LH", "LB" : Call MoveAbsoluteMm(0, REF.TravelLimit.Y, Double.MinValue, Feed, False, False, -1, False, False, True)
				Case "RH", "RB" : Call MoveAbsoluteMm(REF.TravelLimit.X, REF.TravelLimit.Y, Double.MinValue, Feed, False, False, -1, False, False, True)
				Case "LVO", "LFU" : Call MoveAbsoluteMm(0, 0, REF.TravelLimit.Z, Feed, False, False, -1, False, False, True)
				Case "RVO", "RFU" : Call MoveAbsoluteMm(REF.TravelLimit.X, 0, REF.TravelLimit.Z, Feed, False, False, -1, False, False, True)
				Case "LHO", "LBU" : Call MoveAbsoluteMm(0, REF.TravelLimit.Y, REF.TravelLimit.Z, Feed, False, False, -1, False, False, True)
				Case "RHO", "RBU" : Call MoveAbsoluteMm(REF.TravelLimit.X, REF.TravelLimit.Y, REF.TravelLimit.Z, Feed, False, False, -1, False, False, True)
				Case "ZMAX" : Call MoveAbsoluteMm(REF.TravelLimit.Z - Math.Abs(CVS.Length), Axis.AxisZ, -1, False, False, -1, False, False, True)

					'----------------------------------------------------------------------------------------------------------------
				Case "F" : Feed = CVS.Feed

				' Sets the feed used by the final relative move and by later corner moves on the
				' same line.
				Case "FM", "FMAX" : Feed = CncMachine.Ramp_Maxfeed

					'----------------------------------------------------------------------------------------------------------------
				Case "S", "RPM" : Spindle_SET(SPINDLE_ON, CVS.Raw, True, False, False)

				' Passes -1 as the speed, unlike S/RPM, which passes the raw value.
				Case "ON", "AN" : Spindle_SET(True, -1, True, False, False)
				Case "OFF", "AUS" : Spindle_SET(False, -1, True, False, False)

				Case "NULL", "ZERO" : Call Zero_All(False, False)

				' Switches to absolute display and copies the absolute position in mm to the
				' clipboard as "X… Y… Z…".
				Case "ABS" : Display_Abs = True : CNC_WND.Set_Display_Color(Color.Crimson) : Call m_Clipboard.Clipboard_Set("X" & D2S(Abs_Pos.MillimeterValue.X, Unit2.Length, "", False, -1, False, False, "") & " Y" & D2S(Abs_Pos.MillimeterValue.Y, Unit2.Length, "", False, -1, False, False, "") & " Z" & D2S(Abs_Pos.MillimeterValue.Z, Unit2.Length, "", False, -1, False, False, ""))
				Case "REL" : Display_Abs = False : CNC_WND.Set_Display_Color(Color.Black)

					'----------------------------------------------------------------------------------------------------------------
				Case "START" : CNC_WND.Goto_Codeline(0)

					'----------------------------------------------------------------------------------------------------------------
				Case "NEXT", "WEITER", "N", "W" : Call Goto_Keyword({"Nr.", "No."}, +1)
				' Steps the program to the next or previous "Nr."/"No." marker.
				Case "BACK", "ZURÜCK", "B" : Call Goto_Keyword({"Nr.", "No."}, -1)

					'----------------------------------------------------------------------------------------------------------------
				Case "MIRRORX", "SPIEGELX" : Call Mirror_Rotate(-1, +1, Double.MinValue)
				' The factors -1 and +1 mirror one axis. ROTATE passes 0, 0 and the raw angle,
				' while the mirror calls pass Double.MinValue as the angle.
				Case "MIRRORY", "SPIEGELY" : Call Mirror_Rotate(+1, -1, Double.MinValue)
				Case "ROTATE", "DREHEN" : Call Mirror_Rotate(0, 0, CVS.Raw)

				Case "PAUSE" : CMD_Wait_ms(CVS.Raw, True, "", False)
				Case "PWM" : Set_PWM(CVS.Raw)

					'----------------------------------------------------------------------------------------------------------------
				Case "HOME", "REFERENZFAHRT" : [Home]()
				Case "REF" : Home_Set()

					'----------------------------------------------------------------------------------------------------------------
				Case "T" : ToolChanger.Load_Tool(False, CVS.Raw, False, False)

					'---------------------------------------------------------------------------------------------------------------- 
				Case "WLM", "TLM" : ToolSetter.Tool_Measure(False, True, False, False)

					'----------------------------------------------------------------------------------------------------------------
				Case "WLSPOS", "TLSPOS" : If _Punkt.IsDefined(ToolSetter.Pos) Then Goto_Abs_Pos(ToolSetter.Pos, "GOTO_TLS", 0, Nothing, 0.01)
				' Each goto runs only when its stored position is defined.
				Case "WWPOS", "TCPOS" : If _Punkt.IsDefined(ToolChanger.Pos_Man) Then Goto_Abs_Pos(ToolChanger.Pos_Man, "TC_Pos", 0, Nothing, 0.01)

					'----------------------------------------------------------------------------------------------------------------
				Case "RUN"

					' Requests a program start and drops every queued command.
					Req_Prog_Start = True
					CMD_Queue.Clear()
			End Select

		Next


		'----------------------------------------------------------------------------------------------------------------
		If HasPos Then Call MoveRelative(NewPosOffset.X, NewPosOffset.Y, NewPosOffset.Z, Feed, False, False, -1, False, False, True)

		'----------------------------------------------------------------------------------------------------------------
		Return False
	End Function


End Class
End Namespace
