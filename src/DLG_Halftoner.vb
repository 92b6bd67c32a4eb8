Namespace Calleza
''' <summary>
''' Settings of the picture halftone: size of the picture on the workpiece, row distance and
''' inversion, applied to Halftoner with the current tool on every change.
''' </summary>
Public Class DLG_Halftoner
    Inherits DialogForm

    Friend HT_UD_Width, HT_UD_Length, HT_UD_Distance As SteppedNumberBox
    Friend HT_CHK_Invert As ImageCheckBox

    Public Sub New()
        SourceText = "DLG_Halftoner"
        HT_UD_Width = New SteppedNumberBox("HT_UD_Width", "V", "", "X=2;Y=1", 1, 10000, Unit2.Length, Me) With {.Value = 100}
        HT_UD_Length = New SteppedNumberBox("HT_UD_Length", "V", "", "X=2;Y=2", 1, 10000, Unit2.Length, Me) With {.Value = 100}
        HT_UD_Distance = New SteppedNumberBox("HT_UD_Distance", "V", "", "X=2;Y=3", 0.1, 100, Unit2.Length, Me) With {.Value = 1}
        HT_CHK_Invert = New ImageCheckBox("HT_CHK_Invert", "V", "", "X=2;Y=4", Me)
        Dim L1 As New InfoLabel("HT_UD_Width", "X=1;Y=1", Me), L2 As New InfoLabel("HT_UD_Length", "X=1;Y=2", Me), L3 As New InfoLabel("HT_UD_Distance", "X=1;Y=3", Me)
        Dim B1 As New ImageButton("HT_BTN_OK", "OK", "OK", New Size(100, 30), "X=1;Y=5;L=2", "Yes", True, Me)
    End Sub

    Private Sub _L() Handles Me.Load
        RemoveHandler Global_Events.Change, AddressOf _C
        AddHandler Global_Events.Change, AddressOf _C
        ControlFields.Grid_Layout(Me, "RS", Nothing)
        ControlFields.Adjust_ClientSize(Me, False)
    End Sub

    Private Sub _C(e As eInfo)
        If Updating OrElse EV_Filter(e, "HT_") Then Exit Sub
        If e.ContentType = "OK" Then Close() Else Init_Me()
    End Sub

    ''' <summary>Recalculates the halftone and shows the dialog.</summary>
    Public Sub Init_Me()
        If Halftoner Is Nothing Then Exit Sub
        Halftoner.Calc(HT_UD_Width.Value, HT_UD_Length.Value, HT_UD_Distance.Value, TLS.Tool, HT_CHK_Invert.Checked)
        If Not Visible Then Anzeigen(mw, False, False)
        Suggest_Repaint(False)
    End Sub

End Class
End Namespace
