Imports System.Drawing.Imaging
Namespace Calleza
''' <summary>
''' A 3D model for relief machining: STL facets or an XYZ point file, turned into a height map over
''' the XY area (top at Z 0, depths negative). Prog mills it with line-by-line passes, roughing in
''' depth steps and finishing on the surface, the tool centre lifted so no part of the tool cuts
''' into the model.
''' </summary>
Public Class StlImporter

    Public Class Bearbeitung
        Public Tool As String = ""
        Public Aktiv As Boolean = True
    End Class

    Public Facets As New List(Of _Vertex)
    Public Punkte As New List(Of _Punkt.Point4D)
    Public Bereich As New BoundingBox
    Public Arbeitsbereich As ClipMode = ClipMode.Rect
    Public Blockbearbeitung As Boolean = False
    Public Beidseitig As Boolean = False
    Public Schruppen As New Bearbeitung
    Public Schlichten As New Bearbeitung
    ''' <summary>Holding tabs of a part cut from the block: no pass goes below Tab_Z within the tool radius of one.</summary>
    Public Tabs As New List(Of _Punkt.Point4D)
    Public Tab_Z As Double = 0

    ''' <summary>Height map: cell size Raster, cell (0, 0) at Bereich.MinPoint; cells the model does not cover hold Bereich.MinPoint.Z.</summary>
    Public Raster As Double = 0.5
    Public Höhen(,) As Double
    Private Vorschau As Bitmap
    Private Mauspunkt As New _Punkt.Point4D(Double.MinValue)

    Public Sub New()
    End Sub
    Public Sub New(F As BinaryFile)
        OS(F)
    End Sub

    Public Sub OS(F As BinaryFile)
        Dim N As Integer = Facets.Count
        F.IoInt(N)
        For I As Integer = 0 To N - 1
            If F.IsReading Then Facets.Add(New _Vertex(F)) Else Facets(I).Serialize(F)
        Next
        N = Punkte.Count
        F.IoInt(N)
        For I As Integer = 0 To N - 1
            Dim P As _Punkt.Point4D = If(F.IsReading, New _Punkt.Point4D, Punkte(I))
            F.IoPoint(P)
            If F.IsReading Then Punkte.Add(P)
        Next
        F.IoEnum(Arbeitsbereich, ClipMode.Rect)
        F.IoBool(Blockbearbeitung)
        F.IoBool(Beidseitig)
        F.IoString(Schruppen.Tool) : F.IoBool(Schruppen.Aktiv)
        F.IoString(Schlichten.Tool) : F.IoBool(Schlichten.Aktiv)
        N = Tabs.Count
        F.IoInt(N)
        For I As Integer = 0 To N - 1
            Dim P As _Punkt.Point4D = If(F.IsReading, New _Punkt.Point4D, Tabs(I))
            F.IoPoint(P)
            If F.IsReading Then Tabs.Add(P)
        Next
        F.IoDouble(Tab_Z)
        If F.IsReading Then Recalc()
    End Sub

    '########################################
    '# IMPORT
    '########################################

    Public Sub Import(D As String)
        Read(D)
        mw.PM_Start(ProcessingMode.STL_PREVIEW)
    End Sub

    ''' <summary>
    ''' Reads an STL file (text or binary) or a three-column point file and moves the model so its
    ''' lowest X and Y are 0 and its top is Z 0.
    ''' </summary>
    Public Sub Read(D As String)
        Facets.Clear()
        Punkte.Clear()
        If File_Ext(D) = "stl" Then
            Dim B() As Byte = IO.File.ReadAllBytes(D)
            Dim Kopf As String = System.Text.Encoding.ASCII.GetString(B, 0, Math.Min(B.Length, 512)).TrimStart
            ' A binary file has 80 header bytes, the facet count and 50 bytes per facet; some
            ' binary files also begin with "solid", so the length decides.
            If Kopf.StartsWith("solid", StringComparison.OrdinalIgnoreCase) AndAlso Not (B.Length >= 84 AndAlso B.Length = 84 + 50 * BitConverter.ToUInt32(B, 80)) Then
                Read_ASCII(System.Text.Encoding.ASCII.GetString(B))
            Else
                Read_Binary(B)
            End If
        Else
            Dim R As New Textfile_Reader(D, TextEncoding.ASCII)
            R.Analyze()
            Do Until R.EOF()
                Dim P As _Punkt.Point4D = R.Read_Point()
                If _Punkt.IsDefined(P) Then Punkte.Add(P)
            Loop
            R.Close()
        End If

        Bereich = New BoundingBox
        For Each V As _Vertex In Facets
            Bereich.Check({V.VertexA, V.VertexB, V.VertexC})
        Next
        Bereich.Check(Punkte.ToArray)
        If Bereich.IS_Empty Then Exit Sub
        Dim S As New _Punkt.Point4D(-Bereich.MinPoint.X, -Bereich.MinPoint.Y, -Bereich.MaxPoint.Z, 0)
        For Each V As _Vertex In Facets
            V.VertexA += S : V.VertexB += S : V.VertexC += S
        Next
        For I As Integer = 0 To Punkte.Count - 1
            Punkte(I) += S
        Next
        Recalc()
    End Sub

    Private Sub Read_ASCII(S As String)
        Dim Ecken As New List(Of _Punkt.Point4D)
        Dim Normale As New _Punkt.Point4D
        For Each Z As String In S.Split({vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries)
            Dim W() As String = Z.Trim.Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            If W.Length = 5 AndAlso W(0).Equals("facet", StringComparison.OrdinalIgnoreCase) Then
                Normale = New _Punkt.Point4D(S2D(W(2)), S2D(W(3)), S2D(W(4)), 0)
            ElseIf W.Length = 4 AndAlso W(0).Equals("vertex", StringComparison.OrdinalIgnoreCase) Then
                Ecken.Add(New _Punkt.Point4D(S2D(W(1)), S2D(W(2)), S2D(W(3)), 0))
                If Ecken.Count = 3 Then
                    Facets.Add(New _Vertex(Normale, Ecken(0), Ecken(1), Ecken(2)))
                    Ecken.Clear()
                End If
            End If
        Next
    End Sub

    Private Sub Read_Binary(B() As Byte)
        Dim N As Long = BitConverter.ToUInt32(B, 80)
        Dim F As Func(Of Long, _Punkt.Point4D) = Function(O) New _Punkt.Point4D(BitConverter.ToSingle(B, CInt(O)), BitConverter.ToSingle(B, CInt(O + 4)), BitConverter.ToSingle(B, CInt(O + 8)), 0)
        For I As Long = 0 To N - 1
            Dim O As Long = 84 + I * 50
            If O + 50 > B.Length Then Exit For
            Facets.Add(New _Vertex(F(O), F(O + 12), F(O + 24), F(O + 36)))
        Next
    End Sub

    '########################################
    '# HEIGHT MAP
    '########################################

    Public Function Höhe(X As Double, Y As Double) As Double
        Dim I As Integer = CInt(Math.Round((X - Bereich.MinPoint.X) / Raster)), J As Integer = CInt(Math.Round((Y - Bereich.MinPoint.Y) / Raster))
        If Höhen Is Nothing OrElse I < 0 OrElse J < 0 OrElse I > Höhen.GetUpperBound(0) OrElse J > Höhen.GetUpperBound(1) Then Return Bereich.MinPoint.Z
        Return Höhen(I, J)
    End Function

    ''' <summary>
    ''' Fills the height map: about 400 cells along the longer side, each cell the highest facet or
    ''' point above its centre.
    ''' </summary>
    Public Sub Recalc()
        Bereich = New BoundingBox
        For Each V As _Vertex In Facets
            Bereich.Check({V.VertexA, V.VertexB, V.VertexC})
        Next
        Bereich.Check(Punkte.ToArray)
        If Bereich.IS_Empty Then Höhen = Nothing : Exit Sub
        Raster = Math.Max(Math.Max(Bereich.Width, Bereich.Height) / 400, 0.05)
        Höhen = Höhenkarte(True)
    End Sub

    ''' <summary>
    ''' Oben: the top surface. Otherwise the underside as seen after turning the part over about the
    ''' Y axis: X mirrored, and the depth of each cell measured from the underside's lowest point.
    ''' Cells no facet covers stay at the full depth.
    ''' </summary>
    Private Function Höhenkarte(Oben As Boolean) As Double(,)
        Dim NX As Integer = CInt(Math.Ceiling(Bereich.Width / Raster)), NY As Integer = CInt(Math.Ceiling(Bereich.Height / Raster))
        Dim H(NX, NY) As Double
        Dim Leer As Double = If(Oben, Double.MinValue, Double.MaxValue)
        For I As Integer = 0 To NX
            For J As Integer = 0 To NY
                H(I, J) = Leer
            Next
        Next
        For Each V As _Vertex In Facets
            Dim A As _Punkt.Point4D = V.VertexA, B As _Punkt.Point4D = V.VertexB, C As _Punkt.Point4D = V.VertexC
            Dim Det As Double = (B.Y - C.Y) * (A.X - C.X) + (C.X - B.X) * (A.Y - C.Y)
            If Math.Abs(Det) < 0.000000001 Then Continue For
            Dim I0 As Integer = Zelle(Math.Min(A.X, Math.Min(B.X, C.X)), Bereich.MinPoint.X, NX, True), I1 As Integer = Zelle(Math.Max(A.X, Math.Max(B.X, C.X)), Bereich.MinPoint.X, NX, False)
            Dim J0 As Integer = Zelle(Math.Min(A.Y, Math.Min(B.Y, C.Y)), Bereich.MinPoint.Y, NY, True), J1 As Integer = Zelle(Math.Max(A.Y, Math.Max(B.Y, C.Y)), Bereich.MinPoint.Y, NY, False)
            For I As Integer = I0 To I1
                For J As Integer = J0 To J1
                    Dim X As Double = Bereich.MinPoint.X + I * Raster, Y As Double = Bereich.MinPoint.Y + J * Raster
                    ' Barycentric weights; a cell centre inside the triangle has all three >= 0.
                    Dim L1 As Double = ((B.Y - C.Y) * (X - C.X) + (C.X - B.X) * (Y - C.Y)) / Det
                    Dim L2 As Double = ((C.Y - A.Y) * (X - C.X) + (A.X - C.X) * (Y - C.Y)) / Det
                    Dim L3 As Double = 1 - L1 - L2
                    If L1 < -0.000001 OrElse L2 < -0.000001 OrElse L3 < -0.000001 Then Continue For
                    Dim Z As Double = L1 * A.Z + L2 * B.Z + L3 * C.Z
                    H(I, J) = If(Oben, Math.Max(H(I, J), Z), Math.Min(H(I, J), Z))
                Next
            Next
        Next
        If Oben Then
            For Each P As _Punkt.Point4D In Punkte
                Dim I As Integer = Zelle(P.X, Bereich.MinPoint.X, NX, True), J As Integer = Zelle(P.Y, Bereich.MinPoint.Y, NY, True)
                H(I, J) = Math.Max(H(I, J), P.Z)
            Next
        End If
        Dim Ergebnis(NX, NY) As Double
        For I As Integer = 0 To NX
            For J As Integer = 0 To NY
                If H(I, J) = Leer Then
                    Ergebnis(If(Oben, I, NX - I), J) = Bereich.MinPoint.Z
                ElseIf Oben Then
                    Ergebnis(I, J) = H(I, J)
                Else
                    ' Example: a part 10 deep whose underside is at -10 gives 0 there, at -7 gives -3.
                    Ergebnis(NX - I, J) = Bereich.MinPoint.Z - H(I, J)
                End If
            Next
        Next
        Return Ergebnis
    End Function
    Private Function Zelle(V As Double, Min As Double, N As Integer, Unten As Boolean) As Integer
        Dim D As Double = (V - Min) / Raster
        Return Math.Max(0, Math.Min(N, CInt(If(Unten, Math.Floor(D), Math.Ceiling(D)))))
    End Function

    ''' <summary>
    ''' Lowest Z the tool tip may reach at (X, Y): the highest point of the model under the tool,
    ''' for a ball tool lowered by the ball's curve.
    ''' </summary>
    Private Function Werkzeug_Z(X As Double, Y As Double, R As Double, Kugel As Boolean) As Double
        Werkzeug_Z = Bereich.MinPoint.Z
        Dim N As Integer = CInt(Math.Ceiling(R / Raster))
        For I As Integer = -N To N
            For J As Integer = -N To N
                Dim D As Double = Math.Sqrt(I * I + J * J) * Raster
                If D > R Then Continue For
                Dim Z As Double = Höhe(X + I * Raster, Y + J * Raster)
                If Kugel Then Z -= R - Math.Sqrt(R * R - D * D)
                Werkzeug_Z = Math.Max(Werkzeug_Z, Z)
            Next
        Next
        For Each T As _Punkt.Point4D In Tabs
            If _Punkt.Distance2D(T, New _Punkt.Point4D(X, Y, 0, 0)) < R + T.R Then Werkzeug_Z = Math.Max(Werkzeug_Z, Tab_Z)
        Next
    End Function

    '########################################
    '# PREVIEW AND MOUSE
    '########################################

    ''' <summary>
    ''' Grey picture of the height map, light on top. Schattiert lights it from the upper left;
    ''' Neu recomputes the height map first.
    ''' </summary>
    Public Sub Create_Preview(Schattiert As Boolean, Neu As Boolean)
        If Neu OrElse Höhen Is Nothing Then Recalc()
        If Höhen Is Nothing Then Exit Sub
        Dim NX As Integer = Höhen.GetUpperBound(0), NY As Integer = Höhen.GetUpperBound(1)
        Dim Tiefe As Double = Math.Max(-Bereich.MinPoint.Z, 0.001)
        Vorschau = New Bitmap(NX + 1, NY + 1, PixelFormat.Format32bppArgb)
        For I As Integer = 0 To NX
            For J As Integer = 0 To NY
                Dim W As Double = 1 + Höhen(I, J) / Tiefe
                If Schattiert AndAlso I > 0 AndAlso J < NY Then W += (Höhen(I, J) - Höhen(I - 1, J) + Höhen(I, J) - Höhen(I, J + 1)) / Raster * 0.25
                Dim G As Integer = CInt(Math.Max(0, Math.Min(1, W)) * 215 + 40)
                Vorschau.SetPixel(I, NY - J, Color.FromArgb(255, G, G, G))
            Next
        Next
        Suggest_Repaint(False)
    End Sub

    Public Sub Maus_Move(P As _Punkt.Point4D)
        Mauspunkt = P
        Suggest_Repaint(True)
    End Sub

    ''' <summary>
    ''' A click on a tab removes it, anywhere else adds one of the roughing tool's diameter.
    ''' </summary>
    Public Sub Add_Tab(P As _Punkt.Point4D)
        Dim I As Integer = Tabs.FindIndex(Function(x) _Punkt.Distance2D(x, P) <= x.R)
        If I > -1 Then
            Tabs.RemoveAt(I)
        Else
            P.R = Math.Max(Tool_Wrapper.T_D(Alt(Schruppen.Tool, TLS.Tool)), 1)
            Tabs.Add(P)
        End If
        Neuzeichnen(RenderQuality.Normal, "")
    End Sub

    Public Sub Paint(G As Graphics)
        If Vorschau IsNot Nothing Then
            Dim A As PointF = PointToScreenF(New _Punkt.Point4D(Bereich.MinPoint.X, Bereich.MaxPoint.Y, 0, 0))
            Dim B As PointF = PointToScreenF(New _Punkt.Point4D(Bereich.MaxPoint.X, Bereich.MinPoint.Y, 0, 0))
            G.DrawImage(Vorschau, A.X, A.Y, B.X - A.X, B.Y - A.Y)
        End If
        For Each T As _Punkt.Point4D In Tabs
            Draw_K(G, T, T.R * Screen.ZoomLevel / 2, Pens.Crimson)
        Next
        If _Punkt.IsDefined(Mauspunkt) AndAlso Bereich.Inside(Mauspunkt) Then
            G.DrawString(D2S(Höhe(Mauspunkt.X, Mauspunkt.Y), Unit2.Length), ControlFields.Font_LB, Brushes.Black, PointToScreenF(Mauspunkt))
        End If
    End Sub

    ''' <summary>
    ''' In mask mode, the areas picked for machining (green) and left out (red).
    ''' </summary>
    Public Sub Paint_Mask_Detail(E As Graphics)
        For Each O As MachiningItem In OBJ.Items
            If O.Kind = SelectionKind.STL_Selected_Area Then O.MainContour.Paint(E, Pens.Green, True)
            If O.Kind = SelectionKind.STL_Deselected_Area Then O.MainContour.Paint(E, Pens.Red, True)
        Next
    End Sub

    '########################################
    '# PROGRAM
    '########################################

    ''' <summary>
    ''' In mask mode a point is machined when it lies in a picked area and in no left-out one.
    ''' </summary>
    Private Function Im_Bereich(P As _Punkt.Point4D) As Boolean
        If Arbeitsbereich <> ClipMode.Mask Then Return True
        Dim Drin As Boolean = False
        For Each O As MachiningItem In OBJ.Items
            If O.Kind = SelectionKind.STL_Selected_Area AndAlso O.MainContour.Is_Inside(P) Then Drin = True
            If O.Kind = SelectionKind.STL_Deselected_Area AndAlso O.MainContour.Is_Inside(P) Then Return False
        Next
        Return Drin
    End Function

    ''' <summary>
    ''' Roughing in depth steps of the tool's depth per pass, then finishing on the surface; both run
    ''' in lines along X at the tool's stepover, back and forth. The block version widens the area by
    ''' the tool radius so the part's sides are cut free.
    ''' </summary>
    Public Sub Prog()
        If Höhen Is Nothing Then Recalc()
        If Höhen Is Nothing Then Exit Sub
        Prog_Seite()
        If Not Beidseitig Then Exit Sub

        ' Two sides: each side goes to its own file beside the chosen one, the second for the part
        ' turned over about the Y axis, its tabs mirrored with it.
        Seite_Schreiben(1)
        Dim Oben(,) As Double = Höhen, Oben_Tabs As List(Of _Punkt.Point4D) = Tabs
        Höhen = Höhenkarte(False)
        Tabs = Oben_Tabs.Select(Function(T) New _Punkt.Point4D(Bereich.MinPoint.X + Bereich.MaxPoint.X - T.X, T.Y, T.Z, T.R)).ToList
        Gcode = New c_Gcode(True)
        Try
            Prog_Seite()
        Finally
            Höhen = Oben
            Tabs = Oben_Tabs
        End Try
        Seite_Schreiben(2)
    End Sub

    Private Sub Prog_Seite()
        If Schruppen.Aktiv AndAlso Schruppen.Tool <> "" Then Prog_Pass(Schruppen.Tool, False)
        If Schlichten.Aktiv AndAlso Schlichten.Tool <> "" Then Prog_Pass(Schlichten.Tool, True)
    End Sub

    Private Sub Seite_Schreiben(N As Integer)
        Gcode.Prog_End()
        Gcode.Special_Formatter()
        Dim D As String = D_Save.FileName
        Write_Textdatei(IO.Path.Combine(IO.Path.GetDirectoryName(D), IO.Path.GetFileNameWithoutExtension(D) & "_" & N & IO.Path.GetExtension(D)), Gcode.Code, PP.Encoder)
    End Sub

    Private Sub Prog_Pass(T As String, Fein As Boolean)
        Dim R As Double = Tool_Wrapper.T_R(T)
        Dim Kugel As Boolean = IsInArray(Tool_Wrapper.T_Typ(T), ToolType.Kugel, ToolType.Radius)
        Dim Schritt As Double = Math.Max(Tool_Wrapper.T_D(T) * Tool_Wrapper.T_Stepover(T) / 100, Raster)
        Dim Rand As Double = If(Blockbearbeitung, R, 0)
        Dim X0 As Double = Bereich.MinPoint.X - Rand, X1 As Double = Bereich.MaxPoint.X + Rand
        Dim Y0 As Double = Bereich.MinPoint.Y - Rand, Y1 As Double = Bereich.MaxPoint.Y + Rand

        ' Tool tip heights of all lines once; roughing then cuts them level by level.
        Dim Zeilen As New List(Of List(Of _Punkt.Point4D))
        Dim Y As Double = Y0
        Do
            Dim Z As New List(Of _Punkt.Point4D)
            Dim X As Double = X0
            Do
                Dim P As New _Punkt.Point4D(X, Y, 0, 0)
                P.Z = If(Im_Bereich(P), Werkzeug_Z(X, Y, R, Kugel), 0)
                Z.Add(P)
                If X >= X1 Then Exit Do
                X = Math.Min(X + Raster, X1)
            Loop
            ' Every second line runs backwards.
            If Zeilen.Count Mod 2 = 1 Then Z.Reverse()
            Zeilen.Add(Z)
            If Y >= Y1 Then Exit Do
            Y = Math.Min(Y + Schritt, Y1)
        Loop

        Dim Ebenen As New List(Of Double)
        If Fein Then
            Ebenen.Add(Bereich.MinPoint.Z)
        Else
            Dim DPP As Double = Math.Max(Tool_Wrapper.T_DPP(T), 0.1)
            Dim E As Double = 0
            Do
                E = Math.Max(E - DPP, Bereich.MinPoint.Z)
                Ebenen.Add(E)
            Loop Until E <= Bereich.MinPoint.Z
        End If

        With Gcode
            .Object_Start(T, Fein, False, Ü(If(Fein, "OP_Finishing", "OP_Roughing"), Nothing), 1, "STL")
            For Each E As Double In Ebenen
                Dim Erste As Boolean = True
                For Each Z As List(Of _Punkt.Point4D) In Zeilen
                    ' The G-code counts depth positive into the workpiece.
                    Dim Q As List(Of _Punkt.Point4D) = Z.Select(Function(P) New _Punkt.Point4D(P.X, P.Y, -Math.Max(P.Z, E), 0)).ToList
                    For I As Integer = 0 To Q.Count - 1
                        ' A point on a straight run between its neighbours adds nothing to the path.
                        If I > 0 AndAlso I < Q.Count - 1 AndAlso Math.Abs((Q(I).Z - Q(I - 1).Z) / _Punkt.Distance2D(Q(I), Q(I - 1)) - (Q(I + 1).Z - Q(I).Z) / _Punkt.Distance2D(Q(I + 1), Q(I))) < 0.000001 Then Continue For
                        If Erste Then .Anfahren(Q(I)) : .LinearMoveZ(Q(I).Z, False) : Erste = False
                        .LinearMoveXYZ(Q(I), True)
                    Next
                Next
                .G00_Sicher()
            Next
        End With
    End Sub

End Class
End Namespace
