' Holds one drawing as a flat array of segments (Lines, with C_Lines in use) plus a Kreise list of
' circle records that segments point at by index, together with layers, texts and DXF block
' definitions. The importers for DXF, SVG, Gerber, drill, HPGL and CSV files turn their input into
' segments through Create_Kreissegment and Add_Line, which stamp each segment with the current
' Obj_Nr, Layer and Current_Block. Most of them end in Import_Abschließen, which moves the drawing
' to the origin, removes duplicates, rebuilds the bounding box Bereich and the Matrix used for
' nearest-line search, and warns about odd sizes. Selection, layer, transform, export and paint
' methods all work on these shared arrays, and Serialize, Snapshot and Undo store and restore
' them. Export, endpoint marking, duplicate removal and tiling treat a run of consecutive segments
' with equal OBJ as one object, so that order must be kept.
Namespace Calleza
Public Class DxfDrawing
    ''' <summary>
    ''' Snapshot writes the full drawing only while this is True and then clears it. DEL_SEL sets it
    ''' when it removes a line.
    ''' </summary>
    Public Dirty As Boolean = True
    ''' <summary>
    ''' Add_Text fills this from MTEXT entities. Get_DXF_Layer_Param_S also reads these entries back
    ''' as key=value parameters, and Extract_Font reads them as glyph labels.
    ''' </summary>
    Public TXT As New List(Of _DXF_TXT) 'Gefundene Texte
    ''' <summary>
    ''' Set by Add_Text from the marker text. While True, Import suppresses its messages and Tidy_Up
    ''' keeps layers that have no lines.
    ''' </summary>
    Public Font_Template As Boolean = False 'Datei ist ein Schriftvorlage

    ''' <summary>
    ''' Extract_Font sets this from the Grid parameter. Font_P2Grid divides by it, so it must be
    ''' nonzero before Font_P2Grid or Extract_Lines is used.
    ''' </summary>
    Private Font_Grid As Double = 0
    Private Blocks As New List(Of _Block) 'Liste aller Blöcke '1.30
    Private Inserts As New List(Of _Insert) 'Liste aller Inserts, die nicht in Blöcken stehen '1.30
    ''' <summary>
    ''' Holds an index into Blocks from a BLOCK entity up to its ENDBLK. Add_Line copies it into
    ''' Tag_I, so block content stays apart from top-level lines. Add_Insert uses it to route nested
    ''' inserts into the block's own list.
    ''' </summary>
    Private Current_Block As Integer = -1 'Wird gerade ein Block eingelesen?
    ''' <summary>
    ''' Serves as a recursion guard for Insert_Insert. A block that inserts itself, directly or
    ''' through other blocks, is skipped instead of being expanded without end.
    ''' </summary>
    Private Expanding_Blocks As New List(Of Integer) 'Blöcke, die gerade eingefügt werden

    Public Layers As New List(Of _Layer)
    ''' <summary>
    ''' Current layer index. The short Add_Line overloads, Create_Rectangle and the file importers
    ''' use it. Each importer sets it to a layer named after the file.
    ''' </summary>
    Public Layer As Integer = 0
    ''' <summary>
    ''' During SVG Extract this is a stack with one c_Transformation per open tag, pushed by
    ''' Add_Transforms and popped after the tag, or at its &lt;/g&gt;.
    ''' </summary>
    Private GRP As List(Of c_Transformation)
    Public Render_Items As New List(Of c_Renderitem)

    '########################################
    '# R/W FILE
    '########################################

    Public Sub Gerber_Import(ByVal D As String)
        ' Reads the file line by line into a new layer named after the file. %FSLAX sets Faktor to
        ' 10 raised to a digit read after its X, and %MOIN*% sets inch-to-millimetre scaling. With
        ' Faktor 10^6 and inches, X1500000 becomes 1.5 * 25.4 = 38.1. G01, G02 and G03 set the
        ' mode for the coordinate lines that follow. Only coordinate lines whose D value is 1
        ' draw; any other D code, or none, starts a new object, so the next drawn segments are not
        ' joined to earlier ones.
        If ReadAndReset(_Gerber._Gerber_Import_MSG) Then Dialogs.Show_Message("MSG_Gerber_Import", Nothing, True)

        Layer = Add_Layer(File_Name(D))
        Dim Faktor As Double = 1
        Dim Einheit As Double = 1
        Dim Richtung As String = "LIN"

        Dim Letzter As _Punkt.Point4D
        For Each Z As String In Textfiles.Read_Textdatei_Lines(D, TextEncoding.ASCII, True, True, False, False, False, ChrW(0))

            If Z.Contains("%FSLAX") Then
                Faktor = 10 ^ S2I(Ab_First(Z, "X"c, False)(1), 0)
            End If
            If Z.Contains("%MOIN*%") Then Einheit = 25.4

            If Z.Begins_With("G01", False) Then Richtung = "LIN"
            If Z.Begins_With("G02", False) Then Richtung = "CLW"
            If Z.Begins_With("G03", False) Then Richtung = "CCW"

            ' Format and unit lines must precede the coordinates, since scaling uses the values
            ' set so far. A coordinate left out keeps its last value, and a left-out I or J is 0.
            If Z.Begins_With("X", False) OrElse Z.Begins_With("Y", False) Then
                Dim Zielpunkt As New _Punkt.Point4D(If(Z.Contains("X"), ParseNumberAfter(Z, "X", 0) / Faktor * Einheit, Letzter.X), If(Z.Contains("Y"), ParseNumberAfter(Z, "Y", 0) / Faktor * Einheit, Letzter.Y), 0, 0)
                Dim Mitte As New _Punkt.Point4D(ParseNumberAfter(Z, "I", 0) / Faktor * Einheit, ParseNumberAfter(Z, "J", 0) / Faktor * Einheit, 0, 0)
                If ParseNumberAfter(Z, "D", Double.MinValue) = 1 Then
                    If Richtung = "LIN" Then Add_Line(Letzter, Zielpunkt)
                    If Richtung = "CLW" Then
                        Dim KRS As _Punkt.Point4D = Letzter + Mitte
                        Create_Kreissegment(KRS.X, KRS.Y, _Punkt.Distance2D(KRS, Zielpunkt), Winkel(KRS, Zielpunkt), Winkel(KRS, Letzter), Layer)
                    End If
                    If Richtung = "CCW" Then
                        Dim KRS As _Punkt.Point4D = Letzter + Mitte
                        Create_Kreissegment(KRS.X, KRS.Y, _Punkt.Distance2D(KRS, Zielpunkt), Winkel(KRS, Letzter), Winkel(KRS, Zielpunkt), Layer)
                    End If
                Else
                    Obj_Nr += 1 'D2 ignorieren
                End If

                ' Updated after every coordinate line, drawn or not, so a move sets the start of
                ' the next drawn segment.
                Letzter = Zielpunkt
            End If
        Next

        Import_Abschließen()
    End Sub

    Public Sub Bohrdaten_Import(ByVal D As String)
        ' Reads a drill file into a new layer named after the file. Tool lines build a table from
        ' tool number to diameter, and each coordinate line adds a full circle of the current
        ' diameter. Coordinates are used as written, with no format factor, and are multiplied by
        ' 25.4 once any line containing INCH has been read. A tool diameter is scaled by the unit
        ' in force when its definition is read, so T1C0.8 in an inch file gives 20.32.
        Layer = Add_Layer(File_Name(D))
        Dim Einheit As Double = 1
        Dim Werkzeugdaten As New Dictionary(Of Integer, Double)
        Dim Bohrdurchmesser As Double = 1
        Dim Letzter As _Punkt.Point4D

        For Each Z As String In Textfiles.Read_Textdatei_Lines(D, TextEncoding.ASCII, True, True, False, False, False, ChrW(0))
            If Z.Contains("INCH") Then Einheit = 25.4

            If Z.Begins_With("T", False) Then
                ' A T line with a C value defines the tool, and the first definition wins. A T
                ' line without C selects a defined tool; an undefined one, such as the unload T0,
                ' keeps the current diameter.
                If ParseNumberAfter(Z, "C", Double.MinValue) <> Double.MinValue AndAlso Not Werkzeugdaten.ContainsKey(CInt(ParseNumberAfter(Z, "T", Double.MinValue))) Then Werkzeugdaten.Add(CInt(ParseNumberAfter(Z, "T", Double.MinValue)), ParseNumberAfter(Z, "C", Double.MinValue) * Einheit)
                If Werkzeugdaten.ContainsKey(CInt(ParseNumberAfter(Z, "T", 0))) Then Bohrdurchmesser = Werkzeugdaten(CInt(ParseNumberAfter(Z, "T", 0)))
            End If
            If Z.Begins_With("X", False) OrElse Z.Begins_With("Y", False) Then
                ' Each hole is a full circle of the current diameter and its own object. A
                ' coordinate left out keeps its last value.
                Letzter = New _Punkt.Point4D(If(Z.Contains("X"), ParseNumberAfter(Z, "X", 0) * Einheit, Letzter.X), If(Z.Contains("Y"), ParseNumberAfter(Z, "Y", 0) * Einheit, Letzter.Y), 0, 0)
                ' The radius is half the selected diameter, so 0.8 gives 0.4. Before any tool is
                ' selected, the diameter is 1.
                Create_Kreissegment(Letzter.X, Letzter.Y, Bohrdurchmesser / 2, 0, 360, Layer)
                Obj_Nr += 1
            End If

        Next
        Import_Abschließen()
    End Sub

    Public Sub Snapshot(ByVal F As BinaryFile)
        ' The flag goes first so Undo can read it back. For an unchanged drawing, the snapshot
        ' holds only this one boolean.
        F.IoBool(Dirty)
        If Dirty Then Serialize(F)
        Dirty = False
    End Sub
    Public Sub Undo(ByVal F As BinaryFile)
        ' Builds a new instance from the stream and puts it into the global DXF, leaving this
        ' instance untouched. When the stored flag is False, the current drawing stays. The layer
        ' dialog is refreshed in both cases if it is visible.
        If F.ReadBool() Then DXF = New DxfDrawing(F)
        If dlg_Layers IsNot Nothing AndAlso dlg_Layers.Visible Then dlg_Layers.Update_Liste()
    End Sub

    '########################################
    '# EXPORT
    '########################################

    Public Sub Export(ByVal D As String, ByVal Start_Editor As Boolean)
        ' With no lines the method returns before the file is created, so a drawing with only
        ' texts writes nothing.
        If C_Lines = 0 Then Exit Sub

        ' The editor is checked before anything is written, so a missing editor leaves no new file
        ' behind.
        If Start_Editor AndAlso Not IO_funktionen.File_Exists(Einstellungen.DXF_Editor) Then Dialogs.Show_Message("MSG_No_DXF_Editor", Nothing, True) : Exit Sub

        Dim T As Textfile_Writer = EXP_Start(D)

        Dim LI As Integer = 0
        Debugging.Write(CStr(C_Lines), "", "", "", "", "", "", "", "", "", "", "")
        Do Until LI >= C_Lines

            ' Relies on each object's lines being consecutive. A straight object becomes one
            ' polyline. Where a circle segment comes first, that circle's segments become one ARC or
            ' CIRCLE from its Kreise entry, and the rest of the object follows.
            If Lines(LI).Kreis = -1 Then 'Linie
                ' The object's lines run end to start, so each adds its end point.
                Dim K As New Contour2(Lines(LI).Start)
                Do
                    K.Add(Lines(LI).End)
                    LI += 1
                Loop Until LI = C_Lines OrElse Lines(LI - 1).OBJ <> Lines(LI).OBJ
                ' EXP_Polyline writes a LINE for two points and an LWPOLYLINE for more. A
                ' one-segment object therefore becomes a LINE.
                EXP_Polyline(T, K, "0")
            Else
                ' Only the first segment's Kreis index is used. The record's centre, radius and
                ' angles are exported as an ARC or CIRCLE, and the polygon segments that
                ' approximate it are skipped by the loop below.
                With Kreise(Lines(LI).Kreis)
                    EXP_Arc(T, .P, .SA, .EA, "0")
                End With
                Do
                    LI += 1
                Loop Until LI = C_Lines OrElse Lines(LI - 1).OBJ <> Lines(LI).OBJ OrElse Lines(LI - 1).Kreis <> Lines(LI).Kreis
            End If
        Loop

        For Each D2 As _DXF_TXT In TXT
            ' Every text is written with a fixed height of 8 on layer "0", whatever layer it came
            ' from.
            EXP_Text(T, D2.Position, D2.Text, 8, "0")
        Next

        EXP_End(T)

        If Start_Editor Then
            Try
                mw.DXF_Edit_Process = Process.Start(Einstellungen.DXF_Editor, D)
                mw.T_DXF_Edit.Reset(200)

            Catch ex As Exception
                ' A failed editor start only shows the path and error. The exported file stays
                ' written.
                MsgBox(Einstellungen.DXF_Editor & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
    End Sub

    Public Function EXP_Start(ByVal D As String) As Textfile_Writer
        ' EXP_Start and EXP_End must be paired: the resource header goes first, the footer last,
        ' and the writer is closed only by EXP_End.
        Dim T As New Textfile_Writer(D, TextEncoding.ASCII)
        T.WriteLine(My.Resources.dxf_header)
        Return T
    End Function
    Public Sub EXP_End(ByVal T As Textfile_Writer)
        T.WriteLine(My.Resources.dxf_footer)
        T.Close()
    End Sub

    Private Sub EXP_XY(ByVal T As Textfile_Writer, ByVal P As _Punkt.Point4D, Optional ByVal Code_X As String = "10", Optional ByVal Code_Y As String = "20")
        EXP_D(T, Code_X, P.X)
        EXP_D(T, Code_Y, P.Y)
    End Sub
    Private Sub EXP_D(ByVal T As Textfile_Writer, ByVal Code As String, ByVal D As Double)
        ' ToString follows the current culture, so a comma decimal becomes the dot that DXF needs.
        ' In a German culture 1.5 prints as "1,5" and is written as "1.5".
        T.WriteLines({Code, D.ToString.Replace(",", ".")})
    End Sub
    Private Sub EXP_S(ByVal T As Textfile_Writer, ByVal Code As String, ByVal S As String)
        T.WriteLines({Code, S})
    End Sub
    Private Sub EXP_OBJ_Header(ByVal T As Textfile_Writer, ByVal S1 As String, ByVal S2 As String, Optional ByVal Layer As String = "0")
        ' Writes the group pairs shared by all entities: 0 entity name, 100 subclass, 8 layer,
        ' then linetype, colour 256 and line weight -1 set to follow the layer, and finally the
        ' entity's own subclass marker S2.
        T.WriteLines({"0", S1, "100", "AcDbEntity", "8", Layer, "6", "ByLayer", "62", "256", "370", " -1", "100", S2})
    End Sub

    Public Sub EXP_Line(ByVal T As Textfile_Writer, ByVal L As _Linie.Segment2, Optional ByVal Layer As String = "0")
        EXP_OBJ_Header(T, "LINE", "AcDbLine", Layer)
        EXP_XY(T, L.Start, "10", "20")
        EXP_XY(T, L.End, "11", "21")
    End Sub
    Public Sub EXP_Polyline(ByVal T As Textfile_Writer, ByVal K As Contour2, Optional ByVal Layer As String = "0")
        ' Fewer than two points writes nothing. The polyline is written with flag 70 = 0 (open)
        ' and width 0. A closed contour stays closed only because its last point repeats its
        ' first.
        If K.Count >= 2 Then
            If K.Count = 2 Then
                EXP_Line(T, K.Line_Old(0), Layer)
                Exit Sub
            End If

            EXP_OBJ_Header(T, "LWPOLYLINE", "AcDbPolyline", Layer)
            T.WriteLines({"90", CStr(K.Count), "70", "0", "43", "0"})
            For I As Integer = 0 To K.Count - 1
                EXP_XY(T, K.Points(I), "10", "20")
            Next
        End If
    End Sub
    Public Sub EXP_Arc(ByVal T As Textfile_Writer, ByVal P As _Punkt.Point4D, ByVal SA As Double, ByVal EA As Double, Optional ByVal Layer As String = "0")
        ' Equal start and end angles are taken as a full circle and written as CIRCLE. The radius
        ' comes from P.R, so callers pass a centre point whose R holds the radius.
        If SA = EA Then EXP_Circle(T, P, Layer) : Exit Sub
        EXP_OBJ_Header(T, "ARC", "AcDbCircle", Layer)
        EXP_XY(T, P, "10", "20")
        EXP_D(T, "40", P.R)
        EXP_S(T, "100", "AcDbArc")
        EXP_D(T, "50", SA)
        EXP_D(T, "51", EA)
    End Sub
    Public Sub EXP_Circle(ByVal T As Textfile_Writer, ByVal P As _Punkt.Point4D, Optional ByVal Layer As String = "0")
        EXP_OBJ_Header(T, "CIRCLE", "AcDbCircle", Layer)
        EXP_XY(T, P, "10", "20")
        EXP_D(T, "40", P.R)
    End Sub
    Public Sub EXP_Point(ByVal T As Textfile_Writer, ByVal P As _Punkt.Point4D, Optional ByVal Layer As String = "0")
        EXP_OBJ_Header(T, "POINT", "AcDbPoint", Layer)
        EXP_XY(T, P, "10", "20")
    End Sub
    Public Sub EXP_Text(ByVal T As Textfile_Writer, ByVal P As _Punkt.Point4D, ByVal S As String, ByVal H As Double, Optional ByVal Layer As String = "0")
        ' MTEXT with the insertion point in 10/20, the height in 40 and the text in group 1.
        EXP_OBJ_Header(T, "MTEXT", "AcDbMText", Layer)
        EXP_XY(T, P, "10", "20")
        EXP_D(T, "40", H)
        EXP_S(T, "1", S)
    End Sub

    '########################################
    '# IMPORT
    '########################################

    Public Sub Import_Abschließen(Optional ByVal Empty As Boolean = False)
        ' Finishes an import: clears the raw lines, shifts the drawing by its negated, rounded
        ' minimum corner, removes duplicates and rebuilds Bereich, Matrix and layer flags. It then
        ' warns about odd sizes, sets the origin, marks open ends and switches to DXF mode.
        ' Empty=True is for callers that expect no lines: it suppresses the messages and does not
        ' set Nullpunkt.
        Zeilen.Clear()

        'Bildrand berechnen
        If C_Lines > 0 Then

            Recalc_Bereich()

            'Zu Nullkoordinaten verschieben
            Shift_All(-Runden(Bereich.MinPoint.X, 10000), -Runden(Bereich.MinPoint.Y, 10000))

            ' The first Bereich gives the shift, and this second one gives the box at its new
            ' place, which the checks below and Tidy_Up use.
            Recalc_Bereich()

            Tidy_Up(True)

        ElseIf Empty = False Then
            ' With no lines and Empty False, the method returns right after the message, so
            ' endpoint marking and the mode switch are skipped. With Empty True processing
            ' continues.
            Dialogs.Show_Message(Show_MSG, "MSG_Drawing_Empty", Nothing, True)
            Exit Sub
        End If

        ' A diagonal over 1000 units gives the stray-object message when Matrix.No_Stray_Objects
        ' returns True. Otherwise a diagonal outside 5 to 3000 gives the size message. A 4 by 2
        ' drawing, with a diagonal of about 4.47, triggers the size message.
        If Not Bereich.IS_Empty AndAlso _Punkt.VEC_L(Bereich.Diagonal) > 1000 AndAlso Matrix.No_Stray_Objects() Then
            If Empty = False Then Dialogs.Show_Message(Show_MSG, "MSG_Drawing_Stray_Object", {Bereich.Diagonal.X.D2S(Unit2.Length, "", True, -1, False, False, ""), Bereich.Diagonal.Y.D2S(Unit2.Length, "", True, -1, False, False, "")}, True)
        ElseIf Not _Punkt.VEC_L(Bereich.Diagonal).I_Range(5, 3000) AndAlso Empty = False Then
            Dialogs.Show_Message(Show_MSG, "MSG_Drawing_Size_Strange", {Bereich.Diagonal.X.D2S(Unit2.Length, "", True, -1, False, False, ""), Bereich.Diagonal.Y.D2S(Unit2.Length, "", True, -1, False, False, "")}, True)
        End If

        If PM = ProcessingMode.STL_FREI Then
            ' Shift_Selected moves only selected items, so everything is selected first and
            ' deselected again afterwards.
            Select_All()
            Shift_Selected(-Bereich.MinPoint.X, -Bereich.MinPoint.Y)
            Deselect_All()


        ElseIf DxfSettings.Flag_Set_Nullpunkt AndAlso Empty = False Then
            ' Nullpunkt is taken from the shifted box only when the setting asks for it and this
            ' is not an empty import.
            Nullpunkt = Bereich.MinPoint
        End If

        Mark_Endpoints()
        If Enum_Extensions.IsNotInArray(PM, New [Enum]() {ProcessingMode.DXF, ProcessingMode.STL_FREI}) Then
            mw.PM_Start(ProcessingMode.DXF)
        End If

    End Sub

    ''' <summary>
    ''' Marks open ends for Paint by setting R = 1 on an object's first Start and last End when
    ''' those two points are more than 0.1 apart. An object running (0,0) to (5,0) to (5,5) has ends
    ''' 7.07 apart and is marked. An object is a run of consecutive lines with equal OBJ.
    ''' </summary>
    Private Sub Mark_Endpoints()
        If C_Lines < 3 Then Exit Sub

        Dim I As Integer = 0
        Dim II As Integer
        Dim OBJ As Integer
        Do
            OBJ = Lines(I).OBJ
            II = I
            Do Until II >= C_Lines - 1 OrElse Lines(II + 1).OBJ <> OBJ
                II += 1
            Loop

            If _Punkt.Distance2D(Lines(I).Start, Lines(II).End) > 0.1 Then
                Lines(I).Start.R = 1
                Lines(II).End.R = 1
            End If

            I = II + 1
        Loop Until I >= C_Lines - 1

        ' The loop stops before a last object that consists only of the final line, so that case
        ' is handled here by marking both of its ends.
        If Lines(C_Lines - 2).OBJ <> Lines(C_Lines - 1).OBJ Then
            Lines(C_Lines - 1).Start.R = 1
            Lines(C_Lines - 1).End.R = 1
        End If

    End Sub

    ''' <summary>
    ''' Removes lines that match an earlier line within 0.001. Lines go into 201 by 201 buckets by
    ''' where their midpoint lies inside Bereich, so only lines whose midpoints share a cell are
    ''' compared. A midpoint at 37 % of the width lands in column 74, and one at the right edge
    ''' lands in column 200, the last valid index. Bereich must be current, and Recalc_Bereich keeps
    ''' its diagonal nonzero.
    ''' </summary>
    Private Sub Check_Dublicates()
        If C_Lines < 2 Then Exit Sub

        Dim XY As Integer = 200
        Dim Feld(XY, XY) As List(Of _Linie.Segment2)
        Dim OBJ As Integer
        Dim X As Integer
        Dim Y As Integer

        Dim I As Integer
        For I = 0 To C_Lines - 1
            With Lines(I)
                ' Selected is used as the deletion mark, so any existing selection is cleared line
                ' by line first.
                .Selected = False
                Dim P As _Punkt.Point4D = _Linie.Mitte(Lines(I))
                X = (P.X - Bereich.MinPoint.X) / Bereich.Diagonal.X * XY
                Y = (P.Y - Bereich.MinPoint.Y) / Bereich.Diagonal.Y * XY

                If Feld(X, Y) Is Nothing Then Feld(X, Y) = New List(Of _Linie.Segment2)

                For Each L As _Linie.Segment2 In Feld(X, Y)
                    If _Linie.XY_Identisch(L, Lines(I), 0.001, False) Then .Selected = True : GoTo NXT
                Next

                If Not .Selected Then Feld(X, Y).Add(Lines(I))

            End With
NXT:
        Next

        OBJ = -1
        Obj_Nr = NXT_OBJ()

        ' After a run of marked lines, the rest of that object gets a fresh number counting up
        ' from NXT_OBJ. If line b of an object a,b,c is a duplicate, c becomes its own object once
        ' b is removed.
        For I = 1 To C_Lines - 1
            With Lines(I)

                If Lines(I - 1).Selected AndAlso Not .Selected Then
                    OBJ = .OBJ
                    Obj_Nr += 1
                End If
                If .OBJ = OBJ Then .OBJ = Obj_Nr

            End With
        Next
        DEL_SEL()
    End Sub

    Public Sub Redim_Lines()
        ' Trims Lines to exactly C_Lines entries, so a For Each over Lines visits only real lines.
        ' With C_Lines 0 the array becomes empty. Add_Line grows it again later.
        ReDim Preserve Lines(C_Lines - 1)
    End Sub

    Public Sub Merge(ByVal Neu As DxfDrawing, ByVal Shift As _Punkt.Point4D)
        ' Appends another drawing moved by Shift. Incoming OBJ values are offset by the current
        ' highest OBJ, so with a current maximum of 12, incoming object 1 becomes 13. Altindex
        ' maps old indexes to new ones: existing layers and Kreise get -1, and incoming ones get
        ' their index in Neu, so FindIndex on Altindex finds the appended entry.
        Dim OBJ As Integer = 0
        If CNT(Lines) > 0 Then OBJ = Lines.Max(Function(x) x.OBJ)

        With Neu

            Dim I As Integer
            For I = 0 To Layers.Count - 1
                Layers(I).Altindex = -1
            Next
            For I = 0 To .Layers.Count - 1
                .Layers(I).Altindex = I
                .Layers(I).Datei = File_ID
                Layers.Add(.Layers(I))
            Next

            For I = 0 To Kreise.Count - 1
                Kreise(I).Altindex = -1
            Next
            For I = 0 To .Kreise.Count - 1
                With .Kreise(I)
                    .Altindex = I
                    .P += Shift
                    .Layer = Layers.FindIndex(Function(x) x.Altindex = .Layer)
                End With
                Kreise.Add(.Kreise(I))
            Next

            For I = 0 To .C_Lines - 1
                With .Lines(I)
                    .OBJ += OBJ
                    ' Obj_Nr is raised to the highest merged OBJ.
                    IntHelper.SetIfHigher(Obj_Nr, .OBJ)
                    .Start += Shift
                    .End += Shift
                    Dim Old_Kreis As Integer = .Kreis
                    If Old_Kreis <> -1 Then .Kreis = Kreise.FindIndex(Function(x) x.Altindex = Old_Kreis)
                    Dim Old_Layer As Integer = .Layer
                    .Layer = Layers.FindIndex(Function(x) x.Altindex = Old_Layer)
                    Add_Line(Neu.Lines(I))
                End With
            Next

        End With
        Import_Abschließen()
    End Sub

    Private Sub Linepaint(ByVal G As Graphics, ByVal S As Pen, ByVal R As Integer, Optional ByVal Force As Boolean = False)
        ' Draws the lines that pass filter R (0 visible inactive, 1 active, 2 highlighted, 3
        ' selected) as chains. A line whose screen start equals the previous line's screen end
        ' extends the current path. Otherwise the path so far is drawn and a new one starts.
        ' Circle segments are left to Draw_B in Paint unless Force is set or they are highlighted.
        Dim GP As New Drawing2D.GraphicsPath

        Dim L_Q As PointF = New PointF(Integer.MinValue, Integer.MinValue)
        Dim P_Q As PointF
        For Each L As _Linie.Segment2 In Lines
            If Force OrElse L.Kreis = -1 OrElse L.Highlighted Then
                If (R = 0 AndAlso Not L.Aktiv AndAlso L.Visible) OrElse (R = 1 AndAlso L.Aktiv) OrElse (R = 2 AndAlso L.Highlighted) OrElse (R = 3 AndAlso L.Selected) Then
                    Dim P As PointF = PointToScreenF(L.Start)
                    Dim Q As PointF = PointToScreenF(L.End)

                    If P = L_Q Then 'Linie zusammenfügen
                        ' Inside a chain, ends within √3 pixels of the last kept point are
                        ' dropped, while L_Q still moves on. For (0,0)-(5,0), (5,0)-(6,0) and
                        ' (6,0)-(10,0), the middle end is skipped and the path runs (0,0), (5,0),
                        ' (10,0).
                        If Sonstige.SquaredDistance(P_Q, Q) > 3 Then
                            GP.AddLine(P_Q, Q)
                            P_Q = Q
                        End If
                    Else
                        G.DrawPath(S, GP)
                        GP.Reset()
                        GP.AddLine(P, Q)
                        P_Q = Q
                    End If
                    L_Q = Q

                End If
            End If
        Next
        G.DrawPath(S, GP)
    End Sub

    Public Sub Paint(ByVal G As Graphics)
        'Global Inactive
        If Not P_Timeout() Then
            For Each K As _Kreis In Kreise
                If K.Aktiv = False AndAlso K.Visible Then Draw_B(G, K, Pen_DXF_Inactive)
            Next

            Linepaint(G, Pen_DXF_Inactive, 0, False)
        End If

        'Global Aktiv
        If PS.Modus = SnapMode.Auto Then
            For Each K As _Kreis In Kreise
                If K.Aktiv Then Draw_B(G, K, Pen_DXF_Active)
            Next
        End If
        Linepaint(G, Pen_DXF_Active, 1, PS.Modus <> SnapMode.Auto)

        'Greifmodus Meist
        If Not P_Timeout() Then

            For Each K As _Kreis In Kreise
                If K.Selected Then Draw_B(G, K, Pen_DXF_Selected)
            Next
            Linepaint(G, Pen_DXF_Selected, 3)
            Linepaint(G, Pen_DXF_Highlight, 2)

            If Enum_Extensions.IsInArray(PS.Modus, New [Enum]() {SnapMode.Auto, SnapMode.Center}) Then

                For I As Integer = 0 To C_Lines - 1
                    With Lines(I)
                        If .Aktiv Then

                            ' Open ends, marked by Mark_Endpoints with R = 1, get grey dots only
                            ' on active lines longer than 15 screen units, or on arcs whose circle
                            ' length exceeds 25. This keeps tiny segments from being covered in
                            ' dots.
                            If .Start.R = 1 OrElse .End.R = 1 Then
                                If SCR_Dist(L2D(Lines(I))) > 15 OrElse (.Kreis <> -1 AndAlso SCR_Dist(Kreise(.Kreis).Länge) > 25) Then
                                    If .Start.R = 1 Then Fill_K(G, .Start, 4, Brushes.Gray)
                                    If .End.R = 1 Then Fill_K(G, .End, 4, Brushes.Gray)
                                End If
                            End If

                        End If

                        If SCR_Dist(L2D(Lines(I))) > 15 Then
                            Draw_K(G, .Start, 4, Pens.Black)
                            Draw_K(G, .End, 4, Pens.Black)
                        End If


                    End With
                Next

                'Kreiszentrum
                For Each K As _Kreis In Kreise
                    If K.Mitte AndAlso K.Aktiv Then Draw_Kreuz_US(G, K.P, Pens.Black, 4)
                Next

                'Muster
                For Each O As MachiningItem In OBJ.Items
                    Draw_K(G, O.MainContour.First, 6, Pens.Black)
                    For Each L As _Linie.Segment2 In O.MainContour.Lines(False)
                        If SCR_Dist(L2D(L)) > 15 Then
                            Draw_K(G, L.End, 6, Pens.Black)

                        End If
                    Next

                Next

            End If

        End If

    End Sub

    '########################################
    '########################################

    Public Function Selected_Area() As BoundingBox
        Return New BoundingBox(Sel_Lines)
    End Function
    Public Function SelectedLineIndexes() As List(Of Integer)
        Dim R As New List(Of Integer)
        For I As Integer = 0 To C_Lines - 1
            Lists.AddIf(R, Lines(I).Selected, I)
        Next
        Return R
    End Function
    Public Function Sel_Lines() As List(Of _Linie.Segment2)
        ' Redim_Lines trims the array first so the For Each sees only lines up to C_Lines.
        Redim_Lines()
        Dim R As New List(Of _Linie.Segment2)
        For Each L As _Linie.Segment2 In Lines
            Lists.AddIf(R, L.Selected, L)
        Next
        Return R
    End Function
    Public Sub Set_Objekt_Selection(ByVal OBJ As Integer, ByVal Sel As Boolean)
        ' Selects or deselects a whole object, along with the Kreise records its lines point to.
        For I As Integer = 0 To C_Lines - 1
            If Lines(I).OBJ = OBJ Then
                Lines(I).Selected = Sel
                If Lines(I).Kreis <> -1 Then Kreise(Lines(I).Kreis).Selected = Sel
            End If

        Next
    End Sub
    Public Sub Select_Nearest(ByVal P As _Punkt.Point4D)
        If DXF.Matrix Is Nothing Then Exit Sub

        ' Without Shift, the new pick replaces the selection in both the drawing and the machining
        ' items. A line that belongs to groups selects its last group unless Ctrl is held. Both
        ' paths toggle based on the picked line's current state.
        If Not KEY_SHIFT() Then
            Deselect_All()
            OBJ.Deselect_All()
        End If

        Dim L As _Linie.Segment2 = DXF.Matrix.Nearest_Line(P, False)
        If Click_OK(_Linie.A2D(L, P)) Then
            If L.Groups IsNot Nothing AndAlso L.Groups.Count > 0 AndAlso Not KEY_CTRL() Then
                GRP_Select(L.Groups.Last, Not L.Selected)
            Else
                Set_Objekt_Selection(L.OBJ, Not L.Selected)
            End If
        End If
        Transform.Get_P_Ref()
    End Sub
    Public Function Nearest_L(ByVal P As _Punkt.Point4D) As _Linie.Segment2
        ' A segment with Layer -1 stands for "nothing within click range". Select_Layer and
        ' Select_File test for it.
        If DXF.Matrix Is Nothing Then Return New _Linie.Segment2 With {.Layer = -1}
        Nearest_L = DXF.Matrix.Nearest_Line(P, False)
        If Not Click_OK(_Linie.A2D(Nearest_L, P)) Then Return New _Linie.Segment2 With {.Layer = -1}
    End Function
    Public Sub Select_Layer(ByVal P As _Punkt.Point4D)
        Dim L As _Linie.Segment2 = Nearest_L(P)
        If L.Layer <> -1 Then Select_Layer(Layers(L.Layer))
    End Sub
    Public Sub Select_File(ByVal P As _Punkt.Point4D)
        Dim L As _Linie.Segment2 = Nearest_L(P)
        If L.Layer <> -1 Then Select_File(Layers(L.Layer))
    End Sub

    '##########################################

    Private Function Font_P2Grid(ByVal P As _Punkt.Point4D) As _Punkt.Point4D
        ' Turns a point into grid cell indexes by flooring. With a grid of 50, the point (120,-10)
        ' gives cell (2,-1).
        Return New _Punkt.Point4D(Math.Floor(P.X / Font_Grid), Math.Floor(P.Y / Font_Grid), 0, 0)
    End Function

    Public Sub Add_Text(ByVal S As String, ByVal X As Double, ByVal Y As Double, ByVal L As Int32)
        ' Font_Template is set from the marker text's Y, so a marker placed at Y = 0 clears it.
        ' Every text, the marker included, is stored.
        If Gleich(S, "Calleza font template file") Then
            Font_Template = Y <> 0
        End If

        TXT.Add(New _DXF_TXT(S, New _Punkt.Point4D(X, Y, 0, 0), L))
    End Sub
    Public Function Extract_Lines(ByVal Grid As _Punkt.Point4D, ByVal L As String) As List(Of _Linie.Segment2)
        ' Only a line's start point decides its cell, so a line that crosses into a neighbouring
        ' cell still counts for the cell where it starts.
        Dim L_ID As Integer = Get_Layer_By_Name(L)
        Extract_Lines = New List(Of _Linie.Segment2)
        For Each LL As _Linie.Segment2 In Lines
            Lists.AddIf(Extract_Lines, LL.Layer = L_ID AndAlso Font_P2Grid(LL.Start) = Grid, LL)
        Next
    End Function

    Public Function Get_Char_Grid(ByVal C As Char) As _Punkt.Point4D
        For Each T As _DXF_TXT In TXT
            If T.Char_Name = C Then Return T.Position
        Next
        ' A point of Double.MinValue means "not found". Extract_Font tests for it with
        ' _Punkt.NDEF.
        Return New _Punkt.Point4D(Double.MinValue)
    End Function

    Public Function Get_DXF_Layer_Param_S(ByVal S As String, Optional ByVal L As String = "") As String
        ' Returns the rest of the first text that begins with "S=", so "Grid=5" gives "5". An
        ' empty or unknown layer name leaves L_ID at -1, and then texts on all layers are
        ' searched. If nothing matches the result is "".
        Dim L_ID As Integer = -1
        If L <> "" Then L_ID = Get_Layer_By_Name(L)

        S &= "="
        For Each T As _DXF_TXT In TXT
            If L_ID = -1 OrElse T.Layer = L_ID Then
                If T.Text.Begins_With(S, False) Then Return Strings.Remove(T.Text, S)
            End If
        Next
        Return ""
    End Function
    Public Function Get_DXF_Layer_Param_D(ByVal S As String, Optional ByVal L As String = "") As Double
        ' A missing or unreadable value becomes 0, which Extract_Font treats as "not specified".
        Return S2D(Get_DXF_Layer_Param_S(S, L), Unit2.None, 0)
    End Function


    Public Sub Extract_Font()
        ' Builds a font from a template drawing. Grid, Drill and Kerning come from Info-layer
        ' texts, and text positions become grid cells. Each untraced active line on the Traces
        ' layer is traced into a contour, labelled by the Char-layer text in the cell of its first
        ' point, normalised to that cell's Size box, and added as arcs to the glyph. Every error
        ' branch jumps to RAUS, which resets the cursor and clears Schrift.
        Set_Cursor(True)

        Dim FName As String = File_Name(Current_File)

        Font_Grid = Get_DXF_Layer_Param_D("Grid", "Info")
        ' A Grid of 0 would make Font_P2Grid divide by zero, so the import stops here.
        If Font_Grid = 0 Then Dialogs.Show_Message("Font import grid size not specified!", Nothing, True) : GoTo RAUS

        ' Half the Drill value is kept because it is compared with the radii of traced circles.
        Dim Drill As Double = Get_DXF_Layer_Param_D("Drill", "Info") / 2

        Dim Kerning As Double = Get_DXF_Layer_Param_D("Kerning", "Info")
        If Kerning = 0 Then Dialogs.Show_Message("Font kerning not specified!", Nothing, True) : GoTo RAUS

        Schrift = New _Schrift(False)

        Dim F As New _Font(FName, False, False, True)
        Schrift.Delete_Font(F)

        For Each L As _Layer In Layers
            ' Only Traces becomes Enabled. Update_Layers copies that to Aktiv, so the tracing loop
            ' sees only trace lines.
            L.Enabled = Gleich(L.Name, "Traces")
        Next
        Update_Layers()

        For I As Integer = 0 To TXT.Count - 1
            ' Text positions become cell indexes so they compare equal to Font_P2Grid of a
            ' contour's start.
            TXT(I).Position = Font_P2Grid(TXT(I).Position)
        Next

        For Each X As String In {"A", "x", " "}
            If _Punkt.NDEF(Get_Char_Grid(X)) Then Dialogs.Show_Message("Required char " & Strings.Quote(X) & " not defined", Nothing, True) : GoTo RAUS
        Next

        Dim MM = New BoundingBox(Extract_Lines(Get_Char_Grid(" "c), "Size"))
        If MM.IS_Empty Then Dialogs.Show_Message("No size box for space char found", Nothing, True) : GoTo RAUS

        ' The space width is the Size box's width over its height, so a 30 by 60 box gives 0.5.
        Schrift.Glyphs.Add(New _Char(" ", F, 1) With {.Width = MM.Diagonal.X / MM.Diagonal.Y, .Kerning = Kerning})

        Dim L_Size As Integer = Get_Layer_By_Name("Char")
        Dim Warn As Boolean = True
        For I As Integer = 0 To C_Lines - 1
            If Not Lines(I).Used AndAlso Lines(I).Aktiv Then
                Automatik.Automatik(DXF, Lines(I).Start, True, I)
                Dim P As _Punkt.Point4D = Font_P2Grid(Vorschau.First)
                Dim T As _DXF_TXT = TXT.Find(Function(X) X.Position = P AndAlso X.Layer = L_Size)

                If Vorschau.Is_Closed(0.1) Then

                    Dim VKX As _Punkt.Point4D = Vorschau.Is_Vollkreis(0.01, 0.025, False)
                    ' A near-full circle whose radius matches Drill within IsWithinPercent's
                    ' tolerance is replaced by an exact circle with its centre rounded by Runden
                    ' at 0.01. Smaller circles are only logged.
                    If VKX.R.IsWithinPercent(Drill, 0.01) Then
                        VKX.X = Runden(VKX.X, 0.01)
                        VKX.Y = Runden(VKX.Y, 0.01)
                        Vorschau = New Contour2(VKX)
                    End If
                    If VKX.R < Drill * 0.99 Then
                        Debugging.Write("Small Circle!", "", "", "", "", "", "", "", "", "", "", "")
                        If T IsNot Nothing Then Debugging.Write(CStr(T.Char_Name()), "", "", "", "", "", "", "", "", "", "", "")
                    End If

                End If

                If T IsNot Nothing Then

                    Dim Letter As Char = T.Char_Name()
                    Dim Replaces As String = ""
                    ' The text between [ and ] is stored as Replaces only when the glyph is
                    ' created, not when contours are added to an existing glyph.
                    If Zwischen(T.Text, "[", "]", 0, 0) <> "" Then Replaces = Zwischen(T.Text, "[", "]", 0, 0)

                    Dim MM2 = New BoundingBox(Extract_Lines(P, "Size"))

                    ' Warn makes the missing-box message appear at most once per run.
                    If MM2.IS_Empty AndAlso ReadAndReset(Warn) Then Dialogs.Show_Message("No size box for letter " & Letter.Quote & " found", Nothing, True)
                    If MM2.IS_Empty = False Then
                        ' Contours with the same label build up in one glyph, so a letter with an
                        ' inner hole gets two arc contours.
                        Dim C As _Char = Schrift.Suchen(Letter, F)
                        If C Is Nothing Then
                            C = New _Char(Letter, F, 1)
                            C.Replaces = Replaces
                            Schrift.Glyphs.Add(C)
                        End If


                        Dim B As _Bogenkontur = Vorschau.Simplify_2_Bogen(0.01)
                        B.T_Shift(-MM2.MinPoint.X, -MM2.MinPoint.Y)
                        ' Shifted to the box's lower-left corner and scaled so the box height maps
                        ' to 1000. With a height of 50 the factor is 20, and a point 25 above the
                        ' box bottom ends at 500.
                        B.T_Scale(1000 / MM2.Diagonal.Y, Nothing)
                        C.Bögen.Add(B)
                        C.Width = MM2.Width / MM2.Diagonal.Y
                        C.Kerning = Kerning

                    End If



                End If
            End If
        Next

        ' The font is written as FName.dat into the fonts folder after Order_Optimize.
        Dim Save As String = AppPaths.Dirs.Fonts & FName & ".dat"

        Schrift.Order_Optimize(F)

        Schrift.Serialize(New BinaryFile(Save, False, False, False, True, False))

        Dialogs.Show_Message("Font template imported as " & Strings.Quote(FName) & vbCrLf & "Font file " & Strings.Quote(Save), Nothing, True)
RAUS:
        Set_Cursor(False)
        Schrift = Nothing
    End Sub


    Public Sub Extract_Matrix_Font()
        ' Draws each of the nine characters into a 120 by 120 white bitmap and samples a 7 by 7
        ' grid at pixel (8 + 16·BX, 108 − 16·AY), bottom row first. Each pixel with red 0 becomes
        ' a radius-1 circle at (BX·10 + AX·200, AY·10), each as its own object. For the third
        ' character (AX 2), BX 3 and AY 1 sample pixel (56,92) and place a circle at (430,10).
        Dim Font As New Font("Tiny5", 100)
        Dim Offset As Integer = 120
        Dim P As Integer = 8
        Dim Mx As Integer = 108

        Dim AX As Integer = 0
        For Each StakoChar As Char In {"Ä", "Ö", "Ü", "ä", "ö", "ü", "ß", "@", "€"}
            ' The label, the character followed by its code in parentheses, sits at Y = 200 above
            ' the character's dot matrix.
            Add_Text(StakoChar & Strings.Bracket(AscW(StakoChar), "(", ")"), AX * 200, 200, 0)

            Dim BMP As New Bitmap(Offset, Offset)
            Dim G As Graphics = Graphics.FromImage(BMP)
            G.FillRectangle(Brushes.White, 0, 0, Offset, Offset)
            G.DrawString(StakoChar, Font, Brushes.Black, -22, -16)

            For AY As Integer = 0 To 6
                For BX As Integer = 0 To 6
                    If BMP.GetPixel(P + BX * 16, Mx - AY * 16).R = 0 Then
                        Obj_Nr += 1
                        Create_Kreissegment(BX * 10 + AX * 200, AY * 10, 1, 0, 360, 0)
                    End If
                Next
            Next
            G.Dispose()
            BMP.Dispose()

            AX += 1
        Next

        Import_Abschließen()
        Neuzeichnen(RenderQuality.Normal, "")

    End Sub

    '######################################################################################################################################################

    Public Sub DOT_SPLIT()
        For Each O As MachiningItem In OBJ.Items
            ' Places circles of radius 1 along each machining item's main contour, Anzahl + 1 of
            ' them, including both ends, at most 10 apart. A length of 25 gives Anzahl 3 and
            ' points at 0, 8.33, 16.67 and 25. Each circle is its own object.
            Dim L As Double = O.MainContour.Länge
            Debugging.Write("Länge", CStr(L), "", "", "", "", "", "", "", "", "", "")
            Dim Anzahl As Integer = Math.Ceiling(L / 10)
            For I As Integer = 0 To Anzahl
                Dim P As _Punkt.Point4D = O.MainContour.Interpolationspunkt(I * L / Anzahl).Point
                Create_Kreissegment(P.X, P.Y, 1, 0, 360, 0)
                Obj_Nr += 1
            Next
        Next
        Import_Abschließen()
    End Sub

    '####################################################################################################################################################

    Public Function Split_SVG_Params(ByVal S As String) As List(Of String)
        ' Splits SVG path or point data into tokens. Spaces, commas, tabs and CR separate numbers.
        ' A second '.' starts a new number, so "0.5.5" gives "0.5" and ".5". A sign after digits
        ' starts a new number, so "10-5" gives "10" and "-5", except right after 'e', so "1e-5"
        ' stays whole. Any other character, such as a command letter, becomes its own token after
        ' trimming; a line feed trims to empty and so only separates.
        Dim Params As New List(Of String)
        Dim SX As String = ""
        Dim Punkt As Boolean = False
        Dim Minus As Boolean = False

        Dim X As Action(Of String) = Sub(XX As String)
                                         String_Lists.AddNonEmpty(Params, SX.Trim)
                                         SX = XX
                                         Punkt = SX.Contains(".")
                                         Minus = SX.Enthält({"+", "1"})
                                     End Sub

        For Each C As Char In S
            Select Case C
                Case "0"c To "9"c : SX &= C
                Case "e"c, "E"c : SX &= "e"

                Case "."c
                    If Punkt Then X(C) Else SX &= C : Punkt = True

                Case "-"c, "+"c
                    If SX.Length > 0 AndAlso SX.Last = "e" Then
                        SX &= C
                    ElseIf Minus OrElse SX.Length > 0 Then
                        X(C)
                    Else
                        SX &= C : Minus = True
                    End If

                Case " "c, ","c, CChar(vbTab), CChar(vbCr) : X("")
                Case Else
                    X(C)
                    X("")

            End Select
        Next
        X("")
        Return Params
    End Function

    Private Function Get_Tag_Type(ByVal S As String) As String
        ' Returns the text before the first space, '>' or backslash, lower-cased. If there is
        ' none, the string is returned as it stands.
        Dim I As Integer = S.IndexOfAny({" "c, ">"c, "\"c})
        If I = -1 Then Return S
        Return S.Substring(0, I).ToLowerInvariant()
    End Function
    Private Function Get_Tag(ByVal S As String) As String
        ' Returns the tag text up to '>' with spaces next to '=' removed, so r = 3 becomes r=3 for
        ' Para. Returns "" when there is no '>'.
        Dim I As Integer = S.IndexOf(">"c)
        If I = -1 Then Return ""
        Return Strings.Replace(S.Substring(0, I), {" =", "= "}, {"=", "="})
    End Function

    Private Function Para(ByVal S As String, ByVal P As String, ByVal Def As Double) As Double
        ' Only S is lower-cased, so callers pass attribute names in lower case. A match counts
        ' only at the start or after a character outside a–z and '-'. When searching x in 'rect
        ' rx="2" x="5"', rx= is skipped and 5 is returned.
        S = S.ToLowerInvariant
        P &= "="

        Dim I As Integer = -1
        Do
            I = S.IndexOf(P, I + 1)
            If I = -1 Then Return Def
        Loop Until I = 0 OrElse Trennzeichen(S(I - 1))
        Return Extract_Nr(S.Substring(I + P.Length), Def)
    End Function
    Private Function Trennzeichen(ByVal C As Char) As Boolean
        Select Case C
            Case "a"c To "z"c, "-"c
                Return False
            Case Else
                Return True
        End Select
    End Function
    Private Function Get_Text_Para(ByVal S As String, ByVal P As String) As String
        ' Takes the quote character used after the first "P=" (', ", ´ or `), with " as the
        ' default. It then looks for P=quote directly after a whitespace character and returns the
        ' text up to the next matching quote. For 'path d="M0 0L5 5"' and P = "d" it returns M0
        ' 0L5 5. It returns "" when the attribute is missing or not closed.
        Dim Q As Char = """"c

        Dim IQQ As Integer = S.IndexOf(P & "=")
        Dim IQ As Integer = -1

        If IQQ > -1 Then IQ = S.IndexOfAny({"'"c, """"c, "´"c, "`"c}, IQQ)
        If IQ <> -1 Then Q = S(IQ)

        P = P & "=" & Q
        If Not S.Contains(P) Then Return ""
        For I As Integer = 0 To S.Length - 1
            If Char.IsWhiteSpace(S(I)) Then
                Dim II As Integer = S.IndexOf(P, I)
                If II = I + 1 Then
                    II += P.Length
                    Dim III As Integer = S.IndexOf(Q, II + 1)
                    If III = -1 Then Return ""
                    Return S.Substring(II, III - II)
                End If
            End If
        Next
        Return ""
    End Function


    Private Function Extract_Nr(ByVal S As String, ByVal Def As Double) As Double
        ' Skips leading characters until the first digit, '.', '-' or e, then collects up to the
        ' next other character. '"12.5px"' gives 12.5. Nothing collected leaves the parse to S2D
        ' with Def.
        Dim Erg As String = ""
        For Each C As Char In S
            Select Case C
                Case "0"c To "9"c, "."c, "-"c, "E"c, "e"c
                    Erg &= C
                Case Else
                    If Erg <> "" Then Exit For
            End Select
        Next

        Return S2D(Erg, Unit2.None, Def)
    End Function


    Public Sub Select_Area()
        ' Ignores a drag of almost no movement. A line that is active, not yet selected and inside
        ' the mouse box selects its whole object.
        If Maus_Still(15) Then Exit Sub
        If Not KEY_SHIFT() Then Deselect_All()
        Dim MA As New BoundingBox(Maus)
        For Each L As _Linie.Segment2 In Lines
            If L.Aktiv AndAlso Not L.Selected AndAlso MA.Inside(L) Then Set_Objekt_Selection(L.OBJ, True)
        Next
        modul_paint.Screen.Area_Select = True
    End Sub
    Public Sub Shift_Selected(ByVal DX As Double, ByVal DY As Double)
        ' Lines and their Kreise records hold their own coordinates, so both are moved. Moving
        ' only the lines would leave exported arcs and painted circles in the old place.
        For Each I As Integer In SelectedLineIndexes()
            _Linie.Shift_Me(Lines(I), New _Punkt.Point4D(DX, DY, 0, 0))
        Next

        For Each I As Integer In SelectedCircleIndexes()
            Kreise(I).Shift_Me_XY(New _Punkt.Point4D(DX, DY, 0, 0))
        Next
    End Sub
    Public Sub Shift_All(ByVal DX As Double, ByVal DY As Double)
        For I As Integer = 0 To C_Lines - 1
            _Linie.Shift_Me(Lines(I), New _Punkt.Point4D(DX, DY, 0, 0))
        Next

        For I As Integer = 0 To Kreise.Count - 1
            Kreise(I).Shift_Me_XY(New _Punkt.Point4D(DX, DY, 0, 0))
        Next
    End Sub

    '###############################

    Public Sub Rotate_Selected(ByVal RM As Rotation2D)
        For Each I As Integer In SelectedLineIndexes()
            RM.RotateInPlace(Lines(I))
        Next

        For Each I As Integer In SelectedCircleIndexes()
            Kreise(I).Rotate_Me(RM)
        Next
    End Sub

    Public Sub Scale_Mirror_Selected(ByVal X As Double, ByVal Y As Double)
        ' Mirrors and scales about Transform.P_Ref. Circles go through Mirror_Me with the same
        ' factors.
        For Each I As Integer In SelectedLineIndexes()
            _Linie.Scale_Mirror_Me(Lines(I), X, Y, Transform.P_Ref)
        Next

        For Each I As Integer In SelectedCircleIndexes()
            Kreise(I).Mirror_Me(X, Y, Transform.P_Ref)
        Next
    End Sub

    '###############################

    Private Class _Block
        Public ID As String
        Public P As _Punkt.Point4D
        Public Inserts As New List(Of _Insert)
        Public Sub New(ByVal ID As String, ByVal P As _Punkt.Point4D)
            Me.ID = ID
            Me.P = P
        End Sub
    End Class
    ''' <summary>
    ''' Holds INSERT data: block name (2), insertion point (10/20), scale (41/42, default 1),
    ''' rotation (50), column and row counts (70/71, default 1) and their spacing (44/45).
    ''' </summary>
    Private Structure _Insert
        Public Block As String
        Public Shift As _Punkt.Point4D
        Public Scale As _Punkt.Point4D
        Public Rotate As Double
        Public Table As _Punkt.Point4D
        Public Space As _Punkt.Point4D
        Public Sub New(ByVal Block As String, ByVal Shift As _Punkt.Point4D, ByVal Scale As _Punkt.Point4D, ByVal Rotate As Double, ByVal Table As _Punkt.Point4D, ByVal Space As _Punkt.Point4D)
            Me.Block = Block
            Me.Shift = Shift
            Me.Scale = Scale
            Me.Rotate = Rotate
            Me.Table = Table
            Me.Space = Space
        End Sub
    End Structure
    Private Function Get_Block(ByVal ID As String) As Integer
        Return Blocks.FindIndex(Function(X) X.ID = ID)
    End Function
    Private Function Add_Block(ByVal ID As String, ByVal X As Double, ByVal Y As Double) As Integer
        Blocks.Add(New _Block(ID, New _Punkt.Point4D(X, Y, 0, 0)))
        Return Blocks.Count - 1
    End Function
    Private Sub Add_Insert()
        ' Reads the current entity's pairs through GetTagText, so Startzeile must point at this
        ' INSERT.
        Dim I As New _Insert(GetTagText("2"), New _Punkt.Point4D(GetTagNumberDefault("10"), GetTagNumberDefault("20"), 0, 0), New _Punkt.Point4D(GetTagNumber("41", 1), GetTagNumber("42", 1), 0, 0), GetTagNumber("50", 0), New _Punkt.Point4D(GetTagNumber("70", 1), GetTagNumber("71", 1), 0, 0), New _Punkt.Point4D(GetTagNumber("44", 0), GetTagNumber("45", 0), 0, 0))
        If Current_Block = -1 Then
            Inserts.Add(I)
        Else
            Blocks(Current_Block).Inserts.Add(I)
        End If
    End Sub
    Private Sub Insert_Insert(ByVal Insert As _Insert)
        ' Expands one insert for each column X and row Y. Nested inserts are expanded first, then
        ' the block's own lines are copied as top-level lines (Tag_I -1) with fresh object numbers
        ' and copied Kreise records. Everything added since Count_L is then scaled, mirrored and
        ' rotated about the base point and shifted. Because nested results are added after
        ' Count_L, the outer transform is applied on top of theirs. Base (0,0), insertion
        ' (100,50), two columns spaced 30 give copies at (100,50) and (130,50).
        Dim ShiftBlock As Integer = Blocks.FindIndex(Function(x) x.ID = Insert.Block)
        If ShiftBlock <= -1 Then Exit Sub
        If Expanding_Blocks.Contains(ShiftBlock) Then Exit Sub
        Dim B As _Block = Blocks(ShiftBlock)

        For X As Integer = 0 To Insert.Table.X - 1
            For Y As Integer = 0 To Insert.Table.Y - 1
                Dim Count_L As Integer = C_Lines
                Dim Count_K As Integer = Kreise.Count

                Expanding_Blocks.Add(ShiftBlock)
                Try
                    For Each I As _Insert In B.Inserts
                        Insert_Insert(I)
                    Next
                Finally
                    Expanding_Blocks.Remove(ShiftBlock)
                End Try

                Dim P As _Punkt.Point4D = Insert.Shift - B.P + New _Punkt.Point4D(X * Insert.Space.X, Y * Insert.Space.Y, 0, 0)
                Dim OBJ As Integer = NXT_OBJ()
                Dim OBJOLD As Integer = -1
                For I As Integer = 0 To C_Lines - 1
                    If Lines(I).Tag_I = ShiftBlock Then
                        Dim L As _Linie.Segment2 = Lines(I)
                        ' A new object number starts whenever the source OBJ changes, so each
                        ' source object stays together in the copy.
                        If IntHelper.SetIfDifferent(OBJOLD, L.OBJ) Then OBJ += 1
                        L.OBJ = OBJ
                        L.Tag_I = -1
                        If L.Kreis > -1 Then
                            If Kreise.FindIndex(Function(k) k.Altindex = L.Kreis) = -1 Then
                                Kreise.Add(Kreise(L.Kreis).Copy(L.Kreis))
                            End If
                            L.Kreis = Kreise.Count - 1
                        End If
                        Add_Line(L)
                    End If
                Next
                Dim RM As New Rotation2D(Insert.Rotate, B.P)
                For I As Integer = Count_L To C_Lines - 1
                    _Linie.Scale_Mirror_Me(Lines(I), Insert.Scale.X, Insert.Scale.Y, B.P)
                    RM.RotateInPlace(Lines(I))
                    _Linie.Shift_Me(Lines(I), P)
                Next
                For I As Integer = Count_K To Kreise.Count - 1
                    ' Exactly one negative scale factor flips orientation, so those circles go
                    ' through Mirror_Me. Others are scaled. Altindex is reset so these records no
                    ' longer match later lookups.
                    If Insert.Scale.X < 0 Xor Insert.Scale.Y < 0 Then
                        Kreise(I).Mirror_Me(Insert.Scale.X, Insert.Scale.Y, B.P)
                    Else
                        Kreise(I).Scale_Me(Insert.Scale.X, Insert.Scale.Y, B.P)
                    End If
                    Kreise(I).Rotate_Me(RM)
                    Kreise(I).Shift_Me_XY(P)
                    Kreise(I).Altindex = -1
                Next

            Next
        Next

    End Sub
    Private Sub Add_Inserts()
        ' With no top-level inserts and no line outside a block, the block lines themselves are
        ' kept as the drawing. Otherwise inserts are expanded and every line with Tag_I other than
        ' -1, meaning block template content, is compacted away.
        If Inserts.Count = 0 Then
            Dim Any As Boolean = False
            For I As Integer = 0 To C_Lines - 1
                Boolean_Extensions.SetIfTrue(Any, Lines(I).Tag_I = -1, True)
            Next
            If Not Any Then Exit Sub
        End If
        For Each I As _Insert In Inserts
            Insert_Insert(I)
        Next
        Dim PI As Integer = 0
        For I As Integer = 0 To C_Lines - 1
            Lines(PI) = Lines(I)
            IntHelper.IncrementIfTrue(PI, Lines(I).Tag_I = -1)
        Next
        C_Lines = PI
    End Sub

    '###############################


    Private Function Split_HPGL_Params(ByVal S) As String()
        ' Drops the two-letter command and the trailing ';', then splits at commas and spaces, so
        ' "PD10,20;" gives "10" and "20".
        Return S.Substring(2, S.Length - 3).Replace(",", " ").Split(" ")
    End Function
    Private Sub Get_Pos(ByVal S As String, ByVal Scale As Double)
        Dim SX() As String = Split_HPGL_Params(S)

        If CNT(SX) = 1 Then TK.Add_C(New _Punkt.Point4D(S2D(SX(0), Unit2.None, 0), S2D(SX(1), Unit2.None, 0), 0, 0) * Scale, 0.01, True)
    End Sub
    Private Function Get_Dia(ByVal S As String, ByVal Scale As Double) As Double
        Dim SX() As String = Split_HPGL_Params(S)

        If CNT(SX) = 0 Then Return S2D(SX(0), Unit2.None, 0) * Scale * 2
    End Function
    Public Sub HPGL_Import(ByVal D As String)

        Dim D_Drill As Double = -1
        Dim Start As Boolean = False
        Dim Scale As Double = 0.025
        Layer = Add_Layer(File_Name(D))

        Dim R As New Textfile_Reader(D, TextEncoding.ASCII)
        If R.INV Then Exit Sub 'Leere Datei
        Do Until R.EOF()
            Dim SX() As String = Split(R.Read_Line().ToUpperInvariant.Trim, ";")
            For Each SXX As String In SX
                Zeilen.Add(SXX & ";")
            Next
        Loop

        R.Close()

        For Each Z As String In Zeilen
            If Z.Length > 2 Then
                Select Case Z.Substring(0, 2)
                    Case "PU"
                        If ReadAndReset(Start) Then Create_Item(D_Drill) Else TK.Clear()

                    Case "PD"
                        Start = True

                    Case "CI"
                        Create_Item(Get_Dia(Z, Scale))

                End Select
                Get_Pos(Z, Scale)
            End If
        Next

        ' A file that ends with the pen down still turns its last points into an item.
        If ReadAndReset(Start) Then Create_Item(D_Drill)

        Import_Abschließen()

    End Sub
    Private Sub Create_Item(ByRef D_Drill As Double)
        ' One collected point becomes a drill circle. The diameter is asked once, between 0.1 and
        ' 1000, and kept through the ByRef parameter for the rest of the import. More points
        ' become a chain of lines. Each item is its own object.
        If TK.Count <> 0 Then

            If TK.Count = 1 Then
                If D_Drill = -1 Then D_Drill = Dialogs.Ask_Number("MSG_HPGL_Drill", 1, Unit2.Length, 0.1, 1000, Nothing)
                Create_Kreissegment(TK.Last.X, TK.Last.Y, D_Drill / 2, 0, 360, Layer)
            Else
                For I As Integer = 0 To TK.Count - 2
                    Add_Line(TK.Line_Old(I), Layer, True)
                Next

            End If
            TK.Clear()
            Obj_Nr += 1
        End If
    End Sub


    Public Sub CSV_Import(ByVal D As String)
        ' Walks the points with a three-point window. Two consecutive defined points make a line.
        ' An undefined point ends the object. A defined point with undefined neighbours on both
        ' sides becomes a drill circle. For the points (1,1), none, (5,5), (6,5) this gives a
        ' circle at (1,1) and a line from (5,5) to (6,5).
        Dim D_Drill As Double = -1

        Dim R As New Textfile_Reader(D, TextEncoding.ASCII)
        R.Analyze()
        Layer = Add_Layer(File_Name(R.FilePath))

        Dim P1 As New _Punkt.Point4D(Double.MinValue)
        Dim P2 As _Punkt.Point4D = R.Read_Point()

        Do Until R.EOF()
            Dim P3 As _Punkt.Point4D = R.Read_Point()

            If _Punkt.IsDefined(P2) AndAlso _Punkt.IsDefined(P3) Then
                Add_Line(P2, P3)
            Else
                Obj_Nr += 1
            End If

            If Not _Punkt.IsDefined(P1) AndAlso _Punkt.IsDefined(P2) AndAlso Not _Punkt.IsDefined(P3) Then CSV_Circle(P2, D_Drill)

            P1 = P2
            P2 = P3
        Loop

        ' Handles an isolated point at the very end of the file, which the loop cannot see with an
        ' undefined point after it.
        If Not _Punkt.IsDefined(P1) AndAlso _Punkt.IsDefined(P2) Then CSV_Circle(P2, D_Drill)

        R.Close()

        Import_Abschließen()

    End Sub
    Public Sub CSV_Circle(ByVal P As _Punkt.Point4D, ByRef D_Drill As Double)
        If D_Drill = -1 Then D_Drill = Dialogs.Ask_Number("MSG_HPGL_Drill", 1, Unit2.Length, 0.1, 1000, Nothing)

        Create_Kreissegment(P.X, P.Y, D_Drill / 2, 0, 360, Layer)


        Obj_Nr += 1

    End Sub

    '###############################

    Private Function Get_Layer() As Integer
        Return Add_Layer(GetTagText("8"))
    End Function
    Private Sub Add_Layer()
        ' Creates a layer from a LAYER table entry, passing True to _Layer when bit 0 of the group
        ' 70 flags is clear.
        Add_Layer(GetTagText("2"), , GetTagNumber("70", 0))
    End Sub
    Public Function Add_Layer(ByVal S As String, Optional ByVal Datei As String = Nothing, Optional ByVal Line_Weight As Integer = 0) As Integer
        ' Layers are told apart by name and by file ID, so a layer "0" from two merged files stays
        ' two layers. An existing match returns its index. A visible layers dialog is hidden
        ' whenever a layer is added.
        If Datei Is Nothing Then Datei = File_ID
        Dim T As Integer = Layers.FindIndex(Function(X) X.Name = S AndAlso X.Datei = Datei)
        If T > -1 Then Return T

        Layers.Add(New _Layer(Datei, S, UInt32Extensions.IsBitClear(Line_Weight, 0)))
        If dlg_Layers.Visible Then dlg_Layers.Hide()
        Return Layers.Count - 1
    End Function
    Public Sub Update_Layers()
        ' Copies each layer's Enabled and Visible flags to Aktiv and Visible on its lines and
        ' Kreise records. It must run again after layer flags change, as Extract_Font does.
        If Layers.Count = 0 Then Exit Sub
        For I As Integer = 0 To C_Lines - 1
            With Lines(I)
                .Aktiv = Layers(.Layer).Enabled
                .Visible = Layers(.Layer).Visible
            End With
        Next
        For I As Integer = 0 To Kreise.Count - 1
            With Kreise(I)
                .Aktiv = Layers(.Layer).Enabled
                .Visible = Layers(.Layer).Visible

            End With
        Next
    End Sub
    Public Sub Remove_Empty_Layers()
        ' Counts lines per layer and deletes layers with none, from the top down, so a deletion
        ' does not shift indexes that are still to be checked.
        Dim Count(Layers.Count) As Integer
        For I As Integer = 0 To C_Lines - 1
            Count(Lines(I).Layer) += 1
        Next
        For I As Integer = Layers.Count - 1 To 0 Step -1
            If Count(I) = 0 Then Delete_Layer(I, False)
        Next
    End Sub
    Public Sub Delete_Layer(ByVal L As Integer, ByVal DS As Boolean)
        ' Deselects first so DEL_SEL removes only members of this layer. Indexes above L move down
        ' by one to follow the removed layer.
        Deselect_All()
        Layers.RemoveAt(L)
        For I As Integer = 0 To C_Lines - 1
            With Lines(I)
                If DS AndAlso .Layer = L Then .Selected = True
                If .Layer > L Then .Layer -= 1
            End With
        Next

        For I As Integer = 0 To Kreise.Count - 1
            With Kreise(I)
                If DS AndAlso .Layer = L Then .Selected = True
                If .Layer > L Then .Layer -= 1
            End With
        Next

        If DS Then DEL_SEL()
    End Sub
    Public Function Get_Layer_By_Name(ByVal Layer As String) As Integer
        ' Compares names by ordinal value, ignoring case, across all files. The first match wins,
        ' and -1 means none.
        Return Layers.FindIndex(Function(X) X.Name.Equals(Layer, StringComparison.OrdinalIgnoreCase))
    End Function
    Public Function Get_Layer_Lines(ByVal Layer As String) As List(Of _Linie.Segment2)
        Get_Layer_Lines = New List(Of _Linie.Segment2)
        Dim Layer_ID As Integer = Get_Layer_By_Name(Layer)
        For Each L As _Linie.Segment2 In Lines.Where(Function(x) x.Layer = Layer_ID)
            Get_Layer_Lines.Add(L)
        Next
    End Function
    Public Sub Select_Layer(ByVal Layer As _Layer, Optional ByVal Add As Boolean = False)
        If KEY_SHIFT() Then Add = True
        Dim I As Integer = Layers.IndexOf(Layer)
        If I <> -1 Then Select_Layer(I, Add)
    End Sub
    Public Sub Select_File(ByVal Layer As _Layer)
        If Not KEY_SHIFT() Then Deselect_All()
        For Each L As _Layer In Layers.Where(Function(x) x.Datei = Layer.Datei)
            Select_Layer(L, True)
        Next
    End Sub
    Public Sub Select_Layer(ByVal Layer As Integer, Optional ByVal Add As Boolean = False)
        For I As Integer = 0 To C_Lines - 1
            With Lines(I)
                ' Items outside the layer keep their selection only with Add. Otherwise they are
                ' deselected.
                .Selected = Lines(I).Layer = Layer OrElse (Lines(I).Selected AndAlso Add)
            End With
        Next
        For I As Integer = 0 To Kreise.Count - 1
            With Kreise(I)
                .Selected = Kreise(I).Layer = Layer OrElse (Kreise(I).Selected AndAlso Add)
            End With
        Next
    End Sub

    '##########################################################################################
    '###############################

    Public Sub SVG_Import(ByVal D As String, ByVal Render As Boolean)
        ' Parses the SVG into lines and stops there in render mode. Otherwise it scales by the
        ' factor from the unit dialog and negates Y to turn SVG's downward y axis upward. Kreise
        ' records are not scaled, so they are cleared and every segment is unlinked from them,
        ' turning all curves into plain segments.
        Layer = Add_Layer(File_Name(D))
        Extract(Textfiles.Read_Textdatei(D, TextEncoding.UTF8, False), Render)
        If Render Then Exit Sub

        Recalc_Bereich()

        Dim Scale As Double = 1
        If C_Lines > 0 Then Scale = dlg_SVG_Unit.Get_Scale(Me)
        For I As Integer = 0 To C_Lines - 1
            With Lines(I)
                .Start.X *= Scale
                .Start.Y *= -Scale
                .End.X *= Scale
                .End.Y *= -Scale
                .Kreis = -1
                .Paint = True
            End With
        Next
        Kreise.Clear()

        Import_Abschließen(SVG_Empty)
    End Sub
    ''' <summary>
    ''' Extract sets this when an image was seen but no lines came out. It is passed as Empty so the
    ''' empty-drawing message is not shown as well.
    ''' </summary>
    Public SVG_Empty As Boolean = False

    '##############################################################

    Public Sub Extract(ByVal S As String, ByVal Render As Boolean)
        ' Walks S character by character. At each '<' it reads the tag and its type, pushes the
        ' tag's transform and creates geometry under the current Obj_Nr. It then applies the
        ' transforms of all open groups to the lines made since the tag (OBJ ≥ HOBO), innermost
        ' first, and within one attribute from last to first, as SVG applies the rightmost
        ' transform first. Obj_Nr moves on after every tag, so each element is its own object.
        SVG_Empty = False
        Dim Defs As Boolean = True
        Dim BMP_Failed As Boolean = False
        Dim Pattern As Boolean

        ' Defs content is skipped only in the first pass, pattern content in both. If the first
        ' pass yields no lines (in render mode: no render items), ReadAndReset allows exactly one
        ' more pass with defs included.
        Do
            Pattern = False
            GRP = New List(Of c_Transformation)
            Obj_Nr += 1
            For I As Integer = 0 To S.Length - 1
                If S(I) = "<" Then
                    Dim DB As String = Get_Tag(S.Substring(I + 1))
                    Dim Type As String = Get_Tag_Type(DB).Trim
                    Add_Transforms(DB)
                    Dim Transform_konsumiert As Boolean = True
                    Dim Add_All__Transforms_immer As Boolean = False
                    Dim HOBO As Integer = Obj_Nr

                    If Type = "defs" Then
                        If Defs AndAlso S.Contains("/defs") Then Pattern = True
                    ElseIf Type = "pattern" Then
                        If S.Contains("/pattern") Then Pattern = True
                    ElseIf Type = "/defs" OrElse Type = "/pattern" Then
                        Pattern = False
                    End If

                    If Not Pattern Then

                        Select Case Type
                            Case "path"
                                Dim Pfad As New c_SVG_Path(Get_Text_Para(DB, "d"), Me)
                            Case "circle" : Create_Kreissegment(Para(DB, "cx", 0), Para(DB, "cy", 0), Para(DB, "r", 0), 0, 360, Layer)
                            Case "rect" : Create_Rectangle(Para(DB, "x", 0), Para(DB, "y", 0), Para(DB, "rx", 0), Para(DB, "width", 0), Para(DB, "height", 0))
                            Case "ellipse" : Create_Ellipsensegment2(Para(DB, "cx", 0), Para(DB, "cy", 0), Para(DB, "rx", 0), Para(DB, "ry", 0), 0, 0, 360, Layer)
                            Case "line" : Add_Line(Para(DB, "x1", 0), Para(DB, "y1", 0), Para(DB, "x2", 0), Para(DB, "y2", 0))
                            Case "polyline"
                                Dim Pfad As New c_SVG_Path(Get_Text_Para(DB, "points"), Me)
                            Case "polygon"
                                Dim Pfad As New c_SVG_Path(Get_Text_Para(DB, "points") & " z", Me)

                                'Gruppen
                            Case "g"
                                If DB.EndsWith("/") Then
                                    '<g/> Geschlossene Gruppe => Unverändert übernehmen
                                Else
                                    ' An opening group keeps its transform on GRP until </g>, and
                                    ' its own tag creates no geometry to transform.
                                    Transform_konsumiert = False
                                    Add_All__Transforms_immer = True
                                End If
                            ' Add_Transforms has already pushed an entry for this closing tag.
                            ' Removing it here, and the pop after the Select, removes the matching
                            ' <g> entry as well.
                            Case "/g" : Transform_konsumiert = True : GRP.Remove(GRP.Last)

                            Case "image" : BMP_Failed = True : Add_All__Transforms_immer = True
                            Case Else : Add_All__Transforms_immer = True

                        End Select

                        If Not Add_All__Transforms_immer Then
                            For I2 As Integer = GRP.Count - 1 To 0 Step -1
                                For I3 As Integer = GRP(I2).Items.Count - 1 To 0 Step -1
                                    For I4 As Integer = C_Lines - 1 To 0 Step -1
                                        ' Lines of this element have OBJ ≥ HOBO. Scanning from the
                                        ' end stops at the first older line.
                                        If Lines(I4).OBJ < HOBO Then Exit For
                                        GRP(I2).Items(I3).Transform_Me(Lines(I4))
                                    Next
                                Next
                            Next
                        End If

                        If Render AndAlso ContainsAny(Type, {"path", "circle", "rect", "ellipse", "line", "polyline", "polygon"}) Then
                            ' In render mode each shape becomes a render item. Opacity below 0.9
                            ' is not painted, a fill without '#' is not filled, a stroke without
                            ' '#' is black, and the stroke width is at least 1. The lines are then
                            ' discarded by setting C_Lines to 0, so the next element starts from
                            ' an empty array.
                            Try
                                Dim R As New c_Renderinfo
                                Dim Style As String = Get_Text_Para(DB, "style")

                                Dim Opacity As String = Zwischen(Style, "opacity:", ";", 0, 0)
                                R.Dont_Paint = S2D(Opacity, Unit2.None, 1) < 0.9

                                Dim FI As String = Zwischen(Style, "fill:", ";", 0, 0)
                                If FI.StartsWith("#") Then
                                    R.C_Fill = SVG_Color(FI)
                                Else
                                    R.Dont_Fill = True
                                End If

                                Dim LI As String = Zwischen(Style, "stroke:", ";", 0, 0)
                                If LI.StartsWith("#") Then
                                    R.C_Line = SVG_Color(LI)
                                Else
                                    R.C_Line = Color.Black
                                End If

                                R.W_Line = mathematik.Max(S2D(Zwischen(Style, "stroke-width:", ";", 0, 0), Unit2.None, 0), 1)

                                'Kontur extrahieren
                                Dim K As New Contour2(Lines(0))
                                For I2 As Integer = 0 To C_Lines - 1
                                    K.Add(Lines(I2))
                                Next
                                If K.First.X >= 0 Then

                                    ' A contour closed within 0.01 is a part, and an open one is
                                    ' an engraving. Contours starting at negative X are dropped.
                                    If K.Is_Closed(0.01) Then K.Kind = SelectionKind.Part Else K.Kind = SelectionKind.Engraving
                                    Render_Items.Add(New c_Renderitem(K, R))

                                End If
                                C_Lines = 0
                            Catch ex As Exception

                            End Try
                        End If

                    End If
                    Obj_Nr += 1
                    If Transform_konsumiert AndAlso GRP.Count > 0 Then GRP.Remove(GRP.Last)

                End If
            Next
        Loop While C_Lines = 0 AndAlso Render_Items.Count = 0 AndAlso ReadAndReset(Defs)

        If BMP_Failed AndAlso C_Lines = 0 Then
            SVG_Empty = True
            Dialogs.Show_Message("MSG_SVG_BMP", Nothing, True)
        End If

    End Sub

    '#######################################################################################

    Public Sub Add_Transforms(ByVal S As String)
        Dim G As New c_Transformation
        ' "translate(10,5) scale(2)" gives the items translate [10,5] and scale [2]. A tag without
        ' a transform gets one "Empty" item, so every tag pushes exactly one entry, which the pops
        ' in Extract rely on.
        For Each T As String In Get_Text_Para(S, "transform").Split(")"c)
            T = T.Trim
            If T <> "" Then G.Items.Add(New c_SVG_Matrix(Bis_First(T, "("c, False).ToLowerInvariant, S2D(Split_SVG_Params(Ab_Last(T, "("c, False)))))
        Next
        If G.Items.Count = 0 Then G.Items.Add(New c_SVG_Matrix("Empty"))
        GRP.Add(G)
    End Sub

    '###############################

    Public Sub Import(ByVal D As String)
        ' Zeilen holds the file as alternating group code and value lines. The loop looks at each
        ' pair with code 0, and Startzeile points to the code line after the entity name, so
        ' GetTagText searches only that entity's own pairs. The unit is chosen by dialog before
        ' parsing.
        Dim HK As Boolean = False
        Dim BMP As Boolean = False

        Zeilen = Textfiles.Read_Textdatei_Lines(D, TextEncoding.UTF8, False, True, False, False, False, ChrW(0))
        Unit = dlg_Unit.Get_Unit(Length_DXF, False)
        If Zeilen.Count > 0 AndAlso Zeilen(0).Enthält("AutoCAD Binary DXF") Then
            Dialogs.Show_Message("MSG_DXF_BIN", Nothing, True)
            Exit Sub
        End If

        For I As Integer = 1 To Zeilen.Count - 1 Step 2
            Startzeile = I + 1
            If S2I(Zeilen(I - 1), -1) <> 0 Then Continue For
            Select Case Zeilen(I).ToUpperInvariant
                Case "BLOCK" : Current_Block = Add_Block(GetTagText("2"), GetTagNumberDefault("10"), GetTagNumberDefault("20"))
                Case "ENDBLK" : Current_Block = -1
                Case "INSERT" : Add_Insert()
                Case "LAYER" : Add_Layer()
                Case "MTEXT" : Add_Text(GetTagText("1"), GetTagNumberDefault("10"), GetTagNumberDefault("20"), Get_Layer())
                Case "LINE", "LWPOLYLINE", "POLYLINE", "CIRCLE", "ARC", "ELLIPSE", "SPLINE"
                    ' Group 230 is the extrusion Z, default 1. Values within 0.01 of ±1 snap to
                    ' the sign, and circles, arcs and ellipses with any other extrusion are
                    ' skipped. With -1 the centre X is negated, so 10 becomes -10, and an arc's
                    ' angles are mirrored as well.
                    Dim Faktor As Double = GetTagNumber("230", 1)
                    If mathematik.Abs(Faktor) > 0.99 Then Faktor = mathematik.Sign(Faktor)

                    Select Case Zeilen(I).ToUpperInvariant
                        Case "LINE" : Add_Line(New _Linie.Segment2(GetTagNumberDefault("10"), GetTagNumberDefault("20"), GetTagNumberDefault("30"), GetTagNumberDefault("11"), GetTagNumberDefault("21"), GetTagNumberDefault("31")), Get_Layer(), True)
                        Case "SPLINE" : Call New c_Spline().Read(Me)
                        Case "LWPOLYLINE" : Import_Polyline(True)
                        Case "POLYLINE" : Import_Polyline(False)
                        Case "CIRCLE" : If mathematik.Abs(Faktor) <> 1 Then GoTo NXT
                            Create_Kreissegment(GetTagNumberDefault("10") * Faktor, GetTagNumberDefault("20"), GetTagNumberDefault("40"), 0, 360, Get_Layer())
                        Case "ARC" : If mathematik.Abs(Faktor) <> 1 Then GoTo NXT
                            Create_Kreissegment(GetTagNumberDefault("10") * Faktor, GetTagNumberDefault("20"), GetTagNumberDefault("40"), GetTagNumber("50", 0), GetTagNumber("51", 360), Get_Layer(), Faktor = -1)
                        Case "ELLIPSE" : If mathematik.Abs(Faktor) <> 1 Then GoTo NXT
                            ' The major axis endpoint in 11/21 is relative to the centre, 40 is
                            ' the axis ratio, and 41/42 are start and end parameters in radians,
                            ' by default the full 0 to 2π.
                            Create_Ellipsensegment(GetTagNumberDefault("10") * Faktor, GetTagNumberDefault("20"), GetTagNumberDefault("11") * Faktor, GetTagNumberDefault("21"), GetTagNumber("40", 1), RadiansToDegrees(GetTagNumber("41", 0)), RadiansToDegrees(GetTagNumber("42", 2 * Math.PI)), Get_Layer())

                    End Select

NXT:
                    Obj_Nr += 1
                Case "3DFACE", "3DSOLID"
                    ' 3D faces and solids are only noted. A file that has only these gets a
                    ' message and returns before Import_Abschließen.
                    BMP = True
            End Select
        Next

        If Font_Template Then Show_MSG = False

        If C_Lines = 0 Then
            If BMP Then Dialogs.Show_Message(Show_MSG, "MSG_DXF_3D", Nothing, True) : Exit Sub
        End If
        ' Block expansion runs only when something was read as lines.
        If C_Lines > 0 Then Add_Inserts()

        Import_Abschließen()
        If HK Then Dialogs.Show_Message(Show_MSG, "MSG_Drawing_Schepp", Nothing, True)

    End Sub

    Public Sub Import_Polyline(ByVal LWPolyline As Boolean)
        ' Walks code/value pairs from Startzeile. Each 10 starts a new vertex and stores the
        ' previous one, 20 and 30 fill Y and Z, and 42 keeps the bulge in R. An LWPOLYLINE ends at
        ' the next code 0. A POLYLINE runs over its VERTEX entities until SEQEND, and the first
        ' VERTEX re-arms First_Value so the header's own 10 point is dropped. Vertices read while
        ' face-record markers are active are not stored.
        Dim Z As Integer = Startzeile
        Dim Liste As New List(Of _Punkt.Point4D)
        Dim P As _Punkt.Point4D 'Speichervariable
        Dim First_Value As Boolean = True
        Dim First_Point As Boolean = True
        Dim Layer As Integer
        Dim Closed As Boolean = False

        Dim Is_Surface As Boolean = False

        Do
            Dim SX As String = Zeilen(Z + 1)
            Select Case Zeilen(Z)
                Case "8" : Layer = Add_Layer(SX)
                Case "70" : If UInt32Extensions.IsBitSet(S2I(SX, 0), 0) Then Closed = True
                Case "10" : If ReadInverseAndReset(First_Value) Then If LWPolyline OrElse Not Is_Surface Then Liste.Add(P)
                    P.R = 0 : P.X = S2D(SX, Unit, 0)
                Case "20" : P.Y = S2D(SX, Unit, 0)
                Case "30" : P.Z = S2D(SX, Unit, 0)

                Case "42" : P.R = S2D(SX, Unit2.None, 0)
                Case "0" : If LWPolyline OrElse SX.Enthält("SEQEND") Then Exit Do
                    If SX.Enthält("VERTEX") AndAlso ReadAndReset(First_Point) Then First_Value = True

                Case 100 : Is_Surface = SX.Enthält({"AcDbFaceRecord", "AcDbPolyFaceMesh", "AcDbPolyFaceMeshVertex"})

            End Select

            Z += 2
        Loop

        Liste.Add(P)

        If Liste.Count < 2 Then Exit Sub

        ' A closed flag (bit 0 of 70) appends the first point unless the list already ends on it.
        If Closed AndAlso Not _Punkt.XY_Gleich(Liste(0), Liste(Liste.Count - 1), 0) Then Liste.Add(Liste(0))

        For I As Integer = 0 To Liste.Count - 2
            Dim S As _Punkt.Point4D = Liste(I)
            Dim Q As _Punkt.Point4D = Liste(I + 1)

            ' A segment whose start carries a nonzero bulge becomes an arc through its bulge
            ' point, as an object of its own. Others become lines. A negative bulge swaps the
            ' angles.
            If S.R <> 0 AndAlso _Punkt.Distance2D(S, Q) > 0.001 Then
                Dim BM As _Punkt.Point4D = _Punkt.Kreismitte(S, Bulgepunkt(S, Q, S.R), Q)
                Dim SA As Double = Winkelfunktionen.Winkel(BM, S)
                Dim EA As Double = Winkelfunktionen.Winkel(BM, Q)
                If S.R < 0 Then Swap(SA, EA)
                Obj_Nr += 1
                Create_Kreissegment(BM.X, BM.Y, BM.R, SA, EA, Layer)
                Obj_Nr += 1
            Else
                Add_Line(New _Linie.Segment2(S, Q), Layer, True)
            End If
        Next
    End Sub

    Private Function Bulgepunkt(ByVal P As _Punkt.Point4D, ByVal Q As _Punkt.Point4D, Bulge As Double) As _Punkt.Point4D
        ' Returns the arc's middle point: the chord midpoint moved by half the chord, turned 90
        ' degrees and scaled by the bulge. P (0,0), Q (2,0) and bulge 1 give (1,-1), and so a
        ' semicircle centred at (1,0).
        Dim M As _Punkt.Point4D = _Punkt.Center(P, Q)
        Return New _Punkt.Point4D(M.X + (Q.Y - P.Y) / 2 * Bulge, M.Y - (Q.X - P.X) / 2 * Bulge, 0, 0)
    End Function


    '###############################

    Public Sub Create_Kreissegment(ByVal X As Double, ByVal Y As Double, ByVal R As Double, ByVal A_Start As Double, ByVal A_End As Double, ByVal Layer As Integer, Optional ByVal Mirror As Boolean = False)
        ' Mirror reflects the angles about the Y axis (A becomes 180 − A) and swaps them to keep
        ' the direction. So 30..60 becomes 120..150.
        If Mirror Then A_Start = 90 + (90 - A_Start) : A_End = 90 + (90 - A_End) : Swap(A_Start, A_End)
        Create_Ellipsensegment(X, Y, R, 0, 1, A_Start, A_End, Layer)
    End Sub
    Public Sub Create_Ellipsensegment(ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double, ByVal Faktor As Double, ByVal A_ST As Double, ByVal A_ED As Double, ByVal Layer As Integer)
        ' The axis vector (X2,Y2) gives both radius and rotation. (3,4) with Faktor 0.5 gives RX
        ' 5, RY 2.5 and the angle of (3,4).
        Dim Radius As Double = Math.Sqrt(X2 * X2 + Y2 * Y2)
        Create_Ellipsensegment2(X1, Y1, Radius, Radius * Faktor, Winkel(New _Punkt.Point4D, New _Punkt.Point4D(X2, Y2, 0, 0)), A_ST, A_ED, Layer)
    End Sub
    Public Sub Create_Ellipsensegment2(ByVal X1 As Double, ByVal Y1 As Double, ByVal RX As Double, ByVal RY As Double, ByVal Drehwinkel As Double, ByVal A_ST As Double, ByVal A_ED As Double, ByVal Layer As Integer)
        ' Equal radii make a circle. It gets a Kreise record with diameter and rotated angles, and
        ' its segments point to it with Paint False. Equal angles, or a span over 360, mean a full
        ' turn. Spans over 120 are flagged Half_Arc. Points from Bögen.Bogen are rotated, moved to
        ' the centre and joined pairwise.
        Dim RM As New Rotation2D(Drehwinkel)

        Dim Kreis As Boolean = RX = RY
        Dim Durchmesser As Double = 0

        If Kreis Then Durchmesser = RX * 2
        If A_ST = A_ED OrElse Math.Abs(A_ED - A_ST) > 360 Then A_ST = 0 : A_ED = 360
        Winkelkorrektur(A_ST, A_ED, True)

        Dim Half_Arc As Boolean = False
        If Kreis AndAlso Math.Abs(A_ED - A_ST) > 120 Then Half_Arc = True

        Dim KI As Integer = -1
        If Kreis Then Kreise.Add(New _Kreis(New _Punkt.Point4D(X1, Y1, 0, 0), Durchmesser, A_ST + Drehwinkel, A_ED + Drehwinkel, Half_Arc, Layer, Drehwinkel)) : KI = Kreise.Count - 1
        Dim L As List(Of _Punkt.Point4D) = Bögen.Bogen(A_ST, A_ED, Nothing, RX, RY, True, 0, 0, 5)
        For I As Integer = 0 To L.Count - 2
            Add_Line(New _Linie.Segment2(RM.Rotate(L(I), True) + New _Punkt.Point4D(X1, Y1, 0, 0), RM.Rotate(L(I + 1), True) + New _Punkt.Point4D(X1, Y1, 0, 0)), Layer, Not Kreis, KI)

        Next

    End Sub

    Public Sub Create_Rectangle(ByVal X As Double, ByVal Y As Double, ByVal R As Double, ByVal W As Double, ByVal H As Double)
        ' Draws the sides shortened by R, counter-clockwise from the bottom, with quarter arcs at
        ' the corners when R > 0, all under the current Obj_Nr. For x,y = 0, width 10, height 5
        ' and R 1, the bottom runs from (1,0) to (9,0), and the first arc is centred at (9,1) from
        ' -90 to 0.
        Add_Line(X + R, Y, X + W - R, Y)
        If R > 0 Then Create_Kreissegment(X + W - R, Y + R, R, -90, 0, Layer)
        Add_Line(X + W, Y + R, X + W, Y + H - R)
        If R > 0 Then Create_Kreissegment(X + W - R, Y + H - R, R, 0, 90, Layer)
        Add_Line(X + W - R, Y + H, X + R, Y + H)
        If R > 0 Then Create_Kreissegment(X + R, Y + H - R, R, 90, 180, Layer)
        Add_Line(X, Y + H - R, X, Y + R)
        If R > 0 Then Create_Kreissegment(X + R, Y + R, R, 180, 270, Layer)
    End Sub

    Public Sub Add_Line(ByVal P As _Punkt.Point4D, ByVal Q As _Punkt.Point4D)
        Add_Line(New _Linie.Segment2(P, Q), Layer, True)
    End Sub
    Public Sub Add_Kontur(ByVal K As Contour2, ByVal Layer As Integer)
        For Each L As _Linie.Segment2 In K.Lines(False)
            Add_Line(L, Layer, True)
        Next
        Obj_Nr += 1
    End Sub
    Public Sub Add_Line(ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double)
        Add_Line(New _Linie.Segment2(New _Punkt.Point4D(X1, Y1, 0, 0), New _Punkt.Point4D(X2, Y2, 0, 0)), Layer, True)
    End Sub
    Public Sub Add_Line(ByVal L As _Linie.Segment2, ByVal Layer As Integer, ByVal Paint As Boolean, Optional ByVal Ellipse As Integer = -1)
        ' Segments shorter than 0.00025 are dropped. Each kept one takes the current Obj_Nr and
        ' Current_Block, so callers group segments into objects by raising Obj_Nr between calls.
        If _Linie.L2D(L) < 0.00025 Then Exit Sub
        L.OBJ = Obj_Nr
        L.Tag_I = Current_Block
        L.Paint = Paint
        L.Layer = Layer
        L.Kreis = Ellipse
        Add_Line(L)
    End Sub

    Public Sub Add_Line(ByVal L As _Linie.Segment2)
        ' When C_Lines comes within two of the array's size, the array grows by about 5000
        ' entries. C_Lines, not the array length, counts the lines in use.
        If C_Lines >= CNT(Lines) - 2 Then
            ReDim Preserve Lines(CNT(Lines) + 5000)
        End If
        Lines(IntHelper.Post_Inc(C_Lines, 1, Integer.MaxValue)) = L
    End Sub

    Public Function GetTagText(ByVal ID As String) As String
        ' Scans pairs from Startzeile for group code ID and stops at the next code 0, which ends
        ' the entity. Only the first occurrence is returned, and "" means absent.
        Dim I As Integer = Startzeile
        Do Until Zeilen(I) = ID
            I += 2
            If Zeilen(I) = "0" OrElse I = Zeilen.Count Then Return ""
        Loop
        Return Zeilen(I + 1)
    End Function

    Public Function GetTagNumber(ByVal ID As String, ByVal Def As Double, Optional ByVal U As Unit2 = Unit2.None) As Double
        Return S2D(GetTagText(ID), U, Def)
    End Function
    Public Function GetTagNumberDefault(ByVal ID As String) As Double
        ' Coordinates are read with the chosen Unit and default 0. Angles, counts and flags use
        ' GetTagNumber without a unit.
        Return GetTagNumber(ID, 0, Unit)
    End Function

#Region "Definitionen"

    Public Startzeile As Integer
    ''' <summary>
    ''' The object number that Add_Line stamps on new segments. Importers raise it to start a new
    ''' object.
    ''' </summary>
    Public Obj_Nr As Integer = 1
    Public Unit As Unit2 'Einheit mm oder Inch
    Public Show_MSG As Boolean = True

    ''' <summary>
    ''' Entries from C_Lines onward are spare capacity. Redim_Lines trims them before any For Each
    ''' over the array.
    ''' </summary>
    Public Lines(500) As _Linie.Segment2
    Public C_Lines As Integer
    Public Kreise As New List(Of _Kreis)
    Public Bereich As New BoundingBox()
    Public Matrix As c_DXF_Matrix
    Public Zeilen As New List(Of String)

    Public Sub New(Optional ByVal F As BinaryFile = Nothing)
        ' With a stream, Serialize reads a stored drawing into the empty lists. Undo relies on
        ' this.
        If F IsNot Nothing Then Serialize(F)
    End Sub
    ''' <summary>
    ''' -1 means no temporary pass is open. TMP_Start records the counts, and TMP_Del truncates back
    ''' to them.
    ''' </summary>
    Private TMP_L_Count As Integer = -1
    Private TMP_K_Count As Integer = -1

#End Region


    Public Function Get_Grouped_Line_Indexes() As List(Of Integer)
        Get_Grouped_Line_Indexes = New List(Of Integer)
        For I As Integer = 0 To C_Lines - 1
            Lists.AddIf(Get_Grouped_Line_Indexes, Lines(I).Groups IsNot Nothing, I)
        Next
    End Function
    Public Function Get_Grouped_Lines() As List(Of _Linie.Segment2)
        Get_Grouped_Lines = New List(Of _Linie.Segment2)
        For I As Integer = 0 To C_Lines - 1
            Lists.AddIf(Get_Grouped_Lines, Lines(I).Groups IsNot Nothing, Lines(I))
        Next
    End Function

    Public Function Get_Active_Lines() As List(Of _Linie.Segment2)
        Get_Active_Lines = New List(Of _Linie.Segment2)
        For I As Integer = 0 To C_Lines - 1
            If Lines(I).Aktiv Then Get_Active_Lines.Add(Lines(I))
        Next
    End Function


    Public Sub AM_Reset()
        Unuse_All()
    End Sub

    Public Sub TMP_Start()
        TMP_L_Count = C_Lines
        TMP_K_Count = Kreise.Count
    End Sub
    Public Sub TMP_Del()
        ' Drops everything added since TMP_Start. With 100 lines at the start and 40 tile copies,
        ' C_Lines returns to 100.
        If TMP_L_Count <> -1 Then C_Lines = TMP_L_Count
        If TMP_K_Count <> -1 Then Kreise.RemoveRange(TMP_K_Count, Kreise.Count - TMP_K_Count)
        TMP_Confirm()
    End Sub
    Public Sub TMP_Confirm()
        TMP_L_Count = -1
        TMP_K_Count = -1

    End Sub
    '######################################################################################################

    Public Sub Tile(ByVal AX As Integer, ByVal AY As Integer, ByVal DX As Double, ByVal DY As Double, ByVal Winkel As Double)
        ' Discards the previous preview, records new counts, and copies the selected lines into an
        ' AX by AY grid. Cell (0,0) is skipped because it holds the original, except in stamp
        ' mode, where each copy goes to the fixed offset. Negative counts tile the other way, and
        ' rotation grows by Winkel per column about Transform.P_Ref. AX 3, AY 1 and DX 20 give
        ' copies at +20 and +40.
        TMP_Del()
        TMP_Start()
        Dim OBJ As Integer = NXT_OBJ()

        For Y As Integer = 0 To Math.Abs(AY) - 1
            For X As Integer = 0 To Math.Abs(AX) - 1
                If X = 0 AndAlso Y = 0 AndAlso CurrentMode <> MachiningOperation.T_Stamp Then Continue For
                Dim P As New _Punkt.Point4D(X * DX * Math.Sign(AX), Y * DY * Math.Sign(AY), 0, 0)
                Dim RM As New Rotation2D(X * Winkel * Math.Sign(AX), Transform.P_Ref)

                If CurrentMode = MachiningOperation.T_Stamp Then
                    P = New _Punkt.Point4D(DX, DY, 0, 0)
                    RM = New Rotation2D(Winkel, Transform.P_Ref)
                End If

                Dim KI As New List(Of Integer)

                Dim OBJS As Integer = -1

                For Each L As _Linie.Segment2 In Sel_Lines()
                    If IntHelper.SetIfDifferent(OBJS, L.OBJ) Then OBJ += 1
                    L.OBJ = OBJ
                    L.Selected = False
                    RM.RotateInPlace(L)
                    _Linie.Shift_Me(L, P)
                    If L.Kreis <> -1 Then

                        ' Each Kreise record is copied once per cell. KI tracks which source
                        ' records this cell has already copied.
                        If Not KI.Contains(L.Kreis) Then
                            Dim Copy As _Kreis = Kreise(L.Kreis).Copy(L.Kreis)
                            Copy.Selected = False
                            Copy.Rotate_Me(RM)
                            Copy.Shift_Me_XY(P)
                            Kreise.Add(Copy)
                            KI.Add(L.Kreis)
                        End If
                        L.Kreis = Kreise.Count - 1
                    End If
                    Add_Line(L)

                Next

            Next
        Next
    End Sub

    '###############################

    Public Function NXT_OBJ() As Integer
        ' One more than the highest OBJ in Lines, so an empty drawing gives 1.
        For Each L As _Linie.Segment2 In Lines
            IntHelper.SetIfHigher(NXT_OBJ, L.OBJ)
        Next
        Return NXT_OBJ + 1
    End Function

    '###############################

    Public Sub Serialize(ByVal F As BinaryFile)
        ' Bereich goes first, then lines, Kreise and layers, each preceded by its count. Reading
        ' and writing must keep this order. Reading appends through Add_Line and then rebuilds
        ' Matrix and the layer flags.
        Bereich.Serialize(F)
        If F.IsReading Then
            For I As Integer = 0 To F.ReadInt() - 1
                Add_Line(F.IoLineEntry(New _Linie.Segment2))
            Next
            For I As Integer = 0 To F.ReadInt() - 1
                Kreise.Add(New _Kreis(F))
            Next
            For I As Integer = 0 To F.ReadInt() - 1
                Layers.Add(New _Layer(F))
            Next

            Matrix = New c_DXF_Matrix(Me)
            Update_Layers()

        Else
            F.IoInt(C_Lines)
            For I As Integer = 0 To C_Lines - 1
                F.IoLineEntry(Lines(I))
            Next

            F.IoInt(Kreise.Count)
            For Each K As _Kreis In Kreise
                K.OS(F)
            Next

            F.IoInt(Layers.Count)
            For Each L As _Layer In Layers
                L.OS(F)
            Next
        End If
    End Sub

    Public Sub Recalc_Bereich()
        ' Trims the array first so only real lines are checked. A zero width or height is widened
        ' by 1, so lines all on y = 5 give a height of 1 and the divisions in Check_Dublicates
        ' never hit zero.
        Bereich = New BoundingBox()
        Redim_Lines()
        For Each L As _Linie.Segment2 In Lines
            Bereich.Check(L)
        Next
        If Bereich.Diagonal.X = 0 Then Bereich.MaxPoint.X += 1
        If Bereich.Diagonal.Y = 0 Then Bereich.MaxPoint.Y += 1
    End Sub

    Public Function Nearest_Mittelpunkt(ByVal P As _Punkt.Point4D, Optional ByVal Min_Angle As Double = 120) As _Punkt.Point4D
        ' Only active circles with a sweep over Min_Angle (default 120) count. With none, a
        ' default point is returned.
        Nearest_Mittelpunkt = New _Punkt.Point4D
        Dim Min As Double = Double.MaxValue
        For Each K As _Kreis In Kreise
            _Punkt.SITC(Nearest_Mittelpunkt, K.P_Sweep > Min_Angle AndAlso K.Aktiv, P, K.P, Min)
        Next

    End Function
    Public Function Nearest_Linienpunkt(ByVal P As _Punkt.Point4D) As _Punkt.Point4D
        Dim L As _Linie.Segment2 = Matrix.Nearest_Line(P, True)
        Dim D1 As Double = _Punkt.Distance2D(L.Start, P)
        Dim D2 As Double = _Punkt.Distance2D(L.End, P)
        ' The point is placed by the ratio of the end distances, not by projection. D1 = 3 and D2
        ' = 1 give 75 % along the segment.
        If D1 > 0 Then
            Return _Linie.Interp_2D(New _Linie.Segment2(L.Start, L.End), D1 / (D1 + D2))
        Else
            Return L.Start
        End If
    End Function

    Public Function Abstand_Closest_Selected_Line(ByVal P As _Punkt.Point4D) As Double
        ' Returns Double.MaxValue when nothing is selected.
        Abstand_Closest_Selected_Line = Double.MaxValue
        For I As Integer = 0 To C_Lines - 1
            If Lines(I).Selected Then AssignIfLower(_Linie.A2D(Lines(I), P), Abstand_Closest_Selected_Line)
        Next
    End Function

    Public Sub Unuse_All()
        For I As Integer = 0 To C_Lines - 1
            Lines(I).Used = False
        Next
    End Sub
    Public Sub Print_Used(Optional ByVal S As String = "")
        For I As Integer = 0 To C_Lines - 1
            S &= Boolean_Extensions.YesNoLetter(Lines(I).Used) & " "
        Next
        Debugging.Write(S, "", "", "", "", "", "", "", "", "", "", "")
    End Sub

    Public Function Any_Selected() As Boolean
        Return Lines.Any(Function(x) x.Selected)
    End Function


    '############################################################################################################################################################

    Public Sub Highlight_Layer(ByVal Layer As _Layer, Optional ByVal Add As Boolean = False)

        Dim I As Integer = Layers.IndexOf(Layer)
        If I <> -1 Then
            For I2 As Integer = 0 To C_Lines - 1
                With Lines(I2)
                    ' Other lines keep their highlight only with Add. Highlight_File calls this
                    ' with Add for each layer of the same file.
                    .Highlighted = Lines(I2).Layer = I OrElse (Lines(I2).Highlighted AndAlso Add)
                End With
            Next
        End If
    End Sub
    Public Sub Highlight_File(ByVal Layer As _Layer)
        For Each L As _Layer In Layers.Where(Function(x) x.Datei = Layer.Datei)
            Highlight_Layer(L, True)
        Next
    End Sub

    Public Sub Unhighlight_All()

        For I As Integer = 0 To C_Lines - 1
            Lines(I).Highlighted = False
        Next
    End Sub

    '###################################################

    Public Sub DEL_SEL()
        ' Moves unselected lines forward over selected ones. Kreise records no longer used by any
        ' line are then marked and removed from the highest index down. Remove_Kreis lowers the
        ' Kreis indexes above the removed one, so lines keep pointing to the right record.
        Dim X As Integer = 0
        For I As Integer = 0 To C_Lines - 1
            If Not Lines(I).Selected Then
                Lines(IntHelper.Post_Inc(X, 1, Integer.MaxValue)) = Lines(I)
            Else
                Dirty = True
            End If
        Next
        If Dirty Then
            C_Lines = X
            Redim_Lines()
            For I As Integer = 0 To Kreise.Count - 1
                Kreise(I).Selected = True
            Next
            For Each L As _Linie.Segment2 In Lines
                If L.Kreis > -1 AndAlso L.Kreis < Kreise.Count Then Kreise(L.Kreis).Selected = False
            Next
            For I As Integer = Kreise.Count - 1 To 0 Step -1
                If Kreise(I).Selected Then Remove_Kreis(I)
            Next


            Tidy_Up(False)
            Neuzeichnen(RenderQuality.Normal, "")
        End If
    End Sub
    Public Sub Tidy_Up(ByVal Delete_Duplicates As Boolean, Optional ByVal Deselect As Boolean = True)

        Recalc_Bereich()

        If Delete_Duplicates Then Check_Dublicates()

        Redim_Lines()
        If Deselect Then Deselect_All()
        If Not Font_Template Then Remove_Empty_Layers()
        Recalc_Bereich()

        Matrix = New c_DXF_Matrix(Me)

        Update_Layers()

    End Sub
    Public Sub Select_All()
        Set_Selection(True)
    End Sub
    Public Sub Deselect_All()
        Set_Selection(False)
    End Sub

    Private Sub Set_Selection(ByVal B As Boolean)
        For I As Integer = 0 To C_Lines - 1
            Lines(I).Selected = B
        Next
        For I As Integer = 0 To Kreise.Count - 1
            Kreise(I).Selected = B
        Next
    End Sub

    Public Function Count_Selected() As Integer
        Count_Selected = 0
        For I As Integer = 0 To C_Lines - 1
            IntHelper.IncrementIfTrue(Count_Selected, Lines(I).Selected)
        Next
    End Function

    Public Sub Remove_Kreis(ByVal I As Integer)
        Kreise.RemoveAt(I)
        For I2 As Integer = 0 To C_Lines - 1
            IntHelper.DecrementIfAbove(Lines(I2).Kreis, I)
        Next
    End Sub

    Public Function SelectedCircleIndexes() As List(Of Integer)
        SelectedCircleIndexes = New List(Of Integer)
        For I As Integer = 0 To Kreise.Count - 1
            Lists.AddIf(SelectedCircleIndexes, Kreise(I).Selected, I)
        Next
    End Function

    Public Sub Check_One_Line()
        ' With no processing mode and no lines, adds layer "0" and a 0.001-long line, which is
        ' above Add_Line's 0.00025 limit, so later steps have a drawing. Empty=True keeps the
        ' empty-drawing messages away.
        If PM = ProcessingMode.None AndAlso C_Lines <= 0 Then
            Add_Layer("0")
            Add_Line(New _Linie.Segment2(0, 0, 0.001, 0), 0, False)
            Import_Abschließen(True)
        End If
    End Sub

End Class
End Namespace
