Namespace Calleza
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HotkeyDialog
    Inherits Calleza.DialogForm

    'Form overrides dispose to clean up the component list.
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
        Me.HotkeyPanel = New Global.PanelControl()
        Me.HK_TAB = New Global.TabControl()
        Me.SuspendLayout()
        '
        'HotkeyPanel
        '
        Me.HotkeyPanel.Location = New System.Drawing.Point(308, 0)
        Me.HotkeyPanel.LayoutKey = ""
        Me.HotkeyPanel.Name = "HK_PNL"
        Me.HotkeyPanel.Size = New System.Drawing.Size(139, 100)
        Me.HotkeyPanel.TabIndex = 3
        '
        'HK_TAB
        '
        Me.HK_TAB.ConfigText = "TAB"
        Me.HK_TAB.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.HK_TAB.Location = New System.Drawing.Point(0, 0)
        Me.HK_TAB.LayoutKey = ""
        Me.HK_TAB.Margin = New System.Windows.Forms.Padding(4)
        Me.HK_TAB.Name = "HK_TAB"
        Me.HK_TAB.Size = New System.Drawing.Size(301, 270)
        Me.HK_TAB.SourceText = ""
        Me.HK_TAB.NominalSize = New System.Drawing.Size(100, 100)
        Me.HK_TAB.Tabcolor = System.Drawing.Color.White
        Me.HK_TAB.TabIndex = 4
        Me.HK_TAB.Tabs = "HK_TAB_Create;HK_TAB_Select;HK_TAB_Modify;HK_TAB_Prop;HK_TAB_OS;HK_TAB_Other"
        '
        'HotkeyDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(487, 309)
        Me.Controls.Add(Me.HK_TAB)
        Me.Controls.Add(Me.HotkeyPanel)
        Me.Name = "dlg_HK"
        Me.SourceText = "dlg_HK"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HotkeyPanel As Global.PanelControl
    Friend WithEvents HK_TAB As Global.TabControl

End Class
End Namespace
