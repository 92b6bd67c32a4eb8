' One table cell: its text plus colour, font name and bold flag. The drawing font and its ascent
' offset are computed on first request and then cached.
Namespace Calleza
Public Class c_Zelle
    Public Data As String = ""
    Public Font_Name As String = ""
    Public Farbe As Color = Color.Black
    Public Bold As Boolean = False

    Private _Font As Font = Nothing
    Private _Font_Offset As Integer = Integer.MinValue

    Public Sub New(Data As String)
        Me.Data = Data
    End Sub
    Public Function Brush() As Brush
        Return New SolidBrush(Farbe)
    End Function
    ''' <summary>
    ''' Built once from H_Base times the paint scale, with Segoe UI given as the alternative to
    ''' Font_Name. Later changes to Font_Name, Bold or the scale do not reach the cached font.
    ''' </summary>
    Public Function Font(F As Font) As Font
        If _Font Is Nothing Then _Font = ControlFields.Create_Font(ControlFields.Height_2_Font(ControlFields.H_Base * modul_paint.Scale), Strings.Alt(Font_Name, "Segoe UI"), SelectObject(Bold, Drawing.FontStyle.Bold, Drawing.FontStyle.Regular), Nothing)
        Return _Font
    End Function
    Public Function Font_Offset(E As Graphics, F As Font) As Integer
        If _Font_Offset = Integer.MinValue Then
            ' Converts the cell ascent from design units to pixels: points per design unit times
            ' ascent, scaled by DpiY/72. For example, 12 pt with ascent 1854 of 2048 at 96 DPI
            ' gives about 14.
            _Font_Offset = E.DpiY / 72F * (F.SizeInPoints / F.FontFamily.GetEmHeight(F.Style) * F.FontFamily.GetCellAscent(F.Style))
        End If
        Return _Font_Offset
    End Function
End Class
End Namespace
