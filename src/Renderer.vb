' Lays out and draws a small markup language. The text is split into lines and words; words
' containing '[' are read as style, colour, indent, image or link tokens, and the remaining words
' are drawn left to right with wrapping at width W. With Measureonly set, the same layout runs but
' nothing is drawn, so the returned RenderResult gives the size the text needs and the links it
' contains. When Bild is given, only that bitmap is drawn or measured. Any exception ends
' rendering, and the partly filled result is returned.
Option Explicit On

Imports System.Math
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Collections.Generic
Namespace Calleza
Module Renderer


    Public Function Render(G As Graphics, BG As Brush, W As Int32, H As Int32, Text As String, Measureonly As Boolean, Optional ByVal X_Shift As Integer = 0, Optional ByVal Y_Shift As Integer = 0, Optional ByVal Bild As Bitmap = Nothing, Optional ByVal Scale As Double = 1) As RenderResult

        Dim R As New RenderResult



        Try


            Dim X0 As Int32 = 0

            ' X1 is one indent step, 25 pixels times the global modul_paint.Scale. X0 is the
            ' current indent, and DrawX is the x position of the next word.
            Dim X1 As Int32 = CInt(25 * modul_paint.Scale)
            Dim Zeilenumbruch_Next As Boolean = False
            ' MiH is the normal font size and NoH is the size used by [T] and [L]. NAx holds the
            ' size in effect and is multiplied by both modul_paint.Scale and Scale when a font is
            ' made.
            Dim MiH As Int32 = 14
            Dim NoH As Int32 = 26
            Dim NAx As Int32 = MiH

            Dim FTI As FontStyle = FontStyle.Regular
            Dim FNA As String = "Segoe UI"

            Dim MF As Font = ControlFields.Create_Font(NAx * modul_paint.Scale * Scale, FNA, FTI, Nothing)
            Dim Mono As Boolean = False


            Dim FB As Brush = Brushes.Black

            Dim DrawX As Int32 = 0
            ' OLD_Y is the height of the current line. It starts at the font height, is raised
            ' through AssignIfHigher when a token changes the font, and is reset after each source
            ' line.
            Dim OLD_Y As Double = MF.Height
            ' LX_Offset is the left edge that wrapped text returns to, moved right of an image
            ' when one is placed. LY_Offset is the top of the current line, and LY_Next is the
            ' bottom of the last image, used by [IMGEND].
            Dim LX_Offset As Int32 = 0
            Dim LY_Offset As Int32 = 0
            Dim LY_Next As Int32 = 0


            Dim FLK_On As Boolean = False

            Make_HQ(G)


            If Not IsNothing(Bild) Then
                If Measureonly Then
                    ' The measured size adds an 8-pixel margin on each side plus the shifts; for
                    ' example, a 100x50 bitmap with no shift measures 116x66.
                    R.Size = New Point4D(Bild.Width + 16 + X_Shift, Bild.Height + 16 + Y_Shift, 0, 0)
                Else
                    G.DrawImageUnscaled(Bild, 8 + X_Shift, 8 + Y_Shift)
                End If

                Return R

            End If

            Text = Text.Trim

            '------------------------------


            For Each TxtLine As String In Split_Str(Text, vbCrLf, False, False, False)

                For Each TxtWort As String In Split_Words(TxtLine)
                    Zeilenumbruch_Next = False
                    ''---------------------------
                    If TxtWort.Contains("[") Then

                        ' A word containing '[' is a control token. It only changes state and,
                        ' apart from [-], is blanked afterwards so it is not drawn.
                        Select Case TxtWort.ToUpperInvariant
                            Case "[]"
                                FTI = FontStyle.Regular
                                NAx = MiH
                                FB = Brushes.Black
                                ' [] resets the style. If the line already has text, it also marks
                                ' that the indent should drop one step at the end of this line.
                                Zeilenumbruch_Next = DrawX <> 0
                                FLK_On = False
                            Case "[<]" ' optisch Tab rückwärts
                                ' The indent never goes below 0; for example, with X1=25 and
                                ' X0=10, [<] gives 0.
                                X0 = Clamp(X0 - X1, 0, Integer.MaxValue)
                            Case "[<<]" 'Zeilenanfang links
                                X0 = 0
                            Case "[>]" ' optisch Tab vorwärts
                                X0 += X1
                                DrawX = LX_Offset + X0
                            Case "[B]" ' Bold
                                FTI = FTI Or FontStyle.Bold
                            Case "[BB]" ' Bold-Bold
                                FTI = FTI Or FontStyle.Bold
                                FB = Brushes.CornflowerBlue
                            Case "[BR]" ' Bold-Red
                                FTI = FTI Or FontStyle.Bold
                                FB = Brushes.Crimson
                            Case "[BS]" ' Bold-Schwarz
                                FTI = FTI Or FontStyle.Bold
                                FB = Brushes.Black
                            Case "[BG]" ' Bold-Grün
                                FTI = FTI Or FontStyle.Bold
                                FB = Brushes.Green
                            Case "[I]" ' Italic
                                FTI = FTI Or FontStyle.Italic
                            Case "[U]" ' Underline
                                FTI = FTI Or FontStyle.Underline
                            Case "[T]" ' Überschrift
                                FTI = FontStyle.Bold Or FontStyle.Italic
                                NAx = NoH
                            Case "[L]" ' Level (Klapptexte um Texte einzuklappen)
                                NAx = NoH

                                'Schriftfarben
                            Case "[RED]"
                                FB = Brushes.Crimson
                            Case "[BLUE]"
                                FB = Brushes.CornflowerBlue
                            Case "[GREEN]"
                                FB = Brushes.Green
                            Case "[ORANGE]"
                                FB = Brushes.Orange
                            Case "[GRAY]"
                                FB = Brushes.Gray
                            Case "[MONO]"
                                Mono = LY_Offset <> 0
                                FNA = "Consolas"
                            Case "[REG]"
                                Mono = False
                                FNA = "Segoe UI"
                            Case "[-]"
                                FTI = FontStyle.Regular
                                NAx = MiH
                                FB = Brushes.Black
                                X0 += X1
                                DrawX = LX_Offset + X0
                            ' Ends text flowing beside an image. The left edge returns to 0, and
                            ' the next text starts below the image if the image reaches lower than
                            ' the current line.
                            Case "[IMGEND]", "[PNGEND]", "[JPGEND]" '[Img]<x,y> (zeichnet ein Bild z.B. <arrow.png,40,40>

                                LX_Offset = 0
                                X0 = 0
                                If LY_Offset < LY_Next Then LY_Offset = LY_Next

                        End Select

                        'Links finden:
                        If Enthält(TxtWort, "[LINK") Then
                            ' A token such as [LINK,Target] starts a link, and its second comma
                            ' field becomes the target. While FLK_On is set, the following words
                            ' widen the link's hit area; [] clears the flag.
                            FTI = FontStyle.Italic Or FontStyle.Underline Or FontStyle.Bold
                            FB = Brushes.Green
                            R.Links.Add(New RenderLink(Remove(FieldAt(TxtWort, 1, ","c, ""), "]")))
                            FLK_On = LY_Offset <> 0
                        End If

                        ' Image tokens take the form [TYPE,name,width,height,add]. The sizes are
                        ' scaled, and a missing size reads as -1, which stays negative after
                        ' scaling. The image is placed at the current position, and text continues
                        ' 10 pixels to its right.
                        If Enthält(TxtWort, {"[IMG", "[PNG", "[JPG"}) AndAlso Not Enthält(TxtWort, "END]") Then
                            Dim Typ = Remove(FieldAt(TxtWort, 0, ","c, ""), "[")

                            Dim RF = FieldAt(TxtWort, 1, ","c, "")
                            Dim X = CInt(FieldDouble(TxtWort, 2, ","c, -1) * modul_paint.Scale * Scale)
                            Dim Y = CInt(FieldDouble(TxtWort, 3, ","c, -1) * modul_paint.Scale * Scale)
                            Dim add = CInt(FieldDouble(TxtWort, 4, ","c, 0))

                            If Not Measureonly AndAlso Gleich(Typ, "IMG") Then
                                G.DrawImage(New c_Vektorrenderer(Get_Res_Img(RF)).Render_BMP(X, Y, False, add, 1000, 1000), DrawX + X_Shift, LY_Offset + Y_Shift, X, Y)
                            End If

                            ' PNG and JPG files are loaded from the image directory by name and
                            ' type. When one size is negative, it is derived from the aspect
                            ' ratio; for example, a 200x100 file given width 50 gets height 25.
                            If Not Measureonly AndAlso ContainsAny(Typ, "PNG", "JPG") AndAlso File_Exists(AppPaths.Dirs.ImageDir & RF & "." & Typ) Then
                                Using I As New Bitmap(AppPaths.Dirs.ImageDir & RF & "." & Typ)
                                    If Y < 0 Then Y = X * (I.Height / I.Width)
                                    If X < 0 Then X = Y * (I.Width / I.Height)
                                    G.DrawImage(I, DrawX + X_Shift, LY_Offset + Y_Shift, X, Y)
                                End Using
                            End If

                            ' These offsets are updated in measure mode too, so measured and drawn
                            ' layouts match.
                            LX_Offset = DrawX + X + 10
                            DrawX = LX_Offset
                            LY_Next = LY_Offset + Y

                        End If
                        ' The font is rebuilt after every token, so a new size, face or style
                        ' takes effect for the following words.
                        MF = ControlFields.Create_Font(NAx * modul_paint.Scale * Scale, FNA, FTI, Nothing)
                        AssignIfHigher(MF.Height, OLD_Y)

                        If TxtWort <> "[-]" Then TxtWort = ""
                    End If
                    If TxtWort <> "" Then


                        '--------------------------------------------------
                        If TxtWort = "[-]" Then
                            ' [-] has already moved DrawX one indent step right; the dash is drawn
                            ' half a step to the left of that position.
                            If Not Measureonly Then G.DrawString("-", MF, FB, DrawX - X1 / 2 + X_Shift, LY_Offset + Y_Shift)

                        ElseIf Enthält(TxtWort, "ARROW;") Then
                            ' An arrow is a square the size of the current font, and DrawX
                            ' advances by that width.
                            If Not Measureonly Then G.DrawImage(Render_BMP("Arrow", NAx * modul_paint.Scale, NAx * modul_paint.Scale, LY_Offset <> 0, FieldDouble(TxtWort, 1, ";"c, 0), True), DrawX + X_Shift, LY_Offset + Y_Shift)
                            DrawX += NAx * modul_paint.Scale

                        Else

                            ' In monospace text, '#' stands for a space inside a word.
                            If Mono Then TxtWort = TxtWort.Replace("#", " ")
                            Dim W1 = Str_W(TxtWort, MF)

                            ' If the word would end past W, it moves to the next line at the
                            ' current left edge plus indent. A word wider than W is still drawn on
                            ' its new line.
                            If DrawX + W1 > W Then
                                LY_Offset += OLD_Y
                                DrawX = LX_Offset + X0
                            End If

                            ' The link's hit area receives one point below-left of the word before
                            ' drawing and one above-right after it, each with a 5-pixel border.
                            If FLK_On Then R.Links.Last.HitArea.Check(New Point4D(DrawX + X_Shift, LY_Offset + Y_Shift + OLD_Y + 5, 0, 0))

                            ' Lines whose top lies 100 pixels or more above the origin after
                            ' Y_Shift are not drawn, but they still count for layout and size.
                            If (Not Measureonly) AndAlso LY_Offset + Y_Shift > -100 Then G.DrawString(TxtWort, MF, FB, DrawX + X_Shift, LY_Offset + Y_Shift)

                            DrawX += W1

                            If FLK_On Then R.Links.Last.HitArea.Check(New Point4D(DrawX + X_Shift, LY_Offset + Y_Shift - 5, 0, 0))

                            ' The result's width is the rightmost x reached by any word.
                            AssignIfHigher(DrawX, R.Size.X)
                        End If
                    End If

                Next
                ' At the end of each source line, y advances by the line height and x returns to
                ' the left edge plus indent. The line height is then reset to the current font's
                ' height.
                If Zeilenumbruch_Next Then X0 = Clamp(X0 - X1, 0, Integer.MaxValue)

                LY_Offset += OLD_Y
                DrawX = LX_Offset + X0

                OLD_Y = MF.Height
                ' The result's height is the top of the next line, which is the bottom of the text
                ' laid out so far.
                R.Size.Y = LY_Offset
            Next

        Catch

        End Try

        Return R
    End Function


    ''' <summary>
    ''' Size holds the width in X and the height in Y. Links holds the links in the order they
    ''' appear in the text.
    ''' </summary>
    Public Class RenderResult
        Public Size As Point4D
        Public Links As New List(Of RenderLink)
    End Class

    Public Class RenderLink
        Public Target As String
        Public HitArea As New BoundingBox
        ''' <summary>
        ''' The target is stored with every ']' removed.
        ''' </summary>
        Public Sub New(ByVal LNK As String)
            Me.Target = Remove(LNK, "]")
        End Sub
    End Class


End Module


End Namespace
