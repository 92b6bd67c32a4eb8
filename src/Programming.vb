' Generates CNC code for the current processing mode, then writes it to a file, hands it to the
' CNC process, or opens simulation. Simulating copies Sim but is forced to False when CNC_Starten
' is set. The steps run in this order: leave the current operation, run the DXF checks, create a
' fresh c_Gcode, ask for a file only for a plain save, dispatch to the mode's Prog routine, close
' the program, then write or simulate.
Namespace Calleza
Module Programming
	Public Simulating As Boolean = False

	''' <summary>
	''' With Sim and CNC_Starten both False, the code is written to a chosen file and simulation
	''' still opens afterwards. With CNC_Starten True, the code goes to the CNC temp file and the
	''' CNC process starts, with no simulation. With Sim True alone, nothing is written and
	''' simulation opens.
	''' </summary>
	Public Sub Programmieren(Sim As Boolean, ByVal CNC_Starten As Boolean, Optional ByVal Fasen As Boolean = False)

		AM_Start(MachiningOperation.None)

		Simulating = Sim

		If CNC_Starten Then
			Simulating = False
		End If

		If PM = ProcessingMode.DXF Then
			m_Checks.Check_Carves()
			m_Checks.Check_Finishingtools()
		End If

		' Non-DXF modes skip the object check. In DXF mode, a failed Check_Objekte ends the call
		' before any code is generated.
		If PM <> ProcessingMode.DXF OrElse m_Checks.Check_Objekte() Then
			If Sim = False Then Lizenz.LiHinweis()

			Gcode = New c_Gcode(True)

			Gcode.Sim_List.Add(New c_Simitem(Ü("OP_Progstart"), 0))

			If CNC_Starten Then
				Length_CNC = Length_Calleza
				Feed_CNC = Feed_Calleza
			End If

			If Sim = False AndAlso CNC_Starten = False Then

				If Steuerungspreset = "" Then
					dlg_PPP.Anzeigen(mw, True)
				End If

				If DLG_Save(FileFormat.CNC_SAVE, AppPaths.Dirs.CNC_Workingdir, Open_Save.Projekt_Namensvorschlag, PP.Endung) = False Then Exit Sub
			End If

			modul_paint.Set_Cursor(True)

			' PM is captured here because mw.PM_Start switches the mode to SIM below. The captured
			' value is stored in Sim_Returnmode.
			Dim Returnmode = PM

			If Fasen Then
				OBJ.Prog_Fasen(Dialogs.Ask_Yes_No("MSG_Chamfer_Back"))
			Else
				Select Case Returnmode
					Case ProcessingMode.DXF
						OBJ.Prog()
					Case ProcessingMode.STL_FREI, ProcessingMode.STL_BLOCK
						STL.Prog()
					Case ProcessingMode.PicturesMode
						Halftoner.Prog()
					Case ProcessingMode.Laserpic
						Laserengraver.Prog()
					Case ProcessingMode.Rotationskörper
						Rota.Prog_Schruppen()
				End Select
			End If

			' If Gcode.Escape is set, writing and simulation are skipped and only the cursor is
			' reset.
			If Not Gcode.Escape Then
				Gcode.Prog_End()

				' For two-sided STL (Beidseitig), nothing is written or simulated here.
				If Not IsInArray(Returnmode, {ProcessingMode.STL_FREI, ProcessingMode.STL_BLOCK}) OrElse STL.Beidseitig = False Then

					If Sim = False OrElse CNC_Starten Then

						If CNC_Starten Then D_Save.FileName = AppPaths.Files.CNC_Temp

						Gcode.Special_Formatter()
						Write_Textdatei(D_Save.FileName, Gcode.Code, PP.Encoder)

						If PP.ExternalPostprocessor <> "" Then
							Try
								Process.Start(PP.ExternalPostprocessor, Chr(34) & D_Save.FileName & Chr(34))
							Catch ex As Exception
								MsgBox(PP.ExternalPostprocessor & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
							End Try
						End If

						If CNC_Starten Then
							CNC_Process_Start(D_Save.FileName)
							If Returnmode = ProcessingMode.DXF Then AM_Start(MachiningOperation.Selektieren)
							' Jumps past the simulation start, so on the CNC path only the cursor
							' reset follows.
							GoTo neu
						End If

					End If

					modul_paint.Set_Cursor(False)

					Gcode.Sim_List(0).Name = Ü("OP_Progstart", Zeit_Str(Gcode.Prog_Time))
					mw.PM_Start(ProcessingMode.SIM)
					mw.Sim_Start()
					mw.Update_MW(RenderQuality.Overlay)

					Sim_Returnmode = Returnmode

				End If
			End If

neu:

			modul_paint.Set_Cursor(False)

		End If

	End Sub

End Module
End Namespace
