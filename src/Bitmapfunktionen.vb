' Loads, copies, draws on and exports System.Drawing bitmaps for the rest of the program. BMP_Load
' brings every loaded image to 24bpp RGB by redrawing it through BMP_Copy, and BMP_Copy draws
' through a Graphics object made by BMP_Graphics, whose quality settings come from
' Graphics_Update_Quality. Desaturate_and_Lighten edits raw pixel bytes through a BitmapBuffer.
' JPG_PNG writes a bitmap to two shared temp files and picks the smaller format.
Namespace Calleza
Module Bitmapfunktionen

    ''' <summary>
    ''' If the file cannot be opened, the exception is swallowed and the 1x1 24bpp placeholder
    ''' created first is returned, so callers never get Nothing.
    ''' </summary>
    Public Function BMP_Load(D As String) As Bitmap
        BMP_Load = New Bitmap(1, 1, Drawing.Imaging.PixelFormat.Format24bppRgb)
        Try
            BMP_Load = New Bitmap(D)
        Catch ex As Exception

        End Try

        ' Any other pixel format is redrawn at the same size with nearest-neighbour sampling, so
        ' pixels are copied without blending. The loaded source is then disposed, which also
        ' releases its handle on the file.
        If BMP_Load.PixelFormat <> Drawing.Imaging.PixelFormat.Format24bppRgb Then
            Dim Src As Bitmap = BMP_Load
            BMP_Load = BMP_Copy(Src, , , Drawing2D.InterpolationMode.NearestNeighbor)
            Src.Dispose()
        End If

    End Function
    Public Function BMP_Load_Flip(D As String) As Bitmap
        BMP_Load_Flip = BMP_Load(D)
        ' The flip is done in place on the loaded bitmap and mirrors it top to bottom.
        BMP_Load_Flip.RotateFlip(RotateFlipType.RotateNoneFlipY)
    End Function

    Public Function BMP_Copy(B As Bitmap,
                             Optional W As Integer = -1,
                             Optional H As Integer = -1,
                             Optional Interpolation As Drawing2D.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic,
                             Optional White_Rect As Boolean = False) As Bitmap

        ' The value -1 keeps the source size, so BMP_Copy(B) gives a plain 24bpp copy. Other sizes
        ' stretch the whole source into W x H.
        If W = -1 Then W = B.Width
        If H = -1 Then H = B.Height
        BMP_Copy = New Bitmap(W, H, Drawing.Imaging.PixelFormat.Format24bppRgb)
        Dim G = BMP_Graphics(BMP_Copy, Interpolation)
        G.DrawImage(B, New Rectangle(0, 0, W, H), New Rectangle(0, 0, B.Width, B.Height), GraphicsUnit.Pixel)
        ' W - 1 and H - 1 keep the right and bottom edges of the one-pixel border inside the
        ' bitmap.
        If White_Rect Then G.DrawRectangle(System.Drawing.Pens.White, 0, 0, W - 1, H - 1)
        G.Dispose()

    End Function

    Public Function BMP_HQ_Graphics(B As Bitmap) As Graphics
        BMP_HQ_Graphics = BMP_Graphics(B, Drawing2D.InterpolationMode.HighQualityBicubic, Drawing2D.SmoothingMode.HighQuality, Drawing2D.CompositingQuality.HighQuality, Drawing.Text.TextRenderingHint.ClearTypeGridFit)
    End Function

    Public Function BMP_Graphics(B As Bitmap,
                                 Optional Interpolation As Drawing2D.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic,
                                 Optional Smoothing As Drawing2D.SmoothingMode = Drawing2D.SmoothingMode.None,
                                 Optional Compositing As Drawing2D.CompositingQuality = Drawing2D.CompositingQuality.Invalid,
                                 Optional Textrendering As Drawing.Text.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit) As Graphics

        BMP_Graphics = Graphics.FromImage(B)

        Graphics_Update_Quality(BMP_Graphics, Interpolation, Smoothing, Compositing, Textrendering)

    End Function

    Public Sub Graphics_Update_Quality(ByRef G As Graphics,
                                       Optional Interpolation As Drawing2D.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic,
                                       Optional Smoothing As Drawing2D.SmoothingMode = Drawing2D.SmoothingMode.None,
                                       Optional Compositing As Drawing2D.CompositingQuality = Drawing2D.CompositingQuality.Invalid,
                                       Optional Textrendering As Drawing.Text.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit)
        With G
            .InterpolationMode = Interpolation
            .SmoothingMode = Smoothing
            .CompositingQuality = Compositing
            .TextRenderingHint = Textrendering
        End With
    End Sub

    ''' <summary>
    ''' Only 24bpp RGB and 32bpp ARGB are processed. Any other format returns the input object
    ''' itself, not a copy.
    ''' </summary>
    Public Function Desaturate_and_Lighten(B As Bitmap, Optional Lighten As Boolean = True) As Bitmap
        If IsNotInArray(B.PixelFormat, Drawing.Imaging.PixelFormat.Format24bppRgb, Drawing.Imaging.PixelFormat.Format32bppArgb) Then
            Desaturate_and_Lighten = B
        Else
            Dim BMP As New BitmapBuffer(B, True)
            ' p is the byte step per pixel: 3 for 24bpp and 4 for 32bpp, where the fourth byte
            ' (alpha) is left untouched.
            Dim p As Byte = SelectInt(BMP.Format = Drawing.Imaging.PixelFormat.Format24bppRgb, 3, 4)

            For LX = 0 To BMP.PixelWidth - 1
                For LY = 0 To BMP.PixelHeight - 1
                    Dim S As Integer = 0
                    For i = 0 To 2 : S += BMP.Array(LX * p + i + LY * BMP.Stride) : Next
                    ' Integer assignment rounds the average, for example (100+101+101)/3 = 100.67
                    ' becomes 101. A pure black pixel (sum 0) is turned white.
                    S /= 3
                    If S = 0 Then S = 255
                    ' Lightening moves the grey halfway to white, for example 100 becomes 100 +
                    ' 77.5 = 177.5, stored as 178.
                    If Lighten Then S += (255 - S) * 0.5
                    For i = 0 To 2 : BMP.Array(LX * p + i + LY * BMP.Stride) = S : Next
                Next
            Next

            Desaturate_and_Lighten = BMP.ToBitmap
        End If
    End Function

    Public Function JPG_PNG(ByRef BMP As Bitmap) As String
        If BMP Is Nothing Then Return ""
        ' Old temp files are removed first, so sizes compared below come from this call's writes.
        File_Delete(AppPaths.Files.Temp_JPG)
        File_Delete(AppPaths.Files.Temp_PNG)
        Try
            BMP.Save(AppPaths.Files.Temp_JPG, Imaging.ImageFormat.Jpeg)
            BMP.Save(AppPaths.Files.Temp_PNG, Imaging.ImageFormat.Png)
            ' JPEG is chosen only when the PNG is more than 1.5 times its size, for example JPG
            ' 100 KB and PNG 160 KB gives 150 < 160, so JPEG is used. Any save error leads to an
            ' empty string.
            If File_Size(AppPaths.Files.Temp_JPG) * 1.5 < File_Size(AppPaths.Files.Temp_PNG) Then Return AppPaths.Files.Temp_JPG
            Return AppPaths.Files.Temp_PNG
        Catch ex As Exception

        End Try
        Return ""
    End Function


End Module
End Namespace
