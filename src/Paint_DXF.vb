' Draws the DXF editing view onto a supplied Graphics, in layers. Paint_Buffer_DXF draws the
' static layers and Paint_Vektorrenderer draws a filled vector rendering of the items.
' Paint_Details_DXF draws the interactive overlay on top, calling Paint_Vorschau and
' Paint_Multiselectoptions along the way. The overlay reads shared state such as OBJ, TXT,
' Vorschau, Mehrfachauswahl and CC_Stack. Painting also has a side effect: each multiselect
' entry's screen rectangle is stored in its Mouse_Area.
Namespace Calleza
Module Paint_DXF
	Public DRW_Errors As New List(Of Point4D)

	''' <summary>
	''' Draws a popup only when at least two items are in the multiselect list. Each row holds the
	''' item's name, target depth, start depth and rough tool name. Every column is padded to its
	''' widest entry so the " | " separators line up. The row whose Item_Index equals
	''' Multiselect_Last_Highlight is drawn in blue.
	''' </summary>
	Private Sub Paint_Multiselectoptions(G As Graphics)
		If Mehrfachauswahl.Multiselect_Items.Count >= 2 Then

			' Rows are addressed by List_Index, so List_Index values are expected to fill 0 to
			' Count-1, because every row is read with .Length below.
			Dim Strings(Mehrfachauswahl.Multiselect_Items.Count - 1, 3) As String

			For Each SI In Mehrfachauswahl.Multiselect_Items
				Strings(SI.List_Index, 0) = SI.Item.Name
				Strings(SI.List_Index, 1) = D2S(SI.Item.Tiefe_Soll, Unit2.Length, Ü("MW_UD_Depth_Autovalue"), True)
				Strings(SI.List_Index, 2) = D2S(SI.Item.Tiefe_Start, Unit2.Length, , True)
				Strings(SI.List_Index, 3) = TLS.GetString(ToolProperty.Name, SI.Item.ToolRough, False)
			Next

			' Column 0 (the name) is left aligned with PadRight, and the depth and tool columns
			' are right aligned with PadLeft. For example, depths "5" and "12.5" give IL = 4 and
			' become "   5" and "12.5".
			For I = 0 To 3
				Dim IL As Integer = -1
				For J = 0 To UBound(Strings)

					AssignIfHigher(Strings(J, I).Length, IL)

				Next
				For J = 0 To UBound(Strings)
					If I = 0 Then
						Strings(J, I) = Strings(J, I).PadRight(IL)
					Else
						Strings(J, I) = Strings(J, I).PadLeft(IL)
					End If
				Next
			Next

			' After padding, every row has the same character count, so the first item's row
			' serves as the width sample for the box.
			Dim S1 = Mehrfachauswahl.Multiselect_Items.First()

			Dim LS = "-> " & Strings(S1.List_Index, 0) & " | " & Strings(S1.List_Index, 1) & " | " & Strings(S1.List_Index, 2) & " | " & Strings(S1.List_Index, 3)
			' The box starts 5 scaled pixels up and left of the base point. Its height is 20
			' scaled pixels per item plus 60 for the heading and margins, so 3 items at Scale 1
			' give a 120-pixel box.
			Dim BP As Drawing2D.GraphicsPath = Create_Rounded_Box(WorldXToScreenInt(Mehrfachauswahl.Multiselect_Basepoint.X) - 5 * Scale, WorldYToScreenInt(Mehrfachauswahl.Multiselect_Basepoint.Y) - 5 * Scale, Str_W(LS, ControlFields.Font_MLB) + 30 * Scale, (Mehrfachauswahl.Multiselect_Items.Count * 20 + 60) * Scale, ControlFields.Rand() * 2)

			G.FillPath(Brush_Gray_Transparent, BP)
			G.DrawPath(Pens.Black, BP)

			Draw_Str(G, Mehrfachauswahl.Multiselect_Basepoint, Ü("MSG_Multiselect"), ControlFields.Font_LB)

			For Each ISL In Mehrfachauswahl.Multiselect_Items

				LS = "-> " & Strings(ISL.List_Index, 0) & " | " & Strings(ISL.List_Index, 1) & " | " & Strings(ISL.List_Index, 2) & " | " & Strings(ISL.List_Index, 3)

				' Rows are placed by list position (IndexOf), not by List_Index. At Scale 1, the
				' item at position 2 gets a rectangle from 95 to 115 pixels below the base point,
				' starting 20 pixels right of it and as wide as its text.
				ISL.Mouse_Area = New BoundingBox({
					New Point4D(WorldXToScreenFloat(Mehrfachauswahl.Multiselect_Basepoint.X) + 20 * Scale, WorldYToScreenFloat(Mehrfachauswahl.Multiselect_Basepoint.Y) + Mehrfachauswahl.Multiselect_Items.IndexOf(ISL) * 20 * Scale + 55 * Scale),
					New Point4D(WorldXToScreenFloat(Mehrfachauswahl.Multiselect_Basepoint.X) + 20 * Scale + Str_W(LS, ControlFields.Font_MLB), WorldYToScreenFloat(Mehrfachauswahl.Multiselect_Basepoint.Y) + Mehrfachauswahl.Multiselect_Items.IndexOf(ISL) * 20 * Scale + 55 * Scale + 20 * Scale)
				})
				Draw_Str(G, Mehrfachauswahl.Multiselect_Basepoint, LS, ControlFields.Font_MLB, SelectBrush(ISL.Item_Index = Mehrfachauswahl.Multiselect_Last_Highlight, Brushes.CornflowerBlue, Brushes.Black), , New Point4D(0, Mehrfachauswahl.Multiselect_Items.IndexOf(ISL) * 20 + 55))
			Next
		End If
	End Sub

	''' <summary>
	''' Call order sets the layering: each later call paints over the earlier ones, so the zero
	''' point and the selected area end up on top of the contours, grid and DXF geometry.
	''' </summary>
	Public Sub Paint_Buffer_DXF(G As Graphics)
		Paint_Arbeitsbereich(G)
		Paint_Konturen(G, True)
		Paint_Konturen(G, False)
		Paint_Raster(G)

		DXF.Paint(G)

		For Each MTR In OBJ.Carve_MTRs
			MTR.Paint(G)
		Next

		For Each I In OBJ.Items
			' Dowels are drawn only for items of kind Dowel that have a Dowel object. Mitres are
			' drawn for any item that carries one, whatever its kind.
			If I.Kind = SelectionKind.Dowel AndAlso I.Dowel IsNot Nothing Then I.Dowel.Paint(G, I.Selected)
			If I.Gehrung IsNot Nothing Then I.Gehrung.Paint(G, I.Selected)
		Next

		Paint_Nullpunkt(G, Nullpunkt)
		Paint_Selected_Area(G)
	End Sub

	''' <summary>
	''' Non-engraving items are filled and outlined as closed polygons, while engravings are drawn
	''' segment by segment with no closing segment. Selected items are then repainted on top through
	''' Paint_Item.
	''' </summary>
	Public Sub Paint_Vektorrenderer(G As Graphics)
		Paint_Raster(G)

		DXF.Paint(G)

		For Each I In OBJ.Items
			If I.Kind <> SelectionKind.Engraving Then
				G.FillPolygon(Create_Brush(I.Render.C_Fill, 255), I.MainContour.To_Scr_Polygon)
				G.DrawPolygon(New Pen(I.Render.C_Line, I.Render.W_Line), I.MainContour.To_Scr_Polygon)
			Else
				' A contour with n points has n-1 segments, so the last index is Count-2. With
				' fewer than two points the loop does not run.
				For N As Integer = 0 To I.MainContour.Count - 2
					Draw_L(G, I.MainContour.Line_Old(N), New Pen(I.Render.C_Line, I.Render.W_Line), True)
				Next
			End If
		Next

		For Each I In OBJ.Items.Where(Function(x) x.Selected)
			Paint_Item(G, I, True)
		Next
	End Sub

	''' <summary>
	''' The overlay is drawn in this order: preview and markers, measurement, transform handles,
	''' text selection and caret, green highlights, machining order, the highlight contour, and
	''' finally the CC_Stack contours.
	''' </summary>
	Public Sub Paint_Details_DXF(G As Graphics)
		PS.Paint(G)
		Paint_Tempkontur(G)
		Paint_Markierungen(G)
		Paint_Vorschau(G)
		Paint_Multiselectoptions(G)

		If modul_paint.Screen.Measure Then Paint_Wegmessung(G)

		If AM_Is_Transform(CurrentMode, True) Then Transform.Paint(G)

		If TXT IsNot Nothing AndAlso CurrentMode = MachiningOperation.Text Then
			TXT.Paint(G)

			' Fills one quad per pair of neighbouring characters on the same line. Pairs across a
			' line break are skipped. When SelectionStart equals SelectionEnd, nothing is filled.
			For N As Integer = TXT.SelectionStart To TXT.SelectionEnd - 1
				If TXT.Text(N).Zeile = TXT.Text(N + 1).Zeile Then
					Fill_Polygon(G, Brush_Callezablau_Transparent, {TXT.Text(N).Cursor.Start, TXT.Text(N).Cursor.[End], TXT.Text(N + 1).Cursor.[End], TXT.Text(N + 1).Cursor.Start})
				End If
			Next

			' The caret is an I-beam on the cursor segment at SelectionEnd. Each end gets a
			' crossbar at ±90° whose halves are each 15% of the segment length, so a 20-unit
			' cursor gets 6-unit crossbars.
			If Caret_Blink Then
				Dim L = TXT.Text(TXT.SelectionEnd).Cursor
				Dim W = Winkel(L)
				Dim S = L2D(L) * 0.15
				Draw_L(G, L, Pen_Thick_Crimson)
				Draw_L(G, New Segment2(Winkel_Abstand(L.Start, W - 90, S), Winkel_Abstand(L.Start, W + 90, S)), Pen_Thick_Crimson)
				Draw_L(G, New Segment2(Winkel_Abstand(L.[End], W - 90, S), Winkel_Abstand(L.[End], W + 90, S)), Pen_Thick_Crimson)
			End If

			TXT.Frame.Paint(G, Pen_Thick_Blue)
		End If

		' Any exception while painting highlights is caught here, so the machining order and
		' contours after this block are still drawn.
		Try
			For Each O In OBJ.Items
				If O.Highlight Then
					Select Case O.Kind
						Case SelectionKind.Part, SelectionKind.Hole, SelectionKind.Engraving, SelectionKind.Carve

							' The last argument is True only for Part and Hole and False for
							' Engraving and Carve.
							O.OffsetContour.Paint(G, Pen_Thick_Green, IsNotInArray(O.Kind, {SelectionKind.Engraving, SelectionKind.Carve}))

						Case SelectionKind.Drill, SelectionKind.Marker
							Draw_KZ(G, O.Startpunkt, Drill_Paint_Radius(O.Tiefe_Soll, O.ToolRough), Pen_Thick_Green)

						Case SelectionKind.Circular_Pocket
							Draw_KZ(G, O.Startpunkt, O.Durchmesser / 2, Pen_Thick_Green)

						Case SelectionKind.Thread
							Paint_Gewinde(G, O, Pen_Thick_Green)

						Case SelectionKind.Dowel
							If O.Dowel IsNot Nothing Then O.Dowel.Paint(G, , True)

						Case SelectionKind.Gehrung
							If O.Gehrung IsNot Nothing Then O.Gehrung.Paint(G, , True)
					End Select
				End If
			Next
		Catch ex As Exception

		End Try

		Paint_Reihenfolge(G)

		Highlight_Kontur.Paint(G, Pen_Thick_Dotted_Blau)

		' CC_Stack is enumerated while holding CC_Lock, so other code that takes the same lock
		' cannot change it during the loop.
		SyncLock CC_Lock
			For Each C In CC_Stack
				C.Paint(G, Pen_Thick_Dotted_Blau)
			Next
		End SyncLock
	End Sub

	''' <summary>
	''' Draws nothing while OM is None. The preview is green when it is valid or the mode is Manual,
	''' and orange otherwise.
	''' </summary>
	Public Sub Paint_Vorschau(G As Graphics)
		If OM <> OperationMode.None Then

			If CurrentMode = MachiningOperation.Carve AndAlso Arbeitsschritt = 1 Then
				Carve_Temp_Paint(G, Vorschau, Carvemode)
			End If

			If Vorschau_Valid OrElse OM = OperationMode.Manual Then
				Vorschau.Paint(G, Pen_Thick_Green)
			Else
				Vorschau.Paint(G, Pen_Thick_Orange)
			End If

			' In Auto mode, a non-empty invalid preview gets a crimson " !" and a circle at its
			' last point.
			If Vorschau_Valid = False AndAlso Vorschau.Count > 0 AndAlso OM = OperationMode.Auto Then
				Draw_Str(G, Vorschau.Last, " !", ControlFields.Font_LB, Brushes.Crimson, , New Point4D(0, -25))
				Draw_K(G, Vorschau.Last, 10, Pen_Thick_Crimson)
			End If

			' An open, valid engraving preview with at least two points gets a green dot at its
			' start and a green arrow at its end. The arrow points along the direction from the
			' second-last point to the last.
			If Vorschau_Valid AndAlso Konturtyp = SelectionKind.Engraving AndAlso Vorschau.Count > 1 AndAlso Vorschau.Is_Closed(0.01) = False Then
				Fill_K(G, Vorschau.First, 16, Brushes.LimeGreen)
				Draw_Pfeil_US(G, Vorschau.Last, Winkel(Vorschau.S_Last, Vorschau.Last), 32, Brushes.LimeGreen)
			End If

		End If
	End Sub

End Module
End Namespace
