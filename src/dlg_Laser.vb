Namespace Calleza
''' <summary>
''' Settings of the laser raster engraving: size of the picture and row distance. Anzeigen with
''' a file name loads that picture; an empty name keeps the current one.
''' </summary>
Public Class dlg_Laser
    Inherits DialogForm

    Friend LA_UD_Width, LA_UD_Length, LA_UD_Distance As SteppedNumberBox

    Public Sub New()
        SourceText = "dlg_Laser"
        LA_UD_Width = New SteppedNumberBox("LA_UD_Width", "V", "", "X=2;Y=1", 1, 10000, Unit2.Length, Me) With {.Value = Laserengraver.Width}
        LA_UD_Length = New SteppedNumberBox("LA_UD_Length", "V", "", "X=2;Y=2", 1, 10000, Unit2.Length, Me) With {.Value = Laserengraver.Length}
        LA_UD_Distance = New SteppedNumberBox("LA_UD_Distance", "V", "", "X=2;Y=3", 0.01, 10, Unit2.Length, Me) With {.Value = Laserengraver.Abstand}
        Dim L1 As New InfoLabel("LA_UD_Width", "X=1;Y=1", Me), L2 As New InfoLabel("LA_UD_Length", "X=1;Y=2", Me), L3 As New InfoLabel("LA_UD_Distance", "X=1;Y=3", Me)
        Dim B1 As New ImageButton("LA_BTN_OK", "OK", "OK", New Size(100, 30), "X=1;Y=4;L=2", "Yes", True, Me)
    End Sub

    Private Sub _L() Handles Me.Load
        RemoveHandler Global_Events.Change, AddressOf _C
        AddHandler Global_Events.Change, AddressOf _C
        ControlFields.Grid_Layout(Me, "RS", Nothing)
        ControlFields.Adjust_ClientSize(Me, False)
    End Sub

    Public Overloads Sub Anzeigen(D As String)
        If D <> "" Then Laserengraver.Laden(D)
        Anzeigen(mw, False, False)
    End Sub

    Private Sub _C(e As eInfo)
        If Updating OrElse EV_Filter(e, "LA_") Then Exit Sub
        Laserengraver.Width = LA_UD_Width.Value
        Laserengraver.Length = LA_UD_Length.Value
        Laserengraver.Abstand = LA_UD_Distance.Value
        If e.ContentType = "OK" Then Close()
        Suggest_Repaint(False)
    End Sub

End Class
End Namespace
