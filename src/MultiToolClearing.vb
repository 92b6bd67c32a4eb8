Namespace Calleza
''' <summary>
''' Linear (zig-zag) clearing, tool by tool. For a pocket the tools are its rough tool and then
''' its rest tool, inside the pocket and outside its islands. Ahead of V-carves the tools are the
''' pre-clearing tool (ToolRest) and then the V-bit, over the flat floor the V-bit cannot reach at
''' the carve depth. Rows run at the pocket's clearing angle, even-odd over all boundaries.
''' </summary>
Public Class MultiToolClearing

    ''' <summary>The paths of one tool.</summary>
    Public Class c_Räumebene
        Public Tool As String
        ''' <summary>Rows, joined into zig-zags where the link stays inside.</summary>
        Public PW As New List(Of Contour2)
        ''' <summary>Wall passes along the boundaries at the tool's offset.</summary>
        Public PK As New List(Of Contour2)
        ''' <summary>Row pieces left by the previous tool, for a following smaller tool.</summary>
        Public PL As New List(Of Contour2)
    End Class

    Public RKS As New List(Of c_Räumebene)
    Public Items As New List(Of MachiningItem)
    Public Carve As Boolean = False

    Private Sub New()
    End Sub

    Public Sub New(Item As MachiningItem)
        Items.Add(Item)
        Dim Tools As New List(Of String) From {Item.ToolRough}
        If Item.ToolRest <> "" AndAlso Item.ToolRest <> Item.ToolRough Then Tools.Add(Item.ToolRest)
        Calc(Tools)
    End Sub

    Public Sub New(L As List(Of MachiningItem))
        Items.AddRange(L)
        Carve = True
        Dim Tools As New List(Of String)
        If L(0).ToolRest <> "" AndAlso L(0).ToolRest <> L(0).ToolRough Then Tools.Add(L(0).ToolRest)
        Tools.Add(L(0).ToolRough)
        Calc(Tools)
    End Sub

    Public Function Copy() As MultiToolClearing
        Dim C As New MultiToolClearing With {.Carve = Carve}
        C.Items.AddRange(Items)
        For Each R In RKS
            Dim NR As New c_Räumebene With {.Tool = R.Tool}
            NR.PW = R.PW.Select(Function(x) x.Copy(False, False)).ToList
            NR.PK = R.PK.Select(Function(x) x.Copy(False, False)).ToList
            NR.PL = R.PL.Select(Function(x) x.Copy(False, False)).ToList
            C.RKS.Add(NR)
        Next
        Return C
    End Function

    Public Function Multitool() As Boolean
        Return RKS.Count > 1
    End Function

    Public Function Singletool() As Boolean
        Return RKS.Count = 1
    End Function

    ''' <summary>Depth of the flat floor of the carves, from Tiefe_Start.</summary>
    Private Function Carve_Floor() As Double
        Return Items(0).Carve_Tiefe()
    End Function

    ''' <summary>
    ''' Tool centre boundaries for tool T. Pockets use their offset contours. Carve outlines are
    ''' offset into the area by the V-bit radius at the floor depth plus the tool radius (none for
    ''' the V-bit itself); outlines inside an odd number of others bound holes and grow. Carves keep
    ''' their drawn direction, so each outline is offset non-clockwise as pockets store theirs.
    ''' </summary>
    Private Function Grenzen(T As String) As List(Of Contour2)
        If Not Carve Then Return Items(0).List_Offsetkonturen(0, T)
        Dim I0 = Items(0)
        Dim R = T_Z2R(I0.ToolRough, Carve_Floor()) + SelectDouble(T = I0.ToolRough, 0, T_R(T))
        Dim L As New List(Of Contour2)
        For Each I In Items
            Dim K = I.MainContour : If K.Is_Uhrzeigersinn Then K = K.Umdrehen
            Dim Tiefe = Items.Where(Function(x) x IsNot I AndAlso x.MainContour.Is_Inside(K.First)).Count
            Dim KX = New _Offset(SelectEnum(Tiefe Mod 2 = 0, SelectionKind.Hole, SelectionKind.Part), Direction.Direct, R, K, False, False).Offset
            If KX.Count > 2 Then L.Add(KX)
        Next
        Return L
    End Function

    Private Function Winkel() As Double
        Return SelectDouble(Carve, 0, Items(0).Räumwinkel())
    End Function

    ''' <summary>Even-odd intervals of row Y over all boundaries K, as pairs of X.</summary>
    Private Shared Function Intervalle(K As List(Of Contour2), Y As Double) As List(Of Double())
        Dim X As New List(Of Double)
        For Each C In K
            If C.Count > 1 Then X.AddRange(C.Schnittpunktliste(Y))
        Next
        X.Sort()
        Dim R As New List(Of Double())
        For I = 0 To X.Count - 2 Step 2
            If X(I + 1) - X(I) > 0.001 Then R.Add({X(I), X(I + 1)})
        Next
        Return R
    End Function

    ''' <summary>Interval parts of A not covered by any interval of B widened by W.</summary>
    Private Shared Function Rest(A As Double(), B As List(Of Double()), W As Double) As List(Of Double())
        Dim R As New List(Of Double()) From {A}
        For Each C In B
            Dim NR As New List(Of Double())
            For Each S In R
                If C(1) + W <= S(0) OrElse C(0) - W >= S(1) Then NR.Add(S) : Continue For
                If C(0) - W > S(0) Then NR.Add({S(0), C(0) - W})
                If C(1) + W < S(1) Then NR.Add({C(1) + W, S(1)})
            Next
            R = NR
        Next
        Return R.Where(Function(x) x(1) - x(0) > 0.1).ToList
    End Function

    ''' <summary>
    ''' Builds each tool's paths. Rows are spread evenly at most one clearing stepover apart. A
    ''' row piece joins the zig-zag from the row before when it overlaps its end piece and the link
    ''' crosses no boundary.
    ''' </summary>
    Private Sub Calc(Tools As List(Of String))
        Dim RM As New Rotation2D(Winkel(), New Point4D(0))
        Dim Vorher As List(Of Contour2) = Nothing, R_Vorher As Double = 0
        For Each T In Tools
            Dim RK As New c_Räumebene With {.Tool = T}
            RKS.Add(RK)
            Dim G = Grenzen(T)
            If G.Count = 0 Then Continue For
            RK.PK = G.Select(Function(x) x.Copy(False, False)).ToList
            Dim GR = G.Select(Function(x) RM.InverseRotate(x)).ToList
            Dim VR = If(Vorher Is Nothing, Nothing, Vorher.Select(Function(x) RM.InverseRotate(x)).ToList)
            Dim B As New BoundingBox(GR, True)
            Dim S = T_Räumzustellung(T)
            If S <= 0 OrElse B.IS_Empty Then Continue For
            Dim NR = Math.Max(1, CInt(Math.Ceiling((B.Height - 0.02) / S)))
            Dim Offen As New List(Of Contour2), Letzte As New Dictionary(Of Contour2, Double())
            For J = 0 To NR
                Dim Y = B.MinPoint.Y + 0.01 + (B.Height - 0.02) * J / NR
                Dim Neu As New Dictionary(Of Contour2, Double())
                For Each IV In Intervalle(GR, Y)
                    If VR IsNot Nothing Then
                        ' A following tool only cuts what the one before could not reach.
                        For Each P In Rest(IV, Intervalle(VR, Y), R_Vorher)
                            RK.PL.Add(RM.Rotate(New Contour2({New Point4D(P(0), Y), New Point4D(P(1), Y)})))
                        Next
                        Continue For
                    End If
                    Dim Ziel As Contour2 = Nothing
                    For Each K In Offen
                        If Neu.ContainsKey(K) Then Continue For
                        Dim L = Letzte(K)
                        If L(1) < IV(0) OrElse L(0) > IV(1) Then Continue For
                        Dim Rechts = K.Last.X >= (L(0) + L(1)) / 2
                        Dim Link As New Segment2(K.Last, New Point4D(SelectDouble(Rechts, IV(1), IV(0)), Y))
                        If GR.Any(Function(x) x.Kollision(Link)) Then Continue For
                        Ziel = K : Exit For
                    Next
                    If Ziel Is Nothing Then
                        Ziel = New Contour2 : Offen.Add(Ziel)
                        Ziel.Add(New Point4D(IV(0), Y)) : Ziel.Add(New Point4D(IV(1), Y))
                    ElseIf Ziel.Last.X >= (Letzte(Ziel)(0) + Letzte(Ziel)(1)) / 2 Then
                        Ziel.Add(New Point4D(IV(1), Y)) : Ziel.Add(New Point4D(IV(0), Y))
                    Else
                        Ziel.Add(New Point4D(IV(0), Y)) : Ziel.Add(New Point4D(IV(1), Y))
                    End If
                    Neu(Ziel) = IV
                Next
                ' Paths without a piece in this row are finished.
                For Each K In Offen.Where(Function(x) Not Neu.ContainsKey(x)).ToList
                    Offen.Remove(K) : RK.PW.Add(RM.Rotate(K))
                Next
                For Each K In Neu.Keys : Letzte(K) = Neu(K) : Next
            Next
            For Each K In Offen : RK.PW.Add(RM.Rotate(K)) : Next
            Vorher = G : R_Vorher = T_R(T)
        Next
    End Sub

    Private Function Levels(T As String) As List(Of _Tiefe)
        ' An inlay's deepening lowers the floor as it lowers the V-passes (Z_Levels of the carve).
        If Carve Then Return Items(0).Z_Levels(Carve_Floor() + Items(0).Carve_Deepen, T_DPP(T))
        Return Items(0).Z_Levels(T)
    End Function

    ''' <summary>
    ''' Cuts the paths of tool T level by level: rows, rest pieces, then the wall passes. Each path
    ''' is approached from safe height and plunged.
    ''' </summary>
    Public Sub Prog(T As String)
        For Each RK In RKS.Where(Function(x) x.Tool = T)
            Dim Wege = RK.PW.Concat(RK.PL).Concat(RK.PK).Where(Function(x) x.Count > 1).ToList
            If Wege.Count = 0 Then Continue For
            Dim NR = SelectText(Items.Count > 1, Ü("Multiple"), Items(0).Name)
            Gcode.Object_Start(T, False, False, Ü(SelectText(Carve, "OP_Carve_Clearing", "OP_Pocket_Linear")), 2, NR, False, True)
            For Each Tiefe In Levels(T)
                For Each K In Wege
                    Gcode.Anfahren(K.First, False, False)
                    Gcode.Before_Down(T)
                    Gcode.Eintauchen(Tiefe)
                    Gcode.After_Down(T)
                    For I = 1 To K.Count - 1 : Gcode.LinearMoveXYZ(K.Points(I), Tiefe.ZPosition, True) : Next
                    Gcode.Before_Up(T)
                    Gcode.G00_Sicher(False)
                Next
            Next
        Next
    End Sub

    Public Sub Paint(G As Graphics)
        Using P As New Pen(Color.SteelBlue)
            For Each RK In RKS
                For Each K In RK.PW.Concat(RK.PL).Concat(RK.PK) : K.Paint(G, P, False) : Next
            Next
        End Using
    End Sub

End Class
End Namespace
