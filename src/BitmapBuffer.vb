' Copies a bitmap's pixel bytes into a managed array, where pixels are read and written by byte
' offset, and later copies the array back to produce a bitmap or a PNG file. Every constructor
' sizes the array through Init, which locks the image and records stride and byte count; the
' constructors that take an image then fill the array from the locked bits. The accessors read and
' write blue, green and red at offsets 0, 1 and 2 of each pixel. Save needs Data still locked, as
' the size constructor leaves it or as passing Unlock as False does.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Namespace Calleza
Public Class BitmapBuffer
    Public Image As Bitmap = Nothing
    Public Stride As Integer
    Public Size As Integer
    Public Array() As Byte
    Public PixelWidth, PixelHeight As Integer
    Public Format As PixelFormat
    Public Data As BitmapData = Nothing
    Sub New(BMP As Bitmap, Optional Unlock As Boolean = True)
        ' Formats other than 24-bit and 32-bit ARGB are drawn into a new 24-bit bitmap, so every
        ' pixel starts with its B, G, R bytes.
        If BMP.PixelFormat = PixelFormat.Format24bppRgb OrElse BMP.PixelFormat = PixelFormat.Format32bppArgb Then
            Me.Image = BMP
        Else
            Me.Image = New Bitmap(BMP.Width, BMP.Height, PixelFormat.Format24bppRgb)
            Using G As Graphics = Graphics.FromImage(Me.Image)
                G.DrawImage(BMP, 0, 0)
            End Using
        End If
        PixelWidth = Me.Image.Width : PixelHeight = Me.Image.Height
        ' Unlock True locks read-only and releases the lock right after the copy; False keeps a
        ' read-write lock on Data, so Save can later write the array back.
        Init(If(Unlock, ImageLockMode.[ReadOnly], ImageLockMode.ReadWrite))
        Marshal.Copy(Data.Scan0, Array, 0, Size)
        If Unlock Then Me.Image.UnlockBits(Data)
    End Sub

    Sub New(D As String)
        ' The extra Owned argument selects the private overload, which disposes the loaded file
        ' bitmap only when it was converted; a bitmap used directly stays on as Image.
        Me.New(DirectCast(System.Drawing.Image.FromFile(D), Bitmap), True, True)
    End Sub

    Private Sub New(BMP As Bitmap, Unlock As Boolean, Owned As Boolean)
        Me.New(BMP, Unlock)
        If Owned AndAlso Me.Image IsNot BMP Then BMP.Dispose()
    End Sub

    Sub New(LX As Integer, LY As Integer, Optional Format As PixelFormat = PixelFormat.Format24bppRgb, Optional Def As Integer = -1)
        Me.PixelWidth = LX : Me.PixelHeight = LY
        Image = New Bitmap(LX, LY, Format)
        Init(ImageLockMode.ReadWrite)
        If Def <> -1 Then
            ' Fills every byte, stride padding and any alpha byte included; with the default -1
            ' the new array stays all zero and is not read from the bitmap.
            For i As Integer = 0 To Size - 1 : Array(i) = Def : Next
        End If
    End Sub

    Sub Init(Lock As ImageLockMode)
        Me.Format = Image.PixelFormat
        Data = Image.LockBits(New Rectangle(0, 0, PixelWidth, PixelHeight), Lock, Format)
        Stride = Data.Stride
        ' Size includes row padding: a 10-pixel 24-bit row needs 30 bytes but has stride 32, so 5
        ' rows give 160 bytes.
        Size = Stride * Data.Height
        ReDim Array(Size - 1)
    End Sub

    Sub Save(D As String, Optional Array() As Byte = Nothing)
        If Array Is Nothing Then Array = Me.Array
        Marshal.Copy(Array, 0, Data.Scan0, Size)
        Image.UnlockBits(Data)
        ' Writes PNG whatever extension D has, then disposes Image, so this buffer cannot be saved
        ' or converted from that image again.
        Image.Save(D, ImageFormat.Png)
        Image.Dispose()
    End Sub

    Function ToBitmap() As Bitmap
        ' Each call replaces Image with a fresh bitmap without disposing the previous one, and
        ' returns it already unlocked.
        Image = New Bitmap(PixelWidth, PixelHeight, Format)
        Data = Image.LockBits(New Rectangle(0, 0, PixelWidth, PixelHeight), ImageLockMode.ReadWrite, Format)
        Marshal.Copy(Array, 0, Data.Scan0, Size)
        Image.UnlockBits(Data)
        Return Image
    End Function

    ''' <summary>
    ''' Example: 24-bit pixel (2,1) with stride 32 is at 32 + 6 = 38. Coordinates outside the image
    ''' map to 0, so they read and write pixel (0,0).
    ''' </summary>
    Function PixelOffset(IX As Integer, IY As Integer) As Integer
        If IX < 0 OrElse IY < 0 OrElse IX >= PixelWidth OrElse IY >= PixelHeight Then Return 0
        ' GetPixelFormatSize gives bits per pixel, so the step is 3 bytes for 24-bit and 4 for
        ' 32-bit ARGB.
        Return IY * Stride + IX * (System.Drawing.Image.GetPixelFormatSize(Format) \ 8)
    End Function

    Function RedAt(IX As Integer, IY As Integer) As Byte
        Return Array(PixelOffset(IX, IY) + 2)
    End Function

    Function GreenAt(IX As Integer, IY As Integer) As Byte
        Return Array(PixelOffset(IX, IY) + 1)
    End Function

    Function BlueAt(IX As Integer, IY As Integer) As Byte
        Return Array(PixelOffset(IX, IY))
    End Function

    Function GetColor(IX As Integer, IY As Integer) As Color
        Return Color.FromArgb(RedAt(IX, IY), GreenAt(IX, IY), BlueAt(IX, IY))
    End Function

    Function GP_Gray(IX As Integer, IY As Integer) As Byte
        ' Each channel is divided as a Double before summing and CByte rounds the total: B=1, G=1,
        ' R=0 gives 0.67, stored as 1.
        Return CByte(BlueAt(IX, IY) / 3 + GreenAt(IX, IY) / 3 + RedAt(IX, IY) / 3)
    End Function

    Function Is_Black(IX As Integer, IY As Integer) As Boolean
        Return BlueAt(IX, IY) = 0 AndAlso GreenAt(IX, IY) = 0 AndAlso RedAt(IX, IY) = 0
    End Function

    Sub SetPixel(IX As Integer, IY As Integer, C As Color)
        SetPixel(IX, IY, C.R, C.G, C.B)
    End Sub

    ''' <summary>
    ''' Only R is required, so SetPixel(x, y, 255) writes pure red; in 32-bit images the alpha byte
    ''' is left as it was.
    ''' </summary>
    Sub SetPixel(IX As Integer, IY As Integer, R As Byte, Optional G As Byte = 0, Optional B As Byte = 0)
        Dim Ad As Integer = PixelOffset(IX, IY)
        Array(Ad) = B
        Array(Ad + 1) = G
        Array(Ad + 2) = R
    End Sub

    Sub SetPixelIf(C As Boolean, IX As Integer, IY As Integer, R As Byte, Optional G As Byte = 0, Optional B As Byte = 0)
        If C Then SetPixel(IX, IY, R, G, B)
    End Sub
End Class
End Namespace
