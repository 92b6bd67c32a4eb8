Namespace Calleza
Public Module Textkonvertierung

    ''' <summary>
    ''' Turns the laid-out characters of T into machining items tagged with T.ID, replacing the ones
    ''' made before. Engraving and Layer cut on the lines; Inside/Outside (and their pockets) cut the
    ''' letter outlines as holes or parts, the counters of letters the other way round; Carve carves.
    ''' TMP marks the items as a preview; Auswahl leaves them selected.
    ''' </summary>
    Public Sub Text_Convert(T As c_Text, TMP As Boolean, Auswahl As Boolean)
        OBJ.Items.RemoveAll(Function(x) x.Text_ID = T.ID)
        If Not TMP AndAlso Not Texte.Contains(T) Then Texte.Add(T)

        For Each C As _Char In T.Text
            For Each K As Contour2 In C.Contours
                Dim Art As SelectionKind = SelectionKind.Engraving
                Select Case T.Style
                    Case CutSide.Inside, CutSide.Pocket_Inside, CutSide.Outside, CutSide.Pocket_Outside
                        ' A contour lying inside another contour of its letter is a counter, as in o.
                        Dim Innen As Boolean = C.Contours.Any(Function(x) x IsNot K AndAlso x.Is_Inside(K.First))
                        Dim Loch As Boolean = IsInArray(T.Style, CutSide.Inside, CutSide.Pocket_Inside) Xor Innen
                        Art = If(Loch, SelectionKind.Hole, SelectionKind.Part)
                    Case CutSide.Carve_Inside, CutSide.Carve_Outside
                        Art = SelectionKind.Carve
                        ' A carve cuts inside a non-clockwise contour (c_Carve): carving inside runs
                        ' outlines non-clockwise and counters clockwise, carving outside the other way.
                        Dim Zähler As Boolean = C.Contours.Any(Function(x) x IsNot K AndAlso x.Is_Inside(K.First))
                        If K.Is_Uhrzeigersinn <> ((T.Style = CutSide.Carve_Inside) = Zähler) Then K.Umdrehen_Me()
                End Select
                Dim Item As New MachiningItem(Art, K, True, 0, False, IsInArray(T.Style, CutSide.Pocket_Inside, CutSide.Pocket_Outside), "", T.Tiefe)
                Item.Text_ID = T.ID
                Item.TMP = TMP
                Item.Selected = Auswahl
                OBJ.Items.Add(Item)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Ends text editing: the text's items become final and it becomes the model for the next text.
    ''' A text without characters leaves no items. Modus_Ende returns to the plain mode.
    ''' </summary>
    Public Sub Text_Beenden(Modus_Ende As Boolean, Auswahl As Boolean)
        If TXT IsNot Nothing Then
            Dim T As c_Text = TXT
            TXT = Nothing
            ' The last character is the terminator.
            If T.Text.Count > 1 Then
                Text_Convert(T, False, Auswahl)
                Previous_TXT = T
            Else
                OBJ.Items.RemoveAll(Function(x) x.Text_ID = T.ID)
                Texte.Remove(T)
            End If
        End If
        If Modus_Ende Then AM_Start(MachiningOperation.None)
        Neuzeichnen(RenderQuality.Normal, "")
    End Sub

End Module
End Namespace
