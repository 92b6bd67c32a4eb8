' Builds a preview contour by chaining drawing lines that touch end to end, starting at the line
' nearest the mouse. Mouse moves refresh that preview through Automatik, and a click hands it to
' OBJ.Fertig, or in text mode uses it as the text frame. Lines are marked Used while the chain
' grows, so no line is added twice.
Namespace Calleza
Public Class c_Automatik
	''' <summary>
	''' A value of -1 means no start line is remembered, so the next Automatik call always rebuilds
	''' the preview.
	''' </summary>
	Public Last_Auto_Startindex% = -1, Last_Auto_B_Startindex% = -1 : Dim Last_Vorschau$ = ""

	'Beim Wechseln des Arbeitsmodus oder Auswählen anderer Objekte muss die automatische Suche neu gestartet werden
	Public Sub AM_Reset()
		Last_Auto_Startindex = -1 : Last_Auto_B_Startindex = -1
	End Sub

	Public Sub Preview(P As _Punkt.Point4D) 'Mausbewegung bei der Objekterkennung
		If Arbeitsschritt = 1 Then Exit Sub
		If Not Automatik(DXF, P, False) Then
			' Engravings and carves may stay open; every other kind is valid only if it closes
			' within 0.1.
			Vorschau_Valid = Konturtyp.IsInArray(SelectionKind.Engraving, SelectionKind.Carve) OrElse Vorschau.Is_Closed(0.1)
			If Last_Vorschau.Was_Diff(Vorschau.Hash_Str) Then Neuzeichnen(RenderQuality.Overlay, "")
		End If
	End Sub
	Public Sub Mausklick(P As _Punkt.Point4D, Links As Boolean)
		' Clicking is refused only when a non-empty preview is invalid, so an empty preview still
		' passes.
		If Not Vorschau_Valid AndAlso Vorschau.Count > 0 Then Dialogs.Show_Message("MSG_Automode_Fail", Nothing, True) : Exit Sub

		If CurrentMode = MachiningOperation.Text Then
			If TransformMode = ToolMode.Start Then
				If Vorschau.Count > 0 Then
					OBJ.Fertig(Vorschau, Konturtyp, True)
				Else
					OBJ.Fertig(New Contour2(PS.SnapPoint), Konturtyp, True)
				End If
			End If
			If TransformMode = ToolMode.Border Then
				' The frame is always stored clockwise: a clockwise preview is copied, any other
				' is reversed.
				If Vorschau.Is_Uhrzeigersinn Then Globale_Variablen.TXT.Frame = Vorschau.Copy(False, False) Else Globale_Variablen.TXT.Frame = Vorschau.Umdrehen
				Vorschau.Clear : TransformMode = ToolMode.Edit
				Call mw.Update_MW(RenderQuality.Overlay)
			End If


		Else
			If Konturtyp.IsInArray(SelectionKind.Part, SelectionKind.Hole, SelectionKind.STL_Deselected_Area, SelectionKind.STL_Selected_Area, SelectionKind.Engraving, SelectionKind.Carve) Then
				' The click picks the engraving's direction, so whichever end lies nearer the
				' click becomes its start.
				If Konturtyp = SelectionKind.Engraving AndAlso _Punkt.SquaredDistance2D(P, Vorschau.First) > _Punkt.SquaredDistance2D(P, Vorschau.Last) Then Vorschau.Umdrehen_Me
				OBJ.Fertig(Vorschau, Konturtyp, Links)
			End If
		End If
	End Sub

	Public Function Automatik(DXF As DxfDrawing, P As _Punkt.Point4D, Autosearch As Boolean, Optional I% = -1) As Boolean
		If DXF.Matrix Is Nothing Then Return False

		'Verwendete DXF Sachen nur unuse, wenn das Programm nicht automatisch läuft, sonst wird anstelle dessen ändern als erneutes bearbeiten des selben Objekts interpretiert
		If Not Autosearch Then DXF.Unuse_All()
		If I = -1 Then I = DXF.Matrix.Nearest_Index(P, False)

		If I = -1 OrElse Click_OK(DXF.Lines(I).A2D(P)) = False Then Vorschau = New Contour2 : Last_Auto_Startindex = -1 : Return False
		' In manual search, the index steps back to the first line of the same object, so every
		' object is always chained from its first line.
		If CurrentMode <> MachiningOperation.Text AndAlso Autosearch = False Then While I > 0 AndAlso DXF.Lines(I - 1).OBJ = DXF.Lines(I).OBJ : I -= 1 : End While

		' Returns True when I_Same accepts this start as unchanged, and the old preview is kept;
		' every other path returns False.
		If I_Same(Last_Auto_Startindex, I) Then Return True
		Vorschau = New Contour2(DXF.Lines(I))
		DXF.Lines(I).Used = True
		Add_DXF_Object(DXF, I, 1)

		' For Carve the contour must close exactly (tolerance 0); for other modes a gap of up to
		' 0.001 counts as closed.
		If Vorschau.Is_Closed((CurrentMode = MachiningOperation.Carve).SelectDouble(0, 0.001)) = False Then
			Dim Start_Suchen As Boolean = True
			Do
				Dim NF As c_Fortsetzung = DXF.Matrix.Finde_Fortsetzung(Vorschau.Last, DXF.Lines(I).Layer, DXF.Lines(I).OBJ, Autosearch)
				If NF.Index > -1 Then
					Vorschau.Add_C(NF.Point, 0.000001, True)
					DXF.Lines(NF.Index).Used = True
					Add_DXF_Object(DXF, NF.Index, NF.Dir)
					If Vorschau.Is_Closed(0.000001) Then Exit Do
				Else
					' When one end finds no continuation, the contour is reversed once and the
					' search goes on from the other end; a second failure ends the loop.
					If Start_Suchen.ReadAndReset = False Then Exit Do
					Vorschau.Umdrehen_Me
				End If
			Loop
		End If

		If Konturtyp <> SelectionKind.Engraving AndAlso Vorschau.Count > 2 AndAlso Vorschau.Is_Closed(0.01) = False Then
			' An open contour is closed when one segment touches both of its end points.
			Dim L1 As List(Of _Linie.Segment2) = DXF.Matrix.Get_Berührend(Vorschau.First), L2 As List(Of _Linie.Segment2) = DXF.Matrix.Get_Berührend(Vorschau.Last)
			For Each L In L1
				If L2.Contains(L) Then Vorschau.Add(Vorschau.First) : Exit For
			Next
		End If
		If Konturtyp = SelectionKind.Engraving AndAlso _Punkt.SquaredDistance2D(P, Vorschau.Last) < _Punkt.SquaredDistance2D(P, Vorschau.First) Then Vorschau.Umdrehen_Me

		Return False
	End Function

	Public Sub Add_DXF_Object(DXF As DxfDrawing, I%, D%) 'Fügt der automatisch generierten Kontur weitere Objekte aus den DXF_Daten hinzu
		Dim NOBJ% = DXF.Lines(I).OBJ
		While I_Range(I + D, 0, DXF.C_Lines - 1) AndAlso DXF.Lines(I + D).OBJ = NOBJ AndAlso Not DXF.Lines(I + D).Used AndAlso Not Vorschau.Is_Closed(0.001)
			DXF.Lines(Pre_Inc(I, D)).Used = True
			Vorschau.Add(_Linie.Dir_PQ(DXF.Lines(I), D))
		End While
	End Sub
End Class
End Namespace
