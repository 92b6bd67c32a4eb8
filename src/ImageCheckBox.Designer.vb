Namespace Calleza
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ImageCheckBox
  Inherits cB_USER

  <System.Diagnostics.DebuggerNonUserCode()>
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing Then
        If Not (components Is Nothing) Then
          components.Dispose()
        End If
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  Private components As ComponentModel.IContainer

  <Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.SuspendLayout()
    '
    'my_checkbox
    '
    Me.AutoScaleMode = Windows.Forms.AutoScaleMode.None
    Me.BackColor = System.Drawing.Color.White
    Me.Name = "my_checkbox"
    Me.Size = New System.Drawing.Size(200, 23)
    Me.ResumeLayout(False)

  End Sub

End Class
End Namespace
