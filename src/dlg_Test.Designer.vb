Namespace Calleza
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_Test
    Inherits DialogForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TestPicture = New PicControlBase()
        CType(Me.TestPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TestPicture
        '
        Me.TestPicture.BackColor = System.Drawing.Color.White
        Me.TestPicture.ConfigText = ""
        Me.TestPicture.Location = New System.Drawing.Point(12, 12)
        Me.TestPicture.LayoutKey = ""
        Me.TestPicture.Name = "TST_Pic"
        Me.TestPicture.Size = New System.Drawing.Size(600, 1000)
        Me.TestPicture.SourceText = ""
        Me.TestPicture.NominalSize = New System.Drawing.Size(600, 1000)
        Me.TestPicture.TabIndex = 1
        Me.TestPicture.TabStop = False
        '
        'dlg_Test
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(619, 1033)
        Me.Controls.Add(Me.TestPicture)
        Me.Name = "dlg_Test"
        Me.Text = "dlg_Test"
        CType(Me.TestPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TestPicture As PicControlBase
End Class
End Namespace
