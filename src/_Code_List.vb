Namespace Calleza
''' <summary>
''' The loaded program's lines around the current line (CncMachine.Aktuelle_Zeile, marked); a
''' click picks a line (Change event with its Index), the wheel scrolls.
''' </summary>
Public Class _Code_List
    Inherits cB_USER

    Private _Items As New List(Of c_Code_Line)
    Private First As Integer
    Private Shown As Integer = -1

    Public Sub New()
        DoubleBuffered = True
    End Sub

    Public Property Items As List(Of c_Code_Line)
        Get
            Return _Items
        End Get
        Set(value As List(Of c_Code_Line))
            _Items = If(value, New List(Of c_Code_Line))
            First = 0 : Shown = -1
            Invalidate()
        End Set
    End Property

    Private Function Zeilenhöhe() As Integer
        Return Math.Max(Font.Height, 1)
    End Function

    ''' <summary>Keeps the current line in view; repaints only when it moved.</summary>
    Public Sub Update_Line()
        Dim Z As Integer = CncMachine.Aktuelle_Zeile
        If Z = Shown Then Exit Sub
        Shown = Z
        Dim N As Integer = Math.Max(Height \ Zeilenhöhe(), 1)
        If Z < First OrElse Z >= First + N Then First = Math.Max(0, Z - N \ 3)
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        e.Graphics.Clear(BackColor)
        Dim H As Integer = Zeilenhöhe()
        For I As Integer = First To Math.Min(_Items.Count - 1, First + Height \ H)
            Dim R As New Rectangle(0, (I - First) * H, Width, H)
            With _Items(I)
                If I = CncMachine.Aktuelle_Zeile Then e.Graphics.FillRectangle(Brushes.LightSteelBlue, R)
                Dim T As String = (I + 1) & ": " & .CMD & If(.Comment <> "", " (" & .Comment & ")", "")
                TextRenderer.DrawText(e.Graphics, T, Font, R, If(.Invalid, Color.Red, ForeColor), TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
            End With
        Next
    End Sub

    Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
        First = Math.Max(0, Math.Min(First - Math.Sign(e.Delta) * 3, _Items.Count - 1))
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
        Dim I As Integer = First + e.Y \ Zeilenhöhe()
        If I < 0 OrElse I >= _Items.Count Then Exit Sub
        Global_Events.Send_Change(New eInfo(Me, I, 0, _Items(I).CMD) With {.Index = I, .Button = e.Button, .EVNT = UiEvent.M_L_Click})
    End Sub
End Class
End Namespace
