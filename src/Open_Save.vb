' Reads and writes project files through one routine, SerializeProjectFile, which reads or writes
' each field in turn depending on the file's direction. So every block must keep the same order
' and version gates on both sides. Projekt_Öffnen and Projekt_Speichern wrap it and track the
' current file name and saved flag. Copy and Paste write and read a shorter record of tools
' followed by objects in a clipboard file. When merging, the objects and texts read from the file
' are shifted to the right of the existing drawing.
Namespace Calleza
Module Open_Save

	Public Projekt_Saved As Boolean = False
	Public Projekt_Namensvorschlag As String = ""
	Public Projekt_Aktueller_Dateiname As String = ""
	Public Current_File As String = ""

	''' <summary>
	''' One routine both reads and writes a project, so every field must stay in the same order for
	''' both directions. With Add set, the file is merged into the open project. With Template set,
	''' the zero point and active setting from the file are not applied. False means the file was
	''' invalid or of a version that is not read.
	''' </summary>
	Public Function SerializeProjectFile(ByVal F As BinaryFile, ByVal Add As Boolean, Optional ByVal Add_DRW As Boolean = True, Optional ByVal Template As Boolean = False) As Boolean
		If F.Invalid Then
			Return False
		End If
		Debugging.Write("Version", "" & F.Version, "", "", "", "", "", "", "", "", "", "") ' DEBUG
		Dim EV As Integer = Version.File_Version 'Max. Einstellungsversion sicherstellen
		' The same call writes the program's setting version or reads the stored one back into EV,
		' which the check below compares against.
		F.IoInt(EV)
		If F.Version < 12000 Then
			Dialogs.Show_Message("MSG_File_Version_Old", {Microsoft.VisualBasic.Strings.Format(F.Version / 1000, "0.000")}, True)
			Return False
		Else
			If Version.File_Version < EV Then ' Aktuelle Dateiversion höher als im Programm implementierte
				Dialogs.Show_Message("MSG_File_Version_New", {Microsoft.VisualBasic.Strings.Format(F.Version / 1000, "0.000"), Version.Number_Str}, True)
				Return False
			End If
		End If

		' Captured before anything is read so that, when merging, the old extent can place the new
		' content beside it.
		Dim OLD_Bereich As BoundingBox = OBJ.Get_Bereich(False, SelectionKind.All, False)
		OLD_Bereich.Check(DXF.Bereich, 0)

		' Items read later are appended, so indexes from these counts upward are exactly the
		' merged ones.
		Dim OLD_Anz_Obj As Integer = OBJ.Items.Count
		Dim OLD_Anz_Text As Integer = Texte.Count

		' Stays an empty drawing unless a merge reads one, so the extent check below always has a
		' drawing.
		Dim DRW_NEU As New DxfDrawing(Nothing)

		If F.IsReading Then
			If Add Then
				DRW_NEU = New DxfDrawing(F)
			Else
				DXF = New DxfDrawing(F)
			End If
		End If

		If F.IsWriting Then
			DXF.Serialize(F)
		End If

		If Template = False OrElse F.IsWriting Then
			F.IoString(TLS.ActivePs)
		Else
			F.IoString(Dummy_S)
		End If
		If F.IsWriting() Then
			TLS.Save(F, Not Template, Template)
		Else
			TLS.Open(F, Add)
		End If

		Projekt_Einstellungen.OS(F)

		If F.IsReading Then
			OBJ.Read(F, Add)
		Else
			OBJ.Write(F, False)
		End If

		If F.IsReading Then
			If Add Then
				' Existing texts get fresh GUIDs, and only the old objects (indexes below
				' OLD_Anz_Obj) are relinked, so IDs read from the file cannot collide with them.
				For Each T As c_Text In Texte
					Dim alt_ID As String = T.ID
					' alle ID's des Objektes die alt ID enthalten, ersetzen durch ID vom Text
					T.ID = Make_GUID()
					For O As Integer = 0 To OLD_Anz_Obj - 1
						Replace_Me(OBJ.Items(O).Text_ID, alt_ID, T.ID)
					Next
				Next
			Else
				Texte = New List(Of c_Text)
			End If
			' The count prefix read here is the one written from Texte.Count in the writing
			' branch.
			For I As Integer = 1 To F.ReadInt()
				Texte.Add(New c_Text(F))
			Next
		Else
			F.IoInt(Texte.Count)
			For Each T As c_Text In Texte
				T.Serialize(F)
			Next
		End If

		' Merges and templates leave the current zero point alone; on writing a template, Dummy_P
		' is stored instead of it.
		If Add OrElse Template Then
			F.IoPoint(Dummy_P)
		Else
			F.IoPoint(Nullpunkt)
		End If

		If F.IsWriting Then
			F.IoBool(Einstellungen.Gleichlauf)
		Else
			' A stored flag that differs from the current setting forces a recalculation of all
			' objects.
			If F.ReadBool() <> Einstellungen.Gleichlauf Then
				OBJ.Neuberechnen(True, True, True, False, False, "")
			End If
		End If

		If F.Version >= 12007 Then
			F.IoString(Drawing_Reload_File)
		End If

		OS_Font_Cache(F)

		If F.Version >= 12121 Then
			If F.IsReading Then
				STL = New StlImporter(F)

			Else
				STL.OS(F)
			End If
		End If

		' Files older than this version store no processing mode and always open in DXF mode.
		If F.Version >= 12121 Then
			If F.IsReading Then
				mw.PM_Start(F.ReadInt)
			Else
				F.IoInt(PM)
			End If
		ElseIf F.IsReading Then
			mw.PM_Start(ProcessingMode.DXF)
		End If


		If Add AndAlso Template = False Then
			Dim D_Bereich As BoundingBox = OBJ.Get_Bereich(True, SelectionKind.All, False)
			D_Bereich.Check(DRW_NEU.Bereich, 0)
			' The offset puts the new content 10 units right of the old extent with bottoms
			' aligned, e.g. old max X 100 and min Y 0, new min X -20 and min Y 5 give SP = (130,
			' -5).
			Dim SP As New _Punkt.Point4D(OLD_Bereich.MaxPoint.X - D_Bereich.MinPoint.X + 10, -(D_Bereich.MinPoint.Y - OLD_Bereich.MinPoint.Y), 0, 0)
			If Add_DRW Then DXF.Merge(DRW_NEU, SP)

			For I As Integer = OLD_Anz_Obj To OBJ.Items.Count - 1
				OBJ.Items(I).T_Shift(SP.X, SP.Y)
			Next
			For I As Integer = OLD_Anz_Text To Texte.Count - 1
				Texte(I).Contour.T_Shift(SP.X, SP.Y)
				Texte(I).K_Base.T_Shift(SP.X, SP.Y)
			Next
			' The shift relies on the counts taken before reading, so it must run before anything
			' else appends items.
			Deselect_All()
		End If

		F.Close()
		Return True
	End Function

	Public Sub OS_Font_Cache(ByVal F As BinaryFile)

		' Versions up to 12025 have no font block, so nothing is read or written.
		If F.Version <= 12025 Then : Exit Sub
		End If
		If F.IsWriting Then
			If Schrift Is Nothing Then
				F.IoBool(False)
			Else
				F.IoBool(True)
				Schrift.Export_Used_Chars(F)
			End If
		End If

		If F.IsReading AndAlso F.ReadBool Then
			Schrift = New _Schrift(True)
			Schrift.Import_Used_Chars(F)
		End If

	End Sub

	Public Sub Copy()
		If Check_Markiert() Then
			Try
				' The clipboard is only cleared when it holds text, and any exception from it is
				' swallowed so copying still goes on.
				If Clipboard.GetText <> "" Then 'to avoid crashes in case the ole clipboard is in a wrong condition
					Clipboard.Clear()
				End If
			Catch ex As Exception

			End Try
		Else
			Exit Sub
		End If
		' Only tools and then objects are written, the order Paste reads them back.
		Dim F As New BinaryFile(AppPaths.Files.Clipboard_File, False, False, False, True, False)
		TLS.Save(F, False, True)
		OBJ.Write(F, True)
		F.Close()
	End Sub

	Public Sub Paste(ByVal D As String)
		If IO.File.Exists(D) = False Then : Exit Sub
		End If
		Dim F As New BinaryFile(D, True, False, False, True, False)
		' Clipboard files are only accepted at exactly the program's file version, because no
		' version gating is done here.
		If F.Version <> Version.File_Version Then
			F.Close() : Exit Sub
		End If
		modul_paint.Screen.Suppress = True
		AM_Start(MachiningOperation.None)

		TLS.Open(F, True)

		OBJ.Read(F, True)
		F.Close()

		mw.T_Shift(-10000, -10000, 0, False, False)
		modul_paint.Screen.Suppress = False
		If PM <> ProcessingMode.DXF Then mw.PM_Start(ProcessingMode.DXF)
		AM_Start(MachiningOperation.Paste)
		mw.T_Tile_Stamp_Auswahlprüfung()
		mw.T_Stamp(True)


	End Sub

	Public Sub Projekt_Öffnen(D As String, Optional ByVal Add As Boolean = False, Optional ByVal Backup_Restore As Boolean = False)
		Dim F As New BinaryFile(D, True, False, False, True, False)
		If SerializeProjectFile(F, Add, True, False) Then
			' A merge or backup restore keeps the current file name; only a plain open replaces
			' it.
			If Add = False AndAlso Backup_Restore = False Then Projekt_Aktueller_Dateiname = D
			Projekt_Saved = True
		End If
		' Runs even when reading failed, so the program always ends in a processing mode.
		If PM = ProcessingMode.None Then mw.PM_Start(ProcessingMode.DXF)
		If PM = ProcessingMode.DXF Then AM_Start(MachiningOperation.Selektieren)
	End Sub

	Public Sub Projekt_Speichern(D As String, Optional ByVal Template As Boolean = False, Optional ByVal Backup As Boolean = False)
		If PM = ProcessingMode.DXF Then AM_Start(MachiningOperation.Selektieren)
		' A .dxf target is exported as a drawing and leaves the saved flag and the file name
		' untouched.
		If Gleich(File_Ext(D), "dxf") Then : DXF.Export(D, False) : Exit Sub
		End If
		' Backups do not change the file name or the name suggestion.
		If Backup = False Then
			Projekt_Aktueller_Dateiname = D
			Projekt_Namensvorschlag = File_Name(D)
		End If
		mw.Restore_Backup_Pointer = 0
		mw.Set_Caption(Format(SelectText(Backup, "Backup <>", Projekt_Aktueller_Dateiname & " <>"), Now.ToString("hh:mm:ss")))
		Projekt_Saved = True
		Texte_Bereinigen()
		Dim F As New BinaryFile(D, False, False, False, True, False)
		SerializeProjectFile(F, False, True, Template)
	End Sub

End Module
End Namespace
