' Loads a vector picture into render items and paints it into a Graphics or a new bitmap. The
' string constructor tries an existing DXF file, then an SVG in ImageDir, then a resource from
' Get_Res_Img. Each loader fills Items and grows Bereich, the box whose centre Render rotates
' about. Render copies every contour before rotating and scaling it, so drawing never changes
' Items, and it picks outline, fill or label from each contour's Kind.
Namespace Calleza
Public Class c_Vektorrenderer

    Public Items As New List(Of c_Renderitem)
    Dim Bereich As New BoundingBox
    Dim DBG As Boolean = False

    Public Sub New(S As String)
        If S <> "" Then
            ' The sources are tried in order; the first one found wins and the later ones are not
            ' consulted.
            If File_Ext(S) = "dxf" AndAlso File_Exists(S) Then
                From_DRW(S, False)
                Exit Sub
            End If
            Dim Pfad As String
            ' Removing ".svg" and then appending it lets both "name" and "name.svg" lead to the
            ' same file in ImageDir.
            Pfad = AppPaths.Dirs.ImageDir & Remove(S, ".svg") & ".svg"
            If File_Exists(Pfad) Then
                From_DRW(Pfad, True)
                Exit Sub
            End If
            Dim F = Get_Res_Img(S)
            If F IsNot Nothing Then
                From_ART(F)
            End If
        End If
    End Sub

    Public Sub New(F As BinaryFile)
        From_ART(F)
    End Sub

    ''' <summary>
    ''' The stream holds a count followed by that many items. A Nothing or invalid file leaves Items
    ''' empty and is not closed here. These contours are not passed through Normalize_Y.
    ''' </summary>
    Private Sub From_ART(F As BinaryFile)
        If F IsNot Nothing AndAlso F.Valid Then
            For J = 0 To F.ReadInt - 1
                Dim I As New c_Renderitem(F)
                Items.Add(I)
                Bereich.Check(I.Contour)
            Next
            F.Close()
        End If
    End Sub

    Private Sub From_DRW(D As String, SVG As Boolean)
        Dim K As New DxfDrawing(Nothing)
        If SVG Then
            K.SVG_Import(D, True)
            Items = K.Render_Items
        Else
            K.Import(D)
            For Each S In K.Lines
                Dim I As New c_Renderinfo
                I.C_Line = Color.Black
                I.W_Line = 2
                ' Layer names are compared upper-cased, so case does not matter. Layers not listed
                ' keep the default of black at width 2.
                Select Case K.Layers(S.Layer).Name.ToUpperInvariant
                    Case "AXIS"
                        I.C_Line = Color.Yellow
                        I.W_Line = 4
                        I.Dashed = True
                    Case "CUT"
                        I.C_Line = Color.Red
                        I.W_Line = 4
                    Case "DIMENSION"
                        I.C_Line = Color.Green
                    Case "DIMENSION TEXT"
                        I.C_Line = Color_Blau
                        I.W_Line = 4
                    Case "SHANK"
                        I.C_Line = Color.Black
                    Case "TLS LEVEL"
                        I.C_Line = Color.Magenta
                        I.W_Line = 4
                        I.Dashed = True
                End Select
                ' Every DXF line becomes an Engraving contour, which Render draws as an open
                ' polyline without fill.
                Items.Add(New c_Renderitem(New Contour2(S) With {.Kind = SelectionKind.Engraving}, I))
            Next
        End If
        ' The box must cover all items before any item is normalized against it, hence the two
        ' separate loops.
        For Each S In Items
            Bereich.Check(S.Contour)
        Next
        For Each S In Items
            S.Contour.Normalize_Y(Bereich, SVG)
        Next
    End Sub

    Public Function Render_BMP(W As Integer, H As Integer, A As Boolean, Optional R As Double = 0, Optional Highlight_From As Integer = 1000, Optional Highlight_To As Integer = 1000) As Bitmap
        ' A zero or negative size still returns a 1×1 bitmap rather than failing.
        If W < 1 OrElse H < 1 Then
            Render_BMP = New Bitmap(1, 1, Imaging.PixelFormat.Format32bppArgb)
        Else
            Render_BMP = New Bitmap(W, H, Imaging.PixelFormat.Format32bppArgb)
            Dim HQ = BMP_HQ_Graphics(Render_BMP)
            ' H is passed as Scale, so the drawing is sized by height, and W only sets the bitmap
            ' width.
            Render(HQ, H, 1, A, R, Highlight_From, Highlight_To)
            HQ.Dispose()
        End If
    End Function

    ''' <summary>
    ''' Only Color_Blau changes, to Color_Rot, and only when Aktiv is set.
    ''' </summary>
    Private Function Get_Farbe(Aktiv As Boolean, Farbe As Color) As Color
        Return SelectColor(Aktiv AndAlso Farbe = Color_Blau, Color_Rot, Farbe)
    End Function

    Public Sub Render(G As Graphics, Scale As Double, Line_Scale As Double, Aktiv As Boolean, Optional Rotation As Double = 0, Optional Highlight_From As Integer = 1000, Optional Highlight_To As Integer = 1000)
        ' The rotation is about the centre of Bereich, in source coordinates, before scaling.
        Dim RM2D As New Rotation2D(Rotation, Bereich.Mitte)
        For Each Teil In Items.Where(Function(x) Not x.Info.Dont_Paint)
            Dim K As Contour2 = Teil.Contour.Copy(False, False)
            For I = 0 To K.Count - 1
                With K.Points(I)
                    RM2D.RotateInPlace(K.Points(I))
                    .X *= Scale
                    ' Flips Y as Scale·(1 − Y). With Scale 100, Y 0.25 lands at 75 and Y 0 at the
                    ' bottom edge, 100.
                    .Y = .Y * -Scale + Scale
                End With
            Next
            With Teil.Info
                Dim P As Pen = Rounded_Pen(Get_Farbe(Aktiv, .C_Line), CInt(.W_Line * Line_Scale))
                If .Dashed Then
                    P.DashStyle = Drawing2D.DashStyle.Dash
                    ' GDI+ measures dash and gap lengths in multiples of the pen width.
                    P.DashPattern = {10, 10}
                End If

                Dim SB As New SolidBrush(Get_Farbe(Aktiv, .C_Fill))
                Dim B As Brush = SB
                ' The highlight brush replaces the fill and also colours drill labels, since both
                ' use B.
                If IntHelper.I_Range(Items.IndexOf(Teil), Highlight_From, Highlight_To) Then
                    B = Brush_Callezarot
                End If
                Dim Poly = K.To_Polygon
                If Teil.Contour.Kind = SelectionKind.Engraving Then
                    G.DrawLines(P, Poly)
                End If
                ' The fill is drawn before the outline, so the outline stays visible on top.
                If Teil.Contour.Kind.IsInArray(SelectionKind.Part, SelectionKind.Hole) AndAlso Not .Dont_Fill Then
                    G.FillPolygon(B, Poly)
                End If
                If Teil.Contour.Kind.IsInArray(SelectionKind.Part, SelectionKind.Hole) Then
                    G.DrawPolygon(P, Poly)
                End If
                If Teil.Contour.Kind = SelectionKind.Drill Then
                    ' A new font is made for each drill item, sized by modul_paint.Scale, and
                    ' disposed once the label is centred on the contour's first point.
                    Dim FONT As Font = ControlFields.Create_Font(16 * modul_paint.Scale, "Segoe UI", FontStyle.Bold, Nothing)
                    Dim [DIM] As SizeF = G.MeasureString(.Text, FONT, 1000)
                    G.DrawString(.Text, FONT, B, CSng(K.First.X - [DIM].Width / 2), CSng(K.First.Y - [DIM].Height / 2))
                    FONT.Dispose()
                End If
                P.Dispose()
                SB.Dispose()
            End With
        Next
    End Sub

End Class
End Namespace
