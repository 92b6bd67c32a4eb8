' Holds one machining object, from its source contour to the tool paths it emits. Neuberechnen
' derives OffsetContour, FinishContour and ChamferContour from MainContour and the assigned tools,
' cuts them into alternating cut and tab segments with Create_Segments, and sets up pocketing
' through Calc_Räumen. The Prog* methods then build depth passes with Create_Z_Levels and write
' motion through Gcode. The transform methods move every contour gathered by GTK and set
' Recalc_Required. Serialize and Copy carry the settings between files and duplicates, and
' Snapshot hashes them to name a cache file.
Imports System.Drawing.Drawing2D

Namespace Calleza
Public Class MachiningItem
  ' Halfpipe
  Public HalfpipeAxis As New Contour2
  ''' <summary>
  ''' Both stay Nothing until HP_Calc runs, and Prog_Halfpipe tests for Nothing to decide whether to
  ''' compute them. The paths are stored in the axis-aligned frame and are mapped back through
  ''' HP_Rotate when programmed.
  ''' </summary>
  Public HalfpipeRoughPaths As List(Of Contour2), HalfpipeFinishPaths As List(Of Contour2)
  ''' <summary>
  ''' HP_Hex_ST, HP_Hex_ED and HP_Hex_R are parallel lists that share one index: start and end
  ''' distance along the axis, and the side distance from it. HP_Analyze appends to them, and
  ''' T_Scale and T_Mirror must keep all three in step.
  ''' </summary>
  Public HP_Hex_ST As New List(Of Double)
  Public HP_Hex_ED As New List(Of Double)
  Public HP_Hex_R As New List(Of Double)
  ''' <summary>
  ''' Display outline in drawing coordinates, filled at the end of HP_Calc and drawn by HP_Paint. It
  ''' includes the Schlichtzugabe_Soll inset.
  ''' </summary>
  Public HP_Screen As New Contour2
  ''' <summary>
  ''' An empty string marks a tool slot as unused; Neuberechnen, Prog_Fasen and Finishing_Extra_Tool
  ''' test for "" before using the finish or chamfer slot.
  ''' </summary>
  Public ToolRough As String = "", ToolFinish As String = "", ToolChamfer As String = "", ToolRest As String = ""
  Public Carve_Paint As New List(Of Contour2)
  Public CarvePaintId As Integer = -1
  ''' <summary>
  ''' Set by every transform method and cleared at the end of Neuberechnen.
  ''' </summary>
  Public Recalc_Required As Boolean = False
  Public Carve_T_Breite As Double
  Public Carve_Req_Räumen As Boolean = False
  Public Carve_Req_Vorräumen As Boolean = False
  Public Carve_Deepen As Double = 0
  Public Carve_Zustellung_Override As Double = 0
  Public Carve_Is_Inlay As Boolean = False
  Public OldIndex As Integer
  Public Kind As SelectionKind
  Public Name As String = ""
  Public Selected As Boolean = False
  Public SEL_Save As Boolean = False
  Public TMP As Boolean = False
  Public Highlight As Boolean = False
  Public No_Machining As Boolean = False
  Public Locked As Boolean = False
  Public Too_Tight As Boolean = False
  Public Konturverletzung As Boolean = False
  ''' <summary>
  ''' Double.MinValue marks "not set" here and in Order_Soll, Fase_Z, TabLength and TabHeight;
  ''' Carve_Tiefe, Painttiefe, Inc_Reihenfolge and Z_Anbindung each branch on that sentinel.
  ''' </summary>
  Public Tiefe_Soll As Double = Double.MinValue
  Public Tiefe_Start As Double = 0
  Public Tiefe_Ist As Double
  Public Order_Ist As Integer = 0
  Public Order_Soll As Double = Double.MinValue
  Public Schlichtzugabe_Soll As Double = 0
  Public Fase As Double = 0
  Public Fase_Z As Double = Double.MinValue
  Public Fase_Incomplete As Boolean = False
  Public Gravuroffsetrichtung As Direction = Direction.Direct
  Public Has_Startpunkt As Boolean = False
  Public Has_Anfahrpunkt As Boolean = False
  Public Anfahrpunkt As New Contour2
  Public Durchmesser As Double = 0
  Public Carve_Breite As Double = Double.MaxValue
  Public Carve_Locked As Boolean = False
  Public Previous_Carve_Result As New Contour2
  Public Text_ID As String = ""
  Public Groups As New List(Of Integer)
  ''' <summary>
  ''' Each point's R holds an index into MainContour.Points, and Z holds 1 for Verdeckt or 0
  ''' otherwise (see Add_Freifräsung); Add_Freifräsungen reads both, and T_Mirror remaps the index.
  ''' </summary>
  Public Freifräspunkte As New Contour2
  Public Start_Pos As Double = 0
  Public ConnectionTabs As New Contour2
  ''' <summary>
  ''' TabHeight feeds Z_Anbindung: MinValue means tabs at Tiefe_Start, a value of zero or more is
  ''' measured up from Tiefe_End, and a negative value is used as is.
  ''' </summary>
  Public TabLength As Double = Double.MinValue
  Public TabHeight As Double = Double.MinValue
  Public AB_Inv As Boolean = False
  Public P_Ref As New Point4D(Double.MinValue)
  Public K1_Copy As New Contour2
  Public MainContour As New Contour2
  Public OffsetContour As New Contour2
  Public FinishContour As New Contour2
  Public ChamferContour As New Contour2
  Public RoughSegments As New List(Of _Bogenkontur)
  Public FinishSegments As New List(Of _Bogenkontur)
  Public ChamferSegments As New List(Of _Bogenkontur)
  Public Räumen As Boolean = False
  Public Räumstrategie As PocketStrategy = PocketStrategy.Linear
  ''' <summary>
  ''' -1 means this item is not an island; otherwise it is the index of the parent in OBJ.Items. The
  ''' parent lists its islands' indexes in Inseln, and pocketing is computed on the parent.
  ''' </summary>
  Public Is_Insel_Of As Integer = -1
  Public Inseln As New List(Of Integer)
  Public Innengewinde As Boolean = True
  Public Rechtsgewinde As Boolean = True
  Public Machining_ID As Integer = -1
  Public FlyLowApproach As Boolean = False
  Public FlyLowExit As Boolean = False
  Public ClearingSet As MultiToolClearing
  Public Parallelräumer As _Parallelräumer
  ''' <summary>
  ''' Cached result of Bereich. Neuberechnen and every transform reset it to Nothing so that the
  ''' next call rebuilds it.
  ''' </summary>
  Public _Bereich As BoundingBox
  Public Render As New c_Renderinfo
  Public Dowel As _Dowel = Nothing
  Public Gehrung As _Gehrung = Nothing
  Public Kontur_Vorzugspunkte As List(Of Point4D)

  ''' <summary>
  ''' Maps a path from the frame used by HP_Calc back to drawing coordinates: shift by the axis
  ''' start, then inverse-rotate about it. The shift is applied to the result of K.Copy, because
  ''' Prog_Halfpipe passes the same stored paths in on every call.
  ''' </summary>
  Private Function HP_Rotate(K As Contour2) As Contour2
    Dim RM As New Rotation2D(-Winkel(HalfpipeAxis.Line_Old(0)), HalfpipeAxis.First)
    K = K.Copy(False, False)
    K.T_Shift(HalfpipeAxis.First.X, HalfpipeAxis.First.Y)
    Return RM.InverseRotate(K)
  End Function

  Public Sub HP_Calc()
    ' The Boolean result of HP_Analyze is not checked; the axis may still be empty afterwards.
    If HalfpipeAxis.Count = 0 Then HP_Analyze()
    MainContour.Resize()
    OffsetContour = MainContour.Copy(False, False)
    ' Rotates the outline so the axis runs along X, then shifts it so the box's left edge is X=0
    ' and its vertical middle is Y=0. For a box spanning Y 10..30, the shift is -10-10=-20, giving
    ' Y -10..10.
    Dim RM As New Rotation2D(-Winkel(HalfpipeAxis.Line_Old(0)), HalfpipeAxis.First)
    Dim K = RM.Rotate(MainContour)
    Dim MM As New BoundingBox(K, True)
    K.T_Shift(-MM.MinPoint.X, -MM.MinPoint.Y - MM.Height / 2)
    ' Moves each point toward the axis by the finish allowance: with Schlichtzugabe_Soll 0.5, Y=8
    ' becomes 7.5 and Y=-8 becomes -7.5, so the roughing leaves stock on both walls.
    For I = 0 To K.Count - 1
      K.Points(I) += New Point4D(0, -Schlichtzugabe_Soll * mathematik.Sign(K.Points(I).Y), 0, 0)
    Next
    Dim STL As New HalfpipeCalculator
    ' Roughing and finishing use the same centred outline and the same HP_Hex ranges; they differ
    ' in the tool, the step (stepover against Step_Height) and the fifth argument.
    HalfpipeRoughPaths = STL.Calc_Halfpipe(K, ToolRough, T_Stepover(ToolRough, 100, 1), T_D(ToolRough) * 0.1, HP_Hex_ST, HP_Hex_ED)
    HalfpipeFinishPaths = STL.Calc_Halfpipe(K, Alt(ToolFinish, ToolRough), TLS.GetValueByName(ToolProperty.Step_Height, Alt(ToolFinish, ToolRough)), 0, HP_Hex_ST, HP_Hex_ED)
    ' Undoes the shift and the rotation in the reverse order of steps 96-99, so HP_Screen lines up
    ' with MainContour.
    K.T_Shift(MM.MinPoint.X, MM.MinPoint.Y + MM.Height / 2)
    K = RM.InverseRotate(K)
    K.Resize()
    HP_Screen = K
  End Sub

  ''' <summary>
  ''' Programs one roughing strip: simplify to arcs at 0.01 tolerance, approach, dive and cut at the
  ''' level's Z. Low is passed ByRef and set True, so every later strip in the same Prog_Halfpipe
  ''' call passes True to Anfahren.
  ''' </summary>
  Sub HP_Prog_R(K As Contour2, Tiefe As _Tiefe, T As String, ByRef Low As Boolean)
    Dim B = HP_Rotate(K).Simplify_2_Bogen(0.01)
    Gcode.Anfahren(B.First, True, Low)
    Gcode.Dive_In(B, Tiefe, T)
    B.Prog(Tiefe.ZPosition)
    Low = True
  End Sub

  ''' <summary>
  ''' Finishing follows each finish path point by point with Z taken from the path plus Tiefe_Start.
  ''' Roughing slices the rough paths into Z levels and joins them across the axis. Both modes end
  ''' with G00_Sicher.
  ''' </summary>
  Sub Prog_Halfpipe(Finishing As Boolean)
    If HalfpipeRoughPaths Is Nothing OrElse HalfpipeFinishPaths Is Nothing Then HP_Calc()
    Dim Fly_Low_A = False
    With Gcode
      If Finishing Then
        .Object_Start(Alt(ToolFinish, ToolRough), True, False, Ü("OP_Halfpipe_Finish"), 2, Name, False, True)
        .Anfahren(HP_Rotate(HalfpipeFinishPaths.First).First, False, False)
        For Each K In HalfpipeFinishPaths
          ' Anfahroptimierung is given the current machine position, so each finish path may be
          ' reordered relative to where the previous one ended.
          K = HP_Rotate(K).Anfahroptimierung(Gcode.Pos)
          For I = 0 To K.Count - 1
            .LinearMoveXYZ(K.Points(I), K.Points(I).Z + Tiefe_Start, True)
          Next
        Next
      Else
        ' Highest Z found in any rough path, starting at 0; Z_Levels(Max_Height, DPP) then makes
        ' levels from Tiefe_Start down to Tiefe_Start+Max_Height.
        Dim Max_Height As Double = 0
        For Each K In HalfpipeRoughPaths
          Max_Height.SetIfHigher(K.P_Max.Z)
        Next
        For Each Tiefe In Z_Levels(Max_Height, T_DPP(ToolRough))
          Dim K As New Contour2
          Dim Last_L As New Segment2(Double.MinValue) With {.Tag_I = Integer.MinValue}
          ' For each path index I, the first point at or below the level yields a cross line from
          ' (X,Y) to (X,-Y), mirrored over the axis. Tag_I holds I, so a gap in indexes (paths
          ' 3,4,5 qualify, 6 does not, 7 does) closes the current strip at 5 and starts a new one
          ' at 7.
          For I = 0 To HalfpipeRoughPaths.Count - 1
            Dim Kx = HalfpipeRoughPaths(I)
            For J = 0 To Kx.Count - 1
              If Kx.Points(J).Z + Tiefe_Start >= Tiefe.ZPosition Then
                Dim L As New Segment2(Kx.Points(J).X, Kx.Points(J).Y, Kx.Points(J).X, -Kx.Points(J).Y)
                L.Tag_I = I
                If K.Count > 0 AndAlso L.Tag_I - Last_L.Tag_I <> 1 Then
                  HP_Prog_R(K, Tiefe, ToolRough, Fly_Low_A) : K = New Contour2
                End If
                If K.Count > 0 Then
                  ' Adds two bridge points between consecutive cross lines at the smaller of their
                  ' two Y values, on the side where the strip currently is, so the side step stays
                  ' inside the narrower of the two widths.
                  Dim Y = Min(Last_L.Start.Y, L.Start.Y) * Math.Sign(K.Last.Y)
                  K.Add(New Point4D(Last_L.Start.X, Y, 0, 0))
                  K.Add(New Point4D(L.Start.X, Y, 0, 0))
                End If
                K.Add(Anfahroptimieren(L, K.Last))
                Last_L = L
                ' Only the first qualifying point of each path is used at this level.
                Exit For
              End If
            Next
          Next
          ' Flushes the strip still open after the last path.
          If K.Count > 0 Then HP_Prog_R(K, Tiefe, ToolRough, Fly_Low_A)
        Next
      End If
      .G00_Sicher(False)
    End With
  End Sub

  ''' <summary>
  ''' Scores each candidate axis HA: every contour line HK is mirrored across HA, and the mirrored
  ''' line is compared with every contour line at 0.001 tolerance. The count, stored in Tag_I,
  ''' counts matching pairs, so one line can add more than once.
  ''' </summary>
  Private Function HP_Eval_Axis(KL As List(Of Segment2), AL As List(Of Segment2)) As Segment2
    Dim HP_L As New Segment2(Double.MinValue) : For Each HA In AL
      Dim Count = 0
      For Each HK In KL
        Dim Mirrored = _Linie.Mirror(HA, HK)
        For Each L As Segment2 In KL
          Count.IncrementIfTrue(XY_Identisch(L, Mirrored, 0.001, False))
        Next
      Next
      ' AndAlso binds tighter than OrElse: a candidate wins with a higher count, or with an equal
      ' count and a longer line.
      If Count = HP_L.Tag_I AndAlso L2D(HA) > L2D(HP_L) OrElse Count > HP_L.Tag_I Then HP_L = HA : HP_L.Tag_I = Count
    Next
    Return HP_L
  End Function

  ''' <summary>
  ''' Finds the symmetry axis of MainContour and the paired straight edges parallel to it. It
  ''' returns True when an axis is found, and then HalfpipeAxis and the HP_Hex lists have been set.
  ''' </summary>
  Function HP_Analyze() As Boolean
    MainContour.Resize()
    Dim KL = MainContour.Lines(True)
    Dim AL = DXF.Matrix.Get_L(New BoundingBox(MainContour, True).Mitte, 1)
    Dim HP_L = HP_Eval_Axis(KL, AL)
    ' Falls back to a wider search when there is no axis or fewer than 80% of the segments match;
    ' with 21 points (20 segments) a count of 15 gives 0.75 and triggers the fallback.
    If _Linie.NDEF(HP_L) OrElse HP_L.Tag_I / (MainContour.Count - 1) < 0.8 Then
      For Each L1 In KL
        For Each L2 In KL
          ' Every pair of equal-length lines adds its mirror line as a candidate, unless
          ' Kolinear_Merge at 0.01 can fold it into an existing candidate; GoTo Weiter then skips
          ' the Add.
          If L1 <> L2 AndAlso Ungefähr(L2D(L1), L2D(L2)) Then
            Dim L As Segment2 = Spiegelachse(L1, L2)
            If L2D(L) > 0.01 Then
              For I = 0 To AL.Count - 1
                Dim Lx = Kolinear_Merge(AL(I), Spiegelachse(L1, L2), 0.01)
                If DEF(Lx) Then AL(I) = Lx : GoTo Weiter
              Next
              AL.Add(L)
            End If
          End If
Weiter:
        Next
      Next
      HP_L = HP_Eval_Axis(KL, AL)
    End If
    ' Rotates the contour so the chosen line is horizontal, and replaces the axis with a
    ' horizontal line across the full box width at mid height, rotated back to drawing
    ' coordinates.
    If DEF(HP_L) Then
      Dim RM As New Rotation2D(-Winkel(HP_L), HP_L.Start)
      Dim K = RM.Rotate(MainContour)
      K.Close()
      Dim MM As New BoundingBox(K, True)
      HP_L = New Segment2(MM.MinPoint.X, MM.Mitte.Y, MM.MaxPoint.X, MM.Mitte.Y)
      HalfpipeAxis = New Contour2(RM.InverseRotate(HP_L, True))
      ' Keeps a line when, after rotation, it is horizontal (DYA < 0.001), longer than 0.1, more
      ' than 0.1 away from the axis, and has its midpoint inside the contour at least 0.1 from its
      ' edge.
      AL = DXF.Matrix.Get_Lines(MainContour, True)
      Dim HP_Hex_ST_ = New List(Of Double)
      Dim HP_Hex_ED_ = New List(Of Double)
      Dim HP_Hex_R_ = New List(Of Double)
      For Each L In AL
        L = RM.Rotate(L, True)
        If DYA(L) < 0.001 AndAlso L2D(L) > 0.1 AndAlso A2D(L, HP_L) > 0.1 AndAlso K.Is_Inside(L.Mitte) AndAlso K.Abstand(L.Mitte, Double.MaxValue) > 0.1 Then
          ' Start and end are X distances from the axis start, clamped to 0..axis length. With an
          ' axis 0..100, a line from X -5 to 40 at distance 12 gives ST 0, ED 40, R 12.
          HP_Hex_ST_.Add(Max(Min(L.Start.X, L.End.X) - HP_L.Start.X, 0))
          HP_Hex_ED_.Add(Min(Max(L.Start.X, L.End.X) - HP_L.Start.X, L2D(HP_L)))
          HP_Hex_R_.Add(A2D(L, HP_L))
        End If
      Next
      ' A range is kept only when a second candidate has the same start and end within 0.01. One
      ' entry is appended per matching pair (I, J>I), so three matching lines give three entries.
      For I = 0 To HP_Hex_ST_.Count - 1
        For J = I + 1 To HP_Hex_ST_.Count - 1
          If Math.Abs(HP_Hex_ST_(I) - HP_Hex_ST_(J)) < 0.01 AndAlso Math.Abs(HP_Hex_ED_(I) - HP_Hex_ED_(J)) < 0.01 Then
            HP_Hex_ST.Add(HP_Hex_ST_(I))
            HP_Hex_ED.Add(HP_Hex_ED_(I))
            HP_Hex_R.Add(HP_Hex_R_(I))
          End If
        Next
      Next
      Return True
    End If
    Return False
  End Function

  ''' <summary>
  ''' Fills HP_Screen with a gradient across the axis, draws the axis dashed, and draws each HP_Hex
  ''' range as two thick lines offset by +R and -R from the axis between ST and ED.
  ''' </summary>
  Public Sub HP_Paint(G As Graphics)
    Dim L = _Linie.Senkrechte(HalfpipeAxis.Line_Old(0), HalfpipeAxis.First)
    Dim H = New LinearGradientBrush(PointToScreenF(L.Start), PointToScreenF(L.End),
                                    SelectColor(Selected, Color.LightSalmon.Color_Transparancy(200), Color.LightGray.Color_Transparancy(200)),
                                    SelectColor(Selected, Color_Rot.Color_Transparancy(200), Color.DimGray.Color_Transparancy(200)))
    ' A triangular blend with focus 0.5 puts the end color at the middle of the gradient line,
    ' which is centred on the axis start, and the start color at both ends.
    H.SetBlendTriangularShape(0.5!)
    Fill_Polygon(G, H, HP_Screen.Points)
    H.Dispose()
    HalfpipeAxis.Paint(G, Pen_Thick_Dashed_Blau, False)
    L = HalfpipeAxis.Line_Old(0)
    For I = 0 To HP_Hex_ST.Count - 1
      Dim L_ = New Segment2(Interp_P2D(L, HP_Hex_ST(I)), Interp_P2D(L, HP_Hex_ED(I)))
      Draw_L(G, _Linie.Offset(L_, HP_Hex_R(I)), Pen_Verythick_Blue, False)
      Draw_L(G, _Linie.Offset(L_, -HP_Hex_R(I)), Pen_Verythick_Blue, False)
    Next
  End Sub

  ''' <summary>
  ''' Maps an old text ID to a new one. The text entry is duplicated only the first time an ID is
  ''' seen; Text_ID_OLD_NEW then returns the same new ID, so copies that shared a text keep sharing
  ''' one. An unknown ID returns "" and is not cached.
  ''' </summary>
  Private Function Text_ID_Translate(Old As String) As String
    If Not Text_ID_OLD_NEW.ContainsKey(Old) Then
      Dim T = Texte.Find(Function(x) x.ID = Old)
      If T Is Nothing Then Return ""
      Dim New_ID = Make_GUID()
      Texte.Add(T.Copy(New_ID))
      Text_ID_OLD_NEW.Add(Old, New_ID)
    End If
    Return Text_ID_OLD_NEW(Old)
  End Function

  ''' <summary>
  ''' Builds a new item field by field. Members not assigned here (Groups, Carve_Paint,
  ''' Previous_Carve_Result, Gehrung, Render, Carve_Deepen, Order_Ist and others) keep the values
  ''' set by New().
  ''' </summary>
  Public Function Copy(SEL As Boolean, TMP As Boolean) As MachiningItem
    Dim NEW_ITEM As New MachiningItem
    With NEW_ITEM
      ' OldIndex records where the source sat in OBJ.Items, the same value Serialize writes.
      .OldIndex = OBJ.Items.IndexOf(Me)
      .Kind = Me.Kind
      .Name = Name
      .Selected = SEL
      .TMP = TMP
      .No_Machining = No_Machining
      .Locked = Locked
      .ToolRough = ToolRough
      .ToolFinish = ToolFinish
      .ToolChamfer = ToolChamfer
      .ToolRest = ToolRest
      .Tiefe_Soll = Tiefe_Soll
      .Tiefe_Start = Tiefe_Start
      .Order_Soll = Order_Soll
      .Schlichtzugabe_Soll = Schlichtzugabe_Soll
      .Fase = Fase
      .Fase_Z = Fase_Z
      .Gravuroffsetrichtung = Gravuroffsetrichtung
      .Has_Startpunkt = Has_Startpunkt
      .Has_Anfahrpunkt = Has_Anfahrpunkt
      .Anfahrpunkt = Anfahrpunkt.Copy(False, False)
      .Durchmesser = Durchmesser
      .Carve_Breite = Carve_Breite
      .Carve_Locked = Carve_Locked
      ' Temporary copies keep an empty Text_ID, so they add no text entries.
      If Not TMP Then .Text_ID = Text_ID_Translate(Text_ID)
      .Freifräspunkte = Freifräspunkte.Copy(False, False)
      .Start_Pos = Start_Pos
      .ConnectionTabs = ConnectionTabs.Copy(False, False)
      .TabLength = TabLength
      .TabHeight = TabHeight
      .AB_Inv = AB_Inv
      .P_Ref = P_Ref
      .K1_Copy = K1_Copy.Copy(False, False)
      .MainContour = MainContour.Copy(False, False)
      .OffsetContour = OffsetContour.Copy(False, False)
      .FinishContour = FinishContour.Copy(False, False)
      .ChamferContour = ChamferContour.Copy(False, False)
      .RoughSegments = Copy_Bogenkonturliste(RoughSegments)
      .FinishSegments = Copy_Bogenkonturliste(FinishSegments)
      .ChamferSegments = Copy_Bogenkonturliste(ChamferSegments)
      .Räumen = Räumen
      .Räumstrategie = Räumstrategie
      .Is_Insel_Of = Is_Insel_Of
      .Inseln.AddRange(Inseln)
      .Innengewinde = Innengewinde
      .Rechtsgewinde = Rechtsgewinde
      .Machining_ID = Machining_ID
      .FlyLowApproach = FlyLowApproach
      .FlyLowExit = FlyLowExit
      If ClearingSet IsNot Nothing Then .ClearingSet = ClearingSet.Copy
      .HalfpipeAxis = HalfpipeAxis.Copy(False, False)
      .HP_Hex_ST.AddRange(HP_Hex_ST)
      .HP_Hex_ED.AddRange(HP_Hex_ED)
      .HP_Hex_R.AddRange(HP_Hex_R)
      ' The dowel copy is handed the new item as its owner.
      If Dowel IsNot Nothing Then .Dowel = Dowel.Copy(NEW_ITEM)
    End With
    Return NEW_ITEM
  End Function

  ''' <summary>
  ''' Hashes the settings that affect machining into a key, and writes a quick serialization to
  ''' Snapshot_Dir under that key unless a file with that name exists. Equal states therefore share
  ''' one file, and the key is returned.
  ''' </summary>
  Function Snapshot() As String
    Dim Hash As New HashBuilder
    With Hash
      .H(MainContour.Hash_Str_Cached)
      .H(Kind)
      .H(ToolRough)
      .H(ToolFinish)
      .H(ToolChamfer)
      .H(ToolRest)
      .H(Fase_Z)
      .H(Gravuroffsetrichtung)
      .H(Has_Startpunkt)
      .H(Has_Anfahrpunkt)
      Anfahrpunkt.Hash(Hash)
      .H(Carve_Breite)
      .H(Carve_Locked)
      .H(Text_ID)
      .H(Groups)
      Freifräspunkte.Hash(Hash)
      .H(Start_Pos)
      ConnectionTabs.Hash(Hash)
      .H(AB_Inv)
      .H(P_Ref)
      .H(Räumen)
      .H(Is_Insel_Of)
      .H(Inseln)
      .H(Machining_ID)
      .H(Carve_Deepen)
      .H(Carve_Zustellung_Override)
      .H(Carve_Is_Inlay)
      Dim l = .To_Str(8, False)
      If Not File_Exists(AppPaths.Dirs.Snapshot_Dir & l) Then
        Dim F As New BinaryFile(AppPaths.Dirs.Snapshot_Dir & l, False, False, False, True, False)
        ' Quick mode leaves out Selected, TMP and the derived contours and segments, so the stored
        ' state is the source data only.
        Serialize(F, True)
        F.Close()
      End If
      Return l
    End With
  End Function

  Function Tool_Used(T As String) As Boolean
    Return ContainsAny(T, ToolRough, ToolFinish, ToolChamfer, ToolRest)
  End Function

  ''' <summary>
  ''' Swaps tool A for B in every slot via Exchange, then recomputes contours, segments, pocketing
  ''' and carving, since all of them depend on tool radii.
  ''' </summary>
  Sub Tool_Exchange(A As String, B As String)
    Exchange(ToolRough, A, B)
    Exchange(ToolFinish, A, B)
    Exchange(ToolChamfer, A, B)
    Exchange(ToolRest, A, B)
    Neuberechnen(True, True, True, True)
  End Sub

  ''' <summary>
  ''' O rebuilds the offset, finish and chamfer contours, S the segment lists, P the pocketing and C
  ''' the carve result. S without O re-cuts the existing contours, for example after tabs change.
  ''' </summary>
  Sub Neuberechnen(O As Boolean, S As Boolean, P As Boolean, C As Boolean)
    _Bereich = Nothing
    If O Then Kontur_Vorzugspunkte = Nothing
    Select Case Kind
      Case SelectionKind.Part, SelectionKind.Hole, SelectionKind.Engraving
        If O Then
          ' The rough offset is tool radius plus Schlichtzugabe_Ist; chamfer and profile tools use
          ' T_Fasenabstand as the offset radius instead.
          Dim R = Offsetradius(ToolRough)
          If IsInArray(Tool_Wrapper.T_Typ(ToolRough), ToolType.Fase, ToolType.Profil) Then R = T_Fasenabstand(ToolRough)
          OffsetContour = Calc_Kontur(R, Nothing, False, False)
        End If
        If O AndAlso ToolFinish <> "" Then FinishContour = Calc_Kontur(T_R(ToolFinish), Nothing, False, False)
        If O AndAlso ToolChamfer <> "" Then
          Dim Umdrehen = (Einstellungen.Gleichlauf AndAlso Kind = SelectionKind.Hole) OrElse
                         (Not Einstellungen.Gleichlauf AndAlso Kind = SelectionKind.Part) OrElse
                         Kind = SelectionKind.Engraving
          ' If the chamfer distance is larger than the rough radius, MainContour is offset by the
          ' chamfer distance. Otherwise the finish (or rough) contour is offset by the difference:
          ' R_Rough 3 and Fasenabstand 1 offset the existing contour by 2, and Fasenabstand 4
          ' offsets MainContour by 4.
          Dim R_Rough = SelectDouble(ToolFinish <> "", T_R(ToolFinish), Offsetradius(ToolRough))
          Dim K_Base = SelectOption(ToolFinish <> "", FinishContour.Copy(Not Kind = SelectionKind.Engraving, False), OffsetContour.Copy(Not Kind = SelectionKind.Engraving, False))
          If T_Fasenabstand(ToolChamfer) > R_Rough Then
            ChamferContour = Calc_Kontur(T_Fasenabstand(ToolChamfer), Nothing, False, True)
          Else
            ChamferContour = Calc_Kontur(R_Rough - T_Fasenabstand(ToolChamfer), K_Base, Umdrehen, True)
          End If
          ' Reverses the chamfer contour when its winding does not match what Gleichlauf asks for
          ' this kind; holes and other kinds expect opposite windings.
          If (Kind = SelectionKind.Hole AndAlso Einstellungen.Gleichlauf = ChamferContour.Is_Uhrzeigersinn) OrElse
             (Kind <> SelectionKind.Hole AndAlso Einstellungen.Gleichlauf <> ChamferContour.Is_Uhrzeigersinn) Then ChamferContour.Umdrehen_Me()
          ' Runs after ChamferContour is final, because Check_Fase measures against it.
          Check_Fase()
        End If
        If S Then RoughSegments = Create_Segments(OffsetContour)
        If S AndAlso ToolFinish <> "" Then FinishSegments = Create_Segments(FinishContour)
        If S AndAlso ToolChamfer <> "" Then ChamferSegments = Create_Segments(ChamferContour)
        ' Islands never build their own pocketing; the parent handles them through List_Inseln.
        If P AndAlso Is_Insel_Of = -1 Then Calc_Räumen()
      Case SelectionKind.Carve
        If C Then
          ' A locked carve keeps its OffsetContour; Lock_Carve sets this after any transform.
          If Carve_Locked = False Then OffsetContour = New c_Carve().Carve(MainContour, Carve_Breite, 0.5, Nothing, True, Previous_Carve_Result)
          If CurrentMode <> MachiningOperation.Text AndAlso Not QR_DLG_Open Then Carve_Paint = OffsetContour.Carve_Paint_Convert(-1)
        End If
      Case SelectionKind.Circular_Pocket
        ' Example: tool 6 and Durchmesser 5.9 give 6 > 5.92, so Too_Tight is set; Durchmesser 5.99
        ' gives 6 > 6.01, which is false.
        Too_Tight = T_D(ToolRough) > Durchmesser + 0.02
    End Select
    Recalc_Required = False
    ' Islands leave the repaint request to their parent.
    If Is_Insel_Of = -1 Then Suggest_Repaint(False)
  End Sub

  Function Offsetradius(T As String) As Double
    Return T_R_Final(T) + Schlichtzugabe_Ist()
  End Function

  ''' <summary>
  ''' Samples OffsetContour every max(Fasenabstand/10, 0.25) and measures each sample's distance to
  ''' ChamferContour. The first distance is the reference, and any sample off by more than max(5% of
  ''' Fase, 0.1) sets Fase_Incomplete and stops. Fase 4 gives a tolerance of 0.2; Fase 1 gives 0.1.
  ''' </summary>
  Sub Check_Fase()
    Dim Ref_Length = Double.MinValue
    Fase_Incomplete = False
    Dim Toleranz = Max(Fase * 0.05, 0.1)
    For Each P In OffsetContour.Interpolationskontur(Max(T_Fasenabstand(ToolChamfer) / 10, 0.25), 0, False, False).Points
      Dim Abstand = ChamferContour.Abstand(P)
      If Ref_Length = Double.MinValue Then
        Ref_Length = Abstand
      ElseIf Math.Abs(Ref_Length - Abstand) > Toleranz Then
        Fase_Incomplete = True
        Exit Sub
      End If
    Next
  End Sub

  Public Sub New()
  End Sub
  ''' <summary>
  ''' Builds a name from the translated "KT_" key for the type plus OBJ.Konturtypenzähler for that
  ''' same key.
  ''' </summary>
  Private Function Def_Name(Typ As String) As String
    Return M_Sprache.Ü("KT_" & Typ) & " " & OBJ.Konturtypenzähler(Ü("KT_" & Typ))
  End Function
  ''' <summary>
  ''' Creates a new item from a drawn contour. The thread flags follow CurrentMode, the rough tool
  ''' falls back to TLS.Tool, and derived data is computed when Berechnen is True.
  ''' </summary>
  Public Sub New(Typ As SelectionKind, K As Contour2, Optional Berechnen As Boolean = True,
                 Optional Durchmesser As Double = 0, Optional Bitmapcarve As Boolean = False,
                 Optional Räumen As Boolean = False, Optional Name As String = "",
                 Optional Tiefe As Double = Double.MinValue, Optional Tool As String = "")
    ' For parts and holes, Delete_Rückfahrwege and (later) Check_Knots act on the caller's contour
    ' K, not on MainContour.
    If IsInArray(Typ, SelectionKind.Part, SelectionKind.Hole) Then K.Delete_Rückfahrwege()
    Me.Kind = Typ
    Me.Name = Alt(Name, Def_Name(Typ.ToString))
    Rechtsgewinde = IsInArray(CurrentMode, MachiningOperation.Thread_IR, MachiningOperation.Thread_OR)
    Innengewinde = IsInArray(CurrentMode, MachiningOperation.Thread_IR, MachiningOperation.Thread_IL)
    ToolRough = Alt(Tool, TLS.Tool)
    Tiefe_Soll = Tiefe
    TabLength = SelectDouble(Anbindbar(), Einstellungen.Def_Anbindungslänge, Double.MinValue)
    Gravuroffsetrichtung = SelectInt(GM = Direction.None, Direction.Direct, GM)
    ' Stores clockwise contours reversed, except for Carve, Engraving and Gehrung, which keep the
    ' drawn direction.
    If Not K.Is_Uhrzeigersinn OrElse IsInArray(Typ, SelectionKind.Carve, SelectionKind.Engraving, SelectionKind.Gehrung) Then
      MainContour = K.Copy(False, False)
    Else
      MainContour = K.Umdrehen
    End If
    Me.Durchmesser = Durchmesser
    Carve_Locked = Bitmapcarve
    Selected = True
    TMP = False
    No_Machining = False
    If Typ = SelectionKind.Carve AndAlso KEY_SHIFT() Then Carve_Breite = T_D(TLS.Tool)
    Me.Räumen = Räumen
    If IsInArray(Typ, SelectionKind.Part, SelectionKind.Hole) Then K.Check_Knots(Min(T_D(ToolRough) / 10, 0.5))
    ' Pocketing is computed only when the item starts as a pocket, and carving only for Carve.
    If Berechnen Then Neuberechnen(True, True, Räumen, Typ = SelectionKind.Carve)
    If Typ = SelectionKind.Carve Then Carve_Breite = OffsetContour.P_Max.R * 2
    ' Laser tools with a lead-in get a tab and an approach point at the mouse position on parts
    ' and holes.
    If T_Laser(ToolRough) AndAlso T_Lead_In(ToolRough) > 0 AndAlso IsInArray(Typ, SelectionKind.Part, SelectionKind.Hole) Then Add_Anbindung(Maus.End, T_Lead_In(ToolRough))
  End Sub

  Public Sub New(F As BinaryFile, Optional SET_SEL As Boolean = True, Optional Quick As Boolean = False)
    Serialize(F, Quick)
    If SET_SEL Then Selected = True
  End Sub

  ''' <summary>
  ''' The same sequence of Io* calls both reads and writes, depending on F.IsReading, so the call
  ''' order is the file format. Fields added later sit behind version checks, and removed ones are
  ''' read into dummies for old versions.
  ''' </summary>
  Sub Serialize(F As BinaryFile, Optional Quick As Boolean = False)
    Dim Corner_Indices As New List(Of Integer)
    With F
      ' When writing, the current index in OBJ.Items is stored; when reading, it lands in
      ' OldIndex.
      If .IsReading Then .IoInt(OldIndex) Else .IoInt(OBJ.Items.IndexOf(Me))
      .IoEnum(Kind, Nothing)
      .IoString(Name)
      If Not Quick Then .IoBool(Selected) : .IoBool(TMP)
      .IoBool(No_Machining)
      .IoBool(Locked)
      If .Version >= 12009 Then .IoBool(Too_Tight)
      If .Version >= 12115 Then .IoBool(Konturverletzung)
      .IoString(ToolRough) : .IoString(ToolFinish) : .IoString(ToolChamfer) : .IoString(ToolRest)
      If .Version < 13003 Then
        Dim Dummy As String = ""
        .IoString(Dummy)
      End If
      .IoDouble(Tiefe_Soll) : .IoDouble(Tiefe_Start)
      .IoDouble(Order_Soll) : .IoDouble(Schlichtzugabe_Soll)
      .IoDouble(Fase)
      If .Version >= 12027 Then .IoDouble(Fase_Z)
      If .Version >= 12001 Then .IoBool(Fase_Incomplete)
      .IoEnum(Gravuroffsetrichtung, Nothing)
      .IoBool(Has_Startpunkt) : .IoBool(Has_Anfahrpunkt) : .IoContourItem(Anfahrpunkt)
      .IoDouble(Durchmesser)
      .IoDouble(Carve_Breite) : .IoBool(Carve_Locked)
      .IoContourItem(Previous_Carve_Result)
      If .Version < 13007 Then .IoString(Dummy_S)
      If .Version < 13007 Then .IoString(Dummy_S)
      .IoString(Text_ID) : .IoIntList(Groups)
      If .Version < 13016 Then .IoIntList(Corner_Indices) Else .IoContourItem(Freifräspunkte)
      .IoDouble(Start_Pos)
      .IoContourItem(ConnectionTabs) : .IoDouble(TabLength) : .IoDouble(TabHeight) : .IoBool(AB_Inv)
      .IoPoint(P_Ref)
      .IoContourItem(MainContour)
      If .Version < 13016 Then
        For Each I In Corner_Indices
          Freifräspunkte.Add(Change_R(MainContour.Points(I), I))
        Next
      End If
      If .Version >= 13017 Then .IoContourItem(K1_Copy)
      ' Quick files lack the derived contours and segments, so they must be rebuilt by
      ' Neuberechnen after loading.
      If Not Quick Then .IoContourItem(OffsetContour) : .IoContourItem(FinishContour) : .IoContourItem(ChamferContour) : .IoArcContours(RoughSegments, False) : .IoArcContours(FinishSegments, False) : .IoArcContours(ChamferSegments, False)
      .IoBool(Räumen)
      .IoByte(Räumstrategie)
      ' Strategy values from files before 12013 are moved up by one after reading.
      If .Version < 12013 Then Räumstrategie += 1
      .IoInt(Is_Insel_Of)
      .IoIntList(Inseln)
      .IoBool(Innengewinde)
      .IoBool(Rechtsgewinde)
      If .Version >= 12022 Then .IoContourItems(Carve_Paint)
      If .Version >= 12054 Then .IoInt(Machining_ID)
      If .Version >= 12147 Then
        .IoContourItem(HalfpipeAxis) : .IoDoubleList(HP_Hex_ST) : .IoDoubleList(HP_Hex_ED) : .IoDoubleList(HP_Hex_R)
      End If
      ' Render is handed the file in both directions; the same call serves for writing.
      Render.LoadFrom(F)
      If .Version >= 12153 Then .IoObject(Dowel, New _Dowel, Me)
      If .Version >= 12156 Then .IoObject(Gehrung, New _Gehrung, Me)
      If .Version >= 13003 Then .IoDouble(Carve_Deepen)
      If .Version >= 13003 Then .IoDouble(Carve_Zustellung_Override)
      If .Version >= 13003 Then .IoBool(Carve_Is_Inlay)
    End With
  End Sub

  Sub Prog_Thread()
    Gcode.Object_Start(ToolRough, False, False, Ü("OP_Thread"), 2, Name, False, True)
    If Innengewinde Then Prog_IG() Else Prog_AG()
  End Sub

  ''' <summary>
  ''' Mills an internal thread by helix interpolation. Each pass widens the diameter D_M from IT_D1
  ''' by 2*DPP up to IT_D2 minus the TH_Finish allowance, and a last pass cuts at IT_D2 when the
  ''' allowance is positive. With D1 8, D2 10, FTH 0.2 and DPP 0.5, the passes are 9, 9.8 and 10.
  ''' </summary>
  Sub Prog_IG()
    Dim D = T_D(ToolRough), P = TLS.GetValueByName(ToolProperty.Pitch, ToolRough), S = CInt(TLS.GetValueByName(ToolProperty.TH_Starts, ToolRough)), FTH = TLS.GetValueByName(ToolProperty.TH_Finish, ToolRough)
    Dim D1 = TLS.GetValueByName(ToolProperty.IT_D1, ToolRough), D2 = TLS.GetValueByName(ToolProperty.IT_D2, ToolRough)
    If D1 > D2 Then Swap(D1, D2)
    Dim R2 = D2 - FTH, D_M = D1
    ' The helix covers GH/P turns, split into ceil(turns) arcs of equal angle and height. GH 10.5
    ' with P 1.5 gives 7 arcs of 360 degrees and 1.5 each; GH 10 gives 7 arcs of about 342.86
    ' degrees and 1.4286.
    Dim GH = Tiefe_Ist + 0.5, Segments = GH / P * 360
    Dim Runden_Segments = Math.Ceiling(Segments / 360), Höhe_Pro_Runde = GH / Runden_Segments, Winkel_Pro_Segment = Segments / Runden_Segments
    Gcode.Anfahren(Startpunkt, False, False)
    Do
      If D_M < R2 Then
        D_M = Min(D_M + 2 * T_DPP(ToolRough), R2)
      ElseIf FTH > 0 AndAlso D_M <> D2 Then
        D_M = D2
      Else
        Exit Do
      End If
      ' Scales the feed to the tool centre path of a bore: F 1000, D_M 10 and tool 6 give
      ' 1000*(10-6)/10 = 400.
      Gcode.Change_F(T_F(ToolRough) * (D_M - T_D(ToolRough)) / D_M, -1)
      ' Each of S thread starts begins at Tiefe_End at an angle offset of 360/S. It moves out to
      ' the path radius (D_M-D)/2, climbs toward smaller Z by Höhe_Pro_Runde per arc, and returns
      ' to the centre.
      For I = 1 To S
        Gcode.LinearMoveZ(Tiefe_End, False)
        Dim W = 360 / S * I
        Gcode.LinearMoveXY(Winkel_Abstand(Startpunkt, W, (D_M - D) / 2), True)
        For J = 0 To Runden_Segments - 1
          Gcode.G23_Kreis(Startpunkt, (D_M - D) / 2, Winkel_Pro_Segment, Not Rechtsgewinde, Gcode.Pos.Z - Höhe_Pro_Runde, True, Winkel(Startpunkt, Gcode.Pos))
        Next
        Gcode.RapidMoveXY(Startpunkt)
      Next 'NEXT Gewindegang
    Loop
    Gcode.G00_Sicher(False)
  End Sub

  ''' <summary>
  ''' Mills an external thread. Passes shrink D_M from OT_D1 by 2*DPP toward OT_D2 plus the
  ''' allowance, then cut at OT_D2. Each start is approached from outside at radius (D1+D)/2+0.1 and
  ''' Z Tiefe_Start-0.5, then runs toward larger Z. The feed factor (D_M+D)/D_M accounts for the
  ''' tool centre lying outside the part.
  ''' </summary>
  Sub Prog_AG()
    Dim D = T_D(ToolRough), P = TLS.GetValueByName(ToolProperty.Pitch, ToolRough), S = CInt(TLS.GetValueByName(ToolProperty.TH_Starts, ToolRough)), FTH = TLS.GetValueByName(ToolProperty.TH_Finish, ToolRough)
    Dim D1 = TLS.GetValueByName(ToolProperty.OT_D1, ToolRough), D2 = TLS.GetValueByName(ToolProperty.OT_D2, ToolRough)
    If D1 < D2 Then Swap(D1, D2)
    Dim R2 = D2 + FTH, D_M = D1
    Dim GH = Tiefe_Ist + 0.5, Segments = GH / P * 360
    Dim Runden_Segments = Math.Ceiling(Segments / 360), Höhe_Pro_Runde = GH / Runden_Segments, Winkel_Pro_Segment = Segments / Runden_Segments
    Do
      If D_M > R2 Then
        D_M = Max(D_M - 2 * T_DPP(ToolRough), R2)
      ElseIf FTH > 0 AndAlso D_M <> D2 Then
        D_M = D2
      Else
        Exit Do
      End If
      Gcode.Change_F(T_F(ToolRough) * (D_M + D) / D_M, -1)
      For I = 1 To S
        Dim W = 360 / S * I
        Gcode.Anfahren(Winkel_Abstand(Startpunkt, W, (D1 + D) / 2 + 0.1), False, False)
        Gcode.RapidMoveZ(Tiefe_Start - 0.5)
        Gcode.LinearMoveXY(Winkel_Abstand(Startpunkt, W, (D_M + D) / 2), True)
        For J = 0 To Runden_Segments - 1
          Gcode.G23_Kreis(Startpunkt, (D_M + D) / 2, Winkel_Pro_Segment, Rechtsgewinde, Gcode.Pos.Z + Höhe_Pro_Runde, True, Winkel(Startpunkt, Gcode.Pos))
        Next
        ' Leaves each start radially at the current angle back out to the clearance radius before
        ' the next start.
        Gcode.LinearMoveXY(Winkel_Abstand(Startpunkt, Winkel(Startpunkt, Gcode.Pos), (D1 + D) / 2 + 0.1), True)
      Next
    Loop
    Gcode.G00_Sicher(False)
  End Sub

  ''' <summary>
  ''' Simple means a closed path with no approach point and no tabs to cut around; a set start point
  ''' counts as simple even when tabs exist.
  ''' </summary>
  Private Function Is_Simple() As Boolean
    Return OffsetContour.Is_Closed(0.01) AndAlso Not Has_Anfahrpunkt AndAlso (ConnectionTabs.Count = 0 OrElse Has_Startpunkt)
  End Function

  Private Function IS_Rounded_Tab(T As String) As Boolean
    Return T_Tab_Rounded(T) AndAlso OffsetContour.Is_Closed(0.01) AndAlso ConnectionTabs.Count > 0 AndAlso Not Has_Startpunkt _
           AndAlso Not Has_Anfahrpunkt AndAlso Z_Anbindung() >= 0 AndAlso Not T_Laser(T)
  End Function

  ''' <summary>
  ''' Picks one of the three contour strategies, then adds the before-lift hook and the safe retract
  ''' for all of them.
  ''' </summary>
  Sub Prog_Kontur(T As String, Schlichten As Boolean)
    If Is_Simple() Then
      Prog_Simple_Kontur(T, Schlichten, False)
    ElseIf IS_Rounded_Tab(T) Then
      Prog_Sin_Tab_Kontur(T, Schlichten)
    Else
      Prog_Normale_Kontur(T, Schlichten)
    End If
    Gcode.Before_Up(T)
    Gcode.G00_Sicher(FlyLowExit)
  End Sub

  Sub Prog_Simple_Kontur(T As String, Schlichten As Boolean, Optional Direkt_Schlichten As Boolean = False)
    Gcode.Set_FS(T, Schlichten, False)
    ' The contour is rotated to begin at the first tab when a start point is set, otherwise near
    ' the current position, and is simplified to arcs at 0.01.
    Dim B = SelectOption(Schlichten, FinishContour, OffsetContour).Anfahroptimierung(SelectPoint(Has_Startpunkt, ConnectionTabs.First, Gcode.Pos)).Simplify_2_Bogen(0.01)
    If Not Schlichten Then Flooper.Start()
    If Not Direkt_Schlichten Then Gcode.Anfahren(B.First, False, FlyLowApproach)
    For Each Tiefe In Z_Levels(T, Schlichten, False, -1)
      Dive_Forward(B, Tiefe, T)
    Next
    Flooper.Stoppen(FlyLowExit)
    ' With the same finishing tool, the finishing pass follows directly, and Direkt_Schlichten
    ' skips the approach because the tool is already on the path.
    If Not Schlichten AndAlso Finishing_Same_Tool() Then Prog_Simple_Kontur(T, True, True)
    Gcode.G00_Sicher(FlyLowExit)
  End Sub

  ''' <summary>
  ''' Segments alternate: even indexes are cuts and odd indexes are tab bridges, as produced by
  ''' Create_Segments from Anbindungsliste. Each level runs the whole list, diving for cuts and
  ''' rising to Z_Anbindung over tabs.
  ''' </summary>
  Sub Prog_Normale_Kontur(T As String, Schlichten As Boolean)
    With Gcode
      .Set_FS(T, Schlichten, False)
      Dim S As List(Of _Bogenkontur)
      If Schlichten Then S = FinishSegments Else S = RoughSegments
      Dim NEU_ANF = True
      If Not Schlichten Then Flooper.Start()
      .Anfahren(Startpunkt(), False, FlyLowApproach)
      For Each T_ In Z_Levels(T, Schlichten, False, -1)
        If .Escape Then Exit Sub
        If Has_Anfahrpunkt Then
          .Before_Down(T)
          ' ReadAndReset lets only the first level rapid to just above the previous depth.
          If ReadAndReset(NEU_ANF) Then .RapidMoveZ(T_.LastZ - c_Bremshöhe)
          .LinearMoveZ(T_.ZPosition, False)
          .After_Down(T)
          .LinearMoveXY(S.First.First, True)
        End If
        For I = 0 To S.Count - 1
          If I Mod 2 = 0 Then
            .Before_Down(T)
            ' The tool dives again only where a tab lifted it (level deeper than the tab top) or
            ' at the first cut of the level.
            If (T_.ZPosition > Z_Anbindung()) OrElse (I = 0) Then .Dive_In(S(I), T_, T)
            .After_Down(T)
            S(I).Prog(T_.ZPosition)
          Else
            If Not (T_.ZPosition = Tiefe_End() AndAlso I = S.Count - 1 AndAlso TabHeight = Double.MinValue) Then
              If T_Tab_Rounded(T) Then
                Dim K_ = S(I).To_Kontur(SelectionKind.Engraving)
                Dim K = K_.Interpolationskontur(K_.Länge / 50, 0, True, True)
                For Each P In K.Points
                  Dim Offset As Double = Z_Anbindung() - T_.ZPosition
                  If Offset < 0 Then
                    ' Cos takes degrees here: (1-cos(360p))/2 runs 0 to 1 to 0 along the tab, so Z
                    ' lifts to Z_Anbindung at the tab middle. Level 10 and tab top 7 give Offset
                    ' -3: Z 8.5 at p=0.25 and 7 at p=0.5.
                    .LinearMoveXYZ(P, T_.ZPosition + Offset * ((-Cos(K.P_Pos_Proz(P, True, 0) * 360) + 1) * 0.5), True)
                  Else
                    .LinearMoveXYZ(P, T_.ZPosition, True)
                  End If
                Next
              Else
                If T_.ZPosition > Z_Anbindung() Then
                  .Before_Up(T)
                  .RapidMoveZ(Z_Anbindung)
                  .After_Up(T)
                End If
                ' Tab tops above Z 0 are crossed in rapid; otherwise the bridge is cut at the
                ' shallower of level and tab top.
                If Z_Anbindung() < 0 Then
                  .RapidMoveXY(S(I).Last)
                Else
                  S(I).Prog(Min(T_.ZPosition, Z_Anbindung))
                End If
              End If
            End If
          End If
        Next 'NEXT Rauhschlichtumlauf
        If Has_Anfahrpunkt Then .LinearMoveXY(Anfahrpunkt.First, True)
        ' Open engravings without a start point reverse their segments after each level, so the
        ' next level runs back from where this one ended; with a start point, the tool returns to
        ' it between levels.
        If Kind = SelectionKind.Engraving Then
          If Not Has_Startpunkt Then
            Segmente_Umdrehen()
          ElseIf Not T_.Last Then
            .Anfahren(Startpunkt(), False, FlyLowApproach)
          End If
        End If
      Next
      Flooper.Stoppen(FlyLowExit)
      If Not Schlichten AndAlso Finishing_Same_Tool() Then Prog_Normale_Kontur(T, True)
    End With
  End Sub

  ''' <summary>
  ''' For closed contours with rounded tabs, the last segment (a tab) is split in halves. The second
  ''' half ramps down into each level, the other segments are cut, and the first half ramps back up,
  ''' so levels chain through the tab without retracting.
  ''' </summary>
  Sub Prog_Sin_Tab_Kontur(T As String, Schlichten As Boolean)
    With Gcode
      .Set_FS(T, Schlichten, False)
      Dim S As List(Of _Bogenkontur)
      If Schlichten Then S = FinishSegments Else S = RoughSegments
      If Not Schlichten Then Flooper.Start()
      Dim K = S.Last.To_Kontur(SelectionKind.Engraving).Segment_Von_Bis(0.5, 1)
      K = K.Interpolationskontur(K.Länge / 25, 0, True, True)
      Dim K2 = S.Last.To_Kontur(SelectionKind.Engraving).Segment_Von_Bis(0, 0.5)
      K2 = K2.Interpolationskontur(K2.Länge / 25, 0, True, True)
      .Anfahren(K.First, False, FlyLowApproach)
      Dim Levels = Z_Levels(T, Schlichten, False, -1)
      ' Drops quickly to just above the first level before ramping.
      .RapidMoveZ(Levels(0).LastZ - c_Bremshöhe)
      For Each T_ In Levels
        If .Escape Then Exit Sub
        For Each P In K.Points
          ' (1-cos(180+180p))/2 runs from 1 to 0, so Z falls from min(LastZ, Z_Anbindung) to the
          ' level across the half tab.
          .LinearMoveXYZ(P, T_.ZPosition + (Min(T_.LastZ, Z_Anbindung) - T_.ZPosition) * ((-Cos(180 + K.P_Pos_Proz(P, True, 0) * 180) + 1) * 0.5), True)
        Next
        For I = 0 To S.Count - 2
          If I Mod 2 = 0 Then
            S(I).Prog(T_.ZPosition)
          Else
            Dim Ksin = S(I).To_Kontur(SelectionKind.Engraving)
            Dim Gesamtlänge = Ksin.Länge()
            Dim Ks = Ksin.Interpolationskontur(Gesamtlänge / 50, 0, True, True)
            For Each P In Ks.Points
              Dim Offset As Double = Z_Anbindung() - T_.ZPosition
              If Offset < 0 Then
                .LinearMoveXYZ(P, T_.ZPosition + Offset * ((-Cos(Ks.P_Pos_Proz(P, True, 0) * 360) + 1) * 0.5), True)
              Else
                .LinearMoveXYZ(P, T_.ZPosition, True)
              End If
            Next
          End If
        Next
        For Each P In K2.Points
          ' (1-cos(180p))/2 runs from 0 to 1, lifting toward the next level's start height capped
          ' at Z_Anbindung. Levels shallower than the tab top stay flat.
          Dim Offset As Double = Min(T_.LastZ + T_.DepthPerPass, Z_Anbindung) - T_.ZPosition
          If T_.ZPosition < Z_Anbindung() Then Offset = 0
          .LinearMoveXYZ(P, T_.ZPosition + Offset * ((-Cos(K2.P_Pos_Proz(P, True, 0) * 180) + 1) * 0.5), True)
        Next
      Next
      ' With a single level, nothing follows the first ramp, so the tool is ramped back up to
      ' Z_Anbindung.
      If Levels.Count = 1 Then
        For Each P In K.Points
          .LinearMoveXYZ(P, Levels.First.ZPosition + (Z_Anbindung() - Levels.First.ZPosition) * ((-Cos(180 + K.P_Pos_Proz(P, True, 0) * 180) + 1) * 0.5), True)
        Next
      End If
      Flooper.Stoppen(FlyLowExit)
      If Not Schlichten AndAlso Finishing_Same_Tool() Then Prog_Sin_Tab_Kontur(T, True)
    End With
  End Sub

  ''' <summary>
  ''' Ramps down along the path over L_ = min(T_Eintauchstrecke, path length), then finishes the
  ''' path at depth. Z at accumulated length LX is LastZ + LX*DeltaZ/L_, capped at the level: LastZ
  ''' 2, DeltaZ 3 and L_ 30 give Z 3 after 10 and 4 after 20.
  ''' </summary>
  Sub Dive_Forward(B As _Bogenkontur, Tiefe As _Tiefe, T As String)
    Dim VC = False
    Dim L_ = Min(T_Eintauchstrecke(T, Tiefe.DeltaZ), B.Länge)
    With Gcode
      .Before_Down(T)
      ' A tool above the level only drops to LastZ before ramping; a tool already at or below the
      ' level rapids there and cuts flat (L_ = 0).
      If .Pos.Z < Tiefe.LastZ - c_Bremshöhe Then .RapidMoveZ(Tiefe.LastZ - c_Bremshöhe)
      If .Pos.Z < Tiefe.ZPosition Then
        .LinearMoveZ(Tiefe.LastZ, False)
      Else
        .RapidMoveZ(Tiefe.ZPosition)
        L_ = 0
      End If
      If L_ = 0 Then
        .LinearMoveZ(Tiefe.ZPosition, False)
        .After_Down(T)
        For Each BK In B.L
          BK.Prog(Tiefe.ZPosition, True)
        Next
      Else
        With Gcode
          Do
            Dim LX As Double = 0
            For I = 0 To B.Count - 1 'Eintauchpfade
              Dim BK = B.L(I)
              LX += BK.Länge
              If LX < L_ Then 'Pfad nicht erreicht
                BK.Prog(Min(Tiefe.LastZ + LX * Tiefe.DeltaZ / L_, Tiefe.ZPosition), VC)
              Else 'Pfad das erste mal erreicht
                ' Splits the arc where the ramp ends; the argument is the distance into this arc.
                ' LX 35 after an arc of 10 with L_ 30 gives 30-35+10 = 5.
                Dim TB = BK.Teilen(L_ - LX + BK.Länge)
                TB.Before.Prog(Tiefe.ZPosition, VC)
                Gcode.After_Down(T)
                If VC Then Exit For
                TB.Nach.Prog(Tiefe.ZPosition, True)
                For Each BK In B.L.GetRange(I + 1, B.Count - I - 1) : BK.Prog(Tiefe.ZPosition, True) : Next
                ' On levels other than the last, the next level's ramp continues from here. On the
                ' last level, the loop runs again at constant depth over the ramp stretch and ends
                ' at the split point.
                If Not Tiefe.Last Then Exit Sub
                Tiefe.LastZ = Tiefe.ZPosition
                VC = True
                Continue Do
              End If
            Next
            Exit Do
          Loop
        End With
      End If
    End With
  End Sub

  ''' <summary>
  ''' Reverses the order of both segment lists and each segment within them, so the next pass starts
  ''' where the last one ended.
  ''' </summary>
  Private Sub Segmente_Umdrehen()
    RoughSegments.Reverse()
    For I = 0 To RoughSegments.Count - 1
      RoughSegments(I) = RoughSegments(I).Umdrehen
    Next
    FinishSegments.Reverse()
    For I = 0 To FinishSegments.Count - 1
      FinishSegments(I) = FinishSegments(I).Umdrehen
    Next
  End Sub

  ''' <summary>
  ''' Levels step by DPP from ST+DPP toward ED, each remembering the previous Z. A final level at
  ''' exactly ED is added unless the last step is already within 0.01 of it, and it is marked Last.
  ''' ST 0, ED 5, DPP 2 give 2, 4, 5; ED 4.005 gives 2, 4.005.
  ''' </summary>
  Private Function Create_Z_Levels(ST As Double, ED As Double, DPP As Double, T As String) As List(Of _Tiefe)
    Dim L As New List(Of _Tiefe)
    Dim Last_Z = ST, R = ST + DPP
    For Z = R To ED Step DPP
      L.Add(New _Tiefe(Z, Last_Z, DPP)) : Last_Z = Z
    Next
    ' If no step fits (for example ED on the wrong side of ST for the sign of DPP), the list has
    ' just the level at ED.
    If L.Count = 0 OrElse Math.Abs(L.Last.ZPosition - ED) > 0.01 Then L.Add(New _Tiefe(ED, Last_Z, DPP))
    L.Last.Last = True : L.Last.ZPosition = ED
    ' More than 25 levels shows a message, guarded by the Gcode.DPP_Excessive flag.
    If L.Count > 25 AndAlso ReadInverseAndSet(Gcode.DPP_Excessive) Then Dialogs.Show_Message("MSG_DPP_Excessive", {Name, T, CStr(L.Count), D2S(ED - ST, Einstellungen.Length_Calleza, "", True, -1, False, False, ""), D2S(DPP, Einstellungen.Length_Calleza, "", True, -1, False, False, "")}, True)
    Return L
  End Function

  ''' <summary>
  ''' Depth levels for tool T. V-shaped and profile rough tools on chamfered parts and holes start
  ''' at Fase_Start instead of Tiefe_Start, DPP -1 takes the tool's own value, and carves go
  ''' Carve_Deepen further.
  ''' </summary>
  Function Z_Levels(T As String, Optional Schlichten As Boolean = False, Optional Drill As Boolean = False, Optional DPP As Double = -1) As List(Of _Tiefe)
    Dim ST = Tiefe_Start
    If T = ToolRough AndAlso IsInArray(T_Typ(T), ToolType.Gravur, ToolType.Fase, ToolType.Profil) AndAlso IsInArray(Kind, SelectionKind.Part, SelectionKind.Hole) AndAlso Fase > 0 Then ST = Fase_Start(T, True)
    If DPP = -1 Then DPP = T_DPP(T, Schlichten, Drill)
    Dim ED = Tiefe_End() : If Kind = SelectionKind.Carve Then ED = ED + Carve_Deepen
    Return Create_Z_Levels(ST, ED, DPP, T)
  End Function

  ''' <summary>
  ''' Levels over a depth relative to Tiefe_Start, used by halfpipe roughing.
  ''' </summary>
  Function Z_Levels(Tiefe As Double, DPP As Double) As List(Of _Tiefe)
    Return Create_Z_Levels(Tiefe_Start, Tiefe_Start + Tiefe, DPP, ToolRough)
  End Function

  ''' <summary>
  ''' Oben False negates DPP, so underside chamfer levels step the other way from Fase_Start to
  ''' Fase_Ende.
  ''' </summary>
  Private Function Fasen_Levels(T As String, Optional Oben As Boolean = True) As List(Of _Tiefe)
    Return Create_Z_Levels(Fase_Start(T, Oben), Fase_Ende(T, Oben), T_DPP(T, False, False) * SelectDouble(Oben, 1, -1), ToolChamfer)
  End Function

  ''' <summary>
  ''' V-type tools start where the tool meets the chamfer offset, measured from Tiefe_Start on top
  ''' or from Gcode.Get_Thickness underneath. Profile tools start at Tiefe_Start, and other tools
  ''' return 0.
  ''' </summary>
  Function Fase_Start(T As String, Optional Oben As Boolean = True) As Double
    If IsInArray(T_Typ(T), ToolType.Gravur, ToolType.Fase, ToolType.Obenunten) Then
      If Oben Then
        Return Tiefe_Start + T_R2Z(T, T_Fasenabstand(T), False, True, True, True)
      Else
        Return Gcode.Get_Thickness + T_R2Z(T, T_Fasenabstand(T), False, True, True, False)
      End If
    ElseIf T_Typ(T) = ToolType.Profil Then
      Return Tiefe_Start
    Else
      Return 0
    End If
  End Function

  ''' <summary>
  ''' As Fase_Start but with Fase added to the offset; profile tools end H_Cut below Tiefe_Start.
  ''' </summary>
  Function Fase_Ende(T As String, Optional Oben As Boolean = True) As Double
    If IsInArray(T_Typ(T), ToolType.Gravur, ToolType.Fase, ToolType.Obenunten) Then
      If Oben Then
        Return Tiefe_Start + T_R2Z(T, T_Fasenabstand(T) + Fase, False, True, True, True)
      Else
        Return Gcode.Get_Thickness + T_R2Z(T, T_Fasenabstand(T) + Fase, False, True, True, False)
      End If
    ElseIf T_Typ(T) = ToolType.Profil Then
      Return Tiefe_Start + TLS.GetValueByName(ToolProperty.H_Cut, T)
    Else
      Return 0
    End If
  End Function

  ''' <summary>
  ''' Every geometric member that must follow a move, rotate, scale or mirror has to be listed here;
  ''' anything left out stays where it was.
  ''' </summary>
  Private Function GTK() As List(Of Interfaces.i_Transformable)
    Dim L As New List(Of Interfaces.i_Transformable)
    With L
      .AddRange({MainContour, OffsetContour, FinishContour, ChamferContour, ConnectionTabs, Anfahrpunkt, HalfpipeAxis, HP_Screen, Freifräspunkte, K1_Copy})
      If ClearingSet IsNot Nothing Then
        For Each RK In ClearingSet.RKS
          If RK.PW IsNot Nothing Then .AddRange(RK.PW)
          If RK.PK IsNot Nothing Then .AddRange(RK.PK)
          If RK.PL IsNot Nothing Then .AddRange(RK.PL)
        Next
      End If
      If Parallelräumer IsNot Nothing Then
        .AddRange(Parallelräumer.RK)
        .AddRange(Parallelräumer.BRK)
        .AddRange(Parallelräumer.Boundaries)
        .AddRange(Parallelräumer.Boundarysegments)
        .Add(Parallelräumer.Eintauchpunkt)
      End If
      If Gehrung IsNot Nothing Then .Add(Gehrung.Line)
      .AddRange(RoughSegments) : .AddRange(FinishSegments) : .AddRange(ChamferSegments)
    End With
    Return L
  End Function

  Sub T_Shift(P As Point4D)
    T_Shift(P.X, P.Y)
  End Sub
  ''' <summary>
  ''' Lock_Carve runs before the geometry moves, so a carve is moved as its current result instead
  ''' of being recomputed from a transformed MainContour.
  ''' </summary>
  Sub T_Shift(DX As Double, DY As Double)
    _Bereich = Nothing
    Recalc_Required = True
    Lock_Carve()
    For Each T In GTK() : T.T_Shift(DX, DY) : Next
  End Sub
  Sub T_Rotate(RM As Rotation2D)
    _Bereich = Nothing
    Recalc_Required = True
    Lock_Carve()
    For Each T In GTK() : T.T_Rotate(RM) : Next
    ' The Gehrung is re-initialised after rotation.
    If Gehrung IsNot Nothing Then Gehrung.Init(Nothing)
  End Sub
  ''' <summary>
  ''' Durchmesser and the HP_Hex distances are plain numbers outside GTK, so they are scaled here by
  ''' hand.
  ''' </summary>
  Sub T_Scale(F As Double)
    _Bereich = Nothing
    Recalc_Required = True
    Lock_Carve()
    Durchmesser *= F
    For Each T In GTK() : T.T_Scale(F, Transform.P_Ref) : Next
    For I = 0 To HP_Hex_ST.Count - 1
      HP_Hex_ST(I) *= F
      HP_Hex_ED(I) *= F
      HP_Hex_R(I) *= F
    Next
  End Sub
  ''' <summary>
  ''' Mirroring reverses the contour order. Relief indexes map as i to Count-1-i (Count 10: 2
  ''' becomes 7), and axis distances are measured from the other end. ST 10 and ED 30 on a length of
  ''' 100 become 90 and 70, and the list swap turns them back into ST 70 and ED 90.
  ''' </summary>
  Sub T_Mirror(DX As Double, DY As Double)
    _Bereich = Nothing
    Recalc_Required = True
    Lock_Carve()
    For Each T In GTK() : T.T_Mirror(DX, DY, Transform.P_Ref) : Next
    For I = 0 To Freifräspunkte.CNT
      Freifräspunkte.Points(I).R = MainContour.Count - Freifräspunkte.Points(I).R - 1
    Next
    For I = 0 To HP_Hex_ST.Count - 1
      HP_Hex_ST(I) = L2D(HalfpipeAxis.Line_Old(0)) - HP_Hex_ST(I)
      HP_Hex_ED(I) = L2D(HalfpipeAxis.Line_Old(0)) - HP_Hex_ED(I)
    Next
    Swap(HP_Hex_ST, HP_Hex_ED)
  End Sub

  ''' <summary>
  ''' Turns a carve into its current result: OffsetContour becomes MainContour and Carve_Locked
  ''' stops Neuberechnen from recarving it.
  ''' </summary>
  Sub Lock_Carve()
    If Kind <> SelectionKind.Carve Then Exit Sub
    MainContour = OffsetContour.Copy(False, False)
    Carve_Locked = True
  End Sub

  ''' <summary>
  ''' Chooses how to clear a round hole. D_Rest is the radius left beyond the tool: hole 10, tool 6
  ''' and allowance 0.2 give 5-3-0.2 = 1.8, and R_1 = min(2.25, 1.8) reaches it, so one helix is
  ''' used. Hole 20 gives D_Rest 6.8 against R_1 2.25, so a spiral is used.
  ''' </summary>
  Private Sub Prog_Drill_KT(T As String, Schlichten As Boolean)
    Dim F = SelectDouble(Schlichten, 0, Schlichtzugabe_Ist)
    Dim D_Rest = Ist_Durchmesser() / 2 - T_R(T) - F
    Dim R_1 = Min(T_R(T) * 0.75, D_Rest)
    ' Tools that fill the hole to within 0.05 of its radius just drill.
    If D_Rest <= 0.05 Then
      Drill(T, Schlichten)
    ElseIf R_1 + 0.01 >= D_Rest OrElse Schlichten Then
      Helixbohrung(T, Schlichten, D_Rest, Tiefe_End, True, False, Double.MinValue)
    Else
      ' Keeps at least one spiral step: R_1 2.25, D_Rest 3 and stepover 1 leave 0.75 < 1, so R_1
      ' becomes max(1.25, 1.9125) = 1.9125.
      If D_Rest - R_1 < Spiralzustellung(T) Then R_1 = Max(R_1 - Spiralzustellung(T), R_1 * 0.85)
      Spiralbohrung(T, Schlichten, R_1, D_Rest)
    End If
    If Not Schlichten AndAlso Finishing_Same_Tool() Then Prog_Drill_KT(T, True)
    If Not Schlichten Then Prog_KTD_Stufenfase(False)
    Gcode.Before_Up(T)
    Gcode.G00_Sicher(FlyLowExit)
  End Sub

  ''' <summary>
  ''' Chamfers a drill or circular pocket with the rough tool when there is no separate chamfer
  ''' tool. V-type tools use Prog_Bohrloch_Fase; others climb a stepped helix, widening the radius
  ''' by Step_ while rising by Steigung per turn.
  ''' </summary>
  Sub Prog_KTD_Stufenfase(Standalone As Boolean)
    If Fase = 0 OrElse IsNotInArray(Kind, SelectionKind.Drill, SelectionKind.Circular_Pocket) _
       OrElse (ToolChamfer <> "" AndAlso ToolChamfer <> ToolRough) Then Exit Sub
    If IsInArray(T_Typ(ToolRough), ToolType.Fase, ToolType.Gravur, ToolType.Obenunten) Then Prog_Bohrloch_Fase(ToolRough) : Exit Sub
    If Standalone Then
      Gcode.Object_Start(ToolRough, False, False, Ü(SelectText(T_Typ(ToolChamfer) = ToolType.Profil, "OP_Profile", "OP_Chamfer")), 2, Name, False, True)
    Else
      Gcode.Set_FS(ToolRough, False, False)
    End If
    ' A non-zero Tiefe_Start limits the widening to Fase and stops at Tiefe_Start; otherwise the
    ' radius is unbounded and the passes continue 3 steps above Tiefe_Start.
    Dim Gewindebohrung = Tiefe_Start <> 0
    Dim Steigung = T_Step_Height(ToolRough)
    Dim Step_ = Steigung * (Fase / Fase_Z.ValueOrFallback(Fase))
    Dim D1 = Ist_Durchmesser() / 2 - T_R(ToolRough)
    Dim D2 = SelectDouble(Gewindebohrung, D1 + Fase, Double.MaxValue)
    Dim Z2 = Fase_Z.ValueOrFallback(Fase) + Tiefe_Start
    Dim Z1 = SelectDouble(Gewindebohrung, Tiefe_Start, Tiefe_Start - 3 * Steigung)
    If Standalone Then Gcode.Anfahren(Startpunkt() + New Point4D(D1, 0, 0, 0), False, False) Else Gcode.RapidMoveZ(Z2)
    Gcode.After_Down(ToolRough)
    KTD_Start(D1, ToolRough)
    ' Each transition widens by Step_, capped at D2, and rises by Steigung until Z2 reaches Z1.
    While Z2 > Z1
      Bogenüberleitung(Startpunkt, Min(IntHelper.Pre_Inc(D1, Step_), D2), IntHelper.Pre_Dec(Z2, Math.Abs(Steigung)))
    End While
  End Sub

  ''' <summary>
  ''' Places the tool at radius R to the right of the centre. At Pos.Z &gt;= 0 it rapids to Z_Start
  ''' and feeds sideways; otherwise it approaches from above and stops just over Z_Start.
  ''' </summary>
  Private Sub KTD_Start(R As Double, T As String, Optional Z_Start As Double = Double.MinValue)
    Dim P = Startpunkt() + New Point4D(R, 0, 0, 0)
    If Z_Start = Double.MinValue Then Z_Start = Tiefe_Start
    With Gcode
      If .Pos.Z >= 0 Then
        .RapidMoveZ(Z_Start)
        .LinearMoveXY(P, True)
      Else
        .Anfahren(P, False, FlyLowApproach)
        .RapidMoveZ(Z_Start - c_Bremshöhe)
      End If
      .Before_Down(T)
    End With
  End Sub

  Private Function Spiralzustellung(T As String) As Double
    Return SelectDouble(T_Wirbeln(T), T_Wirbel_Stepover(T), T_Räumzustellung_ohne_Wirbeln(T))
  End Function

  ''' <summary>
  ''' Per depth step: helix down at R_S, a full circle on the bottom level, a spiral out to R_E, a
  ''' full circle at R_E, then a transition back to R_S unless the bottom was reached.
  ''' </summary>
  Private Sub Spiralbohrung(T As String, Schlichten As Boolean, R_S As Double, R_E As Double)
    With Gcode
      .Set_FS(T, Schlichten, False)
      Dim P = Startpunkt()
      KTD_Start(R_S, T)
      Helix_2_Level(T, Schlichten, P, R_S, Tiefe_Start, 180, False, 1000)
      .After_Down(T)
      While .Pos.Z < Tiefe_End()
        Helix_2_Level(T, Schlichten, P, R_S, Min(.Pos.Z + T_DPP(T, Schlichten, False), Tiefe_End), 180, False, 1000)
        If .Pos.Z = Tiefe_End() Then .G23_Kreis(P, R_S, 360, Not Einstellungen.Gleichlauf, Double.MinValue, True, Double.MinValue)
        Prog_Spirale(P, R_S, R_E, Spiralzustellung(T))
        .G23_Kreis(P, R_E, 360, Not Einstellungen.Gleichlauf, Double.MinValue, True, Double.MinValue)
        If .Pos.Z <> Tiefe_End() Then Bogenüberleitung(P, R_S, Double.MinValue)
      End While
      Flüchten(T, False)
    End With
  End Sub

  Private Sub Helixbohrung(T As String, Schlichten As Boolean, R As Double, Z_End As Double,
                           Wegfahren As Boolean, Optional Flucht_nach_Aussen As Boolean = False,
                           Optional Z_Start As Double = Double.MinValue)
    Gcode.Set_FS(T, Schlichten, False)
    ' Narrow helices get a lower feed: R at a quarter of the tool radius gives factor sqrt(0.25) =
    ' 0.5.
    If R < T_R(T) * 0.5 Then Gcode.Change_F(-1, T_F(T, Schlichten, False) * Math.Sqrt(R / T_R(T)))
    KTD_Start(R, T, Z_Start)
    Helix_2_Level(T, Schlichten, Startpunkt(), R, Z_End, 0, True, 1000)
    Gcode.After_Down(T)
    If Wegfahren Then Flüchten(T, Flucht_nach_Aussen)
  End Sub

  ''' <summary>
  ''' Laser tools plunge straight to Tiefe_End. Other tools peck: Peck counts levels between full
  ''' retracts, and the levels in between back off by DPP/10, clamped to 0.05..0.2. With Peck 3,
  ''' every third level retracts to just above Tiefe_Start, except the last.
  ''' </summary>
  Private Sub Drill(T As String, Schlichten As Boolean)
    With Gcode
      .Set_FS(T, Schlichten, True)
      If T_Laser(T) Then
        .Anfahren(Startpunkt(), False, FlyLowApproach)
        .Before_Down(T)
        If Einstellungen.Sicherheitshöhe > c_Bremshöhe Then .RapidMoveZ(Tiefe_Start - c_Bremshöhe)
        .LinearMoveZ(Tiefe_End(), False)
        .After_Down(T)
        .Before_Up(T)
        .G00_Sicher(FlyLowExit)
      Else
        Dim Peck = CInt(TLS.GetValueByName(ToolProperty.Peck, T)), Peck_ = Peck
        KTD_Start(0, T)
        For Each Tiefe In Z_Levels(T, Schlichten, True, -1)
          ' Eintauchen is used only on the first level after a reset; later levels feed straight
          ' down.
          If Peck_ = Peck Then .Eintauchen(Tiefe) Else .LinearMoveZ(Tiefe.ZPosition, False)
          .After_Down(T)
          If IntHelper.Pre_Dec(Peck_, 1) = 0 Then
            If Not Tiefe.Last Then .RapidMoveZ(Tiefe_Start - c_Bremshöhe)
            Peck_ = Peck
          Else
            .LinearMoveZ(Tiefe.ZPosition - Clamp(Tiefe.DepthPerPass / 10, 0.05, 0.2), False)
          End If
        Next
      End If
    End With
  End Sub

  ''' <summary>
  ''' Descends to Z on helix circles of radius R. Slice is the tool step, capped by Zustellimit and,
  ''' for plunge angles below 90, by the circumference times tan(angle), at least 0.05.
  ''' </summary>
  Sub Helix_2_Level(T As String, Schlichten As Boolean, P As Point4D, R As Double, Z As Double,
                    Winkelgrenze As Double, Boden_Ebnen As Boolean, Optional Zustellimit As Double = 1000)
    Dim Diff = Z - Gcode.Pos.Z
    Dim Slice = Min(SelectDouble(T_Wirbeln(T), T_Wirbel_Stepover(T), T_DPP(T, Schlichten, False)), Zustellimit)
    If T_Plunge_Angle(T) < 90 AndAlso Not Schlichten Then Slice = Clamp(R * 2 * Math.PI * Tan(T_Plunge_Angle(T)), 0.05, Slice)
    Slice = Slice * mathematik.Sign(Diff)
    ' Diff 5 and Slice 2 give two full turns. The remaining fraction 0.5 becomes a 180 degree arc
    ' when Winkelgrenze is 0 (360*0.5) or 180 (fraction <= 0.5); any other Winkelgrenze gives 360.
    For I = 1 To Math.Floor(Diff / Slice) : Gcode.G23_Kreis(P, R, 360, Not Einstellungen.Gleichlauf, Gcode.Pos.Z + Slice, False, Double.MinValue) : Next
    Dim Num = Diff / Slice Mod 1, Wi As Double = 360
    If Winkelgrenze = 180 AndAlso Num <= 0.5 Then Wi = 180
    If Winkelgrenze = 0 Then Wi = 360 * Num
    Gcode.G23_Kreis(P, R, Wi, Not Einstellungen.Gleichlauf, Z, False, Double.MinValue)
    ' Boden_Ebnen adds a flat full circle at Z to level the floor.
    If Boden_Ebnen Then Gcode.G23_Kreis(P, R, 360, Not Einstellungen.Gleichlauf, Z, False, Double.MinValue)
  End Sub

  ''' <summary>
  ''' Moves outward or inward from R_S to R_E in steps of half the Zustellung, never past R_E. Each
  ''' step is a half-circle transition through Bogenüberleitung.
  ''' </summary>
  Sub Prog_Spirale(P As Point4D, R_S As Double, R_E As Double, Zustellung As Double)
    Dim Temp_R = R_S
    If R_E > R_S Then
      Do While Temp_R < R_E
        Double_Extensions.Post_Inc_Limited(Temp_R, Zustellung / 2, R_E)
        Bogenüberleitung(P, Temp_R)
      Loop
    End If
    If R_E < R_S Then
      Do While Temp_R > R_E
        Double_Extensions.Post_Dec_Limited(Temp_R, Zustellung / 2, R_E)
        Bogenüberleitung(P, Temp_R)
      Loop
    End If
  End Sub

  Private Function Ist_Durchmesser() As Double
    Return SelectDouble(IsInArray(Kind, SelectionKind.Drill, SelectionKind.Marker), T_D(ToolRough), Durchmesser)
  End Function

  ''' <summary>
  ''' Leaves the wall on an arc that rises R/8 above Tiefe_End. Outward, the arc is centred R/2
  ''' beyond the current position away from the centre. Inward, it heads toward the centre, and its
  ''' side depends on Gleichlauf.
  ''' </summary>
  Private Sub Flüchten(T As String, Optional Nach_Aussen As Boolean = False)
    If Nach_Aussen Then
      Dim R = T_R(T)
      Dim L As New Segment2(Startpunkt, Gcode.Pos), L2 = L2D(L)
      Gcode.ArcMove(Interp_P2D(L, L2 + R / 2), Interp_P2D(L, L2 + R), Einstellungen.Gleichlauf, Tiefe_End() - R / 8, True)
    Else
      Dim R = Min(T_R(T), Distance2D(Gcode.Pos, Startpunkt))
      Dim L As New Segment2(Gcode.Pos, Startpunkt)
      Dim M = Interp_P2D(L, R / 2), P2 = Winkel_Abstand(M, Winkel(L) + 90 * SelectDouble(Einstellungen.Gleichlauf, -1, 1), R / 2)
      Gcode.ArcMove(M, P2, Not Einstellungen.Gleichlauf, Tiefe_End() - R / 8, True)
    End If
  End Sub

  ''' <summary>
  ''' Runs only for items whose name contains "Braille Dome". Along a quarter circle, the radius
  ''' goes from P.R to 95% of the tool radius while Z goes from Tiefe_Ist to 0, in at least 20
  ''' steps.
  ''' </summary>
  Sub Prog_Braille_Dome()
    If Not Enthält(Name, "Braille Dome") Then Exit Sub
    With Gcode
      .Set_FS(ToolRough, True, False)
      Dim P = OffsetContour.Is_Vollkreis(0.1, 0.1, True)
      .Anfahren(P + New Point4D(P.R, 0, 0, 0), False, FlyLowApproach)
      .RapidMoveZ(Tiefe_End() - c_Bremshöhe)
      .LinearMoveZ(Tiefe_End, True)
      Dim D As Double = T_R(ToolRough) * 0.95
      Dim Teilungen = CInt(Max(10, Tiefe_Ist / T_Step_Height(ToolRough)) * 2)
      For I = 1 To Teilungen
        Dim W = 90 / Teilungen * I
        Bogenüberleitung(P, Cos(W) * (P.R - D) + D, Tiefe_Ist - Sin(W) * Tiefe_Ist)
      Next
      .G00_Sicher(FlyLowExit)
    End With
  End Sub

  ''' <summary>
  ''' A half circle from the current position to the point R_E beyond P on the line through both.
  ''' Position (12,0), P (10,0) and R_E 3 end at (7,0) with centre (9.5,0). A position equal to P
  ''' ends at P+R_E on X.
  ''' </summary>
  Sub Bogenüberleitung(P As Point4D, R_E As Double, Optional Z As Double = Double.MinValue)
    With Gcode
      Dim L As New Segment2(.Pos, P), PE = Interp_P2D(L, L2D(L) + R_E)
      If L2D(L) = 0 Then PE = .Pos + New Point4D(R_E, 0, 0, 0)
      .ArcMove(Center(.Pos, PE), PE, Not Einstellungen.Gleichlauf, Z, True)
    End With
  End Sub

  ''' <summary>
  ''' Runs the separate chamfer tool for this item, then visits each island with order -1.
  ''' </summary>
  Sub Prog_Fasen(Order As Integer)
    If No_Machining OrElse Order_Ist <> Order OrElse Gcode.Escape Then Exit Sub
    If ToolChamfer = "" OrElse ToolChamfer = ToolRough Then Exit Sub
    Gcode.Object_Start(ToolChamfer, False, False, Ü(SelectText(T_Typ(ToolChamfer) = ToolType.Profil, "OP_Profile", "OP_Chamfer")), 2, Name, False, True)
    If IsInArray(Kind, SelectionKind.Part, SelectionKind.Hole, SelectionKind.Engraving) Then Prog_Kontur_Fase(ToolChamfer)
    If IsInArray(Kind, SelectionKind.Drill, SelectionKind.Circular_Pocket) Then Prog_Bohrloch_Fase(ToolChamfer)
    Gcode.G00_Sicher(False)
    For Each L As Integer In Inseln
      OBJ.Items(L).Prog_Fasen(-1)
    Next
  End Sub

  ''' <summary>
  ''' Cuts the chamfer on each side from Fasenseiten. Underside passes start R+0.5 to the side,
  ''' lower to Fase_Start, cut, and move back out to that point; underside chamfers with tabs are
  ''' refused through Fase_Unten_Anbindung_Crash.
  ''' </summary>
  Sub Prog_Kontur_Fase(T As String)
    For Each Löcher In Fasenseiten(T)
      If Not Löcher AndAlso ChamferSegments.Count > 1 Then Gcode.Fase_Unten_Anbindung_Crash() : Exit Sub
      Dim Start = SelectPoint(Löcher, ChamferSegments(0).First, Winkel_Abstand(ChamferSegments(0).First, ChamferSegments(0).Startrichtung + 90, (T_R(T) + 0.5) * SelectDouble(Einstellungen.Gleichlauf, 1, -1)))
      Gcode.Anfahren(Start, False, Not Löcher)
      If Not Löcher Then Gcode.RapidMoveZ(Fase_Start(T, False))

      For Each Tiefe In Fasen_Levels(T, Löcher)
        For I = 0 To ChamferSegments.Count - 1
          If I Mod 2 = 0 Then
            If (Tiefe.ZPosition > Z_Anbindung()) OrElse (I = 0) Then Gcode.Dive_In(ChamferSegments(I), Tiefe, T)
            ChamferSegments(I).Prog(Tiefe.ZPosition)
          Else
            Gcode.RapidMoveZ(Min(Tiefe.ZPosition, Z_Anbindung))
            ChamferSegments(I).Prog(Min(Tiefe.ZPosition, Z_Anbindung))
          End If
        Next
        If Kind = SelectionKind.Engraving AndAlso Not Tiefe.Last Then Gcode.Anfahren(ChamferSegments(0).First, False, False)
      Next

      If Not Löcher Then Gcode.LinearMoveXY(Start, True)
    Next
  End Sub

  ''' <summary>
  ''' True stands for the top side and False for the underside. Non-Obenunten tools give top only;
  ''' Obenunten tools add each side whose TDT or TDD property is 1.
  ''' </summary>
  Private Function Fasenseiten(T As String) As List(Of Boolean)
    Fasenseiten = New List(Of Boolean)
    If T_Typ(T) <> ToolType.Obenunten OrElse TLS.GetValueByName(ToolProperty.TDT, T) = 1 Then Fasenseiten.Add(True)
    If T_Typ(T) = ToolType.Obenunten AndAlso TLS.GetValueByName(ToolProperty.TDD, T) = 1 Then Fasenseiten.Add(False)
  End Function

  Sub Prog_Bohrloch_Fase(T As String)
    Dim R = Ist_Durchmesser() / 2 - T_Fasenabstand(T)
    For Each Oben In Fasenseiten(T)
      If Oben Then
        Helixbohrung(T, False, R, Fase_Ende(T, Oben), False, Z_Start:=Fase_Start(T, Oben))
      Else
        With Gcode
          .Anfahren(Startpunkt, False, False)
          .Set_FS(T, False, False)
          .RapidMoveZ(Fase_Start(T, False))
          .LinearMoveXY(Startpunkt + New Point4D(R, 0, 0, 0), True)
          Helix_2_Level(T, False, Startpunkt, R, Fase_Ende(T, False), 0, True, 1000)
          .RapidMoveXY(Startpunkt)
        End With
      End If
    Next
  End Sub

  ''' <summary>
  ''' Depth is 90% of the tool's depth at unlimited radius, limited by Tiefe_Soll when it is set.
  ''' </summary>
  Function Carve_Tiefe() As Double
    Dim MW = T_R2Z(ToolRough, Double.MaxValue) * 0.9
    Return SelectDouble(Tiefe_Soll = Double.MinValue, MW, Min(Tiefe_Soll, MW))
  End Function

  Function Carve_Max_Tiefe() As Double
    Return Min(Carve_Tiefe(), T_R2Z(ToolRough, OffsetContour.P_Max.R))
  End Function

  ''' <summary>
  ''' True when the widest carve radius exceeds the tool radius at carve depth by more than 0.1, so
  ''' V-cutting alone cannot reach it.
  ''' </summary>
  Function Carve_Requires_Räumen() As Boolean
    Return OffsetContour.P_Max.R > T_Z2R(ToolRough, Carve_Tiefe()) + 0.1
  End Function

  ''' <summary>
  ''' Programs this carve together with compatible carves from OBJ.List_Compatible_Carves; selected
  ''' items are skipped. Roughing clears first if any carve needs it, and then works through path
  ''' pieces by nearest end. Finishing follows each piece at Tiefe_Start plus the point Z, also
  ''' after roughing when the finish tool equals the rough tool and an allowance is set.
  ''' </summary>
  Private Sub Prog_Carve(T As String, Schlichten As Boolean)
    If Selected Then Exit Sub
    Dim K = OBJ.List_Compatible_Carves(Me)
    If Not Schlichten AndAlso K.Any(Function(x) x.Carve_Requires_Räumen) Then
      Dim MT As New MultiToolClearing(K)
      MT.Prog(ToolRough)
    End If
    Dim F = Not Schlichten AndAlso Schlichtzugabe_Soll > 0 AndAlso ToolFinish = ToolRough
    Dim E = "", N = Name : If K.Count > 1 Then E = "_Collection" : N = Ü("Multiple")
    Dim D = T_DPP(ToolRough)
    If Not Schlichten Then
      Gcode.Object_Start(T, False, False, Ü("OP_Carve" & E), 2, N, False, True)
      'Waagerechte Flächen herausfiltern & doppelte Wege entfernen:
      Dim L = Del_Doppelwege(List_Carvekonturen(K, T, False))
      Dim K_ As Contour2 : Do : K_ = Next_Carve(L) : If K_ Is Nothing Then Exit Do
        Dim Progger As New c_Carveprogger(K_, D, Tiefe_Start - Schlichtzugabe_Soll, Me.Carve_Deepen)
      Loop
    End If
    If Schlichten OrElse F Then
      Gcode.Object_Start(ToolFinish, True, False, Ü("OP_Carve" & E & "_Finish"), 2, N, False, True)
      Dim L = Del_Doppelwege(List_Carvekonturen(K, T, False))
      Dim K_ As Contour2 : Do : K_ = Next_Carve(L) : If K_ Is Nothing Then Exit Do
        Gcode.Anfahren(K_.First, False, False)
        For I = 0 To K_.Count - 1 : Gcode.LinearMoveXYZ(K_.Points(I), Tiefe_Start + K_.Points(I).Z, True) : Next
        Gcode.G00_Sicher(False)
      Loop
    End If
  End Sub

  ''' <summary>
  ''' Greedy order: takes the piece with either end nearest the current position, removes it from L,
  ''' and turns it so that it starts at that end.
  ''' </summary>
  Private Function Next_Carve(L As List(Of Contour2)) As Contour2
    Dim Min_Dist = Double.MaxValue : Dim Nearest As Contour2 = Nothing
    For Each K In L
      AssignMinIf(Distance2D(Gcode.Pos_DEF, K.First), Min_Dist, Nearest, K)
      AssignMinIf(Distance2D(Gcode.Pos_DEF, K.Last), Min_Dist, Nearest, K)
    Next
    If Nearest Is Nothing Then Return Nothing
    L.Remove(Nearest)
    Return Nearest.Anfahrdrehung(Gcode.Pos_DEF)
  End Function

  ''' <summary>
  ''' Cleans carve paths in three stages. Points are flagged where the radius exceeds
  ''' Carve_T_Breite+0.2, or where the point and its incoming line midpoint lie on lines already
  ''' kept. Pieces shorter than max(2*D, 10) are attached to longer pieces they touch. Points wider
  ''' than the width are trimmed from the ends of each piece.
  ''' </summary>
  Private Function Del_Doppelwege(L As List(Of Contour2)) As List(Of Contour2)
    Dim ZL As New List(Of Contour2)
    Dim AW1 = Max(2 * T_Stepover(ToolRough, 100, 1), 5)
    Dim LI As New _Lima(New BoundingBox(L, True), 100)
    For Each K In L
      Dim KX(K.Count - 1) As Boolean
      For I = 0 To K.Count - 1
        Dim J = K.Points(I)
        Dim J2 = K.Line_Old(Max(I - 1, 0)).Mitte
        ' The closeness test scales with the point radius: at least 0.05, or 0.2% of R. Kept lines
        ' go into LI, so later paths see them as already cut.
        KX(I) = J.R > Carve_T_Breite + 0.2 OrElse (LI.Abstand(J, 0.05) < Max(0.05, J.R * 0.002) AndAlso LI.Abstand(J2, 0.05) < Max(0.05, J2.R * 0.002))
        If I > 0 AndAlso Not KX(I) Then LI.Einsortieren(K.Line_Old(I - 1))
      Next
      ' Unflags the neighbours of kept points in both directions, so each kept stretch keeps its
      ' end points.
      For I = 1 To K.Count - 1 : Boolean_Extensions.SetIfTrue(KX(I - 1), Not KX(I), False) : Next
      For I = K.Count - 2 To 0 Step -1 : Boolean_Extensions.SetIfTrue(KX(I + 1), Not KX(I), False) : Next
      Dim INDEX_X = 0 : Do While KX(INDEX_X) AndAlso INDEX_X < K.Count - 1 : INDEX_X += 1 : Loop
      Dim INDEX_Y = K.Count - 1 : Do While KX(INDEX_Y) AndAlso INDEX_Y > 0 : INDEX_Y -= 1 : Loop
      ' Interior flagged runs shorter than max(2*stepover, 5) are kept again, so short overlaps do
      ' not split a path; flagged runs at the start or end are not rescued.
      For I = INDEX_X To INDEX_Y
        If KX(I) Then
          Dim J = I : Dim AW2 As Double = 0 : Do While J < INDEX_Y AndAlso KX(J) : AW2 += K.Line_Old(J).L2D : J += 1 : Loop
          If AW2 < AW1 Then
            For YI = I To J : KX(YI) = False : Next
          End If
          I = J
        End If
      Next
      Dim K_ = New Contour2
      ' Splits the path at flagged points; the final ASP call with True flushes the last open
      ' piece.
      For I = 0 To K.Count - 1 : ASP(ZL, K_, K.Points(I), KX(I)) : Next : ASP(ZL, K_, New Point4D, True)
    Next

    AW1 = Max(T_D(ToolRough) * 2, 10)
    Dim K1 As New List(Of Contour2), K2 As New List(Of Contour2)
    For Each k In ZL
      If k.Länge() < AW1 Then K1.Add(k) Else K2.Add(k)
    Next
    For I = K1.Count - 1 To 0 Step -1
      Dim KA = K1(I)
      Dim AW2 = Max(KA.First.R, KA.Last.R)
      For Each KB2 In K2
        Dim KU As Contour2 = Nothing
        ' A short piece whose end lies within 5% of its end radius of a long piece is inserted
        ' there, reversed if needed. An open piece becomes out and back, so the tool returns to
        ' the joint.
        If KB2.Abstand(KA.Last, AW2) < AW2 * 0.05 Then KU = KA.Umdrehen
        If KB2.Abstand(KA.First, AW2) < AW2 * 0.05 Then KU = KA
        If KU IsNot Nothing Then
          If Distance2D(KU.First, KU.Last) > AW2 * 0.05 Then KU.Add(KU.Umdrehen)
          KB2.Insert(KB2.Nearest_P_IDX(KU.First), KU)
          K1.RemoveAt(I) : GoTo NextK
        End If
      Next
NextK:
    Next

    K2.AddRange(K1)
    For Each k In K2
      If k.Last.R > Carve_T_Breite AndAlso k.S_Last.R > Carve_T_Breite - 0.01 Then k.Count -= 1
      If k.First.R > Carve_T_Breite AndAlso k.Second.R > Carve_T_Breite - 0.01 Then k.Delete(0, 1)
    Next
    Return K2
  End Function

  ''' <summary>
  ''' Adds P to the open piece K when D is False; when D is True it stores a non-empty K in L and
  ''' starts a new one.
  ''' </summary>
  Private Sub ASP(ByRef L As List(Of Contour2), ByRef K As Contour2, P As Point4D, D As Boolean)
    If Not D Then K.Add(P) : Exit Sub
    If K.Count > 0 Then L.Add(K) : K = New Contour2
  End Sub

  Function Linear_Räumen() As Boolean
    Return Räumen AndAlso IsInArray(Räumstrategie, PocketStrategy.Linear, PocketStrategy.Linear_X, PocketStrategy.Linear_Y, PocketStrategy.Linear_XY, PocketStrategy.Linear_YX)
  End Function

  Function Parallel_Räumen() As Boolean
    Return Räumen AndAlso IsInArray(Räumstrategie, PocketStrategy.Parallel, PocketStrategy.Peel, PocketStrategy.Peel_I, PocketStrategy.Peel_O)
  End Function

  Function Halfpipe_Räumen() As Boolean
    Return Räumen AndAlso Räumstrategie = PocketStrategy.Halfpipe
  End Function

  ''' <summary>
  ''' Clears both pocketing objects and rebuilds the one for the current strategy; islands and
  ''' non-pockets end up with neither.
  ''' </summary>
  Sub Calc_Räumen()
    ClearingSet = Nothing
    Parallelräumer = Nothing
    If Räumen AndAlso Is_Insel_Of = -1 Then
      If Linear_Räumen() Then ClearingSet = New MultiToolClearing(Me)
      If Parallel_Räumen() Then Parallelräumer = New _Parallelräumer(Me)
      If Halfpipe_Räumen() Then HP_Calc()
    End If
  End Sub

  ''' <summary>
  ''' Turning pocketing on or off renames the item and copies tools, depths, order, allowance and
  ''' Fase onto its islands. Turning it off releases them, and tabs are cleared because pockets have
  ''' none.
  ''' </summary>
  Sub Change_Räumstatus(B As Boolean)
    Räumen = B
    Name = Def_Name(SelectText(B, "Pocket", Kind.ToString()))
    For Each I As Integer In Inseln
      With OBJ.Items(I)
        .ToolRough = ToolRough : .ToolFinish = ToolFinish : .ToolChamfer = ToolChamfer : .ToolRest = ToolRest
        .Tiefe_Soll = Tiefe_Soll : .Tiefe_Start = Tiefe_Start : .Order_Soll = Order_Soll
        .Schlichtzugabe_Soll = Schlichtzugabe_Soll : .Fase = Fase
        If Not B Then .Is_Insel_Of = -1
      End With
    Next
    If Not B Then Inseln.Clear()
    Reset_Anbindungen()
    Neuberechnen(False, False, True, False)
  End Sub

  ''' <summary>
  ''' Island parts and outer holes grow the offset (Abstand 0.1 gives 1.1); outer parts and island
  ''' holes shrink it (0.9). AndAlso binds tighter than OrElse.
  ''' </summary>
  Function Räumoffsetmultiplikator(Abstand As Double) As Double
    Return SelectDouble(Kind = SelectionKind.Part AndAlso Is_Insel_Of > -1 OrElse Kind = SelectionKind.Hole AndAlso Is_Insel_Of = -1, 1 + Abstand, 1 - Abstand)
  End Function

  ''' <summary>
  ''' With Inc_Base, an island returns its parent's full list, so any member of a pocket yields the
  ''' same list. An index for which O_Range holds resets the link to -1.
  ''' </summary>
  Function List_Inseln(Inc_Base As Boolean) As List(Of MachiningItem)
    Dim L As New List(Of MachiningItem)
    If Is_Insel_Of <> -1 AndAlso IntHelper.O_Range(Is_Insel_Of, OBJ.Items) Then Is_Insel_Of = -1
    If Inc_Base Then
      If Is_Insel_Of = -1 Then
        L.Add(Me)
      Else
        Return OBJ.Items(Is_Insel_Of).List_Inseln(True)
      End If
    End If
    For Each I In Inseln
      L.Add(OBJ.Items(I))
    Next
    Return L
  End Function

  Function List_Fräsbahnen() As List(Of Contour2)
    Dim L As New List(Of Contour2)
    For Each i In List_Inseln(True) : L.Add(i.OffsetContour.Copy(False, False)) : Next
    Return L
  End Function

  ''' <summary>
  ''' Every member is offset with this item's Offsetradius(T), scaled by its own multiplier.
  ''' </summary>
  Function List_Offsetkonturen(Abstand As Double, T As String) As List(Of Contour2)
    Dim L As New List(Of Contour2)
    For Each i In List_Inseln(True) : L.Add(i.Calc_Kontur(Offsetradius(T) * i.Räumoffsetmultiplikator(Abstand), Nothing, False, False)) : Next
    Return L
  End Function

  Function Tiefe_Gesamt() As Double
    Return Tiefe_Start + Tiefe_Ist
  End Function

  ''' <summary>
  ''' Linear picks the angle of the heaviest line; lines within 5 degrees of horizontal count as 0
  ''' and weigh 1.5 times their length. A 45 degree line of 40 loses to a 2 degree line of 30
  ''' (weight 45). The angle is used, negated, only when that weight exceeds twice the tool
  ''' diameter.
  ''' </summary>
  Public Function Räumwinkel() As Double
    Select Case Räumstrategie
      Case PocketStrategy.Linear
        Dim SUM_W As Double = Double.MinValue
        Dim SUM_L = 0
        For Each L In MainContour.Lines(True)
          Dim AW = L.L2D
          Dim AW2 = Mathematik.Runden(L.Winkel, 5)
          If AW2.I_Range(-5, 5) Then AW2 = 0 : AW *= 1.5
          IntHelper.SetHighestWithIndex(SUM_L, AW, SUM_W, AW2)
        Next
        If SUM_W > T_D(ToolRough) * 2 Then Räumwinkel = -SUM_L Else Räumwinkel = 0
      Case Else
        ' Fixed strategies map to 0, 90, 45 and -45 degrees, and anything else to 0.
        Räumwinkel = Enum_Extensions.Translate(Räumstrategie, New System.Enum() {PocketStrategy.Linear_X, PocketStrategy.Linear_Y, PocketStrategy.Linear_XY, PocketStrategy.Linear_YX}, New Double() {0, 90, 45, -45}, 0)
    End Select
  End Function

  Function Can_Have_MTR_Tools() As Boolean
    Return (Räumen AndAlso Is_Insel_Of = -1) OrElse Kind = SelectionKind.Carve
  End Function

  ''' <summary>
  ''' With a finishing tool and no allowance set, the allowance is 5% of its diameter (6 gives 0.3);
  ''' carves use Schlichtzugabe_Soll unchanged.
  ''' </summary>
  Function Schlichtzugabe_Ist() As Double
    If Kind = SelectionKind.Carve Then Return Schlichtzugabe_Soll
    If ToolFinish <> "" AndAlso Schlichtzugabe_Soll = 0 Then Return T_D(ToolFinish) * 0.05
    Return Schlichtzugabe_Soll
  End Function

  Function Painttiefe(Autovalue As Double) As Double
    If Tiefe_Soll = Double.MinValue Then Return Autovalue
    Return Max(Tiefe_Soll + Tiefe_Start, 0)
  End Function

  ''' <summary>
  ''' Offsets K (MainContour by default) by R. At R = 0, an open contour is closed by appending its
  ''' first point to K itself, except for direct engravings. If the offset collapses, the source is
  ''' used and Too_Tight is set. Corner reliefs are added, and the result is reversed when
  ''' NeedsReversal holds.
  ''' </summary>
  Function Calc_Kontur(R As Double, Optional K As Contour2 = Nothing, Optional Umdrehen As Boolean = False,
                       Optional Fase As Boolean = False) As Contour2
    If K Is Nothing Then K = MainContour
    If R = 0 Then
      If Not K.Is_Closed(0.01) AndAlso (Kind <> SelectionKind.Engraving OrElse Gravuroffsetrichtung <> Direction.Direct) Then K.Add(K.First)
      If NeedsReversal() Then Return K.Umdrehen Else Return K.Copy(False, False)
    Else
      Dim KX = New _Offset(Kind, Gravuroffsetrichtung, R, K, Umdrehen, Fase).Offset
      Too_Tight = False
      If Kind = SelectionKind.Engraving AndAlso KX.Count < 2 Then KX = K.Copy(False, False) : Too_Tight = True
      If Kind <> SelectionKind.Engraving AndAlso KX.Count < 3 Then
        KX = K.Copy(False, False)
        KX.Close()
        Too_Tight = True
      End If
      ' Parts and holes end exactly on their first point, so the closed loop has no gap before
      ' reliefs are inserted.
      If Kind = SelectionKind.Part OrElse Kind = SelectionKind.Hole Then KX.Points(KX.Count - 1) = KX.First
      Add_Freifräsungen(KX, T_R_Final(ToolRough))
      KX.Kill_Rückfahrwege()
      If NeedsReversal() Then Return KX.Umdrehen Else Return KX
    End If
  End Function

  Function NeedsReversal() As Boolean
    Return (Kind = SelectionKind.Part AndAlso Einstellungen.Gleichlauf) OrElse (Kind = SelectionKind.Hole AndAlso Not Einstellungen.Gleichlauf)
  End Function

  Function Umschließt(K As Contour2) As Boolean
    Return MainContour.Is_Inside(K.First)
  End Function

  Function Tiefe_Setzbar() As Boolean
    Return IsNotInArray(Kind, SelectionKind.Dowel, SelectionKind.Gehrung, SelectionKind.Marker)
  End Function

  Function Anbindbar() As Boolean
    Return IsInArray(Kind, SelectionKind.Part, SelectionKind.Hole, SelectionKind.Engraving) AndAlso Not Räumen
  End Function

  Function Schlichtbar() As Boolean
    Return IsNotInArray(Kind, SelectionKind.Drill, SelectionKind.Thread, SelectionKind.Dowel, SelectionKind.Gehrung, SelectionKind.Marker)
  End Function

  Function Anfasbar() As Boolean
    Return (IsNotInArray(Kind, SelectionKind.Carve, SelectionKind.Thread, SelectionKind.Engraving, SelectionKind.Dowel, SelectionKind.Gehrung, SelectionKind.Marker) OrElse (Kind = SelectionKind.Engraving AndAlso Gravuroffsetrichtung <> Direction.Direct)) _
           AndAlso Not Halfpipe_Räumen()
  End Function

  Function Freifräsbar() As Boolean
    Return IsInArray(Kind, SelectionKind.Part, SelectionKind.Hole, SelectionKind.Engraving) AndAlso Not Halfpipe_Räumen()
  End Function

  Function Automatisch_Freifräsbar() As Boolean
    Return IsInArray(Kind, SelectionKind.Part, SelectionKind.Hole) AndAlso Not Halfpipe_Räumen()
  End Function

  Function Startpunkt_Möglich() As Boolean
    Return IsInArray(Kind, SelectionKind.Part, SelectionKind.Hole) OrElse (Kind = SelectionKind.Engraving AndAlso Not MainContour.Is_Closed(0.01) AndAlso Not Räumen)
  End Function

  Function Räumbar() As Boolean
    Return IsInArray(Kind, SelectionKind.Part, SelectionKind.Hole)
  End Function

  Function Vorräumbar() As Boolean
    Return IsInArray(Kind, SelectionKind.Part, SelectionKind.Hole, SelectionKind.Carve) AndAlso Not Halfpipe_Räumen()
  End Function

  Sub Reset_Anbindungen()
    Has_Anfahrpunkt = False : Has_Startpunkt = False : ConnectionTabs.Clear()
  End Sub

  ''' <summary>
  ''' A square of half-width D around the first contour point.
  ''' </summary>
  Private Sub Set_Area(D As Double)
    _Bereich.MinPoint = MainContour.First - New Point4D(D)
    _Bereich.MaxPoint = MainContour.First + New Point4D(D)
  End Sub

  Function Bereich() As BoundingBox
    If _Bereich IsNot Nothing Then Return _Bereich
    _Bereich = New BoundingBox
    Select Case Kind
      Case SelectionKind.Drill, SelectionKind.Marker, SelectionKind.Thread : Set_Area(T_R(ToolRough))
      Case SelectionKind.Circular_Pocket : Set_Area(Durchmesser / 2)
      Case Else : _Bereich.Check(MainContour)
    End Select
    Return _Bereich
  End Function

  ''' <summary>
  ''' Takes the nearer of centre and rim: centre distance 4 and radius 5 give min(4, 1) = 1.
  ''' </summary>
  Private Function Kreisabstand(Mitte As Point4D, Radius As Double, P As Point4D) As Double
    Return Min(Distance2D(Mitte, P), Math.Abs(Distance2D(Mitte, P) - Radius))
  End Function

  ''' <summary>
  ''' Distance from P for hit testing by kind. Contours also count the halfpipe axis, and carves
  ''' count both source and result.
  ''' </summary>
  Function Abstand(P As Point4D, Optional Vorfilterabstand As Double = Double.MaxValue) As Double
    Select Case Kind
      Case SelectionKind.Drill, SelectionKind.Marker : Return Kreisabstand(MainContour.First, T_R(ToolRough), P)
      Case SelectionKind.Circular_Pocket : Return Kreisabstand(MainContour.First, Durchmesser / 2, P)
      Case SelectionKind.Thread : If Innengewinde Then Return Kreisabstand(MainContour.First, TLS.GetValueByName(ToolProperty.IT_D2, ToolRough) / 2, P)
        Return Kreisabstand(MainContour.First, TLS.GetValueByName(ToolProperty.OT_D2, ToolRough) / 2, P)
      Case SelectionKind.Part, SelectionKind.Hole, SelectionKind.Engraving : Return Min(OffsetContour.Abstand(P, Vorfilterabstand), HalfpipeAxis.Abstand(P, Vorfilterabstand))
      Case SelectionKind.Carve : Return Min(OffsetContour.Abstand(P, Vorfilterabstand), MainContour.Abstand(P, Vorfilterabstand))
      Case SelectionKind.STL_Selected_Area, SelectionKind.STL_Deselected_Area : Return MainContour.Abstand(P, Vorfilterabstand)
      Case SelectionKind.Dowel : If Dowel IsNot Nothing Then Return Dowel.Abstand(P, Vorfilterabstand)
      Case SelectionKind.Gehrung : If Gehrung IsNot Nothing Then Return Gehrung.Abstand(P, Vorfilterabstand)
    End Select
  End Function

  Function Anfahrabstand(P As Point4D) As c_Anfahrinfo
    Select Case Kind
      Case SelectionKind.Drill, SelectionKind.Marker, SelectionKind.Circular_Pocket, SelectionKind.Thread, SelectionKind.Dowel, SelectionKind.Gehrung
        Return New c_Anfahrinfo(Me, P, Startpunkt, Startpunkt)
      Case SelectionKind.Engraving : Return New c_Anfahrinfo(Me, P, Startpunkt, OffsetContour.Last)
      Case SelectionKind.Carve
        ' Turns the carve result so its far end is OffsetContour.Last relative to P; this changes
        ' the stored contour.
        If Distance2D(OffsetContour.Last, P) < Distance2D(OffsetContour.First, P) Then OffsetContour = OffsetContour.Umdrehen
        Return New c_Anfahrinfo(Me, P, Startpunkt, OffsetContour.Last)
      Case SelectionKind.Part, SelectionKind.Hole
        ' An empty first segment gives info with no points.
        If RoughSegments(0).Count = 0 Then Return New c_Anfahrinfo(Me, P, Nothing, Nothing)
        If Has_Anfahrpunkt Then Return New c_Anfahrinfo(Me, P, Anfahrpunkt.First, Anfahrpunkt.First)
        Return New c_Anfahrinfo(Me, P, Startpunkt, Startpunkt)
      Case Else : Return New c_Anfahrinfo
    End Select
  End Function

  ''' <summary>
  ''' Shifts a set order by I. An unset order becomes I, or I+5 for parts: I = 1 gives 6 for a part
  ''' and 1 for a hole.
  ''' </summary>
  Sub Inc_Reihenfolge(I As Integer)
    If Order_Soll <> Double.MinValue Then Order_Soll += I
    If Order_Soll = Double.MinValue Then
      If Kind = SelectionKind.Part Then
        Order_Soll = I + 5
      Else
        Order_Soll = I
      End If
    End If
  End Sub

  Function Schlichtfräser() As String
    Return Alt(ToolFinish, ToolRough)
  End Function

  Function Gewinde_Paint_Durchmesser(D1 As Boolean) As Double
    If Innengewinde Then
      If D1 Then Return TLS.GetValueByName(ToolProperty.IT_D1, ToolRough) Else Return TLS.GetValueByName(ToolProperty.IT_D2, ToolRough)
    ElseIf Not Innengewinde Then
      If D1 Then Return TLS.GetValueByName(ToolProperty.OT_D1, ToolRough) Else Return TLS.GetValueByName(ToolProperty.OT_D2, ToolRough)
    End If
  End Function

  ''' <summary>
  ''' Levels: markers 0, non-pocket parts 2, threads 3, everything else 1.
  ''' </summary>
  Function Order_Level() As Integer
    Order_Level = 1
    If Kind = SelectionKind.Marker Then Return 0
    If Kind = SelectionKind.Part AndAlso Not Räumen Then Return 2
    If Kind = SelectionKind.Thread Then Return 3
  End Function

  Function List_Preview_Connected() As List(Of MachiningItem)
    Dim L As List(Of MachiningItem)
    ' The last group is used unless Ctrl is held; otherwise the pocket with its islands. Items
    ' sharing this Text_ID are added in both cases.
    If Groups.Count > 0 And Not KEY_CTRL() Then L = GRP_Get_Items(Groups.Last) Else L = List_Inseln(True)
    If Text_ID <> "" Then
      For Each I In OBJ.Items
        AddIf(L, I.Text_ID = Text_ID, I)
      Next
    End If
    Return L
  End Function

  ''' <summary>
  ''' Toggles a tab at the contour point nearest P: a tab within 2*TabLength along the contour is
  ''' removed instead of adding one. A lead-in puts an approach point along the corner bisector,
  ''' shortened for holes to the radius of a full-circle contour.
  ''' </summary>
  Sub Add_Anbindung(P As Point4D, Optional Lead_In As Double = 0)
    If Kind = SelectionKind.Hole AndAlso Lead_In > 0 Then
      Dim M1 = OffsetContour.Is_Vollkreis(0.1, 0.1, False)
      If M1.R <> Double.MinValue AndAlso M1.R < Lead_In Then Lead_In = M1.R
    End If
    P = OffsetContour.Nearest_Coordinate(P, False)
    For I = ConnectionTabs.Count - 1 To 0 Step -1
      If Math.Abs(OffsetContour.P_Pos(P, True, 0) - OffsetContour.P_Pos(ConnectionTabs.Points(I), True, 0)) < 2 * TabLength Then ConnectionTabs.Delete(I, 1) : GoTo Ganz_Raus
    Next
    ConnectionTabs.Add(P)
    If CurrentMode = MachiningOperation.Lead_In OrElse Lead_In > 0 Then
      Dim Pos = OffsetContour.P_Pos(P, True, 0)
      Dim W = Winkelhalbierende(OffsetContour.Interpolationspunkt_Absolut(Pos - 0.1), P, OffsetContour.Interpolationspunkt_Absolut(Pos + 0.1))
      If CurrentMode = MachiningOperation.Lead_In Then
        PS.Präferenzpunkte.Clear()
        ' In lead-in mode, preference points lie along the bisector and its perpendicular at steps
        ' of 0.1, 1 and 10, up to ten steps either side.
        For Each O In {0, 90}
          For Each V As Double In {0.1, 1, 10}
            For I = -10 To 10
              PS.Präferenzpunkte.Add(Winkel_Abstand(P, W + O, I * V))
            Next
          Next
        Next
      End If
      If Lead_In > 0 Then Anfahrpunkt = New Contour2(Winkel_Abstand(P, W, Lead_In * SelectDouble(Einstellungen.Gleichlauf, -1, 1))) : Has_Anfahrpunkt = True
    End If
Ganz_Raus:
    Neuberechnen(False, True, False, False)
  End Sub

  ''' <summary>
  ''' Returns fractional positions (0..1) along K that bound the segments; even intervals are cuts
  ''' and odd ones are tabs. Each tab covers I±HL, wrapping past 1. Length 200, TabLength 5 and tool
  ''' 6 give HL = 11/200/2 = 0.0275, so a tab at 0.5 yields 0.4725 and 0.5275.
  ''' </summary>
  Function Anbindungsliste(K As Contour2) As List(Of Double)
    Dim Listlist As New List(Of Double)
    Dim POSL As New List(Of Double)
    For I = 0 To ConnectionTabs.Count - 1
      POSL.Add(K.P_Pos_Proz(ConnectionTabs.Points(I), True, 0))
    Next
    If ConnectionTabs.Count > 0 AndAlso Not Has_Startpunkt AndAlso Not Has_Anfahrpunkt Then
      POSL.Sort()
      Dim HL = (TabLength + SelectDouble(AB_Inv, 0.2, 0) + T_D_Final(ToolRough)) / K.Länge / 2
      If Kind = SelectionKind.Engraving Then Listlist.Add(0)
      For Each I As Double In POSL
        If I - HL < 0 Then Listlist.Add(1 + I - HL) Else Listlist.Add(I - HL)
        If I + HL > 1 Then Listlist.Add(I + HL - 1) Else Listlist.Add(I + HL)
      Next
      ' Closed contours repeat the last bound at the front: one tab gives [0.5275, 0.4725,
      ' 0.5275], a cut from 0.5275 round to 0.4725 followed by the tab. Engravings are framed by 0
      ' and 1 instead.
      If Kind = SelectionKind.Engraving Then Listlist.Add(1) Else Listlist.Insert(0, Listlist(Listlist.Count - 1))
    ElseIf Kind = SelectionKind.Engraving Then
      Listlist.AddRange({0, 1})
    Else
      ' Without tabs, or with a start or approach point, the list is a single cut from and to
      ' Start_Pos (or the first tab).
      If ConnectionTabs.Count > 0 Then Listlist.AddRange({POSL(0), POSL(0)}) Else Listlist.AddRange({Start_Pos, Start_Pos})
    End If
    ' AB_Inv moves the first bound to the end, shifting the even/odd pairing so that cuts and tabs
    ' trade places.
    If AB_Inv AndAlso ConnectionTabs.Count > 0 Then Listlist.RemoveAt(0) : Listlist.Add(Listlist.First)
    Return Listlist
  End Function

  Function Simplify_Bogentoleranz() As Double
    Return Min(T_D(ToolRough) * 0.01, 0.01)
  End Function

  Function Create_Segments(K As Contour2) As List(Of _Bogenkontur)
    Dim BL As New List(Of _Bogenkontur)
    If K.Count < 1 Then Return BL
    Dim Listlist = Anbindungsliste(K)
    For I = 0 To Listlist.Count - 2
      BL.Add(K.Segment_Von_Bis(Listlist(I), Listlist(I + 1)).Simplify_2_Bogen(Simplify_Bogentoleranz))
    Next
    If ConnectionTabs.Count > 0 AndAlso Kind <> SelectionKind.Engraving Then
      Dim MinL As Double = Double.MaxValue : Dim Index As Integer = 0
      ' Rotates the list so that the cut starting nearest the first tab comes first. Only even
      ' indexes are searched, so the cut/tab alternation is kept.
      For I = 0 To BL.Count - 1 Step 2 : AssignMinIf(Distance2D(BL(I).First, ConnectionTabs.First), MinL, Index, I) : Next
      If Index <> 0 Then
        Dim LX As New List(Of _Bogenkontur)
        For I = Index To BL.Count - 1 : LX.Add(BL(I)) : Next
        For I = 0 To Index - 1 : LX.Add(BL(I)) : Next
        Return LX
      End If
    End If
    Return BL
  End Function

  ''' <summary>
  ''' Sets tab and start-point options from a click. For engravings, the start point toggles, and a
  ''' click nearer the far end reverses MainContour and flips Gravuroffsetrichtung before a full
  ''' recompute.
  ''' </summary>
  Sub Modify_Anbindung(Clear As Boolean, Anfahrpunkt As Boolean, Startpunkt As Boolean, Add As Boolean, P As Point4D)
    If Räumen Then Exit Sub
    If Clear Then ConnectionTabs.Clear()
    Has_Anfahrpunkt = Anfahrpunkt
    If Kind = SelectionKind.Engraving AndAlso Startpunkt Then
      Has_Startpunkt = Not Has_Startpunkt
      If SquaredDistance2D(P, OffsetContour.First) > SquaredDistance2D(P, OffsetContour.Last) Then MainContour.Umdrehen_Me() : Gravuroffsetrichtung *= -1 : Has_Startpunkt = True
      Neuberechnen(True, True, False, False)
      Exit Sub
    Else
      Has_Startpunkt = Startpunkt
    End If
    If Add Then Add_Anbindung(P, 0)
  End Sub

  ''' <summary>
  ''' Adds a relief excursion at each marked corner. From the nearest offset point P2, Z 0 inserts a
  ''' point R short of the corner (distance 5 and R 3 give 2 from P2). Other Z values insert the
  ''' nearest of four points at R around P2, squared to the previous segment. P2 is inserted again
  ''' so the tool returns to the path.
  ''' </summary>
  Private Sub Add_Freifräsungen(K As Contour2, R As Double)
    If Freifräspunkte.Count = 0 Then Exit Sub
    If Kind = SelectionKind.Engraving AndAlso Gravuroffsetrichtung = Direction.Direct Then Freifräspunkte.Clear()
    Freifräspunkte.Resize()
    For Each P_Min In Freifräspunkte.Points
      Dim P1 = MainContour.Points(CInt(P_Min.R)), IDX = K.Nearest_P_IDX(P1)
      Dim P2 = K.Points(IDX)
      If P_Min.Z = 0 Then 'Nur Tangential
        K.Insert(IDX + 1, Interp_2D(New Segment2(P2, P1), 1 - R / Distance2D(P1, P2)))
      Else 'Tangential mit senkrecht
        Dim W = Winkel(P2, K.PointAtCyclic(IDX - 1))
        Dim Kx = New Contour2
        For Each O In {0, 90, 180, 270}
          Kx.Add(Winkel_Abstand(P2, W + O, R))
        Next
        K.Insert(IDX + 1, Kx.Nearest_P(P_Min))
      End If
      K.Insert(IDX + 2, P2)
    Next
  End Sub

  ''' <summary>
  ''' Toggles a relief at the corner nearest the click, if the click hits the contour and that
  ''' corner is close enough; an undo entry is added before any change.
  ''' </summary>
  Sub Add_Freifräsung(P As Point4D, Verdeckt As Boolean)
    If Not Freifräsbar() Then Exit Sub
    Dim P1 = MainContour.Nearest_P(P)
    Dim P2 = MainContour.Nearest_Coordinate(P, True)
    If Not Click_OK(Distance2D(P2, P)) OrElse Distance2D(P1, P2) > T_D("") Then Exit Sub
    UNDO_ADD(UndoType.OBJ, "Freifräsung")
    Dim I = MainContour.Nearest_P_IDX(P)
    For J = 0 To Freifräspunkte.CNT
      If Freifräspunkte.Points(J).R = I Then Freifräspunkte.Delete(J, 1) : GoTo Do_Repaint
    Next
    Freifräspunkte.Add(Change_Z(Change_R(P, I), SelectInt(Verdeckt, 1, 0)))
Do_Repaint:
    Neuberechnen(True, True, True, False)
  End Sub

  Private Function Ecke_Freigefräst(I As Integer) As Boolean
    I = MainContour.Indexkorrektur(I)
    For J = 0 To Freifräspunkte.CNT
      If Freifräspunkte.Points(J).R = I Then Return True
    Next
  End Function

  ''' <summary>
  ''' Adjusts slot and tenon widths from A1 to A2 at relieved corners. R marks the points: all are
  ''' set to 1 first, points are moved only while their R is 1, and all are reset to 0 at the end.
  ''' Changed edges go into Markierlinien.
  ''' </summary>
  Sub Toleranzanpassung(A1 As Double, A2 As Double, Slots As Boolean, Tenons As Boolean)
    If Freifräspunkte.Count = 0 OrElse A1 = A2 Then Exit Sub
    Dim SA = A2 - A1, HSA = SA / 2
    Dim PL = Freifräspunkte.Punktliste
    MainContour.Set_R(1)
    For Each P In PL
      Dim PX = CInt(P.R)
      If MainContour.PointAt(PX).R = 0 Then Continue For
      If Slots Then
        Dim L = MainContour.Line_Nach(PX)
        ' A slot edge of length A1 between two relieved corners is widened by HSA at each end,
        ' with the neighbours moved along. A1 10 and A2 10.2 move each end by 0.1.
        If L.L2D.IsWithinPercent(A1, 0.01) AndAlso Ecke_Freigefräst(PX + 1) Then
          Markierlinien.Add(New Segment2(Interp_P2D(L, -HSA), Interp_P2D(L, L2D(L) + HSA)))
          If MainContour.PointAt(PX - 1).R = 1 Then MainContour.SetPointAt(PX - 1, MainContour.PointAt(PX - 1) - (L.Start - Interp_P2D(L, -HSA)))
          If MainContour.PointAt(PX + 0).R = 1 Then MainContour.SetPointAt(PX + 0, Interp_P2D(L, -HSA))
          If MainContour.PointAt(PX + 1).R = 1 Then MainContour.SetPointAt(PX + 1, Interp_P2D(L, L2D(L) + HSA))
          If MainContour.PointAt(PX + 2).R = 1 Then MainContour.SetPointAt(PX + 2, MainContour.PointAt(PX + 2) + (L.Start - Interp_P2D(L, -HSA)))
          Continue For
        End If
      End If
      ' For tenons, from each relief it follows edges in both directions to a near-perpendicular
      ' edge. If the corner-to-intersection length matches A1, the following points move by SA
      ' along that edge until an edge turns 30 to 150 degrees away.
      If Tenons AndAlso Kind = SelectionKind.Part Then
        For Each X In {1, -1}
          Dim LA = MainContour.Line_DIR(PX, X)
          If LA.L2D < A1 + 0.01 Then
            Dim SUML = LA.L2D
            For I = 1 To MainContour.CNT
              Dim LB = MainContour.Line_DIR(PX + I * X, X)
              If LB.L2D > A1 / 2 AndAlso Mathematik.Abs(Winkeldifferenz(LA, LB)).IsWithinPercent(90, 0.1) Then
                LA.End = _Linie.Geradenschnitt(LA, LB)
                If LA.L2D.IsWithinPercent(A1, 0.01) Then
                  Markierlinien.Add(New Segment2(Change_R(LA.Start, 1), Interp_P2D(LA, LA.L2D + SA)))
                  Dim Verschiebung = Interp_P2D(LA, SA) - LA.Start
                  For J = 1 To MainContour.CNT
                    Dim HIDX = PX + J * X
                    If MainContour.PointAt(HIDX).R <> 1 Then Exit For
                    MainContour.SetPointAt(HIDX, MainContour.PointAt(HIDX) + Verschiebung)
                    Dim LV = MainContour.Line_DIR(HIDX, X)
                    If LV.L2D > A1 / 2 AndAlso Mathematik.Abs(Winkeldifferenz(LA, LV)).O_Range(30, 150) Then Exit For
                  Next
                  Exit For
                End If
              End If
              SUML += LB.L2D
              If SUML > 1.5 * A1 Then Exit For
            Next
          End If
        Next
      End If
    Next
    MainContour.Set_R(0)
  End Sub

  ''' <summary>
  ''' Drops all reliefs and restores the contour saved in K1_Copy, recomputing when either existed.
  ''' </summary>
  Sub Clear_Freifräsungen()
    Dim Repaint = Freifräspunkte.Count > 0 OrElse K1_Copy.Count > 0 : Freifräspunkte.Clear() : If K1_Copy.Count > 0 Then MainContour = K1_Copy.Copy(False, False)
    If Repaint Then Neuberechnen(True, True, True, False)
  End Sub

  ''' <summary>
  ''' A set approach point wins over every kind's own start.
  ''' </summary>
  Function Startpunkt() As Point4D
    If Has_Anfahrpunkt Then Return Anfahrpunkt.First
    Select Case Kind
      Case SelectionKind.Drill, SelectionKind.Marker, SelectionKind.Circular_Pocket, SelectionKind.Thread, SelectionKind.Gehrung : Return MainContour.First
      Case SelectionKind.Carve : Return OffsetContour.First
      Case SelectionKind.Part, SelectionKind.Hole, SelectionKind.Engraving : Return RoughSegments.First.First
      Case SelectionKind.Dowel : Return Dowel.Preview.First
    End Select
  End Function

  Function Tiefe_End() As Double
    Return Tiefe_Start + Tiefe_Ist
  End Function

  ''' <summary>
  ''' Tab top height. Unset gives Tiefe_Start; values of zero or more are measured up from Tiefe_End
  ''' but not above Tiefe_Start (Tiefe_Start 0, end 10: 3 gives 7 and 12 gives 0); negative values
  ''' are absolute.
  ''' </summary>
  Private Function Z_Anbindung() As Double
    If TabHeight = Double.MinValue Then Return Tiefe_Start
    If TabHeight >= 0 Then Return Max(Tiefe_End() - TabHeight, Tiefe_Start)
    Return TabHeight
  End Function

  Function Finishing_Required() As Boolean
    Return ToolFinish <> ""
  End Function

  ''' <summary>
  ''' Compares names through T_No_Klammer_Name; an empty ToolFinish matches only an empty rough tool
  ''' name.
  ''' </summary>
  Function Finishing_Same_Tool() As Boolean
    Return T_No_Klammer_Name(ToolFinish) = T_No_Klammer_Name(ToolRough)
  End Function

  Function Finishing_Extra_Tool() As Boolean
    Return ToolFinish <> "" AndAlso Not Finishing_Same_Tool()
  End Function

  Function Is_Marker() As Boolean
    Return Kind = SelectionKind.Marker OrElse (Kind = SelectionKind.Drill AndAlso Begins_With(Name, "Pause", False))
  End Function

  ''' <summary>
  ''' Programs this item's main operation for the given order pass. Markers turn the spindle off and
  ''' stop with M00 carrying the name, then return. Unhandled kinds and markers skip Interpret_Name.
  ''' </summary>
  Sub Prog(Order As Integer)
    With Gcode
      If No_Machining OrElse Order_Ist <> Order OrElse .Escape Then Exit Sub
      If Is_Marker() Then
        Dim A = .Spindle_Is_On
        .Object_Start(ToolRough, False, False, Ü("OP_Marker"), 2, Name, False, False)
        If A Then .Parse_Tool_Str(PP.TXT_Spindle_off, "", "", "", True)
        .Anfahren(Startpunkt, True, False)
        .Parse_Tool_Str("M00 (" & Name.Trim & ")", "", "", "", True)
        Exit Sub
      ElseIf Räumen Then
        Prog_Räumen()
      ElseIf IsInArray(Kind, SelectionKind.Drill, SelectionKind.Circular_Pocket) Then
        .Object_Start(ToolRough, False, Kind = SelectionKind.Drill, Ü("OP_" & Kind.ToString & SelectText(Finishing_Same_Tool, "_Rough_and_Finish", "")), 2, Name, FlyLowApproach, True)
        Prog_Drill_KT(ToolRough, False)
      ElseIf IsInArray(Kind, SelectionKind.Part, SelectionKind.Hole, SelectionKind.Engraving) Then
        .Object_Start(ToolRough, False, False, Ü("OP_" & Kind.ToString & SelectText(Finishing_Same_Tool, "_Rough_and_Finish", "")), 2, Name, FlyLowApproach, True)
        Prog_Kontur(ToolRough, False)
      ElseIf Kind = SelectionKind.Carve Then
        Prog_Carve(ToolRough, False)
      ElseIf Kind = SelectionKind.Dowel AndAlso Dowel IsNot Nothing Then
        Dowel.Prog()
      ElseIf Kind = SelectionKind.Gehrung AndAlso Gehrung IsNot Nothing Then
        Gehrung.Prog()
      ElseIf Kind = SelectionKind.Marker Then
        Prog_Marker()
      Else
        Exit Sub
      End If
      .Interpret_Name(False, Name)
    End With
  End Sub

  Sub Prog_Marker()
    Debugging.Write("PROG MARKER", "", "", "", "", "", "", "", "", "", "", "")
  End Sub

  Sub Prog_Threads(Order As Integer)
    If No_Machining OrElse Order_Ist <> Order OrElse Gcode.Escape OrElse Kind <> SelectionKind.Thread Then Exit Sub
    Prog_Thread()
  End Sub

  ''' <summary>
  ''' Runs only when finishing needs a separate tool. Halfpipe pockets finish the halfpipe, other
  ''' pockets finish every wall in the island list, and single items use their own finishing
  ''' routine.
  ''' </summary>
  Sub Prog_Schlichten(Order As Integer)
    If No_Machining OrElse Order_Ist <> Order OrElse Gcode.Escape OrElse Not Finishing_Extra_Tool() Then Exit Sub
    If Räumen Then
      If Räumstrategie = PocketStrategy.Halfpipe Then Prog_Halfpipe(True) : Exit Sub
      Gcode.Object_Start(ToolFinish, True, False, Ü("OP_Pocket_Wall_Finish"), 2, Name, False, True)
      For Each X In List_Inseln(True) : X.Prog_Kontur(ToolFinish, True) : Next
    Else
      If IsInArray(Kind, SelectionKind.Drill, SelectionKind.Circular_Pocket) Then Gcode.Object_Start(ToolFinish, True, False, Ü("OP_" & Kind.ToString & "_Finish"), 2, Name, FlyLowApproach, True) : Prog_Drill_KT(ToolFinish, True)
      If IsInArray(Kind, SelectionKind.Part, SelectionKind.Hole, SelectionKind.Engraving) Then Gcode.Object_Start(ToolFinish, True, False, Ü("OP_" & Kind.ToString & "_Finish"), 2, Name, FlyLowApproach, True) : Prog_Kontur(ToolFinish, True)
      If Kind = SelectionKind.Carve Then Prog_Carve(ToolFinish, True)
    End If
  End Sub

  ''' <summary>
  ''' Linear pockets that use several tools are left out here; single-tool linear pockets are handed
  ''' to ClearingSet. Other strategies open an operation, clear, and then finish with the same tool
  ''' when applicable.
  ''' </summary>
  Sub Prog_Räumen()
    If No_Machining OrElse (Linear_Räumen() AndAlso ClearingSet.Multitool) Then Exit Sub
    If Linear_Räumen() AndAlso ClearingSet.Singletool Then ClearingSet.Prog(ToolRough) : Exit Sub
    Gcode.Object_Start(ToolRough, False, False, Ü("OP_Pocket_" & Räumstrategie.ToString), 2, Name, False, True)
    Flooper.Start()
    Select Case Räumstrategie
      Case PocketStrategy.Parallel : Parallelräumer.Prog_Konturfolgend()
      Case PocketStrategy.Peel, PocketStrategy.Peel_I, PocketStrategy.Peel_O : Parallelräumer.Prog_Pocket_Loadlimiting()
      Case PocketStrategy.Halfpipe : Prog_Halfpipe(False)
    End Select
    Flooper.Stoppen(False)
    If Räumstrategie = PocketStrategy.Halfpipe Then
      If ToolFinish = "" OrElse Finishing_Same_Tool() Then Prog_Halfpipe(True) : Exit Sub
    ElseIf Finishing_Same_Tool() Then
      For Each i In List_Inseln(True) : i.Prog_Simple_Kontur(ToolRough, True, False) : Next
    End If
  End Sub

End Class
End Namespace
