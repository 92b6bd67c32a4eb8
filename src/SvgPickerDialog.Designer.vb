Namespace Calleza
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SvgPickerDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SvgPickerDialog))
        Me.Btn_Add_SVG_Pic = New Calleza.ImageButton()
        CType(Me.Btn_Add_SVG_Pic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_Add_SVG_Pic
        '
        Me.Btn_Add_SVG_Pic.PicSpec = "Plus"
        Me.Btn_Add_SVG_Pic.Align = Calleza.Alignment.C
        Me.Btn_Add_SVG_Pic.ConfigText = ""
        Me.Btn_Add_SVG_Pic.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Btn_Add_SVG_Pic.LayoutKey = ""
        Me.Btn_Add_SVG_Pic.Location = New System.Drawing.Point(0, 0)
        Me.Btn_Add_SVG_Pic.Name = "Btn_Add_SVG_Pic"
        Me.Btn_Add_SVG_Pic.Size = New System.Drawing.Size(160, 40)
        Me.Btn_Add_SVG_Pic.SourceText = "Btn_Add_SVG_Pic"
        Me.Btn_Add_SVG_Pic.NominalSize = New System.Drawing.Size(160, 40)
        Me.Btn_Add_SVG_Pic.TabIndex = 0
        Me.Btn_Add_SVG_Pic.TabStop = False
        Me.Btn_Add_SVG_Pic.Tag = ""
        '
        'SvgPickerDialog
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(160, 40)
        Me.Controls.Add(Me.Btn_Add_SVG_Pic)
        Me.Name = "dlg_BS"
        Me.SourceText = "dlg_BS"
        Me.TopMost = True
        CType(Me.Btn_Add_SVG_Pic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Btn_Add_SVG_Pic As Calleza.ImageButton

End Class
End Namespace
