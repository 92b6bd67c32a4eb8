' Declares shared state for the main window form: public displacement values as Doubles, an
' external Process reference, and the designer's component container.
Option Explicit On

Namespace Calleza
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

    Public TS_DX As Double  'Verschiebungs-variablen bei mausradscroll und Cursor-Tasten
    Public TS_DY As Double
    Public TS_DA As Double


    Public DXF_Edit_Process As Process


    Private components As System.ComponentModel.IContainer

End Class
End Namespace
