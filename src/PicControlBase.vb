Imports System.ComponentModel

''' <summary>
''' Base of the painted controls (ImageButton, ScrollBarControl, _Slider, SettingSpacer,
''' PictureControl): a PictureBox that shows its BMP.
''' </summary>
Public Class PicControlBase
    Inherits PictureBox

    <DisplayName("_01_CT")> Public Property ConfigText As String = ""
    <DisplayName("_02_ST")> Public Property SourceText As String = ""
    <DisplayName("_03_SZ")> Public Property NominalSize As Size = New Size(1, 1)
    <DisplayName("_04_LO")> Public Property LayoutKey As String = ""

    Public BMP As Bitmap

    Public Props As Calleza._Props
    Public Function Get_Props() As Calleza._Props
        If Not Props.Loaded Then Props = Calleza.ControlFields.Get_Props(LayoutKey)
        Return Props
    End Function

    Public Function Suggest_Width() As Integer
        Return CInt(NominalSize.Width * Calleza.modul_paint.Scale)
    End Function

    Public Function Suggest_Height() As Integer
        Return CInt(NominalSize.Height * Calleza.modul_paint.Scale)
    End Function

    Public Sub Adjust_Width(W As Integer)
        Width = W
    End Sub

    Public Sub Adjust_Height(H As Integer)
        Height = H
    End Sub

    ''' <summary>Mouse events reach Global_Events.Forward when the layout options hold FWD.</summary>
    Public Sub FWD(E As Calleza.UiEvent)
        If Get_Props.FWD Then Calleza.Global_Events.Send_Forward(Me, E)
    End Sub

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        FWD(Calleza.UiEvent.M_Dn)
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If e.Button = MouseButtons.Left Then FWD(Calleza.UiEvent.M_L_Up)
    End Sub

    Protected Overrides Sub OnMouseEnter(e As EventArgs)
        MyBase.OnMouseEnter(e)
        FWD(Calleza.UiEvent.M_Enter)
    End Sub

    Protected Overrides Sub OnPaint(pe As PaintEventArgs)
        If BMP IsNot Nothing Then pe.Graphics.DrawImage(BMP, 0, 0)
        MyBase.OnPaint(pe)
    End Sub
End Class
