Namespace Calleza
''' <summary>
''' Automatic detection of machining items in the drawing (dialog dlg_Auto, inlays, layer mode).
''' Full circles become drills or circular pockets by diameter; other closed contours become parts
''' and holes by nesting (C1), pockets with islands (C2), engravings (CE) or carves (CC; CCI
''' inside, CCA outside); open contours become engravings (OE) or carves (OC). With Frame the
''' largest closed contour, the stock outline, is left out.
''' </summary>
Public Module Autosearch

    ''' <summary>Every contour of the drawing, on layer Layer only when it is not -1.</summary>
    Private Function Konturen(D As DxfDrawing, Optional Layer As Integer = -1) As List(Of Contour2)
        Dim L As New List(Of Contour2)
        If D.Matrix Is Nothing Then Return L
        D.Unuse_All()
        For I = 0 To D.C_Lines - 1
            If D.Lines(I).Used OrElse Not D.Lines(I).Aktiv OrElse (Layer <> -1 AndAlso D.Lines(I).Layer <> Layer) Then Continue For
            Automatik.Automatik(D, D.Lines(I).Start, True, I)
            If Vorschau.Count > 1 Then L.Add(Vorschau.Copy(False, False))
        Next
        D.Unuse_All()
        Vorschau = New Contour2
        Return L
    End Function

    Public Sub Autosearch(Drill As Boolean, CP As Boolean, C1 As Boolean, C2 As Boolean, CE As Boolean, CC As Boolean, CCI As Boolean, CCA As Boolean,
                          OE As Boolean, OC As Boolean, Drill_A As Double, Drill_B As Double, CP_A As Double, CP_B As Double, Frame As Boolean)
        Erkennen(Konturen(DXF), Drill, CP, C1, C2, CE, CC, CCI, CCA, OE, OC, Drill_A, Drill_B, CP_A, CP_B, Frame)
        OBJ.Neuberechnen(False, False, False, False, False, "")
        Suggest_Repaint(False)
    End Sub

    ''' <summary>Adds the items found in the contours L to OBJ, selected.</summary>
    Friend Sub Erkennen(L As List(Of Contour2), Drill As Boolean, CP As Boolean, C1 As Boolean, C2 As Boolean, CE As Boolean, CC As Boolean, CCI As Boolean, CCA As Boolean,
                        OE As Boolean, OC As Boolean, Drill_A As Double, Drill_B As Double, CP_A As Double, CP_B As Double, Frame As Boolean)
        OBJ.Deselect_All()
        Dim Zu = L.Where(Function(k) k.Is_Closed(0.01)).ToList
        If Frame AndAlso Zu.Count > 0 Then
            Dim Rahmen = Zu.OrderByDescending(Function(k) New BoundingBox(k, True).Fläche).First
            Zu.Remove(Rahmen)
        End If
        For Each K In Zu.ToList
            Dim M = K.Is_Vollkreis(0.01, 0.1, False)
            If M.R = Double.MinValue Then Continue For
            Dim D = M.R * 2
            If Drill AndAlso D >= Drill_A AndAlso D <= Drill_B Then
                OBJ.Items.Add(New MachiningItem(SelectionKind.Drill, New Contour2(New Point4D(M.X, M.Y)), True, D))
                Zu.Remove(K)
            ElseIf CP AndAlso D >= CP_A AndAlso D <= CP_B Then
                OBJ.Items.Add(New MachiningItem(SelectionKind.Circular_Pocket, New Contour2(New Point4D(M.X, M.Y)), True, D))
                Zu.Remove(K)
            End If
        Next
        ' Nesting depth: how many of the other closed contours enclose a contour.
        Dim Tiefe = Zu.ToDictionary(Function(k) k, Function(k) Zu.Where(Function(x) x IsNot k AndAlso x.Is_Inside(k.First)).Count)
        If C2 Then
            Dim Basis As New Dictionary(Of Contour2, MachiningItem)
            For Each K In Zu.Where(Function(x) Tiefe(x) Mod 2 = 0).OrderBy(Function(x) Tiefe(x))
                Dim I As New MachiningItem(SelectionKind.Hole, K)
                OBJ.Items.Add(I) : Basis(K) = I
            Next
            For Each K In Zu.Where(Function(x) Tiefe(x) Mod 2 = 1)
                ' The island belongs to the deepest pocket outline around it.
                Dim Außen = Zu.Where(Function(x) Tiefe(x) = Tiefe(K) - 1 AndAlso x.Is_Inside(K.First)).FirstOrDefault
                Dim I As New MachiningItem(SelectionKind.Part, K)
                OBJ.Items.Add(I)
                If Außen Is Nothing Then Continue For
                I.Is_Insel_Of = OBJ.Items.IndexOf(Basis(Außen))
                Basis(Außen).Inseln.Add(OBJ.Items.Count - 1)
            Next
            For Each B In Basis.Values : B.Change_Räumstatus(True) : Next
        Else
            For Each K In Zu
                If C1 Then
                    OBJ.Items.Add(New MachiningItem(SelectEnum(Tiefe(K) Mod 2 = 0, SelectionKind.Part, SelectionKind.Hole), K))
                ElseIf CE Then
                    OBJ.Items.Add(New MachiningItem(SelectionKind.Engraving, K))
                ElseIf CC OrElse CCI OrElse CCA Then
                    ' Carves cut on the left of their direction (c_Carve: non-clockwise is inside):
                    ' inside runs counter-clockwise on even depths, outside the other way.
                    Dim KX = K.Copy(False, False)
                    If (CCI OrElse CCA) AndAlso KX.Is_Uhrzeigersinn = (CCI = (Tiefe(K) Mod 2 = 0)) Then KX.Umdrehen_Me()
                    OBJ.Items.Add(New MachiningItem(SelectionKind.Carve, KX))
                End If
            Next
        End If
        For Each K In L.Where(Function(x) Not x.Is_Closed(0.01))
            If OE Then OBJ.Items.Add(New MachiningItem(SelectionKind.Engraving, K))
            If OC AndAlso Not OE Then OBJ.Items.Add(New MachiningItem(SelectionKind.Carve, K))
        Next
    End Sub

    ''' <summary>The kind a layer name starts with (Drill, Pocket, Part, ...), else None.</summary>
    Private Function Layerart(Name As String) As SelectionKind
        For Each K In {SelectionKind.Drill, SelectionKind.Circular_Pocket, SelectionKind.Part, SelectionKind.Hole, SelectionKind.Engraving, SelectionKind.Carve}
            If Name.StartsWith(K.ToString, StringComparison.OrdinalIgnoreCase) Then Return K
        Next
        If Name.StartsWith("Pocket", StringComparison.OrdinalIgnoreCase) Then Return SelectionKind.Hole
        Return SelectionKind.None
    End Function

    ''' <summary>True when a layer of the drawing names a machining kind.</summary>
    Public Function Check(D As DxfDrawing) As Boolean
        Return D.Layers.Any(Function(x) Layerart(x.Name) <> SelectionKind.None)
    End Function

    ''' <summary>
    ''' Layer mode: the contours of each layer named after a kind become items of that kind;
    ''' layers named Pocket give pocketed holes, and circles on drill layers give drills.
    ''' </summary>
    Public Sub Layermode(D As DxfDrawing)
        For LI = 0 To D.Layers.Count - 1
            Dim Art = Layerart(D.Layers(LI).Name)
            If Art = SelectionKind.None Then Continue For
            For Each K In Konturen(D, LI)
                Dim M = K.Is_Vollkreis(0.01, 0.1, False)
                If IsInArray(Art, SelectionKind.Drill, SelectionKind.Circular_Pocket) Then
                    If M.R = Double.MinValue Then Continue For
                    OBJ.Items.Add(New MachiningItem(Art, New Contour2(New Point4D(M.X, M.Y)), True, M.R * 2))
                Else
                    OBJ.Items.Add(New MachiningItem(Art, K, True, 0, False, D.Layers(LI).Name.StartsWith("Pocket", StringComparison.OrdinalIgnoreCase)))
                End If
            Next
        Next
    End Sub

End Module
End Namespace
