Namespace Calleza
Public Class dlg_Test

    Private Sub Dialog_Load(o As Object, e As System.EventArgs) Handles MyBase.Load

        ' Renders the drawing file at a fixed path into a bitmap sized to the picture's current
        ' dimensions.
        TestPicture.BMP = New c_Vektorrenderer("D:\Tool.dxf").Render_BMP(TestPicture.Width, TestPicture.Height, False, 0.0, 1000, 1000)

    End Sub

End Class
End Namespace
