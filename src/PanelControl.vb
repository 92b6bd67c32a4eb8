Imports System.ComponentModel

''' <summary>A Panel with the layout properties, laid out by ControlFields.Grid_Layout.</summary>
Public Class PanelControl
    Inherits Panel

    <DisplayName("_01_CT")> Public Property ConfigText As String = ""
    <DisplayName("_02_ST")> Public Property SourceText As String = ""
    <DisplayName("_03_SZ")> Public Property NominalSize As Size = New Size(1, 1)
    <DisplayName("_04_LO")> Public Property LayoutKey As String = ""

    Public Props As Calleza._Props
    Public Function Get_Props() As Calleza._Props
        If Not Props.Loaded Then Props = Calleza.ControlFields.Get_Props(LayoutKey)
        Return Props
    End Function
End Class
