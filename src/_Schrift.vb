Imports System.Drawing.Drawing2D
Namespace Calleza
''' <summary>
''' All glyphs known to the program: single-stroke fonts from the Font_* resources and the .dat files
''' of the fonts folder, and TrueType glyphs made on first use. Glyph outlines are in units where the
''' text height is 1000 and the baseline is Y 0; Width is the advance relative to the height.
''' </summary>
Public Class _Schrift
    Public Glyphs As New List(Of _Char)

    Public Sub New(Laden As Boolean)
        If Not Laden Then Exit Sub
        For Each R As String In IO_funktionen.List_Res("Font_")
            Serialize(New BinaryFile(Get_Res(R), True, R))
        Next
        For Each D As String In List_Files(AppPaths.Dirs.Fonts, "*.dat", True, True)
            Serialize(New BinaryFile(D, True, False, False, True, False))
        Next
    End Sub

    ''' <summary>
    ''' A font file is the glyph count and the glyphs. Reading appends; the file is closed at the end.
    ''' </summary>
    Public Sub Serialize(F As BinaryFile)
        If F.IsReading Then
            For I As Integer = 0 To F.ReadInt() - 1
                Glyphs.Add(New _Char(F))
            Next
        Else
            F.IoInt(Glyphs.Count)
            For Each C As _Char In Glyphs
                C.Serialize(F)
            Next
        End If
        F.Close()
    End Sub

    Private Function Is_Stroke_Font(Name As String) As Boolean
        Return Glyphs.Any(Function(x) x.Font.Stroke AndAlso x.Font.FamilyName = Name)
    End Function

    ''' <summary>
    ''' The glyph of C in font F. Single-stroke fonts match by family; TrueType glyphs also by bold and
    ''' italic and are made when first asked for. Nothing when a single-stroke font lacks the character.
    ''' </summary>
    Public Function Suchen(C As String, F As _Font) As _Char
        Dim Stroke As Boolean = F.Stroke OrElse Is_Stroke_Font(F.FamilyName)
        Suchen = Glyphs.Find(Function(x) x.Character = C AndAlso x.Font.FamilyName = F.FamilyName AndAlso (Stroke OrElse (x.Font.Bold = F.Bold AndAlso x.Font.Italic = F.Italic)))
        If Suchen Is Nothing AndAlso Not Stroke AndAlso C <> "" AndAlso C <> ChrW(0) Then
            Suchen = TrueType_Glyph(C, F)
            Glyphs.Add(Suchen)
        End If
    End Function

    Private Function TrueType_Glyph(C As String, F As _Font) As _Char
        Const Em As Single = 1000
        TrueType_Glyph = New _Char(C, New _Font(F.FamilyName, F.Bold, F.Italic, False), 1)
        Dim Style As FontStyle = FontStyle.Regular
        If F.Bold Then Style = Style Or FontStyle.Bold
        If F.Italic Then Style = Style Or FontStyle.Italic
        Dim FF As FontFamily
        Try
            FF = New FontFamily(F.FamilyName)
        Catch ex As ArgumentException
            FF = FontFamily.GenericSansSerif
        End Try
        If Not FF.IsStyleAvailable(Style) Then Style = FontStyle.Regular
        Dim Ascent As Double = FF.GetCellAscent(Style) / FF.GetEmHeight(Style) * Em
        Dim SF As New StringFormat(StringFormat.GenericTypographic)
        SF.FormatFlags = SF.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces

        Using GP As New GraphicsPath
            GP.AddString(C, FF, Style, Em, New PointF(0, 0), SF)
            If GP.PointCount > 0 Then
                GP.Flatten(New Matrix, 1)
                Dim K As Contour2 = Nothing
                Dim Pts() As PointF = GP.PathPoints, Typ() As Byte = GP.PathTypes
                For I As Integer = 0 To Pts.Length - 1
                    ' Y turns upward with the baseline at 0.
                    Dim P As New _Punkt.Point4D(Pts(I).X, Ascent - Pts(I).Y, 0, 0)
                    If (Typ(I) And 7) = 0 Then
                        K = New Contour2
                        TrueType_Glyph.Contours.Add(K)
                    End If
                    K.Add(P)
                    If (Typ(I) And &H80) <> 0 AndAlso Not _Punkt.XY_Gleich(K.First, P) Then K.Add(K.First)
                Next
            End If
        End Using
        Using BMP As New Bitmap(1, 1), G As Graphics = Graphics.FromImage(BMP), FN As New Font(FF, Em, Style, GraphicsUnit.Pixel)
            TrueType_Glyph.Width = G.MeasureString(C, FN, New PointF(0, 0), SF).Width / Em
        End Using
    End Function

    Public Sub Delete_Font(F As _Font)
        Glyphs.RemoveAll(Function(x) x.Font.FamilyName = F.FamilyName)
    End Sub

    Public Sub Order_Optimize(F As _Font)
        For Each C As _Char In Glyphs.Where(Function(x) x.Font.FamilyName = F.FamilyName)
            C.Order_Optimize()
        Next
    End Sub

    ''' <summary>
    ''' The project's font cache: the glyphs the texts of the project use, so a project opens with its
    ''' letters even where a font is missing.
    ''' </summary>
    Public Sub Export_Used_Chars(F As BinaryFile)
        Dim Used As List(Of _Char) = Glyphs.Where(Function(G) Texte.Any(Function(T) T.Text.Any(Function(C) C.Character = G.Character AndAlso C.Font.FamilyName = G.Font.FamilyName))).ToList
        F.IoInt(Used.Count)
        For Each C As _Char In Used
            C.Serialize(F)
        Next
    End Sub
    Public Sub Import_Used_Chars(F As BinaryFile)
        For I As Integer = 0 To F.ReadInt() - 1
            Dim C As New _Char(F)
            If Not Glyphs.Any(Function(x) x.Character = C.Character AndAlso x.Font.FamilyName = C.Font.FamilyName AndAlso x.Font.Bold = C.Font.Bold AndAlso x.Font.Italic = C.Font.Italic) Then Glyphs.Add(C)
        Next
    End Sub
End Class
End Namespace
