' Saves and restores a form's bounds under the key from H_Screens(), in the CAM or CNC table that
' Screens() picks for the current mode.
Namespace Calleza
Module Bildschirm
    Public Screens_CAM As New Dictionary(Of String, _Punkt.Point4D)
    Public Screens_CNC As New Dictionary(Of String, _Punkt.Point4D)
    Public Function Screens() As Dictionary(Of String, _Punkt.Point4D)
        Screens = Screens_CAM : If CNC_Mode() Then Screens = Screens_CNC
    End Function

    Public Sub Save_Screen(ByVal F As Form, ByVal I As Integer)
        Dim XP As New _Punkt.Point4D : If Screens().ContainsKey(H_Screens()) Then XP = Screens()(H_Screens())
        ' When the form is maximized, the last normal bounds are kept and only marked by a
        ' negative height R, so Restore_Screen sets them before maximizing again.
        If F.WindowState = FormWindowState.Maximized Then
            XP.R = mathematik.Abs(XP.R) * -1
        Else
            XP = New _Punkt.Point4D(F.Location.X, F.Location.Y, F.Width, F.Height)
        End If
        Screens()(H_Screens()) = XP
    End Sub

    Public Sub Restore_Screen(ByVal F As Form, ByVal I As Integer)
        Dim XP As New _Punkt.Point4D : If Screens().ContainsKey(H_Screens()) Then XP = Screens()(H_Screens())

        Dim M As Boolean = XP.R < 0
        XP = _Punkt.Abs(XP)
        F.WindowState = FormWindowState.Normal

        Dim OK = False
        ' Stored bounds count only if both sides exceed 200 and the rectangle inset by 100 fits
        ' inside one screen: 50,60,800,600 needs 150,160,600,400 inside a screen's bounds.
        ' Otherwise the primary working area, shrunk by 20 on each side, is used.
        If XP.Z > 200 AndAlso XP.R > 200 Then
            For Each XS In System.Windows.Forms.Screen.AllScreens : OK.SetIfTrue(XS.Bounds.Contains(New Rectangle(XP.X + 100, XP.Y + 100, XP.Z - 200, XP.R - 200)), True) : Next

        End If

        If Not OK Then
            Dim XSA = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
            F.Location = New Point(XSA.Location.X + 20, XSA.Location.Y + 20)
            F.Size = New Size(XSA.Width - 40, XSA.Height - 40)
            Exit Sub
        End If

        F.Location = New Point(XP.X, XP.Y)
        F.Size = New Size(XP.Z, XP.R)
        If M Then F.WindowState = FormWindowState.Maximized
    End Sub

End Module
End Namespace
