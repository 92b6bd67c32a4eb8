' Drives the main display's repaints and holds the drawing routines for machining items, grid,
' zero point, measuring and messages. Callers ask for a repaint through Suggest_Repaint, which
' RepaintPacer polls, or through Neuzeichnen, which picks a render quality, restarts the paint
' clock and refreshes the display control. Zeichnen then rebuilds the cached bitmap BMP_Komplett
' only for Normal quality and copies it to the screen. It draws the per-mode details, hint
' contours, control boxes and messages on top, then sets Paint_Options back to None. Paint_Watch
' and Paint_TO form a time budget that the item painters check through P_Timeout so that slow
' drawing can stop early. The grid helpers at the end snap points and lines to a grid that runs
' through the zero point.
Imports System.Drawing.Drawing2D
Namespace Calleza
Module modul_paint
#Region "Allgemeine Funktionen:"

  ''' <summary>
  ''' Scales the marker bitmaps and their pin offset in Paint_Marker; the bitmaps are rendered once
  ''' and cached, so later changes to this value do not resize them.
  ''' </summary>
  Public Scale As Double = 1

  Public Screen As s_Anzeige

  ''' <summary>
  ''' Setting Screen.Suppress here makes Neuzeichnen return at once and makes Zeichnen skip
  ''' everything but the control boxes and messages until the cursor is reset.
  ''' </summary>
  Public Sub Set_Cursor(Wait As Boolean)
    If Wait = True Then
      Cursor.Current = Cursors.WaitCursor
    Else
      Cursor.Current = Cursors.Default
    End If
    Screen.Suppress = Wait
  End Sub

  Public Measure_Area As BoundingBox
  Public SCR_Temp As s_Anzeige

  ''' <summary>
  ''' Only raises flags; the RepaintPacer tick consumes Repaint_Needed, and Repaint_Quick keeps the
  ''' last value passed here to choose that timer's interval cap.
  ''' </summary>
  Public Sub Suggest_Repaint(Optional Quick As Boolean = False)
    Repaint_Needed = True
    Repaint_Quick = Quick
  End Sub

#End Region

#Region "Paint-Manager:"

  Public Paint_Options As RenderQuality

  ''' <summary>
  ''' Paint budget in milliseconds, read by P_Timeout; Neuzeichnen sets it to the fast value for
  ''' Fast and Fast_Update and to the slow value for every other quality.
  ''' </summary>
  Public Paint_TO As Integer = 150
  Private Paint_TO_Fast As Integer = 150
  Private Paint_TO_Slow As Integer = 10000

  ''' <summary>
  ''' Restarted by each Neuzeichnen, so its elapsed time counts from the latest repaint request.
  ''' </summary>
  Private Paint_Watch As New Stopwatch
  ''' <summary>
  ''' Cached base layer. Zeichnen rebuilds it only on Normal quality and draws it offset while
  ''' Screen.Shift is non-zero.
  ''' </summary>
  Public BMP_Komplett As New Bitmap(1, 1) 'Von GDI+ gefordert

#Region "Vorschau:"
  Public Vorschau As New Contour2
  Public Vorschau_Valid As Boolean = False
#End Region

#Region "Steuerflächen:"

  ''' <summary>
  ''' Zeichnen draws these four control boxes on every call, even while painting is suppressed.
  ''' Paint_Messages uses Box_LU and Box_RU as the side limits of the message band.
  ''' </summary>
  Public Box_LO As New GraphicsPath
  Public Box_LU As New GraphicsPath
  Public Box_RU As New GraphicsPath
  Public Box_RO As New GraphicsPath

  Public Box_CNC_LO As New GraphicsPath
  Public Box_CNC_LU As New GraphicsPath
  Public Box_CNC_RO As New GraphicsPath
  Public Box_CNC_RU As New GraphicsPath

#End Region

#Region "Caret - Konstanten:"

  ''' <summary>
  ''' Toggled by t_Caret while Text mode is active and forced off when that mode ends.
  ''' </summary>
  Public Caret_Blink As Boolean = True

#End Region

#Region "Konturen der Anzeigen: Repaint / Neuzeichnen"


  ''' <summary>
  ''' Set at the start of each unsuppressed Zeichnen.
  ''' </summary>
  Public Last_Repaint As DateTime = Now

  Public Highlight_Kontur As New Contour2
  ''' <summary>
  ''' Drawn with a very thick red pen above the details on every unshifted Zeichnen.
  ''' </summary>
  Public Hinweiskonturen As New List(Of Contour2)

#End Region

#Region "Neuzeichnen:"

  Public Repaint_Needed As Boolean = False
  Public Repaint_Quick As Boolean = False

  Friend WithEvents RepaintPacer As New Windows.Forms.Timer
  ''' <summary>
  ''' The timer is stopped and restarted so that a changed interval takes effect. Each tick that
  ''' finds a pending repaint raises the interval by 25%, up to 50 ms for quick requests or 2000 ms
  ''' otherwise; an idle tick drops it back to 25 ms. For example, quick requests on every tick give
  ''' roughly 31, 39 and 49 ms, then 50 ms.
  ''' </summary>
  Private Sub T_RP_Tick() Handles RepaintPacer.Tick
    RepaintPacer.Stop()
    If Repaint_Needed.ReadAndReset Then
      RepaintPacer.Interval = (RepaintPacer.Interval * 1.25).Min(Repaint_Quick.SelectDouble(50, 2000))
      Neuzeichnen()
    Else
      RepaintPacer.Interval = 25
    End If
    RepaintPacer.Start()
  End Sub

  Private TOC As Integer = 0
  ''' <summary>
  ''' Counts calls in TOC and returns False while the count is below 5000. Only then does it reset
  ''' the counter and compare the clock, so tight loops avoid reading the stopwatch on each pass.
  ''' </summary>
  Public Function P_Timeout_F() As Boolean
    If TOC.Post_Inc(1, Integer.MaxValue) < 5000 Then Return False
    TOC = 0
    Return Paint_Watch.ElapsedMilliseconds > Paint_TO
  End Function
  ''' <summary>
  ''' Compares the time since the last Neuzeichnen with the current budget. Paint_Carve,
  ''' Paint_Carve_Centerline and the annotation pass of Paint_Konturen skip their drawing once this
  ''' is True.
  ''' </summary>
  Public Function P_Timeout() As Boolean
    Return Paint_Watch.ElapsedMilliseconds > Paint_TO
  End Function

  ''' <summary>
  ''' One-shot follow-up timer: Zeichnen arms it for 500 ms when a fast repaint ran past the fast
  ''' budget. Its tick stops it and repaints at Complete quality; in SIM mode it goes through
  ''' Complete_Simrepaint.
  ''' </summary>
  Friend WithEvents t_Repaint As New Windows.Forms.Timer
  Private Paintcounter As Integer = 0
  Private Sub t_Repaint_Tick(o As Object, e As EventArgs) Handles t_Repaint.Tick
    t_Repaint.Stop()
    If PM = ProcessingMode.SIM Then
      Complete_Simrepaint()
    Else
      Neuzeichnen(RenderQuality.Complete)
    End If
  End Sub

  ''' <summary>
  ''' Does nothing while Gcode.Sim is empty. Otherwise it marks the simulation for repaint before
  ''' asking for the repaint.
  ''' </summary>
  Public Sub Complete_Simrepaint(Optional PO As RenderQuality = RenderQuality.Complete)
    If Gcode.Sim.Count > 0 Then
      Gcode.Sim_Repaint = True
      Neuzeichnen(PO)
    End If
  End Sub

  ''' <summary>
  ''' Guards Paint_Options, which Neuzeichnen writes and Zeichnen resets to None after drawing.
  ''' </summary>
  Dim Paint_Options_Lock = New Object
  ''' <summary>
  ''' Caller is not read.
  ''' </summary>
  Public Sub Neuzeichnen(Optional PO As RenderQuality = RenderQuality.Normal, Optional Caller As String = "")
    If Screen.Suppress Then Exit Sub
    If PO.IsInArray(RenderQuality.Fast, RenderQuality.Fast_Update) Then
      Paint_TO = Paint_TO_Fast
    Else
      Paint_TO = Paint_TO_Slow
    End If
    SyncLock Paint_Options_Lock
      ' An Overlay or None request is kept only if the pending option is also Overlay or None; any
      ' other mix becomes Normal, which makes Zeichnen rebuild the bitmap. For example, a caret
      ' blink (Overlay) after a pending Normal stays Normal, so the rebuild is not lost. Fast
      ' after None also becomes Normal, since Fast only sets the budget.
      If PO.IsNotInArray(RenderQuality.Overlay, RenderQuality.None) OrElse Paint_Options.IsNotInArray(RenderQuality.Overlay, RenderQuality.None) Then
        Paint_Options = RenderQuality.Normal
      Else
        Paint_Options = PO
      End If
    End SyncLock
    ' Reset followed by Start zeroes the clock before the refresh starts drawing.
    Paint_Watch.Reset()
    Paint_Watch.Start()
    mw.MW_Anzeige.Refresh()
  End Sub

#End Region

#Region "Caret:"
  Friend WithEvents t_Caret As New Windows.Forms.Timer
  ''' <summary>
  ''' Outside Text mode it stops itself and hides the caret. Otherwise it flips the caret every 600
  ''' ms and asks only for an overlay repaint, so the base bitmap is not rebuilt.
  ''' </summary>
  Private Sub t_Caret_Tick(o As Object, e As EventArgs) Handles t_Caret.Tick
    If CurrentMode <> MachiningOperation.Text Then
      t_Caret.Stop()
      Caret_Blink = False
      Exit Sub
    End If
    Caret_Blink = Not Caret_Blink
    t_Caret.Interval = 600
    Neuzeichnen(RenderQuality.Overlay)
  End Sub
  ''' <summary>
  ''' Shows the caret at once and passes t_Caret to Reset with 1200 ms. After that first, longer
  ''' pause the tick handler switches to 600 ms.
  ''' </summary>
  Public Sub Cursor_Repaint()
    Caret_Blink = True
    Neuzeichnen(RenderQuality.Overlay)
    Reset(t_Caret, 1200)
  End Sub
#End Region

  ''' <summary>
  ''' Only the Normal quality, taken from a snapshot of Paint_Options, rebuilds the base bitmap. A
  ''' shift just moves the old bitmap, and other qualities draw over the cached image. Exceptions
  ''' are caught so that a failing painter does not end the paint call.
  ''' </summary>
  Public Sub Zeichnen(E As Graphics)
    Try
      If Not Screen.Suppress Then

        Last_Repaint = Now

        Make_HQ(E)

        AlternatingPenCounter = 0

        Dim PO As RenderQuality = Paint_Options
        ' A pending resize forces a rebuild so the bitmap matches the new screen size.
        If Screen.Resized.ReadAndReset Then PO = RenderQuality.Normal

        If Not _Punkt.Null(Screen.Shift) Then 'Shift  --> Verschieben.
          ' While shifting, only the offset bitmap is drawn; details and hint contours are left
          ' out until the shift ends.
          E.DrawImage(BMP_Komplett, CInt(-Screen.Shift.X), CInt(-Screen.Shift.Y))
        Else
          'Nur Komplett neuzeichnen, wenn nötig, sonst reicht nur drüberzeichnen
          If PO = RenderQuality.Normal AndAlso Not Screen.Measure Then
            ' The old bitmap is disposed before it is replaced. Max(1) keeps both sides at least
            ' 1, because GDI+ rejects a bitmap of size zero.
            BMP_Komplett.Dispose()
            BMP_Komplett = New Bitmap(Screen.Width.Max(1), Screen.Height.Max(1))
            Dim BM_G As Graphics = Graphics.FromImage(BMP_Komplett)
            Make_HQ(BM_G)
            ' Modes not listed here leave the new bitmap blank.
            Select Case PM
              Case ProcessingMode.DXF
                Paint_Buffer_DXF(BM_G)
              Case ProcessingMode.PicturesMode
                Paint_Buffer_Halftoner(BM_G)
              Case ProcessingMode.SIM
                Gcode.Paint(BM_G, mw.MW_CHK_SIM_G00.Checked)
              Case ProcessingMode.STL_FREI, ProcessingMode.STL_BLOCK, ProcessingMode.STL_PREVIEW
                STL.Paint(BM_G)
              Case ProcessingMode.Rotationskörper
                Rota.Paint(BM_G)
            End Select
            BM_G.Dispose()
          End If
          'Alles übertragen
          E.DrawImage(BMP_Komplett, 0, 0)
          'Details darüberzeichnen
          Select Case PM
            Case ProcessingMode.DXF
              Paint_Details_DXF(E)
            Case ProcessingMode.PicturesMode
              Paint_Details_Halftoner(E)
            Case ProcessingMode.SIM
              If Screen.Measure Then Paint_Wegmessung(E)
            Case ProcessingMode.STL_FREI
              STL.Paint_Mask_Detail(E)
          End Select
          'Hinweiskonturen
          For Each H In Hinweiskonturen
            H.Paint(E, Pen_Verythick_Red, False)
          Next
        End If

      End If

      'CTRL_Box malen:
      For Each Pa In {Box_LO, Box_LU, Box_RU, Box_RO}
        ' The control boxes are drawn outside the Suppress check, so they stay visible while
        ' painting is suppressed.
        Draw_Path(E, Pa, Brush_Ctrl_Box_Gray, Pens.DimGray)
      Next

      ' Paint_Messages takes CAM_MSG_SL again. SyncLock can be re-entered on the same thread, so
      ' the nested lock does not block.
      SyncLock CAM_MSG_SL
        If CAM_MSG_List.Count > 0 Then
          Paint_Messages(E)
        End If
      End SyncLock

      If Screen.Suppress = False Then
        ' A fast repaint that used up its budget schedules a Complete repaint 500 ms later.
        If Paint_TO = Paint_TO_Fast AndAlso Paint_Watch.ElapsedMilliseconds >= Paint_TO_Fast Then
          Reset(t_Repaint, 500)
        End If
      End If

      SyncLock Paint_Options_Lock
        ' Going back to None lets the next Overlay-only request skip the bitmap rebuild.
        Paint_Options = RenderQuality.None
      End SyncLock

    Catch ex As Exception
    End Try
  End Sub

  ''' <summary>
  ''' Stacks messages upward from 10 px above the bottom edge, the last list entry lowest, and
  ''' centres each one in the band between Box_LU's right edge and Box_RU's left edge. Box_RU is
  ''' used only if that edge is past 100 px. Each message is tried at scales 2, 1.5 and 1, and the
  ''' first that fits the band width is drawn. For example, with W = 600, a width of 800 at scale 2
  ''' and 600 at scale 1.5 gives scale 1.5.
  ''' </summary>
  Private Sub Paint_Messages(G As Graphics)
    Dim Y As Integer = Screen.Height - 10
    Dim L As Integer = 0
    If Box_LU IsNot Nothing Then
      L = Box_LU.GetBounds.Right
    End If
    Dim W As Integer = Screen.Width - L
    If Box_RU IsNot Nothing AndAlso Box_RU.GetBounds.Left > 100 Then W = Box_RU.GetBounds.Left - L
    SyncLock CAM_MSG_SL
      For I As Integer = CAM_MSG_List.Count - 1 To 0 Step -1
        Dim M As c_CAM_Status_MSG = CAM_MSG_List(I)
        For Each R As Double In {2, 1.5, 1}
          ' This pass is used only for its Size. The width limit is W only at scale 1, so the
          ' larger scales are measured unwrapped.
          Dim Dimensions As _Punkt.Point4D = Renderer.Render(G, Nothing, (R = 1).SelectInt(W, Integer.MaxValue), Integer.MaxValue, M.Translated, True, 0, 0, Nothing, R).Size
          ' Scale 1 is always accepted, so each message is drawn.
          If Dimensions.X <= W OrElse R = 1 Then
            Y -= Dimensions.Y
            Renderer.Render(G, Nothing, (R = 1).SelectInt(W, Integer.MaxValue), Integer.MaxValue, M.Translated, False, L + (W - Dimensions.X) / 2, Y, Nothing, R)
            Exit For
          End If
        Next
      Next
    End SyncLock
  End Sub

  Public Sub Paint_Markierungen(G As Graphics)
    For Each MarkierPunkt As _Punkt.Point4D In Markierpunkte
      Draw_K(G, MarkierPunkt, 20, Pen_Thick_Green)
    Next
    For Each Markierlinie As _Linie.Segment2 In Markierlinien
      Draw_Arrowline(G, Markierlinie, Pen_Thick_Blue)
    Next
  End Sub

  Public Sub Paint_Tempkontur(G As Graphics)
    ' Draws nothing when the temporary contour is empty or no operation is active.
    If TK.Count = 0 OrElse OM = OperationMode.None Then Exit Sub
    For I As Integer = 0 To TK.Count - 2
      Draw_L(G, TK.Line_Old(I), Pen_Thick_Red, True)
    Next
    If OM <> OperationMode.Auto Then
      ' Start and end points are marked in every mode except Auto.
      Fill_K(G, TK.First, 8, Brush_Callezarot)
      Fill_K(G, TK.Last, 8, Brushes.CornflowerBlue)
    End If
    ' In Manual mode with snapping on and no intermediate step, a dotted line shows the move from
    ' the last point to the snap point.
    If OM = OperationMode.Manual AndAlso Not PS.Zwischenschritt AndAlso PS.Modus <> SnapMode.None Then
      Draw_L(G, TK.Last, PS.SnapPoint, Pen_Thick_Dotted_Blau, False)
    End If
  End Sub

  Public Markierpunkte As New List(Of _Punkt.Point4D)
  Public Markierlinien As New List(Of _Linie.Segment2)

  Public Sub Paint_Selected_Area(g As Graphics)
    ' The selection rectangle runs between the mouse start and end points and is hidden in Text
    ' mode.
    If Screen.Area_Select = False OrElse CurrentMode = MachiningOperation.Text Then Exit Sub
    Draw_Rect(g, Maus.Start, Maus.End, Pens.Gray, 0)
  End Sub

  Private BMP_Marker_SEL As Bitmap = Nothing
  Private BMP_Marker As Bitmap = Nothing

  Public Sub Paint_Wegmessung(G As Graphics)
    ' The dimension box is drawn only in DXF mode. Both dimension lines sit 50 px off the box.
    If Measure_Area IsNot Nothing AndAlso PM = ProcessingMode.DXF Then 'Line up Rectangle
      With Measure_Area
        Dim C As Integer = 50
        ' C is the screen offset of both dimension lines. P draws the arrowed dimension lines.
        Dim P As New Pen(Color_Blau, 3)
        If .IS_Empty = False Then
          ' Horizontal dimension: it runs at the screen Y of MinPoint.Y plus C, with dashed
          ' extension lines up to MaxPoint.Y and the width label at its middle.
          Dim MI As New PointF(WorldXToScreenFloat(.MinPoint.X), WorldYToScreenFloat(.MinPoint.Y) + C)
          Dim MA As New PointF(WorldXToScreenFloat(.MaxPoint.X), MI.Y)
          Dim MN As New PointF((MI.X + MA.X) / 2, MI.Y + ControlFields.Font_MLB.Height * 0.2)
          Draw_Arrowline_US(G, MI, MA, P, True, True)
          G.DrawLine(Pen_Dashed_Gray, MI, New PointF(MI.X, WorldYToScreenFloat(.MaxPoint.Y)))
          G.DrawLine(Pen_Dashed_Gray, MA, New PointF(MA.X, WorldYToScreenFloat(.MaxPoint.Y)))
          G.DrawString(D2S(.Width, Length_Calleza, "", True, -1, False, False, ""), ControlFields.Font_MLB, Brushes.Black, MN, Zentriert)

          ' Vertical dimension: it runs C px left of MinPoint.X, with extension lines across to
          ' MaxPoint.X and the height label rotated 90 degrees.
          MI = New PointF(WorldXToScreenFloat(.MinPoint.X) - C, WorldYToScreenFloat(.MinPoint.Y))
          MA = New PointF(MI.X, WorldYToScreenFloat(.MaxPoint.Y))
          MN = New PointF(MI.X - ControlFields.Font_MLB.Height * 1.2, (MI.Y + MA.Y) / 2)
          Draw_Arrowline_US(G, MI, MA, P, True, True)
          G.DrawLine(Pen_Dashed_Gray, MI, New PointF(WorldXToScreenFloat(.MaxPoint.X), MI.Y))
          G.DrawLine(Pen_Dashed_Gray, MA, New PointF(WorldXToScreenFloat(.MaxPoint.X), MA.Y))
          G.DrawString(D2S(.Height, Length_Calleza, "", True, -1, False, False, ""), ControlFields.Font_MLB, Brushes.Black, MN, Zentriert_90)
        End If
      End With
    End If

    With Maus
      For Each PT In {.Start, .End}
        DRF_Kreis(G, PT, 6, Brushes.CornflowerBlue, Pens.Black)
      Next
      Draw_L(G, .Start, .End, Pens.Crimson, False)

      Dim D As _Punkt.Point4D = .End - .Start
      ' Z stores the 2D length so that Paint_Wegmessinfo can read it as the third value.
      D.Z = Distance2D(.Start, .End)
      ' Ends less than 3 px apart count as a single click. In that case the absolute X/Y relative
      ' to the zero point are shown instead of deltas and length.
      If SCR_Dist(.Start, .End) < 3 Then
        Paint_Wegmessinfo(G, .End, .Start - Nullpunkt, 1, {"  X:", "  Y:"})
      Else
        Paint_Wegmessinfo(G, .End, D, 2, {" DX:", " DY:", "  L:"})
      End If
    End With
  End Sub

  ''' <summary>
  ''' Bis is the last index shown, inclusive, so TXT needs Bis + 1 labels. A first pass finds the
  ''' widest formatted value, and the second left-pads each value to that width so the numbers line
  ''' up. For example, "12.5" and "3" give a width of 4 and "   3".
  ''' </summary>
  Private Sub Paint_Wegmessinfo(G As Graphics, Q As _Punkt.Point4D, D As _Punkt.Point4D, Bis As Integer, TXT() As String)
    Dim L As Integer = 0
    For I As Integer = 0 To Bis
      L.SetIfHigher(D2S(D(I), Unit2.Length, "", True, -1, False, False, "").Length)
    Next
    Dim S As String = ""
    For I As Integer = 0 To Bis
      S &= TXT(I) & D2S(D(I), Unit2.Length, "", True, -1, False, False, "").PadLeft(L, " ") & vbNewLine
    Next
    Draw_Str(G, Q, S, ControlFields.Font_MLB, Brushes.Black, Str_Align_R, New _Punkt.Point4D(-5, 0, 0, 0))
  End Sub

  Public Sub Paint_Arbeitsbereich(G As Graphics)
    ' A zero work-area width or height skips drawing. Otherwise the whole screen is greyed and the
    ' work area from the zero point is painted white.
    If Screen.Arbeitsbereich.X = 0 OrElse Screen.Arbeitsbereich.Y = 0 Then Exit Sub
    G.FillRectangle(Brush_Gray_200, 0, 0, Screen.Width, Screen.Height)
    Fill_Rect(G, Nullpunkt, Nullpunkt + Screen.Arbeitsbereich, Brushes.White)
  End Sub

  Public Sub Paint_Nullpunkt(G As Graphics, P As _Punkt.Point4D)
    ' In Zero mode an extra dashed cross of huge size marks both axes across the whole view.
    If CurrentMode = MachiningOperation.Zero Then Draw_Kreuz_US(G, P, Pen_Dashed_Blau, 100000)
    Draw_Kreuz_US(G, P, Pen_Thick_Blue, 20)
    Draw_Str(G, P, "0", Nothing, Nothing, Nothing, New _Punkt.Point4D(2, 0, 0, 0))
  End Sub

  Public Sub Paint_Raster(G As Graphics)
    ' Drawing is skipped when a grid step is under 6 px on screen, which would only fill the view
    ' with lines.
    If SCR_Dist(Screen.Grid.X) < 6 OrElse SCR_Dist(Screen.Grid.Y) < 6 Then Exit Sub
    ' The start lines snap down to a grid multiple and are then shifted by Rasterverschiebung. For
    ' example, Grid.X = 10 and a left edge at world X = -23 give -30 plus the shift.
    Dim LO As Double = Math.Floor(ScreenToWorldX(0) / Screen.Grid.X) * Screen.Grid.X + Rasterverschiebung.X
    Dim RO As Double = Math.Floor(ScreenToWorldX(Screen.Width) / Screen.Grid.X) * Screen.Grid.X
    Dim UO As Double = Math.Floor(ScreenToWorldY(0) / Screen.Grid.Y) * Screen.Grid.Y + Rasterverschiebung.Y
    Dim OO As Double = Math.Floor(ScreenToWorldY(Screen.Height) / Screen.Grid.Y) * Screen.Grid.Y
    Dim I As Double
    For I = LO To RO Step Screen.Grid.X
      G.DrawLine(Pen_Gray_200, WorldXToScreenFloat(I), 0, WorldXToScreenFloat(I), Screen.Height)
    Next
    ' The step is negative because the top screen edge maps to the larger world Y.
    For I = UO To OO Step -Screen.Grid.Y
      G.DrawLine(Pen_Gray_200, 0, WorldYToScreenFloat(I), Screen.Width, WorldYToScreenFloat(I))
    Next
  End Sub

  Public Sub Paint_Gewinde(G As Graphics, I As MachiningItem)
    ' Selected items get the active colour, others their own item colour, both 2 px wide with
    ' rounded ends.
    Paint_Gewinde(G, I, I.Selected.SelectPen(Rounded_Pen(Color_Active, 2), Rounded_Pen(Create_Color(I, False), 2)))
  End Sub

  Public Sub Paint_Gewinde(G As Graphics, I As MachiningItem, P As Pen)
    ' D and KD are the two thread diameters returned for True and False. D/2 is drawn as a full
    ' circle in screen units and KD/2 as an open arc.
    Dim D As Double = I.Gewinde_Paint_Durchmesser(True)
    Dim KD As Double = I.Gewinde_Paint_Durchmesser(False)
    Draw_Kreuz(G, I.Startpunkt, P, D * 0.3, 0)
    Draw_Kreuz(G, I.Startpunkt, P, D * 0.8, KD / 2)
    Draw_K(G, I.Startpunkt, SCR_Dist(D / 2), P)
    Draw_B(G, New c_Bogen(I.Startpunkt, KD / 2, -10, 260), P)
  End Sub

#Region "Anzeige: Bohren Radius:"
  ''' <summary>
  ''' For a tool angle under 180 with a depth set, the radius is the tool's radius at that depth,
  ''' capped at the full tool radius. Double.MinValue means no depth and gives the full radius.
  ''' </summary>
  Public Function Drill_Paint_Radius(Tiefe As Double, T As String) As Double
    If Tiefe <> Double.MinValue AndAlso TLS.GetValueByName(ToolProperty.Angle, T) < 180 Then
      Return Tool_Wrapper.T_Z2R(T, Tiefe).Min(Tool_Wrapper.T_R(T))
    Else
      Return Tool_Wrapper.T_R(T)
    End If
  End Function
#End Region

  Public Sub Paint_Drill(G As Graphics, I As MachiningItem, Dick As Boolean)
    With I
      ' The thick pass draws the grey chamfer ring first so that the bore fills cover its inner
      ' part. A profile chamfer tool widens the ring by half its diameter minus its tip diameter;
      ' otherwise Fase is added.
      If Dick Then
        If .ToolChamfer <> "" OrElse .Fase > 0 Then
          If Tool_Wrapper.T_Typ(.ToolChamfer, False) = ToolType.Profil Then
            Fill_KZ(G, .Startpunkt, Drill_Paint_Radius(.Tiefe_Soll, .ToolRough) + (Tool_Wrapper.T_D(.ToolChamfer) - Tool_Wrapper.T_Tip_Dia(.ToolChamfer)) / 2, Brushes.Gray, 0)
          Else
            Fill_KZ(G, .Startpunkt, Drill_Paint_Radius(.Tiefe_Soll, .ToolRough) + .Fase, Brushes.Gray, 0)
          End If

        End If
        If .Finishing_Extra_Tool Then Fill_KZ(G, .Startpunkt, Drill_Paint_Radius(.Tiefe_Soll, .ToolFinish), Create_Brush(I, True), 0)
        Fill_KZ(G, .Startpunkt, Drill_Paint_Radius(.Tiefe_Soll, .ToolRough), Create_Brush(I, False), 0)
      Else
        ' The thin pass draws outlines, light grey when locked, with a white centre dot.
        If .Finishing_Extra_Tool Then Draw_KZ(G, .Startpunkt, Drill_Paint_Radius(.Tiefe_Soll, .ToolFinish), .Locked.SelectPen(Pens.LightGray, Pens.Black), 0)
        Draw_KZ(G, .Startpunkt, Drill_Paint_Radius(.Tiefe_Soll, .ToolRough), .Locked.SelectPen(Pens.LightGray, Pens.Black), 0)
        Draw_K(G, .Startpunkt, 2, Pens.White)
      End If
    End With
  End Sub

  ''' <summary>
  ''' Draws only in the thick pass. Both pin bitmaps are rendered on first use and reused
  ''' afterwards.
  ''' </summary>
  Public Sub Paint_Marker(G As Graphics, I As MachiningItem, Dick As Boolean)
    If Dick Then
      If BMP_Marker Is Nothing Then
        BMP_Marker = New c_Vektorrenderer("img_Markerpin").Render_BMP(40 * Scale, 40 * Scale, False, 0, 1000, 1000)
      End If
      If BMP_Marker_SEL Is Nothing Then
        BMP_Marker_SEL = New c_Vektorrenderer("img_Markerpin").Render_BMP(40 * Scale, 40 * Scale, True, 0, 1000, 1000)
      End If
      Fill_K(G, I.Startpunkt, 10, I.Locked.SelectBrush(Brushes.LightGray, I.Selected.SelectBrush(Brush_Callezarot, Brush_Callezablau)))
      ' The image is placed 9 px left and 35 px up, times Scale, from the start point on screen.
      G.DrawImage(I.Selected.SelectBitmap(BMP_Marker_SEL, BMP_Marker), PointToScreenF(I.Startpunkt) - New Size(CInt(9 * Scale), CInt(35 * Scale)))
    End If
  End Sub

  Public Sub Paint_Kreistasche(G As Graphics, Item As MachiningItem, Dick As Boolean)
    With Item
      ' The pocket is never drawn smaller than the rough tool. For example, D = 20 with a 0.5
      ' allowance gives a finishing circle of radius 10 and a roughing area of radius 9.5.
      Dim D As Double = .Durchmesser.Max(Tool_Wrapper.T_D(.ToolRough))
      If Dick Then
        If .ToolChamfer <> "" OrElse .Fase > 0 Then
          If Tool_Wrapper.T_Typ(.ToolChamfer, False) = ToolType.Profil Then
            Fill_KZ(G, .Startpunkt, (D + Tool_Wrapper.T_D(.ToolChamfer) - Tool_Wrapper.T_Tip_Dia(.ToolChamfer)) / 2, Brushes.Gray, 0)
          Else
            Fill_KZ(G, .Startpunkt, D / 2 + .Fase, Brushes.Gray, 0)
          End If
        End If
        If .Finishing_Required Then Fill_KZ(G, .Startpunkt, D / 2, Create_Brush(Item, True), 0)
        Fill_KZ(G, .Startpunkt, D / 2 - .Schlichtzugabe_Ist, Create_Brush(Item, False), 0)
      Else
        If .Finishing_Required Then Draw_KZ(G, .Startpunkt, D / 2, .Locked.SelectPen(Pens.LightGray, Pens.Black), 0)
        Draw_KZ(G, .Startpunkt, D / 2 - .Schlichtzugabe_Ist, .Locked.SelectPen(Pens.LightGray, Pens.Black), 0)
        Draw_K(G, .Startpunkt, 2, Pens.White)
      End If
    End With
  End Sub

  ''' <summary>
  ''' Set back to 0 at the start of every repaint.
  ''' </summary>
  Public AlternatingPenCounter As Integer = 0

  ''' <summary>
  ''' Diameter of the item's tool on screen, in pixels; Finish takes the finishing tool where set.
  ''' </summary>
  Public Function Paint_Diameter(I As MachiningItem, Finish As Boolean) As Double
    Return SCR_Dist(Tool_Wrapper.T_D(If(Finish, Alt(I.ToolFinish, I.ToolRough), I.ToolRough)))
  End Function

  ''' <summary>
  ''' The value of the first condition that holds, else Def: {False, True} with {1, 5} gives 5.
  ''' </summary>
  Private Function IF_T(Bedingungen() As Boolean, Werte() As Integer, Def As Integer) As Integer
    For I As Integer = 0 To Bedingungen.Length - 1
      If Bedingungen(I) Then Return Werte(I)
    Next
    Return Def
  End Function

  Public Sub Paint_Kontur(G As Graphics, Item As MachiningItem, Dick As Boolean)
    ' Half-pipe clearing items draw nothing here; Paint_Item draws them through HP_Paint.
    If Item.Halfpipe_Räumen Then Exit Sub
    With Item
      If .ToolChamfer <> "" Then
        ' Chamfer pen width: 1 px in the thin pass; for a chamfer angle under 180, (Fasenabstand +
        ' Fase) × 2 × zoom; otherwise the chamfer tool diameter × zoom. For example, Fasenabstand
        ' 1, Fase 0.5 and zoom 4 give 12 px.
        Dim P As Integer = IF_T(New Boolean() {Not Dick, Tool_Wrapper.T_Angle(.ToolChamfer) < 180}, New Integer() {1, CInt((Tool_Wrapper.T_Fasenabstand(.ToolChamfer) + .Fase) * 2 * Screen.ZoomLevel)}, CInt(Tool_Wrapper.T_D(.ToolChamfer) * Screen.ZoomLevel))
        ' In the thick pass the step of 2 draws only every second segment.
        For I As Integer = 0 To .ChamferSegments.Count - 1 Step Dick.SelectInt(2, 1)
          .ChamferSegments(I).Paint(G, Rounded_Pen(Dick.SelectColor(Color.Gray, Color.DimGray), P))
        Next
      End If
      If .ToolFinish <> "" Then
        For I As Integer = 0 To .FinishSegments.Count - 1 Step Dick.SelectInt(2, 1)
          .FinishSegments(I).Paint(G, Create_Pen(Item, Dick, True))
        Next
      End If
      ' When a clearing set exists, the rough segments are not drawn here; Paint_Item draws the
      ' clearing set instead.
      If .ClearingSet Is Nothing Then
        For I As Integer = 0 To .RoughSegments.Count - 1 Step Dick.SelectInt(2, 1)
          .RoughSegments(I).Paint(G, Create_Pen(Item, Dick, False))
        Next
      End If

      If .Kind = SelectionKind.Engraving Then
        ' The end dots of an engraving appear only when the tool is wider than 20 px on screen.
        If Dick AndAlso Paint_Diameter(Item, False) > 20 Then
          Fill_K(G, Item.OffsetContour.First, 5, Brushes.Black)
          Fill_K(G, Item.OffsetContour.Last, 5, Brushes.Black)
        End If
      End If

      If CurrentMode.IsInArray(MachiningOperation.Tab, MachiningOperation.Start, MachiningOperation.Lead_In) AndAlso .Kontur_Vorzugspunkte IsNot Nothing Then
        For Each P In .Kontur_Vorzugspunkte
          ' The grey dot's radius shrinks as the point's R grows: 0.8 tool radii at R = 0.
          Fill_KZ(G, P, Tool_Wrapper.T_R(.ToolRough) * (0.8 - P.R), Brushes.Gray, 0)
        Next
      End If

    End With
  End Sub

  Public Sub Paint_Carve(G As Graphics, I As MachiningItem, Dick As Boolean)
    ' Drawing is skipped when the item is off screen, shorter than 6 px on screen, or the paint
    ' budget is used up.
    If IsBoundsOnScreen(I.OffsetContour.Bereich) = False OrElse (_Punkt.VEC_LXY(I.OffsetContour.Bereich.Diagonal) + I.OffsetContour.First.R) * Screen.ZoomLevel < 6 Then Exit Sub
    If P_Timeout() Then Exit Sub
    Dim TR As Double = Tool_Wrapper.T_Tip_Dia(I.ToolRough) / 2
    ' The contour is interpolated at 20/zoom world units, which is about one point per 20 screen
    ' px.
    Dim K As Contour2 = I.OffsetContour.Cached_Carve_Anzeigeninterpolation(20 / Screen.ZoomLevel)
    If Dick Then
      If I.Carve_Paint.Count > 0 Then
        Using B As New SolidBrush(Create_Color(I, True))
          For Each SK In I.Carve_Paint
            G.FillPolygon(B, SK.To_Scr_Polygon)
          Next
        End Using
      Else
        ' Without precomputed polygons, circles are drawn along the line, reduced by the allowance
        ' unless a finishing tool is set.
        Fill_Carvekontur(G, New SolidBrush(Create_Color(I, True)), K, (I.ToolFinish <> "").SelectDouble(0, I.Schlichtzugabe_Ist), TR)
      End If
    Else
      If I.Selected Then
        ' Unselected items get no thin-pass drawing. Selected ones get a hatched fill reduced by
        ' the tool radius at the carve depth.
        Fill_Carvekontur(G, New HatchBrush(HatchStyle.ForwardDiagonal, Color.Gray, Create_Color(I, True)), K, Tool_Wrapper.T_Z2R(I.ToolRough, I.Carve_Tiefe), TR)
      End If
    End If
  End Sub

  Public Sub Paint_Carve_Centerline(G As Graphics, I As MachiningItem)
    If IsBoundsOnScreen(I.OffsetContour.Bereich) = False OrElse (_Punkt.VEC_LXY(I.OffsetContour.Bereich.Diagonal) + I.OffsetContour.First.R) * Screen.ZoomLevel < 6 Then Exit Sub
    If P_Timeout() Then Exit Sub
    Dim PE As New Pen(Color.DimGray, 4)
    ' Tag_I = 1 draws the centreline light grey instead of dim grey.
    If I.OffsetContour.Tag_I = 1 Then PE = New Pen(Color.LightGray, 4)
    I.OffsetContour.Paint(G, PE, False)
  End Sub

  Public Sub Fill_Carvekontur(G As Graphics, B As Brush, K As Contour2, R_Minus As Double, TR As Double)
    For I = 0 To K.Count - 1
      ' Screen radius of each point's circle after the reduction; circles not larger than TR are
      ' skipped.
      Dim R As Double = (K.Points(I).R - R_Minus) * Screen.ZoomLevel
      If R > TR Then Fill_K(G, K.Points(I), R, B)
      ' Changing the loop variable inside a VB For loop skips points. Circles over 50 px skip one
      ' point, and over 100 px two. For example, R = 120 moves on three points.
      If R > 50 Then I += 1
      If R > 100 Then I += 1
    Next
  End Sub

#End Region

#Region "Konturen der Anzeigen: Item"

  Public Sub Paint_Item(G As Graphics, I As MachiningItem, Dick As Boolean)
    ' Threads draw only in the thin pass. Clearing sets, parallel clearing and half-pipe paths
    ' draw only in the thick pass, and only when clearing is on.
    Select Case I.Kind
      Case SelectionKind.Part, SelectionKind.Hole, SelectionKind.Engraving
        Paint_Kontur(G, I, Dick)
      Case SelectionKind.Carve
        Paint_Carve(G, I, Dick)
      Case SelectionKind.Drill
        Paint_Drill(G, I, Dick)
      Case SelectionKind.Marker
        Paint_Marker(G, I, Dick)
      Case SelectionKind.Circular_Pocket
        Paint_Kreistasche(G, I, Dick)
      Case SelectionKind.Thread
        If Not Dick Then
          Paint_Gewinde(G, I)
        End If
    End Select
    If I.Räumen AndAlso Dick AndAlso I.ClearingSet IsNot Nothing Then
      I.ClearingSet.Paint(G)
    End If

    If I.Räumen AndAlso Dick AndAlso I.Parallelräumer IsNot Nothing Then
      I.Parallelräumer.Paint(G)
    End If

    If I.Räumen AndAlso Dick AndAlso I.Halfpipe_Räumen Then
      I.HP_Paint(G)
    End If
  End Sub

  ''' <summary>
  ''' Draws the thick pass for unselected items one Z level at a time, then selected or temporary
  ''' items on top, then the thin pass for every item with the given lock state. Carve centerlines
  ''' are drawn for every item, locked or not. Lead-ins, arrows, main contours and error labels
  ''' follow only for unlocked items and only within the paint budget.
  ''' </summary>
  Public Sub Paint_Konturen(G As Graphics, Locked As Boolean)
    Screen.ZLevels = OBJ.Paintlevels
    For Each Z In Screen.ZLevels
      For Each I In OBJ.Items
        If I.Painttiefe(Double.MaxValue) = Z Then
          If I.Selected = False AndAlso I.TMP = False AndAlso I.Locked = Locked Then Paint_Item(G, I, True)
        End If
      Next
    Next

    'Teilekonturen
    For Each I In OBJ.Items.Where(Function(x) (x.Selected OrElse x.TMP) AndAlso x.Locked = Locked)
      Paint_Item(G, I, True)
    Next

    'Schlichten-Bahnen:
    For Each I In OBJ.Items.Where(Function(x) x.Locked = Locked)
      Paint_Item(G, I, False)
    Next

    'Gravierlinien:
    For Each I In OBJ.Items.Where(Function(x) x.Kind = SelectionKind.Carve)
      Paint_Carve_Centerline(G, I)
    Next

    If Locked = False AndAlso P_Timeout() = False Then

      For Each It In OBJ.Items
        'Anfahrlinie:
        If It.Has_Anfahrpunkt Then Draw_L(G, It.Anfahrpunkt.First, It.RoughSegments(0).First, Create_Pen(It, True, False), False)
        ' AndAlso binds tighter than OrElse. The arrow is drawn for non-engravings with connection
        ' tabs or for engravings with a start point.
        If It.Kind <> SelectionKind.Engraving AndAlso It.ConnectionTabs.Count > 0 OrElse It.Kind = SelectionKind.Engraving AndAlso It.Has_Startpunkt Then Draw_Pfeil(G, It.RoughSegments(0).First, It.RoughSegments(0).Startrichtung, Tool_Wrapper.T_D(It.ToolRough), Brushes.Gray)
        If It.Has_Anfahrpunkt Then Fill_KZ(G, It.Anfahrpunkt.First, Tool_Wrapper.T_R(It.ToolRough), Brushes.Gray, 0)
        It.MainContour.Paint(G, Pens.Black, It.Kind.IsInArray(SelectionKind.Part, SelectionKind.Hole))

        'Too tight:
        If It.Too_Tight Then Draw_Str(G, It.Startpunkt, Ü("MSG_Item_Too_Tight", Nothing), ControlFields.Font_L, Nothing, Nothing, Nothing)
      Next
      For Each P In DRW_Errors
        Draw_Str(G, P, "<" & Ü("MSG_DRW_Error", Nothing), ControlFields.Font_L, Nothing, Nothing, Nothing)
      Next
    End If
  End Sub

  Public Sub Paint_Reihenfolge(G As Graphics)
    If CurrentMode <> MachiningOperation.Order Then Exit Sub
    For Each OI In OBJ.Items
      ' Only items with Is_Insel_Of = -1 get a label; an unset order shows as "A".
      If OI.Is_Insel_Of = -1 Then
        Dim S As String = (OI.Order_Soll = Double.MinValue).SelectText("A", OI.Order_Soll.ToString)
        ' Single-point items get one centred label; circular pockets instead use a full circle
        ' built from their diameter.
        If OI.OffsetContour.Count = 1 OrElse OI.MainContour.Count = 1 Then
          If OI.Kind <> SelectionKind.Circular_Pocket Then
            Draw_Str(G, OI.Startpunkt, S, ControlFields.Font_LB, Brushes.Crimson, Zentriert_Mittig, Nothing)
            Continue For
          End If
        End If
        Dim K As Contour2 = OI.OffsetContour
        If OI.Kind = SelectionKind.Circular_Pocket Then K = New Contour2(Bogen(0, 360, OI.Startpunkt, OI.Durchmesser / 2, OI.Durchmesser / 2, True, 0, 0, 5))
        Dim LT As Double = K.Länge
        ' C + 1 labels are spread evenly along the contour, about one per 500 screen px. For
        ' example, 1200 px gives C = 2 and labels at 0, 1/3 and 2/3 of the length.
        Dim C As Integer = SCR_Dist(LT) / 500
        For I As Integer = 0 To C
          Draw_Str(G, K.Interpolationspunkt_Absolut(I / (C + 1) * LT), S, ControlFields.Font_LB, OI.Highlight.SelectBrush(Brushes.LimeGreen, Brushes.Crimson), Zentriert_Mittig, Nothing)
        Next
      End If
    Next
  End Sub

  ''' <summary>
  ''' Offset of the zero point from the nearest grid multiple, so the grid runs through the zero
  ''' point. For example, Nullpunkt.X = 23 with Grid.X = 10 gives 23 - 20 = 3.
  ''' </summary>
  Public Function Rasterverschiebung() As _Punkt.Point4D
    Return New _Punkt.Point4D(Nullpunkt.X - Math.Round(Nullpunkt.X / Screen.Grid.X) * Screen.Grid.X,
                              Nullpunkt.Y - Math.Round(Nullpunkt.Y / Screen.Grid.Y) * Screen.Grid.Y, 0, 0)
  End Function

  Public Function Raster_Nearest_P(P As _Punkt.Point4D) As _Punkt.Point4D
    ' The grid offset is removed, P is rounded to the grid steps and the offset is added back. Z
    ' and R come back as 0.
    P -= Rasterverschiebung()
    Return New _Punkt.Point4D(P.X.Runden(Screen.Grid.X), P.Y.Runden(Screen.Grid.Y), 0, 0) + Rasterverschiebung()
  End Function

  ''' <summary>
  ''' Returns a 2000-unit vertical segment on the nearest grid X, centred at P.Y.
  ''' </summary>
  Public Function Raster_Nearest_X_Line(P As _Punkt.Point4D) As _Linie.Segment2
    Dim X As Double = Raster_Nearest_P(P).X
    Return New _Linie.Segment2(X, P.Y - 1000, X, P.Y + 1000)
  End Function

  Public Function Raster_Nearest_Y_Line(P As _Punkt.Point4D) As _Linie.Segment2
    Dim Y As Double = Raster_Nearest_P(P).Y
    Return New _Linie.Segment2(P.X - 1000, Y, P.X + 1000, Y)
  End Function

  ''' <summary>
  ''' Returns a 2000-unit vertical segment through the zero point's X, centred at P.Y.
  ''' </summary>
  Public Function Nullpunkt_X_Line(P As _Punkt.Point4D) As _Linie.Segment2
    Return New _Linie.Segment2(Nullpunkt.X, P.Y - 1000, Nullpunkt.X, P.Y + 1000)
  End Function
  Public Function Nullpunkt_Y_Line(P As _Punkt.Point4D) As _Linie.Segment2
    ' Returns a 2000-unit horizontal segment through the zero point's Y, centred at P.X.
    Return New _Linie.Segment2(P.X - 1000, Nullpunkt.Y, P.X + 1000, Nullpunkt.Y)
  End Function

#End Region

End Module
End Namespace
