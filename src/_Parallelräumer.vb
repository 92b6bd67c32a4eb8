Namespace Calleza
''' <summary>
''' Contour-parallel pocketing: rings offset step by step from the pocket wall inwards and from
''' the islands outwards, each ring clipped where it runs into the area of another ring family.
''' Konturfolgend cuts the rings from the inside out; load-limiting (peel) uses the small
''' trochoidal stepover and cuts inside out, or outside in for Peel_I.
''' </summary>
Public Class _Parallelräumer

    ''' <summary>Ring pieces of the pocket wall family, outermost first.</summary>
    Public RK As New List(Of Contour2)
    ''' <summary>Ring pieces of the island families, innermost (nearest the island) first.</summary>
    Public BRK As New List(Of Contour2)
    ''' <summary>Pocket and island contours at the tool offset.</summary>
    Public Boundaries As New List(Of Contour2)
    ''' <summary>The boundaries clipped against each other: the final wall pass.</summary>
    Public Boundarysegments As New List(Of Contour2)
    ''' <summary>Plunge point: the lead-in point, else the start of the innermost ring.</summary>
    Public Eintauchpunkt As New Contour2

    Private ReadOnly Item As MachiningItem
    Private ReadOnly Stepover As Double

    Public Sub New(Item As MachiningItem)
        Me.Item = Item
        Dim T = Item.ToolRough
        Stepover = T_Räumzustellung(T)
        If Item.Räumstrategie <> PocketStrategy.Parallel AndAlso T_Wirbel_Stepover(T) > 0 Then Stepover = Math.Min(Stepover, T_Wirbel_Stepover(T))
        Dim Too_Tight = Item.Too_Tight
        Dim R = Item.Offsetradius(T)
        Boundaries = Item.List_Offsetkonturen(0, T)
        Boundarysegments = Clip(Boundaries)
        ' Ring NI lies NI stepovers further in; List_Offsetkonturen takes the distance as a share of
        ' the offset radius. The rings end when the pocket's own ring collapses.
        For NI = 1 To 10000
            Dim L = Item.List_Offsetkonturen(NI * Stepover / R, T)
            If Item.Too_Tight OrElse L.Count = 0 OrElse L(0).Count < 3 Then Exit For
            Dim B As New BoundingBox(L(0))
            If B.Width < 0.01 OrElse B.Height < 0.01 Then Exit For
            Dim Stücke = Clip(L)
            RK.AddRange(Stücke.Where(Function(x) x.Tag_I = 0))
            BRK.AddRange(Stücke.Where(Function(x) x.Tag_I > 0))
        Next
        Item.Too_Tight = Too_Tight
        If Item.Has_Anfahrpunkt Then
            Eintauchpunkt = New Contour2(Item.Anfahrpunkt.First)
        ElseIf RK.Count > 0 Then
            Eintauchpunkt = New Contour2(RK.Last.First)
        ElseIf Boundaries.Count > 0 Then
            Eintauchpunkt = New Contour2(Boundaries(0).First)
        End If
    End Sub

    ''' <summary>
    ''' Cuts away the parts of the rings in L (pocket ring first) that lie outside the pocket ring
    ''' or inside an island ring. Pieces carry the index of their ring in Tag_I.
    ''' </summary>
    Private Function Clip(L As List(Of Contour2)) As List(Of Contour2)
        Dim R As New List(Of Contour2)
        For I = 0 To L.Count - 1
            Dim Ix = I
            Dim Frei = Function(P As Point4D) (Ix = 0 OrElse L(0).Is_Inside(P)) AndAlso
                                              Not Enumerable.Range(1, L.Count - 1).Any(Function(j) j <> Ix AndAlso L(j).Is_Inside(P))
            Dim K = L(I).Interpolationskontur(Math.Max(Stepover / 4, 0.05), 0, True, True)
            Dim Stück As Contour2 = Nothing
            For J = 0 To K.Count - 1
                Dim P = K.Points(J)
                If Frei(P) Then
                    If Stück Is Nothing Then Stück = New Contour2(I) : R.Add(Stück)
                    Stück.Add(P)
                Else
                    Stück = Nothing
                End If
            Next
        Next
        Return R.Where(Function(x) x.Count > 1).ToList
    End Function

    ''' <summary>
    ''' Follows the pieces in the given order at each depth. A piece starting within 1.5 stepovers
    ''' of the tool is reached at depth, any other from safe height.
    ''' </summary>
    Private Sub Prog_Stücke(L As List(Of Contour2))
        Dim T = Item.ToolRough
        For Each Tiefe In Item.Z_Levels(T)
            Gcode.Anfahren(Eintauchpunkt.First, False, False)
            Gcode.Before_Down(T)
            Gcode.Eintauchen(Tiefe)
            Gcode.After_Down(T)
            For Each K In L
                If Distance2D(Gcode.Pos, K.First) > Stepover * 1.5 Then
                    Gcode.Before_Up(T) : Gcode.G00_Sicher(False)
                    Gcode.Anfahren(K.First, False, False)
                    Gcode.Before_Down(T) : Gcode.Eintauchen(Tiefe) : Gcode.After_Down(T)
                End If
                For I = 0 To K.Count - 1 : Gcode.LinearMoveXYZ(K.Points(I), Tiefe.ZPosition, True) : Next
            Next
            Gcode.Before_Up(T)
            Gcode.G00_Sicher(False)
        Next
    End Sub

    ''' <summary>Innermost pocket rings first, then the island rings outwards, then the walls.</summary>
    Public Sub Prog_Konturfolgend()
        Dim L = Enumerable.Reverse(RK).ToList
        L.AddRange(Enumerable.Reverse(BRK))
        L.AddRange(Boundarysegments)
        Prog_Stücke(L)
    End Sub

    Public Sub Prog_Pocket_Loadlimiting()
        Dim L As New List(Of Contour2)
        If Item.Räumstrategie = PocketStrategy.Peel_I Then
            L.AddRange(Boundarysegments) : L.AddRange(RK) : L.AddRange(BRK)
        Else
            L.AddRange(Enumerable.Reverse(RK)) : L.AddRange(Enumerable.Reverse(BRK)) : L.AddRange(Boundarysegments)
        End If
        Prog_Stücke(L)
    End Sub

    Public Sub Paint(G As Graphics)
        Using P As New Pen(Color.SteelBlue)
            For Each K In RK.Concat(BRK).Concat(Boundarysegments) : K.Paint(G, P, False) : Next
        End Using
    End Sub

End Class
End Namespace
