Namespace Calleza
''' <summary>
''' Turned part (rotary body): opening builds Rota from the drawing's outline and switches to its
''' mode; every field change recalculates it with the allowances, depths per pass, radius range,
''' Z limit and Z shift.
''' </summary>
Public Class dlg_RO
    Inherits DialogForm

    Friend RO_UD_AR, RO_UD_AF, RO_UD_DPP_R, RO_UD_DPP_F, RO_UD_R_Min, RO_UD_R_Max, RO_UD_Z_Lim, RO_UD_Z_Add As SteppedNumberBox

    Private Function Feld(Name As String, Y As Integer, Wert As Double) As SteppedNumberBox
        Dim L As New InfoLabel(Name, "X=1;Y=" & Y, Me)
        Return New SteppedNumberBox(Name, "V", "", "X=2;Y=" & Y, 0, 10000, Unit2.Length, Me) With {.Value = Wert}
    End Function

    Public Sub New()
        SourceText = "dlg_RO"
        RO_UD_AR = Feld("RO_UD_AR", 1, 0.5)
        RO_UD_AF = Feld("RO_UD_AF", 2, 0)
        RO_UD_DPP_R = Feld("RO_UD_DPP_R", 3, 2)
        RO_UD_DPP_F = Feld("RO_UD_DPP_F", 4, 0.5)
        RO_UD_R_Min = Feld("RO_UD_R_Min", 5, 0)
        RO_UD_R_Max = Feld("RO_UD_R_Max", 6, 1000)
        RO_UD_Z_Lim = Feld("RO_UD_Z_Lim", 7, 1000)
        RO_UD_Z_Add = Feld("RO_UD_Z_Add", 8, 0)
        Dim B1 As New ImageButton("RO_BTN_OK", "OK", "OK", New Size(100, 30), "X=1;Y=9;L=2", "Yes", True, Me)
    End Sub

    Private Sub _L() Handles Me.Load
        RemoveHandler Global_Events.Change, AddressOf _C
        AddHandler Global_Events.Change, AddressOf _C
        ControlFields.Grid_Layout(Me, "RS", Nothing)
        ControlFields.Adjust_ClientSize(Me, False)
    End Sub

    Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        Rota = New c_Rotationskörper
        mw.PM_Start(ProcessingMode.Rotationskörper)
        Aktualisieren()
    End Sub

    Private Sub _C(e As eInfo)
        If Updating OrElse EV_Filter(e, "RO_") Then Exit Sub
        If e.ContentType = "OK" Then Close() Else Aktualisieren()
    End Sub

    Private Sub Aktualisieren()
        If Not Rota.Valid Then Exit Sub
        Rota.Aktualisieren(RO_UD_AR.Value, RO_UD_AF.Value, RO_UD_DPP_R.Value, RO_UD_DPP_F.Value, RO_UD_R_Min.Value, RO_UD_R_Max.Value, RO_UD_Z_Lim.Value, RO_UD_Z_Add.Value)
    End Sub

End Class
End Namespace
