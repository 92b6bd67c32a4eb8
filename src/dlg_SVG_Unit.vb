Namespace Calleza
''' <summary>
''' Asks which unit one SVG user unit stands for and returns its length in mm. Each choice shows the
''' size the drawing would get.
''' </summary>
Public Class dlg_SVG_Unit
    Inherits Form

    Private Shared ReadOnly Einheiten As String() = {"px (96 dpi)", "px (72 dpi)", "pt", "mm", "cm", "inch"}
    Private Shared ReadOnly Faktoren As Double() = {25.4 / 96, 25.4 / 72, 25.4 / 72, 1, 10, 25.4}
    Private Auswahl As Double = 1

    Public Function Get_Scale(D As DxfDrawing) As Double
        Controls.Clear()
        Text = "SVG"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        AutoSize = True
        Dim Y As Integer = 10
        For I As Integer = 0 To Einheiten.Length - 1
            Dim F As Double = Faktoren(I)
            Dim B As New Button With {.Left = 10, .Top = Y, .Width = 320, .Height = 28,
                .Text = Einheiten(I) & ":  " & (D.Bereich.Width * F).ToString("0.0") & " x " & (D.Bereich.Height * F).ToString("0.0") & " mm"}
            AddHandler B.Click, Sub()
                                    Auswahl = F
                                    DialogResult = DialogResult.OK
                                End Sub
            Controls.Add(B)
            Y += 34
        Next
        Auswahl = Faktoren(0)
        ShowDialog()
        Return Auswahl
    End Function
End Class
End Namespace
