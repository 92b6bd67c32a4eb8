' A horizontal slider that paints a white track and a coloured fill up to a grey square handle. It
' writes the formatted value, "% " and Txt over them. Value is a Double clamped from Min to Max
' and changed by dragging, clicking, the wheel or the setter. Send_Change reports only when the
' value differs from V_Old, through the local Changed event and Global_Events.Send_Change.
' Resize_Me sets the size and font. It runs on each global Translate event, when the slider
' becomes visible, and when Adjust_Width or Adjust_Height get a new value.
Namespace Calleza
Public Class _Slider
    Inherits PicControlBase
    Private My_SZ As New Size(-1, -1)
    Private _Value# = 0, Txt$ = ""
    ''' <summary>
    ''' With format "0" and padding 0, the value is shown rounded to a whole number: 45.6 is drawn
    ''' as "46".
    ''' </summary>
    Private Format_Str$ = "0", Format_Padding% = 0
    Public Sub New()
        DoubleBuffered = True
        AddHandler Global_Events.Translate, AddressOf Translate 'Größe anpassen
    End Sub

    Public Overloads Function Suggest_Width%()
        Return NominalSize.Width
    End Function

    Public Overloads Function Suggest_Height() As Object
        Return ControlFields.H_Def
    End Function

    Public Overloads Sub Adjust_Width(W%) 'wenn Breite nicht auf Vorschlag passte 
        If IntHelper.SetIfDifferent(My_SZ.Width, W) Then Resize_Me()
    End Sub

    Public Overloads Sub Adjust_Height(H%)
        If IntHelper.SetIfDifferent(My_SZ.Height, H) Then Resize_Me()
    End Sub

    Private Sub Resize_Me()
        ControlFields.Update_Font(Me, 1, False, False)
        ControlFields.U(Me, -1, -1, My_SZ.ScaledWidth(NominalSize), My_SZ.ScaledHeight(NominalSize), TriState.UseDefault, TriState.UseDefault, Nothing, Nothing, "NONE")
    End Sub

    Public Property Min As Double = 0
    Public Property Max As Double = 100
    <ComponentModel.Browsable(False), ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Value As Double
        Get
            Return _Value
        End Get
        Set(value As Double)
            ' Repaints only when Was_Diff returns True for the clamped value.
            If _Value.Was_Diff(Clamp(value, Min, Max)) Then Refresh()
        End Set
    End Property

    Private Function Range%()
        ' The handle is a square Height wide, so it can travel the width minus its own size. Width
        ' 200 and Height 20 give 180.
        Return Width - Height
    End Function

    Private Function Box_Pos%() 'start pos
        ' Min 0, Max 100 and Value 25 with Range 180 give 180/100*25 = 45 px. The result is
        ' converted to Integer.
        Return Range() / (Max - Min) * (_Value - Min)
    End Function

    Private Sub _ME(o As Object, e As EventArgs) Handles MyBase.MouseEnter
        Focus()
    End Sub

    ''' <summary>
    ''' Resize is handled here too, because Range and Box_Pos depend on the size and the drawing
    ''' must follow.
    ''' </summary>
    Private Sub _ML(o As Object, e As EventArgs) Handles MyBase.MouseLeave, MyBase.Resize
        Refresh()
    End Sub

    ''' <summary>
    ''' V_Old starts at Double.MinValue, so the first Send_Change always reports.
    ''' </summary>
    Private X_Start% = 0, V_Start# = 0, V_Old# = Double.MinValue
    Private Sub _MD(o As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        X_Start = e.X : V_Start = _Value
    End Sub

    Private Sub _MM(o As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        If IsLeftButton(e) Then
            ' A drag of 36 px with Range 180 and span 100 adds 20 to the value held at mouse-down.
            Value = V_Start + (e.X - X_Start) / Range() * (Max - Min)
            Send_Change()
        End If
    End Sub

    Private Sub _MU(o As Object, e As MouseEventArgs) Handles MyBase.MouseUp
        If e.X = X_Start Then
            ' A left click without movement steps one unit toward the pointer. Right and middle
            ' clicks set literal values that the setter still clamps, so Max 50 makes a right
            ' click give 50.
            If IsLeftButton(e) Then Value += Math.Sign(e.X - Box_Pos())
            If IsRightButton(e) Then Value = 100
            If IsMiddleButton(e) Then Value = 0
            Send_Change()
        End If
    End Sub

    Public Sub HandleWheel(o As Object, e As MouseEventArgs) Handles MyBase.MouseWheel
        ' Wheel_Dir on dlg_CNC gets a fresh Point4D before every wheel step.
        dlg_CNC.Wheel_Dir = New _Punkt.Point4D
        Value += Math.Sign(e.Delta)
        Send_Change()
    End Sub

    Private Sub _P(o As Object, e As PaintEventArgs) Handles MyBase.Paint
        Draw_Rounded_Box(e.Graphics, 0, 0, Width - 1, Height - 1, 6, Brushes.White, Pens.Black)
        ' Its right edge is Box_Pos + Height - 1, so the fill ends where the grey handle ends.
        Draw_Rounded_Box(e.Graphics, 0, 0, Box_Pos() + Height - 1, Height - 1, 6, Brush_Callezablau, Pens.Black)
        Draw_Rounded_Box(e.Graphics, Box_Pos(), 0, Height - 1, Height - 1, 6, Brushes.Gray, Pens.Black)
        ' The text starts 5 px from the left, and its vertical offset follows modul_paint.Scale.
        e.Graphics.DrawString(Microsoft.VisualBasic.Format(Value, Format_Str).PadLeft(Format_Padding) & "% " & Txt, Font, Brushes.Black, 5, 1 * modul_paint.Scale)
    End Sub

    Private Sub _VC(o As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' Becoming visible reruns Resize_Me, so size and font catch up with any changes made while
        ' hidden.
        If Visible Then Resize_Me()
    End Sub

    Private Sub Translate()
        Resize_Me()
    End Sub

    Public Event Changed(e As eInfo)

    Private Sub Send_Change()
        If V_Old.Was_Diff(Value) Then
            RaiseEvent Changed(New eInfo(Me, Value, 0, ""))
            Global_Events.Send_Change(New eInfo(Me, Value, 0, ""))
        End If
    End Sub

    Private Sub _Disposed(o As Object, e As EventArgs) Handles MyBase.Disposed
        ' Without this, the global Translate event would keep calling Resize_Me on a disposed
        ' slider.
        RemoveHandler Global_Events.Translate, AddressOf Translate
    End Sub
End Class
End Namespace
