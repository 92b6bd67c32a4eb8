Namespace Calleza
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SteppedNumberBox
    Inherits cB_USER

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Txt = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Txt
        '
        Me.Txt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.Txt.Location = New System.Drawing.Point(0, 0)
        Me.Txt.Margin = New System.Windows.Forms.Padding(4)
        Me.Txt.Name = "Txt"
        Me.Txt.Size = New System.Drawing.Size(100, 20)
        Me.Txt.TabIndex = 0
        Me.Txt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_UD
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Txt)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "_UD"
        Me.Size = New System.Drawing.Size(120, 20)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Txt As TextBox
End Class
End Namespace
