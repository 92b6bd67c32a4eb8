Imports Xunit
Imports Calleza

Namespace Tests
    Public Class DrawingsTests

        Private Shared Function Datei(Ext As String, ParamArray Zeilen() As String) As String
            Dim D = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & Ext)
            IO.File.WriteAllText(D, String.Join(vbLf, Zeilen) & vbLf)
            Return D
        End Function

        ''' <summary>A drawing read without dialogs and without a main window to repaint.</summary>
        Private Shared Function Neu() As DxfDrawing
            If EH Is Nothing Then EH = New c_Units()
            Einstellungen.Length_DXF = Unit2.mm
            modul_paint.Screen.Suppress = True
            PM = ProcessingMode.DXF
            _Gerber._Gerber_Import_MSG = False
            Return New DxfDrawing(Nothing)
        End Function

        Private Shared Function Hat_Linie(D As DxfDrawing, P As _Punkt.Point4D, Q As _Punkt.Point4D) As Boolean
            For I = 0 To D.C_Lines - 1
                Dim L = D.Lines(I)
                If (_Punkt.Distance2D(L.Start, P) < 0.001 AndAlso _Punkt.Distance2D(L.End, Q) < 0.001) OrElse
                   (_Punkt.Distance2D(L.Start, Q) < 0.001 AndAlso _Punkt.Distance2D(L.End, P) < 0.001) Then Return True
            Next
            Return False
        End Function

        ' LINE, ARC, LWPOLYLINE with a bulge and a straight part, and a block with one line inserted at (30, 0).
        Private Shared ReadOnly Dxf_Zeilen As String() = {
            "0", "SECTION", "2", "ENTITIES",
            "0", "LINE", "8", "L1", "10", "0", "20", "0", "11", "10", "21", "0",
            "0", "ARC", "8", "L1", "10", "20", "20", "0", "40", "5", "50", "0", "51", "180",
            "0", "LWPOLYLINE", "8", "L1", "90", "3", "70", "0", "10", "0", "20", "10", "42", "1", "10", "10", "20", "10", "10", "10", "20", "20",
            "0", "BLOCK", "2", "B", "10", "0", "20", "0",
            "0", "LINE", "8", "L1", "10", "0", "20", "0", "11", "0", "21", "5",
            "0", "ENDBLK",
            "0", "INSERT", "2", "B", "10", "30", "20", "0",
            "0", "ENDSEC", "0", "EOF"}

        <Fact>
        Public Sub Dxf_Line_Arc_Bulge_And_Block_Insert()
            Dim D = Neu()
            D.Import(Datei(".dxf", Dxf_Zeilen))
            Assert.True(D.Get_Layer_By_Name("L1") > -1)
            ' The ARC and the bulge each give one circle; the bulge's half circle dips to (5, 5).
            Assert.Equal(2, D.Kreise.Count)
            Dim KI = D.Kreise.FindIndex(Function(K) Math.Abs(K.P.X - 5) < 0.001 AndAlso Math.Abs(K.P.Y - 10) < 0.001)
            Assert.Equal(5, D.Kreise(KI).P.R, 3)
            Assert.Equal(5, D.Lines.Take(D.C_Lines).Where(Function(L) L.Kreis = KI).Min(Function(L) Math.Min(L.Start.Y, L.End.Y)), 2)
            Assert.True(Hat_Linie(D, New _Punkt.Point4D(30, 0), New _Punkt.Point4D(30, 5)))
            ' The block's own line is not part of the drawing.
            Assert.False(Hat_Linie(D, New _Punkt.Point4D(0, 0), New _Punkt.Point4D(0, 5)))
            Assert.Equal(30, D.Bereich.MaxPoint.X, 3)
            Assert.Equal(20, D.Bereich.MaxPoint.Y, 3)
        End Sub

        <Fact>
        Public Sub Dxf_Export_Reads_Back()
            Dim D = Neu()
            D.Import(Datei(".dxf", Dxf_Zeilen))
            Dim Ziel = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".dxf")
            D.Export(Ziel, False)
            ' An ARC carries the circle and arc subclass markers other DXF readers expect.
            Assert.Contains("AcDbArc", IO.File.ReadAllText(Ziel))
            Dim D2 = Neu()
            D2.Import(Ziel)
            Assert.Equal(D.Kreise.Count, D2.Kreise.Count)
            Assert.True(Hat_Linie(D2, New _Punkt.Point4D(30, 0), New _Punkt.Point4D(30, 5)))
            Assert.Equal(D.Bereich.MaxPoint.X, D2.Bereich.MaxPoint.X, 3)
            Assert.Equal(D.Bereich.MaxPoint.Y, D2.Bereich.MaxPoint.Y, 3)
            ' A Gerber stroke that starts with an arc keeps the lines after it.
            D = Neu()
            D.Gerber_Import(Datei(".gbr", "%FSLAX24Y24*%", "%MOMM*%", "X100000Y0D02*", "G03*", "X0Y100000I-100000J0D01*", "G01*", "X0Y0D01*", "X100000Y0D01*", "M02*"))
            D.Export(Ziel, False)
            D2 = Neu()
            D2.Import(Ziel)
            Assert.Equal(1, D2.Kreise.Count)
            Assert.True(Hat_Linie(D2, New _Punkt.Point4D(0, 10), New _Punkt.Point4D(0, 0)))
            Assert.True(Hat_Linie(D2, New _Punkt.Point4D(0, 0), New _Punkt.Point4D(10, 0)))
        End Sub

        <Fact>
        Public Sub Svg_Path_Takes_Its_Own_And_The_Group_Transform()
            Dim D = Neu()
            D.Extract("<svg><g transform=""translate(10,0)""><path d=""M0 0 L10 0 l0 10 Z"" transform=""scale(2)""/></g><line x1=""0"" y1=""0"" x2=""1"" y2=""0""/></svg>", False)
            ' Scale first, then the group's shift; the line after the group is not moved.
            Assert.True(Hat_Linie(D, New _Punkt.Point4D(10, 0), New _Punkt.Point4D(30, 0)))
            Assert.True(Hat_Linie(D, New _Punkt.Point4D(30, 0), New _Punkt.Point4D(30, 20)))
            Assert.True(Hat_Linie(D, New _Punkt.Point4D(30, 20), New _Punkt.Point4D(10, 0)))
            Assert.True(Hat_Linie(D, New _Punkt.Point4D(0, 0), New _Punkt.Point4D(1, 0)))
            ' A rendered shape takes its short hex colours.
            D = Neu()
            D.Extract("<svg><path d=""M0 0 L10 0 L10 10 Z"" style=""fill:#f00;stroke:#00f;""/></svg>", True)
            Assert.Equal(Color.Red.ToArgb, D.Render_Items.Single.Info.C_Fill.ToArgb)
            Assert.Equal(Color.Blue.ToArgb, D.Render_Items(0).Info.C_Line.ToArgb)
        End Sub

        <Fact>
        Public Sub Svg_Numbers_That_Run_Together_Are_Split()
            Assert.Equal("M|1.5|.5|10|-5|1e-5", String.Join("|", Neu().Split_SVG_Params("M1.5.5 10-5,1e-5")))
        End Sub

        <Fact>
        Public Sub Gerber_Line_And_Arc_Strokes()
            Dim D = Neu()
            D.Gerber_Import(Datei(".gbr", "%FSLAX24Y24*%", "%MOMM*%", "G01*", "X0Y0D02*", "X100000Y0D01*", "G03*", "X0Y100000I-100000J0D01*", "M02*"))
            Assert.True(Hat_Linie(D, New _Punkt.Point4D(0, 0), New _Punkt.Point4D(10, 0)))
            Assert.Equal(1, D.Kreise.Count)
            Assert.Equal(10, D.Kreise(0).P.R, 3)
            Assert.Equal(10, D.Bereich.MaxPoint.Y, 2)
            ' A coordinate left out keeps its value, and a left-out J is 0.
            D = Neu()
            D.Gerber_Import(Datei(".gbr", "%FSLAX24Y24*%", "%MOMM*%", "G01*", "X0Y0D02*", "X100000D01*", "G03*", "X0Y100000I-100000D01*", "G01*", "Y0D01*", "M02*"))
            Assert.True(Hat_Linie(D, New _Punkt.Point4D(0, 0), New _Punkt.Point4D(10, 0)))
            Assert.Equal(10, D.Kreise.Single.P.R, 3)
            Assert.True(Hat_Linie(D, New _Punkt.Point4D(0, 10), New _Punkt.Point4D(0, 0)))
        End Sub

        <Fact>
        Public Sub Excellon_Inch_Holes_Become_Circles_In_Mm()
            Dim D = Neu()
            D.Bohrdaten_Import(Datei(".drl", "M48", "INCH", "T1C0.04", "%", "T1", "X0Y0", "X1.0Y0", "M30"))
            Assert.Equal(2, D.Kreise.Count)
            Assert.Equal(0.508, D.Kreise(0).P.R, 3)
            Assert.Equal(25.4, _Punkt.Distance2D(D.Kreise(0).P, D.Kreise(1).P), 3)
            ' A header switch, a left-out coordinate and the unload T0 are read, not fatal.
            D = Neu()
            D.Bohrdaten_Import(Datei(".drl", "M48", "METRIC", "TCST,OFF", "T1C1.0", "%", "T1", "X0Y0", "X10.0", "Y5.0", "T0", "M30"))
            Assert.Equal(3, D.Kreise.Count)
            Assert.Equal(0.5, D.Kreise(2).P.R, 3)
            Assert.Equal(10, D.Kreise(2).P.X, 3) : Assert.Equal(5, D.Kreise(2).P.Y, 3)
        End Sub

        <Fact>
        Public Sub Hpgl_Pen_Down_Moves_Become_Lines()
            Dim D = Neu()
            D.HPGL_Import(Datei(".plt", "IN;SP1;PU0,0;PD400,0;PD400,400;PU;"))
            ' Plotter units are 0.025 mm.
            Assert.True(Hat_Linie(D, New _Punkt.Point4D(0, 0), New _Punkt.Point4D(10, 0)))
            Assert.True(Hat_Linie(D, New _Punkt.Point4D(10, 0), New _Punkt.Point4D(10, 10)))
        End Sub

        <Fact>
        Public Sub Csv_Two_Columns_Give_A_Polyline()
            Dim D = Neu()
            D.CSV_Import(Datei(".csv", "0;0", "10;0", "10;5"))
            Assert.True(Hat_Linie(D, New _Punkt.Point4D(0, 0), New _Punkt.Point4D(10, 0)))
            Assert.True(Hat_Linie(D, New _Punkt.Point4D(10, 0), New _Punkt.Point4D(10, 5)))
        End Sub

        <Fact>
        Public Sub Stl_Ascii_Gives_A_Height_Map_With_Its_Top_At_Zero()
            Dim S As New StlImporter
            S.Read(Datei(".stl", "solid t", "facet normal 0 0 1", "outer loop", "vertex 0 0 2", "vertex 10 0 2", "vertex 0 10 7", "endloop", "endfacet", "endsolid t"))
            Assert.Single(S.Facets)
            Assert.Equal(-5, S.Bereich.MinPoint.Z, 3)
            Assert.Equal(-5, S.Höhe(0, 0), 3)
            Assert.Equal(0, S.Höhe(0, 10), 3)
        End Sub

        <Fact>
        Public Sub TrueType_Text_Is_Laid_Out_As_Contours()
            Schrift = New _Schrift(False)
            Dim T As New c_Text
            T.Contour = New Contour2(New List(Of _Punkt.Point4D) From {New _Punkt.Point4D(0, 0), New _Punkt.Point4D(100, 0)})
            For Each C In "HI"
                T.Text.Add(New _Char(C, New _Font("DejaVu Sans", False, False, False), 10))
            Next
            Call New c_Arranger().Arrange(T)
            Dim H = T.Text(0), I = T.Text(1)
            Assert.NotEmpty(H.Contours)
            Dim B As New BoundingBox(H.Contours)
            ' A capital stands on the baseline and is lower than the text size.
            Assert.InRange(B.MinPoint.Y, -0.1, 0.5)
            Assert.InRange(B.MaxPoint.Y, 5, 10)
            ' The second letter starts where the first one's advance ends.
            Assert.True(I.Pos.X > B.MaxPoint.X)
            Assert.True(New BoundingBox(I.Contours).MinPoint.X >= I.Pos.X - 0.01)
        End Sub

        <Fact>
        Public Sub A_Placeholder_Is_Found_Once_Before_A_Later_Bracket()
            Dim T As New c_Text
            For Each C In "<A1> > b" : T.Text.Add(New _Char(C, New _Font("DejaVu Sans", False, False, False), 10)) : Next
            Assert.Equal({"0;<A1>"}, T.Serienbrief_Get_Klammern())
        End Sub

        <Fact>
        Public Sub Single_Stroke_Font_File_Is_Read_And_Laid_Out()
            ' An L in font units (height 1000), written as a font file and read back.
            Dim S As New _Schrift(False)
            Dim L As New _Char("L", New _Font("Strich", False, False, True), 1) With {.Width = 0.5}
            L.Bögen.Add(New Contour2(New List(Of _Punkt.Point4D) From {New _Punkt.Point4D(0, 1000), New _Punkt.Point4D(0, 0), New _Punkt.Point4D(500, 0)}).Simplify_2_Bogen(0.01))
            S.Glyphs.Add(L)
            Dim D = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".dat")
            S.Serialize(New BinaryFile(D, False, False, False, True))
            Schrift = New _Schrift(False)
            Schrift.Serialize(New BinaryFile(D, True, False, False, True))

            ' Typed text names the family only; the single-stroke glyph is found, not a TrueType one.
            Dim T As New c_Text
            T.Contour = New Contour2(New List(Of _Punkt.Point4D) From {New _Punkt.Point4D(0, 0), New _Punkt.Point4D(100, 0)})
            T.Text.Add(New _Char("L", New _Font("Strich", False, False, False), 10))
            Call New c_Arranger().Arrange(T)
            Dim B As New BoundingBox(T.Text(0).Contours)
            Assert.Equal(10, B.MaxPoint.Y, 2)
            Assert.Equal(5, B.MaxPoint.X, 2)
            Assert.Equal(0, B.MinPoint.Y, 2)
        End Sub

        <Fact>
        Public Sub A_File_That_Is_Not_A_Drawing_Leaves_It_Empty()
            Dim D = Neu()
            D.Show_MSG = False
            D.Import(Datei(".dxf", "just some", "text lines", "of a note"))
            Assert.Equal(0, D.C_Lines)
            Assert.Empty(D.Kreise)
        End Sub

    End Class
End Namespace
