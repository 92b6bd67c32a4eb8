Namespace Calleza
''' <summary>
''' Shows a vector picture: PicSpec is "Name;Angle" (e.g. "Arrow;135"), drawn like an ImageButton's
''' picture, without the button face.
''' </summary>
Public Class PictureControl
    Inherits PicControlBase

    Private _PicSpec As String = ""
    Public Property PicSpec As String
        Get
            Return _PicSpec
        End Get
        Set(value As String)
            _PicSpec = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(pe As PaintEventArgs)
        If PicSpec <> "" AndAlso Width > 1 AndAlso Height > 1 Then
            BMP = New c_Vektorrenderer(Bis_First(PicSpec, ";"c, False)).Render_BMP(Width, Height, Enabled, FieldDouble(PicSpec, 1, ";"c, 0))
        End If
        MyBase.OnPaint(pe)
    End Sub
End Class
End Namespace
