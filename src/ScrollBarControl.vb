' A vertical scroll bar drawn from rendered bitmaps: an up arrow, a down arrow, and a square
' slider whose top follows Value from 0 to Max. Dragging, clicking, the wheel and the Value setter
' all clamp to that range. Send_Change raises Changed only when Value differs from V_Old, the last
' value reported. When no button is down, hovering above or below the slider highlights the
' matching arrow.
Namespace Calleza
Public Class ScrollBarControl ' vertikaler Scrollbalken
    Inherits PicControlBase
    Public Property Max% = 0
    Private _Value% = 0
    <ComponentModel.Browsable(False), ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Value As Integer
        Get
            Return _Value
        End Get
        Set(value As Integer)
            ' The setter repaints even when the value is unchanged and never raises Changed; the
            ' handlers call Send_Change themselves.
            _Value = Clamp(value, 0, Max)
            Refresh()
        End Set
    End Property

    Public Sub New()
        DoubleBuffered = True
    End Sub

    Private Function Range%()
        ' This is the travel of the slider top. It is the height minus the slider (W) and both
        ' arrows (2*H). With Height 200 and W_Box 20 it is 200-20-20 = 160.
        Return Height - W() - 2 * H()
    End Function

    Private Function Slider_Pos%()
        ' Max 0 parks the slider just below the up arrow and avoids dividing by zero.
        If Max = 0 Then Return H()
        ' With Range 160, Max 100 and Value 50: 10 + 160/100*50 = 90.
        Return H() + Range() / Max * _Value
    End Function

    Private Sub _ME(o As Object, e As EventArgs) Handles MyBase.MouseEnter
        Focus()
    End Sub

    Private Sub _ML(o As Object, e As EventArgs) Handles MyBase.MouseLeave
        Set_UD(False, False)
    End Sub

    ''' <summary>
    ''' V_Old starts at Integer.MinValue, so the first Send_Change always raises Changed.
    ''' </summary>
    Private V_Old% = Integer.MinValue, V_Start% = 0, Y_Start% = 0
    Private Sub _MD(o As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        Y_Start = e.Y : V_Start = _Value
    End Sub

    Private UP As Boolean = False, DN As Boolean = False
    Private Sub _MM(o As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        ' A drag maps the pixel distance onto the value range. Dragging 40 px down from V_Start 20
        ' with Range 160 and Max 100 gives 20 + 40/160*100 = 45.
        If IsLeftButton(e) AndAlso IntHelper.SetIfDifferent(_Value, CInt(Clamp(V_Start + (e.Y - Y_Start) / Range() * Max, 0, Max))) Then
            Refresh()
            Send_Change()
        End If
        If IsNoButton(e) Then Set_UD(e.Y < Slider_Pos(), e.Y > Slider_Pos() + W())
    End Sub

    Private Sub _MU(o As Object, e As MouseEventArgs) Handles MyBase.MouseUp
        ' A release at the press height counts as a click. It steps one unit toward the pointer,
        ' or not at all when the pointer is exactly at Slider_Pos.
        If e.Y = Y_Start Then
            Value += Math.Sign(e.Y - Slider_Pos())
            Send_Change()
        End If
    End Sub

    Public Scrollfaktor As Integer = 1
    Public Sub HandleWheel(o As Object, e As MouseEventArgs) Handles MyBase.MouseWheel
        ' Only the sign of the product matters. A Scrollfaktor of 3 still moves one step, a
        ' negative one reverses the direction, and 0 stops wheel scrolling.
        Value -= Math.Sign(e.Delta * Scrollfaktor)
        Send_Change()
    End Sub

    Private Function W%()
        Return ControlFields.W_Box()
    End Function

    Private Function H%()
        ' Half the box width, rounded to an Integer: W_Box 20 gives 10.
        Return W() * 0.5
    End Function

    Private Sub _P(o As Object, e As PaintEventArgs) Handles MyBase.Paint
        ' Nothing is drawn while Max is 0.
        If Max = 0 Then Exit Sub
        e.Graphics.DrawImage(Renderhelper.Render_BMP("SB_UD", W(), H(), UP, 180, Enabled), 0, 1)
        e.Graphics.DrawImage(Renderhelper.Render_BMP("SB_UD", W(), H(), DN, 0, Enabled), 0, Height - H() - 1)
        e.Graphics.DrawImage(Renderhelper.Render_BMP("SB_Box", W(), W(), False, 0, Enabled), 0, Slider_Pos())
    End Sub

    Private Sub Set_UD(U As Boolean, D As Boolean)
        ' Returns early when nothing changed, so mouse moves over the same zone do not keep
        ' repainting.
        If UP = U AndAlso DN = D Then Exit Sub
        UP = U : DN = D
        Refresh()
    End Sub

    Public Event Changed(e As eInfo)
    Private Sub Send_Change()
        If IntHelper.SetIfDifferent(V_Old, Value) Then RaiseEvent Changed(New eInfo(Me, Value, 0, ""))
    End Sub
End Class
End Namespace
