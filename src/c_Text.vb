' Holds one editable text object for a CAD drawing: a list of _Char entries laid out along a base
' contour, with formatting defaults, a cursor selection and a template copy used for mail-merge
' placeholders. Editing calls such as Add_Char, Del, Format, Ausrichten and the Serienbrief
' methods change Text or the formatting and then call Update. Update keeps a single Chr(0)
' terminator at the end of Text, derives the layout contour from K_Base for point-anchored text,
' and passes the object to the arranger and Text_Convert. SelectionStart and SelectionEnd are
' indices into Text shared by all the editing methods. Serialize reads or writes the same fields
' depending on the BinaryFile direction, with some fields present only from certain file versions.
Namespace Calleza
Public Class c_Text

    ''' <summary>
    ''' New(K) sets this to a fresh GUID and Copy takes it as a parameter; a text read from a file
    ''' gets it from the stream.
    ''' </summary>
    Public ID As String = ""
    Public K_Base As New Contour2
    Public Contour As New Contour2
    Public Frame As New Contour2
    Public FontName As String = "Calleza CAD"
    Public IsBold As Boolean = False
    Public IsItalic As Boolean = False
    Public Size As Double = 10
    Public Style As CutSide = CutSide.Engraving
    Public Align As TextAlignment = TextAlignment.Left
    Public Tiefe As Double = 1
    Public Line_Space As Double = 180
    Public Char_Width As Double = 100
    Public Char_Space As Double = 0
    Public Word_Space As Double = 0
    Public Base_Space As Double = 0
    Public Start_Space As Double = 0
    ''' <summary>
    ''' After Update the last entry is always a Chr(0) terminator, and Del and Set_Cursor keep the
    ''' cursor from moving past it.
    ''' </summary>
    Public Text As New List(Of _Char)
    ''' <summary>
    ''' Copy of Text taken while it contains placeholders; Serienbrief_Get_Klammern restores Text
    ''' from it before each scan.
    ''' </summary>
    Public Text_Vorlage As New List(Of _Char)
    ''' <summary>
    ''' Indices into Text; equal values mean a plain cursor with nothing selected.
    ''' </summary>
    Public SelectionStart As Integer = 0
    Public SelectionEnd As Integer = 0

    ''' <summary>
    ''' Update passes Me to this arranger to lay out the characters before conversion.
    ''' </summary>
    Private Arranger As New c_Arranger

    '############################################################################################################################################
    '##	SERIENBRIEF
    '############################################################################################################################################
    Public Function Serienbrief_Get_Klammern() As List(Of String)

        '##	BACKUP BACKUP BACKUP
        If Text.LongCount(Function(x) x.Character = "<") > 0 Then
            ' Whenever a '<' is present, the template is refreshed with copies of the current
            ' characters.
            Text_Vorlage = New List(Of _Char)
            For Each C In Text
                Text_Vorlage.Add(C.Copy(Double.MinValue, 100))
            Next
        End If
        ' Once a template exists, Text is rebuilt from copies of it, so placeholder positions are
        ' read from the template layout.
        If Text_Vorlage.Count > 0 Then
            Text = New List(Of _Char)
            For Each C In Text_Vorlage
                Text.Add(C.Copy(Double.MinValue, 100))
            Next
        End If

        Serienbrief_Get_Klammern = New List(Of String)
        ' Ergebnis collects characters since the last '<'; a '<' restarts it, and a '>' emits it
        ' only if it holds a '<'.
        Dim Ergebnis As String = ""
        For I = 0 To Text.Count - 1
            With Text(I)
                Ergebnis &= .Character
                If .Character = "<" Then Ergebnis = "<"
                If .Character = ">" Then
                    ' Each entry is "start;<...>". For 'ab<A1>c', at I=5 Ergebnis is '<A1>'
                    ' (length 4), so start is 5-4+1=2 and the entry is '2;<A1>'.
                    If Ergebnis.Enthält("<") Then Serienbrief_Get_Klammern.Add((I - Ergebnis.Length + 1) & ";" & Ergebnis)
                    Ergebnis = ""
                End If
            End With
        Next
        ' The list is reversed so callers replace later placeholders first. A replacement of a
        ' different length then does not shift the start indices of entries still to be processed.
        Serienbrief_Get_Klammern.Reverse()

    End Function
    Public Function Serienbrief_Max_Zeile() As Integer

        ' Stays 0 when there are no placeholders; otherwise it ends as the largest
        ' Serienbrief_Zeile value over all entries.
        Serienbrief_Max_Zeile = 0
        For Each ID As String In Serienbrief_Get_Klammern()
            IntHelper.SetIfHigher(Serienbrief_Max_Zeile, Serienbrief_Zeile(ID))
        Next

    End Function
    Public Sub Serienbrief_Set_Zeile(V As Integer)

        For Each ID As String In Serienbrief_Get_Klammern()
            ' Each placeholder is rewritten with its own column, turned into letters by
            ' IntHelper.ToLetters, and the new row V. Entries arrive highest start index first, so
            ' their indices stay valid while lengths change.
            Serienbrief_Replace_Klammer(ID, "<" & IntHelper.ToLetters(Serienbrief_Spalte(ID)) & V & ">")
        Next

        ' Update(False) lays the text out again without repainting the cursor.
        Update(False)
    End Sub

    Public Sub Serienbrief_Replace_Klammer(ID As String, S As String)
        ' With holds the character at the placeholder start before removal, so its font and size
        ' carry over to the inserted characters.
        With Text(FieldInt(ID, 0, ";"c, 0))
            ' Removes as many entries as the placeholder text returned by Ab_First has characters,
            ' starting at the index field of ID.
            Text.RemoveRange(FieldInt(ID, 0, ";"c, 0), Ab_First(ID, ";"c, False).Length)
            ' Inserting at the same index from the last character backwards leaves S in reading
            ' order: for '<B3>' the list grows as '>', '3>', 'B3>', '<B3>'.
            For I = S.Length - 1 To 0 Step -1
                Text.Insert(FieldInt(ID, 0, ";"c, 0), New _Char(S(I), .Font, .Size))
            Next
        End With
    End Sub


    '############################################################################################################################################
    '##	KLASSENFUNKTION
    '############################################################################################################################################
    Public Function Copy(ID As String) As c_Text
        ' Text_Vorlage and the selection are not copied, so the copy starts with no template and
        ' its cursor at 0.
        Copy = New c_Text
        With Copy
            .ID = ID
            .K_Base = K_Base.Copy(False, False)
            .Contour = Contour.Copy(False, False)
            .Frame = Frame.Copy(False, False)
            .FontName = FontName
            .IsBold = IsBold
            .IsItalic = IsItalic
            .Size = Size

            .Style = Style
            .Align = Align
            .Tiefe = Tiefe
            .Line_Space = Line_Space
            .Char_Width = Char_Width
            .Char_Space = Char_Space
            .Word_Space = Word_Space
            .Base_Space = Base_Space
            .Start_Space = Start_Space

            .Text = New List(Of _Char)
            For Each C In Text
                .Text.Add(C.Copy(C.Size, 1))
            Next
        End With
    End Function


    '############################################################################################################################################
    '##	OVERRIDE
    '############################################################################################################################################
    Overloads Sub Serialize(F As BinaryFile)

        ' The same sequence both reads and writes depending on F, so the order of these calls is
        ' the file layout itself.
        F.IoString(ID)

        F.IoContourItem(K_Base)
        F.IoContourItem(Contour)
        F.IoContourItem(Frame)

        F.IoString(FontName)
        F.IoBool(IsBold)
        F.IoBool(IsItalic)
        F.IoDouble(Size)

        F.IoInt(Style)
        F.IoEnum(Align, Nothing)
        F.IoDouble(Tiefe)
        ' Files before version 12026 hold a double at this spot, which is read into Dummy_D and
        ' not used; files before 12025 also hold a point here.
        If F.Version < 12026 Then
            F.IoDouble(Dummy_D)
        End If

        If F.Version < 12025 Then
            F.IoPoint(Dummy_P)
        End If

        ' Each spacing field is read only from the version that carries it; when reading an older
        ' file, the missing fields keep their initialiser defaults.
        F.IoDouble(Line_Space)
        If F.Version >= 12030 Then
            F.IoDouble(Char_Width)
        End If
        If F.Version >= 12025 Then
            F.IoDouble(Char_Space)
        End If
        If F.Version >= 12025 Then
            F.IoDouble(Word_Space)
        End If

        If F.Version >= 12026 Then
            F.IoDouble(Base_Space)
        End If
        If F.Version >= 12026 Then
            F.IoDouble(Start_Space)
        End If

        If F.IsReading Then
            ' The loop bound F.ReadInt() - 1 is evaluated once, so the stored count is read before
            ' the characters. Reading appends to the list, which is empty when called from New(F).
            For I = 0 To F.ReadInt() - 1
                Text.Add(New _Char(F, False))
            Next
        End If
        If F.IsWriting() Then
            ' On write the count comes before the characters, matching the read branch.
            F.IoInt(Text.Count)
            For Each T In Text
                T.Serialize(F, False)
            Next
        End If


        ' The template list is stored only in files from version 12126 on.
        If F.Version >= 12126 Then
            If F.IsReading Then
                For I = 0 To F.ReadInt() - 1
                    Text_Vorlage.Add(New _Char(F, False))
                Next
            End If
            If F.IsWriting() Then
                F.IoInt(Text_Vorlage.Count)
                For Each T In Text_Vorlage
                    T.Serialize(F, False)
                Next
            End If
        End If

    End Sub

    '############################################################################################################################################
    '##	NEW
    '############################################################################################################################################
    Public Sub New()
    End Sub
    Public Sub New(K As Contour2)

        ID = Stringfunktionen.Make_GUID()
        ' Previous_TXT supplies the last used formatting, so a new text continues in the same
        ' style; without it the field defaults apply.
        If Previous_TXT IsNot Nothing Then
            With Previous_TXT
                FontName = .FontName
                IsBold = .IsBold
                IsItalic = .IsItalic
                Size = .Size
                Style = .Style
                Align = .Align
                Tiefe = .Tiefe
                Line_Space = .Line_Space
                Char_Width = .Char_Width
                Char_Space = .Char_Space
                Word_Space = .Word_Space
                Base_Space = .Base_Space
                Start_Space = .Start_Space
            End With
        End If

        Update_Kontur(K)

    End Sub

    '############################################################################################################################################
    '##	UPDATE_KONTUR
    '############################################################################################################################################
    Public Sub Update_Kontur(K As Contour2)

        ' K_Base is cleared each time. For a single-point K it becomes the line from 100000 left
        ' of the point, through it, to 100000 right. That length of 200000 is above the 99999
        ' threshold used by Update and Paint.
        K_Base = New Contour2
        If K.Count = 1 Then K_Base.Add({K.First + New Point4D(-100000, 0, 0, 0), K.First, K.First + New Point4D(100000, 0, 0, 0)})
        ' The contour is a copy of K; for a point anchor Update replaces it.
        Me.Contour = K.Copy(False, False)

        Update()

        ' After layout the editor switches to edit mode with snapping off and redraws the overlay.
        Arbeitsmodusmodul.TransformMode = ToolMode.Edit
        PS.Modus = SnapMode.None
        mw.Update_MW(RenderQuality.Overlay)
    End Sub

    '############################################################################################################################################
    '##	FORMAT
    '############################################################################################################################################
    Public Sub Format(
            Optional Font As String = "",
            Optional Bold As TriState = TriState.UseDefault,
            Optional Italic As TriState = TriState.UseDefault,
            Optional Size As Double = -1)

        Dim ST = SelectionStart
        Dim EN = SelectionEnd
        ' An empty selection applies the change to every entry, including the terminator, so the
        ' whole text takes the new formatting.
        If EN - ST = 0 Then
            ST = 0
            EN = Text.Count
        End If

        ' Each argument has a value meaning "leave unchanged": an empty font, TriState.UseDefault
        ' or size -1. A changed value also becomes the object default, which Add_Char uses for new
        ' characters.
        If Font <> "" Then
            FontName = Font
            For I = ST To EN - 1
                Text(I).Font.FamilyName = Font
            Next
        End If

        If Bold <> TriState.UseDefault Then
            IsBold = Bold
            For I = ST To EN - 1
                Text(I).Font.Bold = Bold
            Next
        End If

        If Italic <> TriState.UseDefault Then
            IsItalic = Italic
            For I = ST To EN - 1
                Text(I).Font.Italic = Italic
            Next
        End If

        If Size <> -1 Then
            Me.Size = Size
            For I = ST To EN - 1
                Text(I).Size = Size
            Next
        End If

        Me.Update()

    End Sub
    Public Sub Ausrichten(A As TextAlignment)

        ' Only stores the alignment; Update applies it.
        Align = A
        Update()
    End Sub

    '############################################################################################################################################
    '##	BEREICH
    '############################################################################################################################################
    Public Function Bereich() As BoundingBox

        ' Union of the contours of all characters; an empty Text leaves the box as newly
        ' constructed.
        Bereich = New BoundingBox
        For Each C In Text

            Bereich.Check(C.Contours)
        Next

    End Function

    '############################################################################################################################################
    '##	NEW
    '############################################################################################################################################
    Public Sub New(F As BinaryFile)
        ' Fills the empty object from the stream, including its ID.
        Serialize(F)
    End Sub

    '############################################################################################################################################
    '##	UPDATE
    '############################################################################################################################################
    Sub Update(Optional TMP As Boolean = True)

        ' The last entry is taken to be the terminator and is replaced by a new Chr(0) entry in
        ' the current font. It is sized like the last remaining character, or by Size when none
        ' remain, so the cursor after the final character shows that size.
        If Text.Count > 0 Then Text.RemoveAt(Text.Count - 1)
        Dim S_Size As Double = Size
        If Text.Count > 0 Then S_Size = Text.Last.Size
        Text.Add(New _Char("" & Chr(0), New _Font(FontName, IsBold, IsItalic, False), S_Size))

        ' A base longer than 99999 only comes from a point anchor, and there Justify becomes Left.
        ' For Left the layout contour runs from the anchor to the right end, for Right from the
        ' left end to the anchor, and for any other alignment along the whole line.
        If K_Base.Länge() > 99999 Then
            If Align = TextAlignment.Justify Then Align = TextAlignment.Left
            Contour = New Contour2
            With K_Base
                Select Case Align
                    Case TextAlignment.Left : Contour.Add({.Second, .Last})
                    Case TextAlignment.Right : Contour.Add({.First, .Second})
                    Case Else : Contour.Add({.First, .Last})
                End Select
            End With
        End If


        ' Arrange lays out the characters first. TMP is passed on to Text_Convert and also decides
        ' whether the cursor is repainted.
        Arranger.Arrange(Me)
        Text_Convert(Me, TMP, False)

        If TMP Then Cursor_Repaint()
        Suggest_Repaint(False)
    End Sub

    '############################################################################################################################################
    '##	REFERENZPUNKT
    '############################################################################################################################################
    Public Function Referenzpunkt() As Point4D

        ' Reads the global TXT rather than Me. The reference point is the second point of K_Base,
        ' else the second point of Contour; with one point or fewer in both, nothing is assigned
        ' and the function's default value is returned.
        If TXT.K_Base.Count > 1 Then
            Referenzpunkt = TXT.K_Base.Points(1)
        ElseIf TXT.Contour.Count > 1 Then
            Referenzpunkt = TXT.Contour.Points(1)
        End If
    End Function

    '############################################################################################################################################
    '##	PAINT_TXT
    '############################################################################################################################################
    Public Sub Paint(G As Graphics)

        If Frame.Count > 0 Then Frame.Paint(G, Pen_Thick_Blue, False)
        Draw_Kreuz_US(G, Referenzpunkt(), Pen_Thick_Green, 15)
        ' The dotted contour is drawn only for real contours; the 200000-long base of
        ' point-anchored text is skipped.
        If Contour.Länge() < 99999 Then Contour.Paint(G, Pen_Thick_Dotted_Green, False)

        For Each C In Text
            Paint(G, C, Pens.Black)
        Next

    End Sub

    '############################################################################################################################################
    '##	PAINT
    '############################################################################################################################################
    Private Sub Paint(G As Graphics, B As _Char, S As Pen)

        For Each K In B.Contours
            K.Paint(G, S, False)
        Next
        ' Braille entries also get their text drawn at their position, chosen by Alt from Replaces
        ' and Character.
        If B.Is_Braille() Then G.DrawString(Alt(B.Replaces, B.Character), ControlFields.Font_XLB, Brushes.Black, PointToScreenF(B.Pos))

    End Sub

    '############################################################################################################################################
    '##	ARABIC_OVERLOAD
    '############################################################################################################################################
    Dim _MSG_Arabic As Boolean = True
    Public Sub Add_Char(C As Char, Optional No_Update As Boolean = False)
        ' The Arabic notice appears once per object, on the first character coded 1536 to 1791
        ' that is added with updates on.
        If Not No_Update AndAlso _MSG_Arabic AndAlso IntHelper.I_Range(AscW(C), 1536, 1791) Then
            Dialogs.Show_Message("MSG_Arabic_Text_Support", Nothing, True)
            _MSG_Arabic = False
        End If
        ' A CR is stored as LF, so line breaks use a single code.
        If C = vbCr Then C = vbLf
        ' With Dir 0 and no update, Del removes only a selection. With an empty selection it
        ' leaves Text unchanged and collapses the cursor.
        Del(0, True)
        Text.Insert(SelectionStart, New _Char(C, New _Font(FontName, IsBold, IsItalic, False), Size))
        SelectionStart += 1
        SelectionEnd += 1
        ' Check_Replaces may merge the new character with earlier ones into one glyph and moves
        ' the selection back to match.
        Check_Replaces()
        If No_Update = False Then Update()
    End Sub

    ''' <summary>
    ''' Maps typed character sequences to the glyph character that replaces them, built for the font
    ''' stored in Replace_Font.
    ''' </summary>
    Private Replace_List As New Dictionary(Of String, String)
    Private Replace_Font As String = ""
    '############################################################################################################################################
    '##	CHECK REPLACES
    '############################################################################################################################################
    Sub Check_Replaces()
        ' The list is rebuilt only when Was_Diff reports a font change. Keys come from glyphs of
        ' the current font with a non-empty Replaces value, and the first glyph found for a key
        ' wins.
        If Was_Diff(Replace_Font, FontName) Then
            Replace_List.Clear()
            Dim DIC As New Dictionary(Of String, String)
            For Each B In Schrift.Glyphs
                If B.Font.FamilyName = FontName AndAlso B.Replaces <> "" Then If Not DIC.ContainsKey(B.Replaces) Then DIC.Add(B.Replaces, B.Character)
            Next
            ' Keys are inserted from length 10 down to 2; keys of length 1 or above 10 are never
            ' added.
            For L = 10 To 2 Step -1
                For Each KV In DIC
                    If KV.Key.Length = L Then Replace_List.Add(KV.Key, KV.Value)
                Next
            Next

        End If

        For Each KV In Replace_List

CHECK_NEXT:
            ' After a match the list has shrunk, so GoTo CHECK_NEXT restarts the scan from index 0
            ' with a fresh bound. A mismatch jumps to NEXT_POSITION to try the next index.
            For I = 0 To Text.Count - KV.Key.Length
                For S = 0 To KV.Key.Length - 1
                    If Text(I + S).Character <> KV.Key(S) Then GoTo NEXT_POSITION
                Next
                ' Example: key '->' with value '→' on 'a->b' matches at I=1. Entry 1 becomes '→'
                ' and entry 2 is removed, giving 'a→b', and both selection indices drop by 1.
                Text(I).Character = KV.Value
                For S = 0 To KV.Key.Length - 2
                    Text.RemoveAt(I + 1)
                    SelectionStart -= 1
                    SelectionEnd -= 1
                Next

                GoTo CHECK_NEXT
NEXT_POSITION:
            Next

        Next

    End Sub

    '############################################################################################################################################
    '##	ADD_STR
    '############################################################################################################################################
    Public Sub Add_Str(S As String, Check_Arabic As Boolean)
        For Each C In S
            ' Check_Arabic is passed as No_Update. When True, characters go in without
            ' per-character updates or the Arabic notice, Arabic() reorders once, and a single
            ' Update follows.
            Add_Char(C, Check_Arabic)
        Next
        If Check_Arabic Then Arabic()
        Update()
    End Sub

    '############################################################################################################################################
    '##	GET_SEL_STR
    '############################################################################################################################################
    Public Function Get_Sel_Str() As String
        ' Concatenates the Character strings from SelectionStart up to, but not including,
        ' SelectionEnd; equal indices give an empty string.
        Get_Sel_Str = ""
        For I = SelectionStart To SelectionEnd - 1
            Get_Sel_Str &= Text(I).Character
        Next
    End Function

    '############################################################################################################################################
    '##	DEL_CHAR
    '############################################################################################################################################
    Public Sub Del(Dir As Integer, Optional No_Update As Boolean = False)

        '##	NUR SCHON VORHANDEN
        Dim Del_Count = SelectionEnd - SelectionStart
        ' A selection wider than the whole list is ignored.
        If Del_Count > Text.Count Then Exit Sub

        ' A selection is removed in one piece whatever Dir is. Without a selection, Dir 1 deletes
        ' forward, Dir -1 deletes backward and Dir 0 deletes nothing.
        If Del_Count > 0 Then
            Text.RemoveRange(SelectionStart, Del_Count)
        Else
            ' Forward delete stops before the last entry, so the terminator survives; with 3
            ' entries only indices 0 and 1 can be removed this way.
            If Dir = 1 AndAlso SelectionStart < Text.Count - 1 Then Text.RemoveAt(SelectionStart)
            If Dir = -1 AndAlso SelectionStart > 0 Then
                Text.RemoveAt(SelectionStart - 1)
                SelectionStart -= 1
            End If
        End If

        ' The cursor always ends collapsed at the deletion point.
        SelectionEnd = SelectionStart
        If No_Update = False Then Update()
    End Sub

    '############################################################################################################################################
    '##	CURSOR_SETZEN
    '############################################################################################################################################
    Public Sub Set_Cursor(I As Integer, Optional End_Only As Boolean = False)

        ' Clamped to 0..Count-1, so the cursor can sit before the terminator but not after it.
        ' End_Only True extends a selection by moving only its end.
        SelectionEnd = mathematik.Clamp(I, 0, Text.Count - 1)
        If End_Only = False Then SelectionStart = SelectionEnd

        ' The object defaults take the formatting of the character left of the cursor, or of the
        ' first entry at position 0, so newly typed characters match it.
        With Text(mathematik.Max(SelectionEnd - 1, 0))
            FontName = .Font.FamilyName
            IsBold = .Font.Bold
            IsItalic = .Font.Italic
            Size = .Size
        End With

        mw.Update_MW(RenderQuality.Overlay)
    End Sub

    '############################################################################################################################################
    '##	CURSOR_UP_DOWN
    '############################################################################################################################################
    Public Sub Cursor_Up_Down(Dir As Integer)

        ' Looks on the line whose Zeile equals the current Zeile minus Dir: Dir 1 gives the
        ' smaller Zeile, Dir -1 the larger. IntHelper.SetLowestWithIndex gets the column distance
        ' to the current Spalte, with D starting at Integer.MaxValue. If no entry lies on that
        ' line, ID keeps SelectionEnd and the cursor stays put.
        Dim D As Integer = Integer.MaxValue
        Dim ID As Integer = SelectionEnd
        For I = 0 To Text.Count - 1
            If Text(I).Zeile + Dir = Text(SelectionEnd).Zeile Then
                IntHelper.SetLowestWithIndex(ID, Math.Abs(Text(I).Spalte - Text(SelectionEnd).Spalte), D, I)
            End If
        Next

        Set_Cursor(ID)
    End Sub

    '############################################################################################################################################
    '##	TEXTE AREAN UMDREHEN
    '############################################################################################################################################
    Public Sub Arabic()

        ' Works on the global TXT. Only single-character entries coded 1501 to 1699 count as
        ' Arabic; without one the text is left unchanged.
        Dim Has_Arabic = False
        For I = 0 To TXT.Text.Count - 1
            Debugging.Write(CStr(AscW(TXT.Text(I).Character)), "", "", "", "", "", "", "", "", "", "", "")
            If TXT.Text(I).Character.Length = 1 AndAlso AscW(TXT.Text(I).Character) > 1500 AndAlso AscW(TXT.Text(I).Character) < 1700 Then Has_Arabic = True
        Next

        If Has_Arabic Then

            Dim Block_Str As String = ""
            Dim Block As New _Char
            Dim Total As New List(Of _Char)
            For I = 0 To TXT.Text.Count - 1
                ' Runs of characters other than space, tab, LF, CR and Chr(0) are merged into the
                ' first _Char of the run, whose Character becomes the joined string. Each
                ' separator stays its own entry and closes the run before it.
                If ContainsNone(TXT.Text(I).Character, {" ", vbTab, vbLf, vbCr, Chr(0)}) Then
                    If Block_Str = "" Then Block = TXT.Text(I)
                    Block_Str &= TXT.Text(I).Character
                Else
                    If Block_Str <> "" Then
                        Block.Character = Block_Str
                        Total.Add(Block)
                        Block_Str = ""
                    End If
                    Total.Add(TXT.Text(I))
                End If
            Next

            ' The terminator is taken off before reversing and added back afterwards. Only words
            ' and separators swap order, while the letters inside each merged word keep theirs:
            ' 'ab cd' plus terminator becomes 'cd', ' ', 'ab', terminator.
            Dim Terminator As _Char = Total.Last
            Total.RemoveAt(Total.Count - 1)
            Total.Reverse()
            Total.Add(Terminator)
            TXT.Text = Total

            ' The cursor goes back to 0 because the old indices no longer match the merged list.
            SelectionStart = 0
            SelectionEnd = 0
        End If

    End Sub

End Class
End Namespace
