Namespace Calleza
''' <summary>
''' Asks what an opened picture is for; Modus is the ConfigText of the chosen button (QR, Carve,
''' Halftoner, Laser), empty when cancelled. The QR button is enabled only when a code was read.
''' </summary>
Public Class dlg_Pic_Select
    Inherits DialogForm

    Public Modus As String = ""
    Friend PS_BTN_QR As ImageButton

    Public Sub New()
        SourceText = "dlg_Pic_Select"
        PS_BTN_QR = New ImageButton("PS_BTN_QR", "QR", "", New Size(120, 30), "X=1;Y=1", "", True, Me)
        Dim B1 As New ImageButton("PS_BTN_Carve", "Carve", "", New Size(120, 30), "X=1;Y=2", "", True, Me)
        Dim B2 As New ImageButton("PS_BTN_Halftoner", "Halftoner", "", New Size(120, 30), "X=1;Y=3", "", True, Me)
        Dim B3 As New ImageButton("PS_BTN_Laser", "Laser", "", New Size(120, 30), "X=1;Y=4", "", True, Me)
        Dim B4 As New ImageButton("PS_BTN_Cancel", "", "Cancel", New Size(120, 30), "X=1;Y=5", "No", True, Me)
    End Sub

    Private Sub _L() Handles Me.Load
        RemoveHandler Global_Events.Change, AddressOf _C
        AddHandler Global_Events.Change, AddressOf _C
        ControlFields.Grid_Layout(Me, "RS", Nothing)
        ControlFields.Adjust_ClientSize(Me, False)
    End Sub

    Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then Modus = ""
    End Sub

    Private Sub _C(e As eInfo)
        If Updating OrElse EV_Filter(e, "PS_") Then Exit Sub
        Modus = e.ContentType
        Close()
    End Sub

End Class
End Namespace
