Namespace Calleza
''' <summary>
''' One analog input of the machine window: name and value of Sensors channel I, red outside the
''' OK range; hidden unless Sensors.Show(I).
''' </summary>
Public Class AdcControl
    Inherits cB_USER
    Private ReadOnly I As Integer

    Public Sub New(Name As String, Parent As Control, I As Integer)
        Me.Name = Name
        Me.I = I
        Me.Size = New Size(ControlFields.H_Def() * 8, ControlFields.H_Def())
        DoubleBuffered = True
        Parent.Controls.Add(Me)
    End Sub

    ''' <summary>Shows the latest reading (called by the window's 100 ms timer).</summary>
    Public Sub Update_Value()
        Visible = CncMachine.Sensors.Show(I)
        If Visible Then Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        With CncMachine.Sensors
            Dim V As Double = .ReadVoltage(I)
            Dim OK As Boolean = V >= .OK_Min(I) AndAlso V <= .OK_Max(I)
            e.Graphics.Clear(BackColor)
            TextRenderer.DrawText(e.Graphics, .Name(I) & ": " & Microsoft.VisualBasic.Format(V, .Format_Str(I)), Font, ClientRectangle, If(OK, Color.Black, Color.Red), TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
        End With
    End Sub
End Class
End Namespace
