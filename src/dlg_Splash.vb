' Renders the Logo resource into a 500 by 250 bitmap for the splash picture on load, and releases
' it when the form closes.
Namespace Calleza
Public NotInheritable Class dlg_Splash
    Private Sub _L(o As Object, e As EventArgs) Handles Me.Load
        Pic_Splash.BMP = New c_Vektorrenderer(Get_Res_Img("Logo")).Render_BMP(500, 250, False, 0, 1000, 1000)
    End Sub
    Private Sub _FC(o As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Pic_Splash.BMP = Nothing
    End Sub
End Class
End Namespace
