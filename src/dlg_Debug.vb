Namespace Calleza
''' <summary>Debug window (F7): shows the debug log Debugging.DB_TXT, newest entry first.</summary>
Public Class dlg_Debug
    Inherits Form

    Private ReadOnly Log As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9)}
    Private WithEvents T_Refresh As New Timer With {.Interval = 500}

    Public Sub New()
        Name = "dlg_Debug"
        Text = "Debug"
        ClientSize = New Size(600, 400)
        Controls.Add(Log)
    End Sub

    Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
        Debugging.DebugWindow = Visible
        T_Refresh.Enabled = Visible
    End Sub

    Private Sub T_Refresh_T(o As Object, e As EventArgs) Handles T_Refresh.Tick
        If Log.Text <> Debugging.DB_TXT Then Log.Text = Debugging.DB_TXT
    End Sub

    ' Closing only hides the window, so F7 can show it again.
    Private Sub _FC(o As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then e.Cancel = True : Hide()
    End Sub
End Class
End Namespace
