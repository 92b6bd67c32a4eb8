' Tracks which side of the preview contour a carve applies to and draws direction markers along a
' contour. Carvemode is shared state, updated from the mouse position. The overlay is repainted
' only when Carvemode changes.
Imports Calleza
Namespace Calleza
Public Module m_Carve

    Public Carvemode As Direction

    Public Sub Carve_Mousemove()
        Dim MH As Direction = Carvemode
        ' Within 10 screen units of the preview the mode becomes Both; otherwise the side of the
        ' cursor picks it.
        If SCR_Dist(Vorschau.Abstand(Maus.End, Double.MaxValue)) < 10 Then
            Carvemode = Direction.Both
        Else
            Carvemode = SelectEnum(Vorschau.Punkt_Links(Maus.End), Direction.Left, Direction.Right)
        End If
        If Carvemode <> MH Then
            Neuzeichnen(RenderQuality.Overlay, "")
        End If
    End Sub

    Public Sub Carve_Temp_Paint(G As Graphics, K As Contour2, Dir As Direction)
        Dim L As Double = K.Länge
        ' Spaces markers about 50 screen units apart, with at least one. For example, L=100 at 500
        ' units on screen gives D=10 and markers at 5, 15, … 95.
        Dim D As Double = L / Max(SCR_Dist(L) / 50, 1)
        If D = 0 Then Exit Sub
        Dim PU, PM, PO As Point4D
        For i = D / 2 To L Step D
            ' Samples 0.01 either side of each marker to get the local direction for
            ' Draw_Richtung.
            PU = K.Interpolationspunkt_Absolut(i - 0.01)
            PM = K.Interpolationspunkt_Absolut(i)
            PO = K.Interpolationspunkt_Absolut(i + 0.01)
            Draw_Richtung(G, PU, PM, PO, SelectInt(Dir = Direction.Left, 180, 0), 20)
            If Dir = Direction.Both Then
                Draw_Richtung(G, PU, PM, PO, 180, 20)
            End If
        Next
    End Sub

End Module
End Namespace
