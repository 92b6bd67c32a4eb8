Namespace Calleza
''' <summary>
''' Reads the d data of an SVG path (or the points of a polyline/polygon) into the drawing as lines in
''' SVG coordinates. Each subpath becomes its own object; curves and arcs become short lines.
''' </summary>
Public Class c_SVG_Path
    Private DRW As DxfDrawing
    Private P As _Punkt.Point4D        ' current point
    Private Start As _Punkt.Point4D    ' start of the subpath, for Z
    Private Ctrl As _Punkt.Point4D     ' last control point, for S and T
    Private Const Kurventeile As Integer = 16

    Public Sub New(Data As String, D As DxfDrawing)
        DRW = D
        Dim T As List(Of String) = D.Split_SVG_Params(Data)
        Dim Cmd As Char = "M"c
        Dim Last As Char = " "c
        Dim I As Integer = 0
        ' Reads the next number; a missing number gives 0.
        Dim N As Func(Of Double) = Function()
                                       I += 1
                                       If I - 1 < T.Count Then Return S2D(T(I - 1), Unit2.None, 0)
                                       Return 0
                                   End Function
        Do While I < T.Count
            If Char.IsLetter(T(I)(0)) AndAlso T(I).Length = 1 Then
                Cmd = T(I)(0)
                I += 1
                If Cmd = "Z"c OrElse Cmd = "z"c Then
                    Line_To(Start)
                    P = Start
                    DRW.Obj_Nr += 1
                    Last = Cmd
                    Continue Do
                End If
                If I >= T.Count Then Exit Do
            End If
            Dim Rel As Boolean = Char.IsLower(Cmd)
            Dim O As _Punkt.Point4D = If(Rel, P, New _Punkt.Point4D)
            Select Case Char.ToUpperInvariant(Cmd)
                Case "M"c
                    DRW.Obj_Nr += 1
                    P = O + New _Punkt.Point4D(N(), N(), 0, 0)
                    Start = P
                    ' Further pairs after a move are lines.
                    Cmd = If(Rel, "l"c, "L"c)
                Case "L"c
                    Line_To(O + New _Punkt.Point4D(N(), N(), 0, 0))
                Case "H"c
                    Line_To(New _Punkt.Point4D(If(Rel, P.X, 0) + N(), P.Y, 0, 0))
                Case "V"c
                    Line_To(New _Punkt.Point4D(P.X, If(Rel, P.Y, 0) + N(), 0, 0))
                Case "C"c, "S"c
                    Dim C1 As _Punkt.Point4D
                    If Char.ToUpperInvariant(Cmd) = "S"c Then
                        ' The first control point mirrors the last one of a preceding C or S.
                        C1 = If("CcSs".Contains(Last), P + P - Ctrl, P)
                    Else
                        C1 = O + New _Punkt.Point4D(N(), N(), 0, 0)
                    End If
                    Dim C2 As _Punkt.Point4D = O + New _Punkt.Point4D(N(), N(), 0, 0)
                    Dim Q As _Punkt.Point4D = O + New _Punkt.Point4D(N(), N(), 0, 0)
                    Dim P0 As _Punkt.Point4D = P
                    For K As Integer = 1 To Kurventeile
                        Dim U As Double = K / Kurventeile, V As Double = 1 - U
                        Line_To(P0 * (V * V * V) + C1 * (3 * V * V * U) + C2 * (3 * V * U * U) + Q * (U * U * U))
                    Next
                    Ctrl = C2
                Case "Q"c, "T"c
                    Dim C1 As _Punkt.Point4D
                    If Char.ToUpperInvariant(Cmd) = "T"c Then
                        C1 = If("QqTt".Contains(Last), P + P - Ctrl, P)
                    Else
                        C1 = O + New _Punkt.Point4D(N(), N(), 0, 0)
                    End If
                    Dim Q As _Punkt.Point4D = O + New _Punkt.Point4D(N(), N(), 0, 0)
                    Dim P0 As _Punkt.Point4D = P
                    For K As Integer = 1 To Kurventeile
                        Dim U As Double = K / Kurventeile, V As Double = 1 - U
                        Line_To(P0 * (V * V) + C1 * (2 * V * U) + Q * (U * U))
                    Next
                    Ctrl = C1
                Case "A"c
                    Dim RX As Double = N(), RY As Double = N(), Phi As Double = N()
                    Dim Large As Boolean = N() <> 0, Sweep As Boolean = N() <> 0
                    Arc_To(RX, RY, Phi, Large, Sweep, O + New _Punkt.Point4D(N(), N(), 0, 0))
                Case Else
                    ' Unknown letters are skipped with their numbers.
                    I += 1
            End Select
            Last = Cmd
        Loop
    End Sub

    Private Sub Line_To(Q As _Punkt.Point4D)
        DRW.Add_Line(P, Q)
        P = Q
    End Sub

    ''' <summary>
    ''' Endpoint arc of the SVG specification (appendix F.6.5): finds the centre and the angles, then
    ''' draws the arc as lines of at most 5 degrees.
    ''' </summary>
    Private Sub Arc_To(RX As Double, RY As Double, Phi As Double, Large As Boolean, Sweep As Boolean, Q As _Punkt.Point4D)
        RX = Math.Abs(RX) : RY = Math.Abs(RY)
        If RX = 0 OrElse RY = 0 OrElse _Punkt.XY_Gleich(P, Q) Then Line_To(Q) : Exit Sub
        Dim CP As Double = Cos(Phi), SP As Double = Sin(Phi)
        Dim DX As Double = (P.X - Q.X) / 2, DY As Double = (P.Y - Q.Y) / 2
        Dim X1 As Double = CP * DX + SP * DY, Y1 As Double = -SP * DX + CP * DY
        ' Radii too small for the two points grow until they fit.
        Dim L As Double = X1 * X1 / (RX * RX) + Y1 * Y1 / (RY * RY)
        If L > 1 Then RX *= Math.Sqrt(L) : RY *= Math.Sqrt(L)
        Dim Num As Double = RX * RX * RY * RY - RX * RX * Y1 * Y1 - RY * RY * X1 * X1
        Dim Den As Double = RX * RX * Y1 * Y1 + RY * RY * X1 * X1
        Dim F As Double = Math.Sqrt(Math.Max(0, Num / Den))
        If Large = Sweep Then F = -F
        Dim CX1 As Double = F * RX * Y1 / RY, CY1 As Double = -F * RY * X1 / RX
        Dim CX As Double = CP * CX1 - SP * CY1 + (P.X + Q.X) / 2
        Dim CY As Double = SP * CX1 + CP * CY1 + (P.Y + Q.Y) / 2
        Dim T1 As Double = RadiansToDegrees(Math.Atan2((Y1 - CY1) / RY, (X1 - CX1) / RX))
        Dim T2 As Double = RadiansToDegrees(Math.Atan2((-Y1 - CY1) / RY, (-X1 - CX1) / RX))
        Dim DT As Double = T2 - T1
        If Sweep AndAlso DT < 0 Then DT += 360
        If Not Sweep AndAlso DT > 0 Then DT -= 360
        Dim Teile As Integer = Math.Max(4, CInt(Math.Ceiling(Math.Abs(DT) / 5)))
        For K As Integer = 1 To Teile
            If K = Teile Then Line_To(Q) : Exit For
            Dim T As Double = T1 + DT * K / Teile
            Line_To(New _Punkt.Point4D(CX + CP * RX * Cos(T) - SP * RY * Sin(T), CY + SP * RX * Cos(T) + CP * RY * Sin(T), 0, 0))
        Next
    End Sub
End Class
End Namespace
