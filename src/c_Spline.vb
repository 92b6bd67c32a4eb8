' Reads a rational B-spline from DXF tag/value pairs and adds it to the drawing as a chain of
' lines. Read fills in the degree, knots, weighted control points and layer. BuildCurveSegments
' samples each knot span through Calc_Segment, and Punkt_Berechnen combines control points with
' weights from Basisfunktion.
Namespace Calleza
Public Class c_Spline
    Private Sollabstand As Double = 0.1
    Public Grad As Integer = 2
    Public Knoten(0) As Double
    Public Kontrollpunkte() As _Punkt.Point4D
    Public Sub Read(DXF As DxfDrawing)
        Dim I_Knoten As Integer = 0, I_Gewicht As Integer = 0, I_Kontrollpunkt As Integer = 0
        ' Tag 72 gives the knot count and tag 73 the control-point count; weights stay 1 when no
        ' tag 41 appears.
        ReDim Knoten(DXF.GetTagNumber("72", 0, 0) - 1)
        ReDim Kontrollpunkte(DXF.GetTagNumber("73", 0, 0) - 1)
        Dim Gewichte(DXF.GetTagNumber("73", 0, 0) - 1) As Double : Init(Gewichte, 1)
        Dim l_B As Integer = 0
        For I As Integer = DXF.Startzeile To DXF.Zeilen.Count - 2 Step 2
            Dim v As String = DXF.Zeilen(I + 1)
            Select Case DXF.Zeilen(I)
                Case "8" : l_B = DXF.Add_Layer(v, Nothing, 0)
                Case "71" : Grad = S2D(v, 0, 0)
                Case "40" : Knoten(Post_Inc(I_Knoten, 1, Integer.MaxValue)) = S2D(v, 0, 0)
                Case "41" : Gewichte(Post_Inc(I_Gewicht, 1, Integer.MaxValue)) = S2D(v, 0, 0)
                Case "10" : Kontrollpunkte(I_Kontrollpunkt).X = S2D(v, DXF.Unit, 0)
                ' A point advances only after its Y, so tag 10 must precede tag 20 for each point.
                Case "20" : Kontrollpunkte(Post_Inc(I_Kontrollpunkt, 1, Integer.MaxValue)).Y = S2D(v, DXF.Unit, 0)
                Case "0" : Exit For
            End Select
        Next
        For I As Integer = 0 To Kontrollpunkte.CNT
            ' Points are stored in homogeneous form, with coordinates times weight and the weight
            ' in Z; Punkt_Berechnen divides the weight out again.
            Kontrollpunkte(I) *= Gewichte(I)
            Kontrollpunkte(I).Z = Gewichte(I)
        Next
        Dim K As Contour2 = BuildCurveSegments()
        For I As Integer = 0 To K.Count - 2
            DXF.Add_Line(K.Line_Old(I), l_B, True, -1)
        Next
    End Sub
    Public Function BuildCurveSegments() As Contour2
        BuildCurveSegments = New Contour2
        ' Only spans between the first and last Grad knots carry the curve. For example, degree 2
        ' with knots 0,0,0,1,2,2,2 gives spans 2 and 3; repeated knots give zero-length spans,
        ' which are skipped.
        For I As Integer = Grad To Knoten.CNT - Grad - 1
            Dim Länge As Double = Knoten(I + 1) - Knoten(I)
            If Länge > 0 Then
                Dim Schritte As Integer = 10
                Dim K As Contour2 = Calc_Segment(Länge / Schritte, I)
                If K.Länge() > 0 Then
                    If K.Is_Gerade() Then
                        BuildCurveSegments.Add_C(New Contour2({K.First(), K.Last()}), 0.01, True)
                    Else
                        Dim i2 As Integer = 0
                        ' Curved spans are resampled with about 20% more steps each time (10, 12,
                        ' 14, 17, and so on) until local curvature is at most 0.01 or 40 tries
                        ' have run.
                        Do While K.Krümmung_Lokal(0.01) > 0.01 AndAlso Post_Inc(i2, 1, Integer.MaxValue) < 40
                            Schritte = CInt(Schritte * 1.2)
                            K = Calc_Segment(Länge / Schritte, I)
                        Loop
                        BuildCurveSegments.Add_C(K, 0.01, True)
                    End If
                End If
            End If
        Next
    End Function
    Private Function Calc_Segment(Schrittweite As Double, Segment As Integer) As Contour2
        Calc_Segment = New Contour2 : If Schrittweite < 0.0000000001 Then Exit Function
        For V As Double = Knoten(Segment) To Knoten(Segment + 1) - Schrittweite Step Schrittweite
            Calc_Segment.Add(Punkt_Berechnen(Segment, V))
        Next
        ' The exact end knot is appended so that consecutive spans meet, which is why the loop
        ' stops one step short.
        Calc_Segment.Add(Punkt_Berechnen(Segment, Knoten(Segment + 1)))
    End Function
    Private Function Punkt_Berechnen(Segment As Integer, V As Double) As _Punkt.Point4D
        Dim Basis() As Double = Basisfunktion(Segment, V)
        Dim Summe(2) As Double
        For I As Integer = 0 To Grad
            For A2 As Axis = Axis.AxisX To Axis.AxisZ
                ' Only the Grad+1 control points from Segment-Grad to Segment affect this span; X,
                ' Y and the weight accumulate in Summe slots 0 to 2.
                Summe(A2) += Basis(I) * Kontrollpunkte(Segment - Grad + I)(A2)
            Next
        Next
        Return New _Punkt.Point4D(Summe(0) / Summe(2), Summe(1) / Summe(2), 0, 0)
    End Function
    Private Function Basisfunktion(Span As Integer, V As Double) As Double()
        ' Applies the Cox-de Boor recurrence in a triangular table: the upper triangle of B_A
        ' holds basis values, the lower triangle holds knot differences, and column Grad is
        ' returned. For degree 1 on span 0 to 1 at V 0.25, the result is 0.75 and 0.25.
        Dim B_I As Integer = 0, B_BasisV As Integer = 1
        Dim B_A(Grad, Grad) As Double, B_B(Grad) As Double, B_V(Grad) As Double, B_N(Grad) As Double
        B_A(0, 0) = 1
        For B_I = 1 To Grad
            B_V(B_I) = V - Knoten(Span + 1 - B_I)
            B_N(B_I) = Knoten(Span + B_I) - V
            Dim B_SA As Double = 0
            For B_BasisV = 0 To B_I - 1
                B_A(B_I, B_BasisV) = B_N(B_BasisV + 1) + B_V(B_I - B_BasisV)
                Dim B_T As Double = B_A(B_BasisV, B_I - 1) / B_A(B_I, B_BasisV)
                B_A(B_BasisV, B_I) = B_SA + B_N(B_BasisV + 1) * B_T
                B_SA = B_V(B_I - B_BasisV) * B_T
            Next
            B_A(B_I, B_I) = B_SA
        Next
        For B_BasisV = 0 To Grad
            B_B(B_BasisV) = B_A(B_BasisV, Grad)
        Next
        Basisfunktion = B_B
    End Function
End Class
End Namespace
