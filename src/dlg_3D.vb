Namespace Calleza
''' <summary>
''' Machining of an imported 3D model: roughing and finishing on or off, both sides, and the
''' working area. Init_Me gives both passes the current tool where they have none.
''' </summary>
Public Class dlg_3D
    Inherits DialogForm

    Friend D3_CHK_Rough, D3_CHK_Finish, D3_CHK_Both_Sides As ImageCheckBox

    Public Sub New()
        SourceText = "dlg_3D"
        D3_CHK_Rough = New ImageCheckBox("D3_CHK_Rough", "V", "", "X=1;Y=1", Me)
        D3_CHK_Finish = New ImageCheckBox("D3_CHK_Finish", "V", "", "X=1;Y=2", Me)
        D3_CHK_Both_Sides = New ImageCheckBox("D3_CHK_Both_Sides", "V", "", "X=1;Y=3", Me)
        Dim B1 As New ImageButton("D3_BTN_Rect", "Rect", "", New Size(100, 30), "X=1;Y=4", "", True, Me)
        Dim B2 As New ImageButton("D3_BTN_Shape", "Shape", "", New Size(100, 30), "X=2;Y=4", "", True, Me)
        Dim B3 As New ImageButton("D3_BTN_Mask", "Mask", "", New Size(100, 30), "X=3;Y=4", "", True, Me)
    End Sub

    Private Sub _L() Handles Me.Load
        RemoveHandler Global_Events.Change, AddressOf _C
        AddHandler Global_Events.Change, AddressOf _C
        ControlFields.Grid_Layout(Me, "RS", Nothing)
        ControlFields.Adjust_ClientSize(Me, False)
    End Sub

    Public Sub Init_Me()
        If STL.Schruppen.Tool = "" Then STL.Schruppen.Tool = TLS.Tool
        If STL.Schlichten.Tool = "" Then STL.Schlichten.Tool = TLS.Tool
        D3_CHK_Rough.Checked = STL.Schruppen.Aktiv
        D3_CHK_Finish.Checked = STL.Schlichten.Aktiv
        D3_CHK_Both_Sides.Checked = STL.Beidseitig
        STL.Recalc()
        Anzeigen(mw, False, False)
    End Sub

    Private Sub _C(e As eInfo)
        If Updating OrElse EV_Filter(e, "D3_") Then Exit Sub
        STL.Schruppen.Aktiv = D3_CHK_Rough.Checked
        STL.Schlichten.Aktiv = D3_CHK_Finish.Checked
        STL.Beidseitig = D3_CHK_Both_Sides.Checked
        If e.ContentType <> "V" Then STL.Arbeitsbereich = CType(To_E(e.ContentType, ClipMode.Rect), ClipMode)
        Suggest_Repaint(False)
    End Sub

End Class
End Namespace
