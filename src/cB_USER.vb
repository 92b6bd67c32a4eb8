Imports System.ComponentModel

Namespace Calleza
''' <summary>
''' Base of the program's composite controls (SteppedNumberBox, DropDown, ImageCheckBox,
''' LampControl): configuration text, caption key, nominal size and layout key.
''' </summary>
Public Class cB_USER
    Inherits UserControl

    <DisplayName("_01_CT")> Public Property ConfigText As String = ""
    <DisplayName("_02_ST")> Public Property SourceText As String = ""
    <DisplayName("_03_SZ")> Public Property NominalSize As Size = New Size(1, 1)
    <DisplayName("_04_LO")> Public Property LayoutKey As String = ""

    ''' <summary>Loaded from LayoutKey on first use; a FWD set beforehand (DropDown sets it on its list) is kept.</summary>
    Public Props As _Props
    Public Function Get_Props() As _Props
        If Not Props.Loaded Then
            Dim FWD As Boolean = Props.FWD
            Props = ControlFields.Get_Props(LayoutKey)
            Props.FWD = Props.FWD OrElse FWD
        End If
        Return Props
    End Function

    Public Sub FWD(E As UiEvent)
        If Get_Props.FWD Then Global_Events.Send_Forward(Me, E)
    End Sub
End Class
End Namespace
