Namespace Calleza
''' <summary>
''' The list of machining items (global OBJ): creation from picked contours, selection, groups,
''' islands, ordering, transforms, storage and the G-code run over all items. Island links
''' (Is_Insel_Of, Inseln) are indices into Items and are remapped whenever items are removed or
''' copied.
''' </summary>
Public Class c_Fräsobjekte

    Public Items As New List(Of MachiningItem)
    ''' <summary>Clearing sets ahead of V-carves, rebuilt by Neuberechnen.</summary>
    Public Carve_MTRs As New List(Of MultiToolClearing)
    ''' <summary>The base item found by the last Is_Same_Pocket.</summary>
    Public Inselbasisobjekt As MachiningItem
    ''' <summary>Items from this index on were added after the last load or save.</summary>
    Private New_Start As Integer = 0

    Public Structure Treffer
        Public Item As MachiningItem
        Public Abstand As Double
    End Structure

#Region "Creation"
    ''' <summary>
    ''' Turns a picked contour into an item of kind Typ. A carve picked in automatic mode first
    ''' waits for its side (Arbeitsschritt 1), a right-side carve runs reversed.
    ''' </summary>
    Public Sub Fertig(K As Contour2, Typ As SelectionKind, Links As Boolean)
        If K Is Nothing OrElse K.Count = 0 Then Exit Sub
        Dim KX = K.Copy(False, False)
        If Typ = SelectionKind.Carve AndAlso Arbeitsschritt = 1 AndAlso Carvemode = Direction.Right Then KX.Umdrehen_Me()
        UNDO_ADD(UndoType.Item_Added, "Fertig")
        If Not KEY_SHIFT() Then Deselect_All()
        Items.Add(New MachiningItem(Typ, KX))
        Vorschau = New Contour2
        TK = New Contour2
        Arbeitsschritt = 0
        Suggest_Repaint(False)
    End Sub

    ''' <summary>Drill, circular pocket, thread and marker items at the snap point.</summary>
    Public Sub Erzeuge_BKS(Typ As SelectionKind)
        Dim P = PS.SnapPoint
        ' A snapped circle carries its radius in R, which sets the pocket diameter.
        Dim D As Double = 0
        If Typ = SelectionKind.Circular_Pocket Then D = SelectDouble(P.R > 0, P.R * 2, T_D(TLS.Tool) * 2)
        UNDO_ADD(UndoType.Item_Added, "BKS")
        If Not KEY_SHIFT() Then Deselect_All()
        Items.Add(New MachiningItem(Typ, New Contour2(New Point4D(P.X, P.Y)), True, D))
        Suggest_Repaint(False)
    End Sub

    ''' <summary>
    ''' Manual mode: a left click adds the snap point to TK and a click on its first point closes
    ''' it. A right click finishes the open contour. Automatic mode hands the click to Automatik.
    ''' </summary>
    Public Sub Click(Links As Boolean)
        If OM = OperationMode.Auto OrElse CurrentMode = MachiningOperation.Text Then
            If Links AndAlso Konturtyp = SelectionKind.Carve AndAlso Arbeitsschritt = 0 AndAlso Vorschau.Count > 1 Then Arbeitsschritt = 1 : Exit Sub
            Automatik.Mausklick(PS.SnapPoint, Links)
            Exit Sub
        End If
        If Links Then
            If TK.Count > 2 AndAlso Click_OK(TK.First, PS.SnapPoint) Then
                TK.Add(TK.First)
                Fertig(TK, Konturtyp, True)
            Else
                TK.Add(PS.SnapPoint)
            End If
        ElseIf TK.Count > 1 Then
            Fertig(TK, Konturtyp, False)
        End If
        Suggest_Repaint(True)
    End Sub

    ''' <summary>Manual mode preview: TK plus a line to the snap point.</summary>
    Public Sub Linienvorschau()
        Vorschau = TK.Copy(False, False)
        If TK.Count > 0 Then Vorschau.Add(PS.SnapPoint)
        Vorschau_Valid = True
        Suggest_Repaint(True)
    End Sub

    Public Sub AM_Reset()
        TK = New Contour2
        For Each I In Items : I.Highlight = False : Next
    End Sub
#End Region

#Region "Selection"
    Public Function SEL_Items() As List(Of MachiningItem)
        Return Items.Where(Function(x) x.Selected).ToList
    End Function

    ''' <summary>The selected item when exactly one is selected, else Nothing.</summary>
    Public Function SEL_Item() As MachiningItem
        Dim L = SEL_Items()
        If L.Count = 1 Then Return L(0)
        Return Nothing
    End Function

    Public Function Any_Selected() As Boolean
        Return Items.Any(Function(x) x.Selected)
    End Function

    Public Function Count_Selected() As Integer
        Return Items.Where(Function(x) x.Selected).Count
    End Function

    Public Function Filter(Kind As SelectionKind) As List(Of MachiningItem)
        Return Items.Where(Function(x) x.Kind = Kind).ToList
    End Function

    Public Sub Deselect_All()
        For Each I In Items : I.Selected = False : Next
    End Sub

    Public Sub Select_All()
        For Each I In Items : I.Selected = Not I.Locked : Next
    End Sub

    Public Sub Select_Inv()
        For Each I In Items : I.Selected = Not I.Selected AndAlso Not I.Locked : Next
    End Sub

    Public Sub Select_New()
        For I = 0 To Items.Count - 1 : Items(I).Selected = I >= New_Start AndAlso Not Items(I).Locked : Next
    End Sub

    ''' <summary>With nothing selected, everything is selected.</summary>
    Public Sub Select_Auto()
        If Not Any_Selected() Then Select_All()
    End Sub

    ''' <summary>
    ''' Nearest item among the unselected (U), selected (S) and locked (L) items, and temporary
    ''' ones with TMP. Item is Nothing when there is none.
    ''' </summary>
    Public Function Nearest_Item(P As Point4D, U As Boolean, S As Boolean, L As Boolean, TMP As Boolean) As Treffer
        Dim T As New Treffer With {.Abstand = Double.MaxValue}
        For Each I In Items
            If I.Selected AndAlso Not S Then Continue For
            If Not I.Selected AndAlso Not U Then Continue For
            If I.Locked AndAlso Not L Then Continue For
            If I.TMP AndAlso Not TMP Then Continue For
            Dim A = I.Abstand(P, T.Abstand)
            If A < T.Abstand Then T.Abstand = A : T.Item = I
        Next
        Return T
    End Function

    ''' <summary>
    ''' Toggles the nearest item with its group, pocket and text companions. Without Shift the
    ''' selection starts empty.
    ''' </summary>
    Public Sub Select_Nearest(P As Point4D)
        If Not KEY_SHIFT() Then Deselect_All() : DXF.Deselect_All()
        Dim T = Nearest_Item(P, True, True, False, False)
        If T.Item IsNot Nothing AndAlso Click_OK(T.Abstand) Then
            Dim S = Not T.Item.Selected
            For Each I In T.Item.List_Preview_Connected : I.Selected = S : Next
        End If
        Transform.Get_P_Ref()
    End Sub

    ''' <summary>Highlights the item under the mouse; repaints only on a change.</summary>
    Public Sub Preview_Nearest(P As Point4D)
        Dim T = Nearest_Item(P, True, True, False, False)
        Dim H As New List(Of MachiningItem)
        If T.Item IsNot Nothing AndAlso Click_OK(T.Abstand) Then H = T.Item.List_Preview_Connected
        Dim Changed = False
        For Each I In Items
            Dim B = H.Contains(I)
            If I.Highlight <> B Then I.Highlight = B : Changed = True
        Next
        If Changed Then Suggest_Repaint(True)
    End Sub

    Public Sub Select_Area()
        If Maus_Still(15) Then Exit Sub
        If Not KEY_SHIFT() Then Deselect_All()
        Dim MA As New BoundingBox(Maus)
        For Each I In Items
            If Not I.Locked AndAlso MA.Inside(I.Bereich) Then I.Selected = True
        Next
        modul_paint.Screen.Area_Select = True
    End Sub

    ''' <summary>Reference point of the selected items for transforms, kept relative to their area centre.</summary>
    Public Sub Set_Referenzpunkt(P As Point4D)
        For Each I In SEL_Items() : I.P_Ref = P - I.Bereich.Mitte : Next
    End Sub

    Public Sub Hide_Lock_Selected()
        For Each I In SEL_Items() : I.Locked = True : I.Selected = False : Next
    End Sub

    Public Sub Unlock_All()
        For Each I In Items : I.Locked = False : Next
    End Sub

    ''' <summary>Index of a group all items share (their last one), else -1.</summary>
    Public Function Is_Same_Group(L As List(Of MachiningItem)) As Integer
        If L.Count = 0 OrElse L(0).Groups.Count = 0 Then Return -1
        Dim G = L(0).Groups.Last
        If L.All(Function(x) x.Groups.Contains(G)) Then Return G
        Return -1
    End Function

    ''' <summary>True when all items belong to one pocket; its base goes to Inselbasisobjekt.</summary>
    Public Function Is_Same_Pocket(L As List(Of MachiningItem)) As Boolean
        If L.Count = 0 Then Return False
        Dim P = L(0).List_Inseln(True)
        If P.Count < 2 OrElse Not L.All(Function(x) P.Contains(x)) Then Return False
        Inselbasisobjekt = P(0)
        Return True
    End Function
#End Region

#Region "Properties of the selection"
    ''' <summary>Switches pocketing on for the selection, or off when all are pockets already.</summary>
    Public Sub Räumen()
        Dim L = SEL_Items().Where(Function(x) x.Räumbar AndAlso x.Is_Insel_Of = -1).ToList
        Dim B = Not L.All(Function(x) x.Räumen)
        For Each I In L : I.Change_Räumstatus(B) : Next
    End Sub

    ''' <summary>
    ''' The selected item enclosing all other selected ones becomes a pocket with them as islands.
    ''' Without such an item, selected islands are released from their pockets.
    ''' </summary>
    Public Sub Insel()
        Dim L = SEL_Items().Where(Function(x) x.Räumbar).ToList
        Dim Basis = L.FirstOrDefault(Function(b) b.Is_Insel_Of = -1 AndAlso L.All(Function(x) x Is b OrElse b.Umschließt(x.MainContour)))
        If Basis IsNot Nothing AndAlso L.Count > 1 Then
            Dim BI = Items.IndexOf(Basis)
            For Each I In L
                If I Is Basis Then Continue For
                Dim II = Items.IndexOf(I)
                If I.Is_Insel_Of <> -1 Then Items(I.Is_Insel_Of).Inseln.Remove(II)
                I.Räumen = False : I.Inseln.Clear()
                I.Is_Insel_Of = BI
                If Not Basis.Inseln.Contains(II) Then Basis.Inseln.Add(II)
            Next
            Basis.Change_Räumstatus(True)
            For Each I In Basis.List_Inseln(False) : I.Neuberechnen(True, True, False, False) : Next
            Basis.Neuberechnen(False, False, True, False)
        Else
            For Each I In L.Where(Function(x) x.Is_Insel_Of <> -1)
                Dim P = Items(I.Is_Insel_Of)
                P.Inseln.Remove(Items.IndexOf(I))
                I.Is_Insel_Of = -1
                I.Neuberechnen(True, True, False, False)
                P.Neuberechnen(False, False, True, False)
            Next
        End If
    End Sub

    Public Sub Set_Räumstrategie(S As Integer)
        For Each I In SEL_Items().Where(Function(x) x.Räumen AndAlso x.Is_Insel_Of = -1)
            I.Räumstrategie = CType(S, PocketStrategy)
            I.Neuberechnen(False, False, True, False)
        Next
    End Sub

    Public Sub Set_Carve_Breite(V As Double)
        For Each I In SEL_Items().Where(Function(x) x.Kind = SelectionKind.Carve)
            I.Carve_Breite = V : I.Carve_Locked = False
            I.Neuberechnen(False, False, False, True)
        Next
    End Sub

    Public Sub Set_Gravurrichtung(D As Direction)
        If D = Direction.None Then Exit Sub
        For Each I In SEL_Items().Where(Function(x) x.Kind = SelectionKind.Engraving)
            I.Gravuroffsetrichtung = D
            I.Neuberechnen(True, True, True, False)
        Next
    End Sub

    Public Sub Anbindungen_Umdrehen()
        For Each I In SEL_Items().Where(Function(x) x.Anbindbar)
            I.AB_Inv = Not I.AB_Inv
            I.Neuberechnen(False, True, False, False)
        Next
    End Sub

    ''' <summary>Selects the items that have tabs, out of the selection.</summary>
    Public Sub Anbindungen_Markieren()
        For Each I In Items : I.Selected = I.Selected AndAlso I.ConnectionTabs.Count > 0 : Next
    End Sub

    ''' <summary>Copies the main contours of the selected items into the drawing.</summary>
    Public Sub To_DXF()
        For Each I In SEL_Items() : DXF.Add_Kontur(I.MainContour, DXF.Layer) : Next
    End Sub

    ''' <summary>A click raises the order of the item under the mouse by 10, Shift lowers it.</summary>
    Public Sub Set_Order(P As Point4D)
        Dim T = Nearest_Item(P, True, True, False, False)
        If T.Item Is Nothing OrElse Not Click_OK(T.Abstand) Then Exit Sub
        UNDO_ADD(UndoType.OBJ_Props, "Order")
        For Each I In T.Item.List_Inseln(True) : I.Inc_Reihenfolge(SelectInt(KEY_SHIFT(), -10, 10)) : Next
        Suggest_Repaint(True)
    End Sub

    Public Function Get_Max_Reihenfolge() As Double
        Dim M As Double = 0
        For Each I In Items
            If I.Order_Soll <> Double.MinValue AndAlso I.Order_Soll > M Then M = I.Order_Soll
        Next
        Return M
    End Function

    ''' <summary>Next number for a default name: 1 + the items whose name begins with T.</summary>
    Public Function Konturtypenzähler(T As String) As Integer
        Return Items.Where(Function(x) x.Name.StartsWith(T)).Count + 1
    End Function

    ''' <summary>The distinct paint depths, deepest first, so shallower items paint on top.</summary>
    Public Function Paintlevels() As List(Of Double)
        Return Items.Select(Function(x) x.Painttiefe(Double.MaxValue)).Distinct.OrderByDescending(Function(z) z).ToList
    End Function

    Public Sub Tool_Replace(A As String, B As String)
        For Each I In Items.Where(Function(x) x.Tool_Used(A)) : I.Tool_Exchange(A, B) : Next
    End Sub

    Public Sub HP_Reset()
        For Each I In Items.Where(Function(x) x.Halfpipe_Räumen) : I.HP_Analyze() : I.HP_Calc() : Next
    End Sub

    ''' <summary>
    ''' Zero point at the lower left of all items, moved out by margin M (Double.MinValue: none).
    ''' </summary>
    Public Sub NP_Rand(M As Double, TXT As String)
        Dim B = Get_Bereich(False, SelectionKind.All, True)
        If B.IS_Empty Then Exit Sub
        If M = Double.MinValue Then M = 0
        Nullpunkt = New Point4D(B.MinPoint.X - M, B.MinPoint.Y - M)
        Suggest_Repaint(False)
    End Sub

    ''' <summary>Carves with the same tools, depths and order as I that are not yet programmed.</summary>
    Public Function List_Compatible_Carves(I As MachiningItem) As List(Of MachiningItem)
        Dim L = Items.Where(Function(x) x.Kind = SelectionKind.Carve AndAlso Not x.Selected AndAlso Not x.No_Machining AndAlso
                                x.ToolRough = I.ToolRough AndAlso x.ToolFinish = I.ToolFinish AndAlso x.ToolRest = I.ToolRest AndAlso
                                x.Tiefe_Soll = I.Tiefe_Soll AndAlso x.Tiefe_Start = I.Tiefe_Start AndAlso x.Carve_Deepen = I.Carve_Deepen AndAlso
                                x.Order_Ist = I.Order_Ist).ToList
        If Not L.Contains(I) Then L.Insert(0, I)
        ' Programmed carves are marked selected, so Prog_Carve skips them later in the run.
        For Each X In L : X.Selected = True : Next
        Return L
    End Function
#End Region

#Region "Geometry queries"
    ''' <summary>
    ''' Area of all (or the selected) items of kind Kind (All: every kind). With Fräsbahn the
    ''' toolpaths and the tool radius are included.
    ''' </summary>
    Public Function Get_Bereich(Sel As Boolean, Kind As SelectionKind, Fräsbahn As Boolean) As BoundingBox
        Dim B As New BoundingBox
        For Each I In Items
            If Sel AndAlso Not I.Selected Then Continue For
            If Kind <> SelectionKind.All AndAlso I.Kind <> Kind Then Continue For
            B.Check(I.Bereich)
            If Fräsbahn AndAlso I.OffsetContour.Count > 0 Then B.Check_With_Border(I.OffsetContour, T_R(I.ToolRough))
        Next
        Return B
    End Function

    Public Function Get_Dimensions(Sel As Boolean) As BoundingBox
        Return Get_Bereich(Sel, SelectionKind.All, True)
    End Function

    ''' <summary>Selected area; for scaling only the drawn contours count.</summary>
    Public Function Get_Selected_Area(Scale_Bereich As Boolean) As BoundingBox
        If Not Scale_Bereich Then Return Get_Bereich(True, SelectionKind.All, False)
        Dim B As New BoundingBox
        For Each I In SEL_Items() : B.Check(I.MainContour) : Next
        Return B
    End Function

    Public Function Nearest_Point(Q As Point4D) As Point4D
        Dim R As New Point4D(Double.MinValue), D = Double.MaxValue
        For Each I In Items
            If I.MainContour.Count = 0 Then Continue For
            Dim P = I.MainContour.Nearest_P(Q)
            If Distance2D(P, Q) < D Then D = Distance2D(P, Q) : R = P
        Next
        Return R
    End Function

    ''' <summary>Nearest end of an open contour.</summary>
    Public Function Nearest_Endpunkt(Q As Point4D) As Point4D
        Dim R As New Point4D(Double.MinValue), D = Double.MaxValue
        For Each I In Items
            If I.MainContour.Count < 2 OrElse I.MainContour.Is_Closed(0.01) Then Continue For
            For Each P In {I.MainContour.First, I.MainContour.Last}
                If Distance2D(P, Q) < D Then D = Distance2D(P, Q) : R = P
            Next
        Next
        Return R
    End Function

    Public Function Nearest_Drill_Center(Q As Point4D) As Point4D
        Dim R As New Point4D(Double.MinValue), D = Double.MaxValue
        For Each I In Items
            If IsNotInArray(I.Kind, SelectionKind.Drill, SelectionKind.Circular_Pocket, SelectionKind.Thread, SelectionKind.Marker) Then Continue For
            Dim P = I.MainContour.First
            If Distance2D(P, Q) < D Then D = Distance2D(P, Q) : R = P
        Next
        Return R
    End Function
#End Region

#Region "Removing, copying, transforming"
    ''' <summary>Removes the items for which Del is True and remaps island indices.</summary>
    Private Sub Remove_Where(Del As Func(Of MachiningItem, Boolean))
        Dim Map(Items.Count - 1) As Integer
        Dim NI As New List(Of MachiningItem)
        For I = 0 To Items.Count - 1
            If Del(Items(I)) Then Map(I) = -1 Else Map(I) = NI.Count : NI.Add(Items(I))
        Next
        For Each I In NI
            If I.Is_Insel_Of <> -1 Then I.Is_Insel_Of = Map(I.Is_Insel_Of)
            I.Inseln = I.Inseln.Select(Function(x) Map(x)).Where(Function(x) x <> -1).ToList
        Next
        Items = NI
        New_Start = Math.Min(New_Start, Items.Count)
    End Sub

    Public Sub Del_SEL()
        ' Islands of a deleted pocket go with it.
        Dim D = SEL_Items()
        For Each I In D.ToList : D.AddRange(I.List_Inseln(False)) : Next
        Remove_Where(Function(x) D.Contains(x))
        Suggest_Repaint(False)
    End Sub

    Public Sub TMP_Del()
        Remove_Where(Function(x) x.TMP)
    End Sub

    Public Sub Untemp_All()
        For Each I In Items : I.TMP = False : Next
    End Sub

    ''' <summary>Drops temporary items and recalculates items moved by a transform.</summary>
    Public Sub Tidy_Up()
        TMP_Del()
        For Each I In Items
            I.Highlight = False
            If I.Recalc_Required Then I.Neuberechnen(True, True, True, True)
        Next
    End Sub

    ''' <summary>
    ''' Adds copies of the given items transformed by T. Island links inside the copied set are
    ''' kept, links outside it are dropped. Returns the copies.
    ''' </summary>
    Private Function Add_Copies(Source As List(Of MachiningItem), TMP As Boolean, T As Action(Of MachiningItem)) As List(Of MachiningItem)
        Dim Map As New Dictionary(Of Integer, Integer)
        Dim C As New List(Of MachiningItem)
        ' Each copy run duplicates the texts of its items once.
        Text_ID_OLD_NEW.Clear()
        For Each S In Source
            Dim NI = S.Copy(False, TMP)
            Map(Items.IndexOf(S)) = Items.Count + C.Count
            C.Add(NI)
        Next
        For Each NI In C
            If NI.Is_Insel_Of <> -1 Then NI.Is_Insel_Of = If(Map.ContainsKey(NI.Is_Insel_Of), Map(NI.Is_Insel_Of), -1)
            NI.Inseln = NI.Inseln.Where(Function(x) Map.ContainsKey(x)).Select(Function(x) Map(x)).ToList
            T(NI)
            NI.Neuberechnen(True, True, True, True)
        Next
        Items.AddRange(C)
        Return C
    End Function

    Public Sub Shift_Selected(DX As Double, DY As Double)
        For Each I In SEL_Items() : I.T_Shift(DX, DY) : Next
    End Sub

    Public Sub Rotate_Selected(R As Rotation2D)
        For Each I In SEL_Items() : I.T_Rotate(R) : Next
    End Sub

    Public Sub Scale_Selected(V As Double)
        For Each I In SEL_Items() : I.T_Scale(V) : I.Neuberechnen(True, True, True, True) : Next
    End Sub

    Public Sub Mirror_Selected(X As Double, Y As Double)
        For Each I In SEL_Items() : I.T_Mirror(X, Y) : I.Neuberechnen(True, True, True, True) : Next
    End Sub

    ''' <summary>
    ''' Copies the selection in a grid of AX by AY (signs give the direction) spaced DX, DY, or,
    ''' with an angle, AX copies turned by Winkel around P_Ref (Einzeln: around each item's own
    ''' centre). Cell 0,0 holds the originals. With Group each cell becomes a group.
    ''' </summary>
    Public Sub Tile(TMP As Boolean, AX As Integer, AY As Integer, DX As Double, DY As Double, Winkel As Double, Einzeln As Boolean, Group As Boolean)
        TMP_Del()
        Dim S = SEL_Items()
        If S.Count = 0 Then Exit Sub
        For YI = 0 To Math.Abs(AY) - 1
            For X = 0 To Math.Abs(AX) - 1
                If X = 0 AndAlso YI = 0 Then Continue For
                Dim P As New Point4D(X * DX * Math.Sign(AX), YI * DY * Math.Sign(AY))
                Dim W = SelectDouble(Winkel = Double.MinValue, 0, X * Winkel * Math.Sign(AX))
                Dim C = Add_Copies(S, TMP, Sub(NI)
                                               If W <> 0 Then NI.T_Rotate(New Rotation2D(W, SelectPoint(Einzeln, NI.Bereich.Mitte, Transform.P_Ref)))
                                               NI.T_Shift(P)
                                           End Sub)
                If Group AndAlso Not TMP Then
                    Groups.Add(Ü("Group") & " " & (Groups.Count + 1))
                    For Each NI In C : NI.Groups.Add(Groups.Count - 1) : Next
                End If
            Next
        Next
    End Sub

    ''' <summary>One copy of the selection moved from P_Ref to P and turned by W.</summary>
    Public Sub Stamp(P As Point4D, TMP As Boolean, W As Double)
        TMP_Del()
        Dim S = SEL_Items()
        Add_Copies(S, TMP, Sub(NI)
                               NI.T_Rotate(New Rotation2D(-W, Transform.P_Ref))
                               NI.T_Shift(P.X - Transform.P_Ref.X, P.Y - Transform.P_Ref.Y)
                           End Sub)
    End Sub

    ''' <summary>
    ''' Serial letter: each row of a tab-separated table gets a copy of the selected text items
    ''' below the last one, its placeholders filled with that row's cells. Row 1 fills the
    ''' selection itself.
    ''' </summary>
    Public Function Is_Serienbrief() As Boolean
        Return SEL_Items().Any(Function(x) x.Text_ID <> "" AndAlso Texte.Any(Function(t) t.ID = x.Text_ID AndAlso t.Serienbrief_Get_Klammern.Count > 0))
    End Function

    Public Sub Serienbrief_Paste(S As String)
        Dim Rows = S.Replace(vbCr, "").Split(CChar(vbLf)).Where(Function(x) x <> "").ToList
        Dim Sel = SEL_Items()
        Dim H = Get_Bereich(True, SelectionKind.All, False).Height + 1
        ' All copies are taken before any placeholder is filled, so each starts from the template.
        Dim Ziele As New List(Of List(Of MachiningItem)) From {Sel}
        For R = 1 To Rows.Count - 1
            Dim DY = -H * R
            Ziele.Add(Add_Copies(Sel, False, Sub(NI) NI.T_Shift(0, DY)))
        Next
        For R = 0 To Rows.Count - 1
            Dim Cells = Rows(R).Split(CChar(vbTab))
            For Each ID In Ziele(R).Select(Function(x) x.Text_ID).Distinct
                Dim T = Texte.Find(Function(x) x.ID = ID)
                If T Is Nothing Then Continue For
                ' The copied text still lies on the template's line and moves with its items.
                If R > 0 Then
                    For Each K In {T.K_Base, T.Contour, T.Frame} : K.T_Shift(0, -H * R) : Next
                End If
                For Each K In T.Serienbrief_Get_Klammern
                    Dim Spalte = Serienbrief_Spalte(K) - 1
                    T.Serienbrief_Replace_Klammer(K, If(Spalte < Cells.Length, Cells(Spalte), ""))
                Next
                T.Update(False)
            Next
        Next
        Suggest_Repaint(False)
    End Sub
#End Region

#Region "Recalculation, storage, undo"
    ''' <summary>
    ''' Recalculates all items, or the selected ones (Sel), or those using tool T. O, S, P, C as
    ''' in MachiningItem.Neuberechnen. The carve clearing sets are rebuilt afterwards.
    ''' </summary>
    Public Sub Neuberechnen(O As Boolean, S As Boolean, P As Boolean, C As Boolean, Sel As Boolean, T As String)
        For Each I In Items
            If Sel AndAlso Not I.Selected Then Continue For
            If T <> "" AndAlso Not I.Tool_Used(T) Then Continue For
            I.Neuberechnen(O, S, P, C)
        Next
        Carve_MTRs = Carve_Groups().Select(Function(G) New MultiToolClearing(G)).ToList
    End Sub

    ''' <summary>Groups of compatible carves with a pre-clearing tool that need clearing.</summary>
    Private Function Carve_Groups() As List(Of List(Of MachiningItem))
        Dim R As New List(Of List(Of MachiningItem))
        Dim Frei = Items.Where(Function(x) x.Kind = SelectionKind.Carve AndAlso x.ToolRest <> "" AndAlso Not x.No_Machining).ToList
        Do While Frei.Count > 0
            Dim A = Frei(0)
            Dim G = Frei.Where(Function(x) x.ToolRough = A.ToolRough AndAlso x.ToolRest = A.ToolRest AndAlso x.Tiefe_Soll = A.Tiefe_Soll AndAlso x.Tiefe_Start = A.Tiefe_Start).ToList
            For Each X In G : Frei.Remove(X) : Next
            If G.Any(Function(x) x.Carve_Requires_Räumen) Then R.Add(G)
        Loop
        Return R
    End Function

    ''' <summary>Count, then each item; with Sel only the selected ones. Groups follow.</summary>
    Public Sub Write(F As BinaryFile, Sel As Boolean)
        Dim L = If(Sel, SEL_Items(), Items)
        F.IoInt(L.Count)
        For Each I In L : I.Serialize(F, False) : Next
        F.IoStringList(Groups)
        If Not Sel Then New_Start = Items.Count
    End Sub

    ''' <summary>
    ''' Reads what Write stored. With Add the items are appended and selected, and their island
    ''' and group indices are moved behind the existing ones.
    ''' </summary>
    Public Sub Read(F As BinaryFile, Add As Boolean)
        If Add Then Deselect_All() Else Items.Clear() : Groups.Clear()
        Dim Basis = Items.Count, GBasis = Groups.Count
        Dim Count = F.ReadInt
        Dim L As New List(Of MachiningItem)
        For I = 0 To Count - 1 : L.Add(New MachiningItem(F, Add, False)) : Next
        Dim NG As New List(Of String)
        F.IoStringList(NG)
        Groups.AddRange(NG)
        ' Stored indices are positions in the writer's list (OldIndex), mapped to the new positions.
        Dim Map As New Dictionary(Of Integer, Integer)
        For I = 0 To L.Count - 1 : Map(L(I).OldIndex) = Basis + I : Next
        For Each NI In L
            If NI.Is_Insel_Of <> -1 Then NI.Is_Insel_Of = If(Map.ContainsKey(NI.Is_Insel_Of), Map(NI.Is_Insel_Of), -1)
            NI.Inseln = NI.Inseln.Where(Function(x) Map.ContainsKey(x)).Select(Function(x) Map(x)).ToList
            NI.Groups = NI.Groups.Select(Function(x) x + GBasis).ToList
        Next
        Items.AddRange(L)
        If Not Add Then New_Start = Items.Count
    End Sub

    ''' <summary>Undo: the cache key of each item (MachiningItem.Snapshot).</summary>
    Public Sub Snapshot(F As BinaryFile)
        F.IoInt(Items.Count)
        For Each I In Items
            F.IoString(I.Snapshot())
        Next
    End Sub

    ''' <summary>Rebuilds the items from their cache files; the caller recalculates them.</summary>
    Public Sub Undo(F As BinaryFile)
        Dim Count = F.ReadInt
        Dim L As New List(Of MachiningItem)
        For I = 0 To Count - 1
            Dim C As New BinaryFile(AppPaths.Dirs.Snapshot_Dir & F.ReadString, True, False, False, True, False)
            L.Add(New MachiningItem(C, False, True))
            C.Close()
        Next
        Items = L
    End Sub
#End Region

#Region "G-code"
    ''' <summary>Effective order: the set order, else the kind's level.</summary>
    Private Function Order_Key(I As MachiningItem) As Double
        Return SelectDouble(I.Order_Soll = Double.MinValue, I.Order_Level, I.Order_Soll)
    End Function

    ''' <summary>
    ''' Numbers the order levels into Order_Ist and returns their count. Islands get -1: their
    ''' pocket programs them.
    ''' </summary>
    Private Function Set_Order_Ist() As Integer
        Dim L = Items.Where(Function(x) x.Is_Insel_Of = -1).ToList
        Dim Keys = L.Select(Function(x) Order_Key(x)).Distinct.OrderBy(Function(x) x).ToList
        For Each I In Items : I.Order_Ist = Keys.IndexOf(Order_Key(I)) : Next
        For Each I In Items.Where(Function(x) x.Is_Insel_Of <> -1) : I.Order_Ist = -1 : Next
        Return Keys.Count
    End Function

    ''' <summary>
    ''' The depth to cut: the set depth, else carves their carve depth, items without a settable
    ''' depth (markers, dowels, mitres) none and all other items the workpiece thickness.
    ''' </summary>
    Private Sub Set_Tiefe_Ist()
        For Each I In Items
            If I.Tiefe_Soll <> Double.MinValue Then
                I.Tiefe_Ist = I.Tiefe_Soll
            ElseIf I.Kind = SelectionKind.Carve Then
                I.Tiefe_Ist = I.Carve_Tiefe()
            ElseIf Not I.Tiefe_Setzbar Then
                I.Tiefe_Ist = 0
            Else
                I.Tiefe_Ist = Gcode.Get_Thickness()
            End If
        Next
    End Sub

    ''' <summary>Items of order O, grouped by tool and within each tool nearest first.</summary>
    Private Function Reihenfolge(O As Integer) As List(Of MachiningItem)
        Dim R As New List(Of MachiningItem)
        Dim L = Items.Where(Function(x) x.Order_Ist = O AndAlso x.Is_Insel_Of = -1 AndAlso Not x.No_Machining).ToList
        Dim P = Gcode.Pos
        For Each T In L.Select(Function(x) x.ToolRough).Distinct.ToList
            Dim TL = L.Where(Function(x) x.ToolRough = T).ToList
            Do While TL.Count > 0
                Dim Pos = P
                Dim NI = TL.OrderBy(Function(x) Distance2D(Pos, x.MainContour.First)).First
                TL.Remove(NI) : R.Add(NI) : P = NI.MainContour.First
            Loop
        Next
        Return R
    End Function

    ''' <summary>
    ''' Per order level: multi-tool clearing tool by tool (pockets, then pre-clearing of
    ''' carves), the items, threads, then separate finishing tools. The selection is kept in
    ''' SEL_Save meanwhile, because Selected marks programmed carves.
    ''' </summary>
    Public Sub Prog()
        For Each I In Items : I.SEL_Save = I.Selected : I.Selected = False : Next
        Set_Tiefe_Ist()
        Dim NO = Set_Order_Ist()
        Carve_MTRs = Carve_Groups().Select(Function(G) New MultiToolClearing(G)).ToList
        For O = 0 To NO - 1
            Dim L = Reihenfolge(O)
            Dim MT = L.Where(Function(x) x.Linear_Räumen AndAlso x.ClearingSet IsNot Nothing AndAlso x.ClearingSet.Multitool).Select(Function(x) x.ClearingSet).ToList
            MT.AddRange(Carve_MTRs.Where(Function(x) x.Items(0).Order_Ist = O AndAlso Not x.Items(0).No_Machining))
            For Each T In MT.SelectMany(Function(x) x.RKS.Select(Function(r) r.Tool)).Distinct.ToList
                For Each M In MT
                    ' Carve sets leave their V-bit pass to Prog_Carve.
                    If M.Carve AndAlso T = M.Items(0).ToolRough Then Continue For
                    M.Prog(T)
                Next
            Next
            For Each I In L : I.Prog(O) : Next
            For Each I In L : I.Prog_Threads(O) : Next
            For Each I In L : I.Prog_Schlichten(O) : Next
        Next
        For Each I In Items : I.Selected = I.SEL_Save : Next
    End Sub

    ''' <summary>The chamfer program; with Back the order levels run from the last one.</summary>
    Public Sub Prog_Fasen(Back As Boolean)
        Set_Tiefe_Ist()
        Dim NI = Set_Order_Ist()
        For J = 0 To NI - 1
            Dim O = SelectInt(Back, NI - 1 - J, J)
            For Each I In Reihenfolge(O) : I.Prog_Fasen(O) : Next
        Next
    End Sub
#End Region

End Class
End Namespace
