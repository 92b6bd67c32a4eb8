Imports System.Drawing.Drawing2D
Imports Calleza._Punkt
Imports Calleza._Linie

Namespace Calleza
''' <summary>
''' Drawing helpers for the CAM view. Points are world coordinates (converted with
''' PointToScreenF); sizes ending in _US and the plain K/Kreuz radii are screen pixels, the Z
''' variants (Fill_KZ, Draw_KZ) take world sizes that follow the zoom.
''' </summary>
Public Module m_Paint

    Public Color_Active As Color = Color.FromArgb(0, 120, 215)
    Public Brush_Callezablau As Brush = New SolidBrush(Color.FromArgb(0, 120, 215))
    Public Brush_Gray_200 As Brush = New SolidBrush(Color.FromArgb(200, 200, 200))
    Public Brush_Gray_Transparent As Brush = New SolidBrush(Color.FromArgb(100, 128, 128, 128))
    Public Brush_Callezarot As Brush = New SolidBrush(Color.FromArgb(200, 30, 40))
    Public Brush_Callezablau_Transparent As Brush = New SolidBrush(Color.FromArgb(80, 0, 120, 215))
    Public Brush_Ctrl_Box_Gray As Brush = New SolidBrush(Color.FromArgb(200, 235, 235, 235))

    ''' <summary>Text ending at the point, centred on it vertically.</summary>
    Public Str_Align_R As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}

    Public Pen_Fixed_Border As New Pen(Color.Gray, 1)
    Public Pen_Green As New Pen(Color.Green, 1)
    Public Pen_Gray_200 As New Pen(Color.FromArgb(200, 200, 200), 1)
    Public Pen_Double_Black As New Pen(Color.Black, 2)
    Public Pen_Thick_Green As Pen = Rounded_Pen(Color.LimeGreen, 3)
    Public Pen_Thick_Blue As Pen = Rounded_Pen(Color.RoyalBlue, 3)
    Public Pen_Thick_Crimson As Pen = Rounded_Pen(Color.Crimson, 3)
    Public Pen_Thick_Red As Pen = Rounded_Pen(Color.Red, 3)
    Public Pen_Thick_Orange As Pen = Rounded_Pen(Color.Orange, 3)
    Public Pen_Thick_Gray As Pen = Rounded_Pen(Color.Gray, 3)
    Public Pen_Verythick_Blue As Pen = Rounded_Pen(Color.RoyalBlue, 6)
    Public Pen_Verythick_Red As Pen = Rounded_Pen(Color.Red, 6)
    Public Pen_Thick_Dotted_Blau As Pen = Styled_Pen(Color.RoyalBlue, 3, DashStyle.Dot)
    Public Pen_Thick_Dotted_Green As Pen = Styled_Pen(Color.LimeGreen, 3, DashStyle.Dot)
    Public Pen_Thick_Dashed_Blau As Pen = Styled_Pen(Color.RoyalBlue, 3, DashStyle.Dash)
    Public Pen_Thick_Dashed_Black As Pen = Styled_Pen(Color.Black, 3, DashStyle.Dash)
    Public Pen_Dashed_Gray As Pen = Styled_Pen(Color.Gray, 1, DashStyle.Dash)
    Public Pen_Dashed_Crimson As Pen = Styled_Pen(Color.Crimson, 1, DashStyle.Dash)
    Public Pen_Dashed_Orangered As Pen = Styled_Pen(Color.OrangeRed, 1, DashStyle.Dash)
    Public Pen_Dashed_Blau As Pen = Styled_Pen(Color.RoyalBlue, 1, DashStyle.Dash)
    Public Pen_DXF_Active As New Pen(Color.Black, 1)
    Public Pen_DXF_Inactive As New Pen(Color.LightGray, 1)
    Public Pen_DXF_Selected As Pen = Rounded_Pen(Color.RoyalBlue, 2)
    Public Pen_DXF_Highlight As Pen = Rounded_Pen(Color.LimeGreen, 2)

#Region "Stifte, Pinsel, Farben"

    Public Function Rounded_Pen(C As Color, W As Single) As Pen
        Return New Pen(C, W) With {.StartCap = LineCap.Round, .EndCap = LineCap.Round, .LineJoin = LineJoin.Round}
    End Function

    Private Function Styled_Pen(C As Color, W As Single, S As DashStyle) As Pen
        Dim P As Pen = Rounded_Pen(C, W)
        P.DashStyle = S
        Return P
    End Function

    ''' <summary>Colour of a machining item: highlighted green, locked gray, finishing blue, else crimson.</summary>
    Public Function Create_Color(I As MachiningItem, Finish As Boolean) As Color
        If I.Highlight Then Return Color.LimeGreen
        If I.Locked Then Return Color.LightGray
        If Finish Then Return Color.RoyalBlue
        Return Color.Crimson
    End Function

    Public Function Create_Pen(I As MachiningItem, Dick As Boolean, Finish As Boolean) As Pen
        Return Rounded_Pen(Create_Color(I, Finish), If(Dick, 3, 1))
    End Function

    ''' <summary>Half-transparent fill of a machining item.</summary>
    Public Function Create_Brush(I As MachiningItem, Finish As Boolean) As Brush
        Return Create_Brush(Create_Color(I, Finish), 100)
    End Function

    Public Function Create_Brush(C As Color, Alpha As Integer) As Brush
        Return New SolidBrush(Color.FromArgb(Alpha, C))
    End Function

    ''' <summary>Simulation pen: the deeper Z (0 .. Max) the darker the blue.</summary>
    Public Function Create_Simpen(Z As Double, Max As Double) As Pen
        Dim F As Double = If(Max <= 0, 0, Math.Min(1, Math.Abs(Z) / Max))
        Return Rounded_Pen(Color.FromArgb(CInt(200 * (1 - F)), CInt(200 * (1 - F)), 255), 2)
    End Function

#End Region

#Region "Text"

    ''' <summary>
    ''' Width of S with the room of a space after it, as the renderer sets words side by side by
    ''' their widths.
    ''' </summary>
    Public Function Str_W(S As String, F As Font) As Single
        If String.IsNullOrEmpty(S) Then Return 0
        Using B As New Bitmap(1, 1)
            Using G = Graphics.FromImage(B)
                Return G.MeasureString(S, F).Width + G.MeasureString(" ", F).Width
            End Using
        End Using
    End Function

    ''' <summary>Text at a world point, moved by Offset screen pixels.</summary>
    Public Sub Draw_Str(G As Graphics, P As Point4D, S As String, Optional F As Font = Nothing, Optional B As Brush = Nothing, Optional SF As StringFormat = Nothing, Optional Offset As Point4D = Nothing)
        Dim Q As PointF = PointToScreenF(P)
        G.DrawString(S, If(F, ControlFields.Font_Def), If(B, Brushes.Black), New PointF(Q.X + CSng(Offset.X), Q.Y + CSng(Offset.Y)), If(SF, StringFormat.GenericDefault))
    End Sub

#End Region

#Region "Linien, Kreise, Flächen"

    Public Sub Draw_L(G As Graphics, A As Point4D, B As Point4D, P As Pen, Optional Ends As Boolean = False)
        Dim SA As PointF = PointToScreenF(A), SB As PointF = PointToScreenF(B)
        G.DrawLine(P, SA, SB)
        If Ends Then
            Draw_K(G, A, 2, P)
            Draw_K(G, B, 2, P)
        End If
    End Sub

    Public Sub Draw_L(G As Graphics, L As Segment2, P As Pen, Optional Ends As Boolean = False)
        Draw_L(G, L.Start, L.End, P, Ends)
    End Sub

    ''' <summary>Line between two points turned by the view rotation R.</summary>
    Public Sub Draw_L(G As Graphics, R As Rotation3D, A As Point4D, B As Point4D, P As Pen)
        Draw_L(G, R.Rotate(A), R.Rotate(B), P)
    End Sub

    ''' <summary>World arc counter-clockwise around M (radius R) from A1 over Sweep degrees.</summary>
    Private Sub Arc(G As Graphics, M As Point4D, R As Double, A1 As Double, Sweep As Double, P As Pen)
        Dim Q As PointF = PointToScreenF(M)
        Dim RS As Single = SCR_Dist(R)
        If RS < 0.5F Then Exit Sub
        If Sweep <= 0 OrElse Sweep >= 360 Then Sweep = 360
        G.DrawArc(P, Q.X - RS, Q.Y - RS, 2 * RS, 2 * RS, CSng(-(A1 + Sweep)), CSng(Sweep))
    End Sub

    Public Sub Draw_B(G As Graphics, K As _Kreis, P As Pen)
        Arc(G, K.P, K.P.R, K.SA, K.P_Sweep, P)
    End Sub

    Public Sub Draw_B(G As Graphics, B As c_Bogen, P As Pen)
        Arc(G, B.C, B.R, Winkel(B.C, If(B.CW, B.P, B.LP)), B.Anglespan, P)
    End Sub

    Public Sub Draw_Rect(G As Graphics, A As Point4D, B As Point4D, P As Pen, Optional Inflate As Integer = 0)
        Dim R As RectangleF = Screen_Rect(A, B)
        R.Inflate(Inflate, Inflate)
        G.DrawRectangle(P, R.X, R.Y, R.Width, R.Height)
    End Sub

    Public Sub Fill_Rect(G As Graphics, A As Point4D, B As Point4D, Br As Brush)
        G.FillRectangle(Br, Screen_Rect(A, B))
    End Sub

    Private Function Screen_Rect(A As Point4D, B As Point4D) As RectangleF
        Dim SA As PointF = PointToScreenF(A), SB As PointF = PointToScreenF(B)
        Return RectangleF.FromLTRB(Math.Min(SA.X, SB.X), Math.Min(SA.Y, SB.Y), Math.Max(SA.X, SB.X), Math.Max(SA.Y, SB.Y))
    End Function

    Public Sub Fill_Polygon(G As Graphics, Br As Brush, P() As Point4D)
        G.FillPolygon(Br, P.Select(Function(Q) PointToScreenF(Q)).ToArray)
    End Sub

    ''' <summary>Circle of R screen pixels around a world point.</summary>
    Public Sub Draw_K(G As Graphics, M As Point4D, R As Double, P As Pen)
        Dim Q As PointF = PointToScreenF(M)
        G.DrawEllipse(P, CSng(Q.X - R), CSng(Q.Y - R), CSng(2 * R), CSng(2 * R))
    End Sub

    Public Sub Fill_K(G As Graphics, M As Point4D, R As Double, Br As Brush)
        Dim Q As PointF = PointToScreenF(M)
        G.FillEllipse(Br, CSng(Q.X - R), CSng(Q.Y - R), CSng(2 * R), CSng(2 * R))
    End Sub

    ''' <summary>Filled and outlined circle of R screen pixels around a world point.</summary>
    Public Sub DRF_Kreis(G As Graphics, M As Point4D, R As Double, Br As Brush, P As Pen)
        Fill_K(G, M, R, Br)
        Draw_K(G, M, R, P)
    End Sub

    ''' <summary>Circle of world radius R, at least Min_Px screen pixels.</summary>
    Public Sub Draw_KZ(G As Graphics, M As Point4D, R As Double, P As Pen, Optional Min_Px As Double = 0)
        Draw_K(G, M, Math.Max(R * Screen.ZoomLevel, Min_Px), P)
    End Sub

    Public Sub Fill_KZ(G As Graphics, M As Point4D, R As Double, Br As Brush, Optional Min_Px As Double = 0)
        Fill_K(G, M, Math.Max(R * Screen.ZoomLevel, Min_Px), Br)
    End Sub

    ''' <summary>Cross through a world point: arms from world radius Inner out to world radius D.</summary>
    Public Sub Draw_Kreuz(G As Graphics, M As Point4D, P As Pen, D As Double, Inner As Double)
        Dim Q As PointF = PointToScreenF(M)
        Dim A As Single = CSng(D * Screen.ZoomLevel), I As Single = CSng(Inner * Screen.ZoomLevel)
        G.DrawLine(P, Q.X - A, Q.Y, Q.X - I, Q.Y) : G.DrawLine(P, Q.X + I, Q.Y, Q.X + A, Q.Y)
        G.DrawLine(P, Q.X, Q.Y - A, Q.X, Q.Y - I) : G.DrawLine(P, Q.X, Q.Y + I, Q.X, Q.Y + A)
    End Sub

    ''' <summary>Cross through a world point with arms of S screen pixels.</summary>
    Public Sub Draw_Kreuz_US(G As Graphics, M As Point4D, P As Pen, S As Single)
        Dim Q As PointF = PointToScreenF(M)
        G.DrawLine(P, Q.X - S, Q.Y, Q.X + S, Q.Y)
        G.DrawLine(P, Q.X, Q.Y - S, Q.X, Q.Y + S)
    End Sub

    Public Sub Draw_Path(G As Graphics, P As GraphicsPath, Br As Brush, Pe As Pen)
        If Br IsNot Nothing Then G.FillPath(Br, P)
        If Pe IsNot Nothing Then G.DrawPath(Pe, P)
    End Sub

    Public Function Create_Rounded_Box(X As Single, Y As Single, W As Single, H As Single, R As Single) As GraphicsPath
        Dim P As New GraphicsPath
        Dim D As Single = Math.Max(0.01F, Math.Min(2 * R, Math.Min(W, H)))
        P.AddArc(X, Y, D, D, 180, 90)
        P.AddArc(X + W - D, Y, D, D, 270, 90)
        P.AddArc(X + W - D, Y + H - D, D, D, 0, 90)
        P.AddArc(X, Y + H - D, D, D, 90, 90)
        P.CloseFigure()
        Return P
    End Function

    Public Sub Draw_Rounded_Box(G As Graphics, X As Single, Y As Single, W As Single, H As Single, R As Single, Br As Brush, Pe As Pen)
        Draw_Path(G, Create_Rounded_Box(X, Y, W, H, R), Br, Pe)
    End Sub

    Public Sub Fill_Control(G As Graphics, C As Control, Br As Brush)
        G.FillRectangle(Br, C.ClientRectangle)
    End Sub

#End Region

#Region "Pfeile"

    ''' <summary>Filled arrow head at screen point Q pointing at angle W (degrees, world orientation), S pixels long.</summary>
    Private Sub Arrow_Head(G As Graphics, Q As PointF, W As Double, S As Double, Br As Brush)
        Dim A As Double = -W * Math.PI / 180
        Dim Tip As New PointF(CSng(Q.X + Math.Cos(A) * S / 2), CSng(Q.Y + Math.Sin(A) * S / 2))
        Dim L As New PointF(CSng(Q.X + Math.Cos(A + 2.6) * S / 2), CSng(Q.Y + Math.Sin(A + 2.6) * S / 2))
        Dim R As New PointF(CSng(Q.X + Math.Cos(A - 2.6) * S / 2), CSng(Q.Y + Math.Sin(A - 2.6) * S / 2))
        G.FillPolygon(Br, {Tip, L, R})
    End Sub

    ''' <summary>Arrow at a world point in direction W, S world units long.</summary>
    Public Sub Draw_Pfeil(G As Graphics, P As Point4D, W As Double, S As Double, Br As Brush)
        Arrow_Head(G, PointToScreenF(P), W, S * Screen.ZoomLevel, Br)
    End Sub

    Public Sub Draw_Pfeil_US(G As Graphics, P As Point4D, W As Double, S As Double, Br As Brush)
        Arrow_Head(G, PointToScreenF(P), W, S, Br)
    End Sub

    ''' <summary>Direction mark at PM along PU -> PO, turned by A degrees, S pixels long.</summary>
    Public Sub Draw_Richtung(G As Graphics, PU As Point4D, PM As Point4D, PO As Point4D, A As Double, S As Double)
        Arrow_Head(G, PointToScreenF(PM), Winkel(PU, PO) + A, S, Brushes.DimGray)
    End Sub

    Public Sub Draw_Arrowline(G As Graphics, L As Segment2, P As Pen)
        Draw_L(G, L, P)
        Draw_Pfeil_US(G, L.End, Winkel(L.Start, L.End), P.Width * 6, New SolidBrush(P.Color))
    End Sub

    ''' <summary>Screen line with arrow heads at the start and/or end.</summary>
    Public Sub Draw_Arrowline_US(G As Graphics, A As PointF, B As PointF, P As Pen, Start As Boolean, [End] As Boolean)
        G.DrawLine(P, A, B)
        Dim W As Double = Math.Atan2(-(B.Y - A.Y), B.X - A.X) * 180 / Math.PI
        Using Br As New SolidBrush(P.Color)
            If [End] Then Arrow_Head(G, B, W, P.Width * 8, Br)
            If Start Then Arrow_Head(G, A, W + 180, P.Width * 8, Br)
        End Using
    End Sub

#End Region

End Module
End Namespace
