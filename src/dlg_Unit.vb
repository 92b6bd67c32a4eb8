Namespace Calleza
''' <summary>
''' Gives the unit of a drawing file: the set unit, or the one the user picks when the setting is Ask
''' or Show_Always is set.
''' </summary>
Public Class dlg_Unit
    Inherits Form

    Private Auswahl As Unit2 = Unit2.mm

    Public Function Get_Unit(U As Unit2, Show_Always As Boolean) As Unit2
        If U <> Unit2.Ask AndAlso Not Show_Always Then Return U
        Controls.Clear()
        Text = "Unit"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        AutoSize = True
        Dim X As Integer = 10
        For Each E As Unit2 In {Unit2.mm, Unit2.cm, Unit2.m, Unit2.Inch, Unit2.ft}
            Dim B As New Button With {.Left = X, .Top = 10, .Width = 70, .Height = 28, .Text = E.ToString}
            AddHandler B.Click, Sub()
                                    Auswahl = E
                                    DialogResult = DialogResult.OK
                                End Sub
            Controls.Add(B)
            X += 76
        Next
        Auswahl = If(U = Unit2.Ask, Unit2.mm, U)
        ShowDialog()
        Return Auswahl
    End Function
End Class
End Namespace
