' Reads per-tool values by tool name through TLS.GetValueByName and derives machining geometry
' from them. Percentage properties become lengths by scaling with the diameter, and whirl
' (Wirbeln) settings widen the effective diameter. T_R2Z and T_Z2R convert between a radius across
' the tool and a depth per tool type, sharing T_R2Z_Faktor and Kegel_Übergangspunkt. T_Used and
' T_Replace look up or swap a name in OBJ and in the STL finishing and roughing settings.
Imports Calleza
Namespace Calleza
Module Tool_Wrapper

    Public Function T_No_Klammer_Name(T As String) As String
        Return Remove_Zwischen(T, "("c, ")"c).Trim()
    End Function

    Public Function T_Nr(T As String) As Integer
        ' CInt rounds halves to even, so a stored 2.5 gives 2.
        Return CInt(TLS.GetValueByName(ToolProperty.Number, T))
    End Function

    Public Function T_D(T As String) As Double
        Return TLS.GetValueByName(ToolProperty.Diameter, T)
    End Function

    Public Function T_R(T As String) As Double
        Return T_D(T) / 2
    End Function

    Public Function T_Wirbelzusatzbreite(T As String) As Double
        If T_Wirbeln(T) Then
            ' T_Width is a percentage of the diameter: D 6 with T_Width 20 gives 1.2, so T_D_Final
            ' becomes 7.2.
            Return T_D(T) * TLS.GetValueByName(ToolProperty.T_Width, T) / 100
        Else
            Return 0
        End If
    End Function

    Public Function T_D_Final(T As String) As Double
        Return T_D(T) + T_Wirbelzusatzbreite(T)
    End Function

    Public Function T_R_Final(T As String) As Double
        Return T_D_Final(T) / 2
    End Function

    Public Function T_Wirbeln(T As String) As Boolean
        ' Whirling counts as enabled only when T_Stepover is positive; T_Wirbel_Stepover scales
        ' the same property to a length.
        Return TLS.GetValueByName(ToolProperty.T_Stepover, T) > 0
    End Function

    ''' <summary>
    ''' D wins over F, and with neither set the plain value is read; T_FZ and T_RPM follow the same
    ''' order.
    ''' </summary>
    Public Function T_DPP(T As String, Optional F As Boolean = False, Optional D As Boolean = False) As Double
        If D Then
            Return TLS.GetValueByName(ToolProperty.Dpp_D, T)
        ElseIf F Then
            Return TLS.GetValueByName(ToolProperty.Dpp_F, T)
        Else
            Return TLS.GetValueByName(ToolProperty.Dpp, T)
        End If
    End Function

    Public Function T_Räumzustellung(T As String, Optional Max_StepOver As Double = 100) As Double
        ' For D 6, stepover 40 percent and T_Width 20: 2.4 plus half of 1.2 gives 3.0, floored by
        ' Min_Zustellung.
        Return mathematik.Max(T_Stepover(T, Max_StepOver) + T_Wirbelzusatzbreite(T) / 2, Min_Zustellung(T))
    End Function

    Public Function T_Räumzustellung_ohne_Wirbeln(T As String) As Double
        Return mathematik.Max(T_Stepover(T), Min_Zustellung(T))
    End Function

    Private Function Min_Zustellung(T As String) As Double
        ' The floor is 0.02 or 0.05, chosen only by whether the diameter is below 1.
        Return (T_D(T) < 1).SelectDouble(0.02, 0.05)
    End Function

    Public Function T_Stepover_Raw(T As String) As Double
        Return TLS.GetValueByName(ToolProperty.Stepover, T)
    End Function

    Public Function T_Stepover(T As String, Optional Max As Double = 100, Optional Min As Double = 1) As Double
        ' The percentage is limited to Min..Max before scaling, and the length never drops below
        ' 0.05: 150 percent on D 6 gives 6, while 0.5 percent on D 2 is raised to 1, gives 0.02
        ' and ends at 0.05.
        Return (mathematik.Max(mathematik.Clamp(TLS.GetValueByName(ToolProperty.Stepover, T), Min, Max) / 100 * T_D(T), 0.05))
    End Function

    Public Function T_Carve_Ripple(T As String) As Double
        ' Half the stepover length turned into a depth through T_R2Z with its default clamping.
        Return T_R2Z(T, T_Stepover(T) / 2)
    End Function

    Public Function T_Wirbel_Stepover(T As String) As Double
        Return TLS.GetValueByName(ToolProperty.T_Stepover, T) / 100 * T_D(T)
    End Function

    Public Function T_Step_Height(T As String) As Double
        Return TLS.GetValueByName(ToolProperty.Step_Height, T)
    End Function

    Public Function T_Angle(T As String) As Double
        Return TLS.GetValueByName(ToolProperty.Angle, T)
    End Function

    Public Function T_Flutes(T As String) As Double
        Return TLS.GetValueByName(ToolProperty.Flutes, T)
    End Function

    Public Function T_Eintauchstrecke(T As String, Z As Double) As Double
        ' A plunge angle of 90 makes the tangent argument 0, so the run is 0, matching
        ' T_Plunge_Senkrecht.
        Return Math.Abs(Tan(90 - T_Plunge_Angle(T)) * Z)
    End Function

    Public Function T_Used(T As String, Optional Selectedonly As Boolean = False) As Boolean
        If OBJ Is Nothing OrElse STL Is Nothing OrElse STL.Schlichten Is Nothing OrElse STL.Schruppen Is Nothing Then Return False

        ' With Selectedonly only selected items count; the STL tools match regardless of
        ' selection.
        If OBJ.Items.Any(Function(X) (X.Selected OrElse Not Selectedonly) AndAlso X.Tool_Used(T)) Then
            Return True
        ElseIf STL.Schlichten.Tool = T OrElse STL.Schruppen.Tool = T Then
            Return True
        End If


        Return False

    End Function

    Public Sub T_Replace(A As String, N As String)
        ' Null or empty names end the call before anything is replaced or Enter_Safe_State runs.
        If A Is Nothing OrElse N Is Nothing OrElse A = "" OrElse N = "" Then Exit Sub
        If OBJ IsNot Nothing Then OBJ.Tool_Replace(A, N)
        If STL IsNot Nothing AndAlso STL.Schlichten IsNot Nothing Then Replace_Me(STL.Schlichten.Tool, A, N)
        If STL IsNot Nothing AndAlso STL.Schruppen IsNot Nothing Then Replace_Me(STL.Schruppen.Tool, A, N)
        Enter_Safe_State()
    End Sub

    Public Function T_F(T As String, Optional F As Boolean = False, Optional D As Boolean = False) As Double
        If D Then
            Return TLS.GetValueByName(ToolProperty.Fz, T)
        ElseIf F Then
            Return TLS.GetValueByName(ToolProperty.F_F, T)
        Else
            Return TLS.GetValueByName(ToolProperty.F, T)
        End If
    End Function

    Public Function T_FZ(T As String, Optional F As Boolean = False, Optional D As Boolean = False) As Double
        If D Then
            Return TLS.GetValueByName(ToolProperty.Fz_D, T)
        ElseIf F Then
            Return TLS.GetValueByName(ToolProperty.Fz_F, T)
        Else
            Return TLS.GetValueByName(ToolProperty.Fz, T)
        End If
    End Function

    Public Function T_RPM(T As String, Optional F As Boolean = False, Optional D As Boolean = False) As Double
        If D Then
            Return TLS.GetValueByName(ToolProperty.Rpm_D, T)
        ElseIf F Then
            Return TLS.GetValueByName(ToolProperty.Rpm_F, T)
        Else
            Return TLS.GetValueByName(ToolProperty.Rpm, T)
        End If
    End Function

    Public Function T_R_Edge(T As String) As Double
        Return TLS.GetValueByName(ToolProperty.R_Edge, T)
    End Function

    Public Function T_Plunge_Angle(T As String) As Double
        Return TLS.GetValueByName(ToolProperty.Plunge_Angle, T)
    End Function

    Public Function T_Plunge_Senkrecht(T As String) As Boolean
        Return TLS.GetValueByName(ToolProperty.Plunge_Angle, T) = 90
    End Function

    Public Function T_Typ(T As String, Optional Ignore_Empty As Boolean = False) As ToolType

        ' With Ignore_Empty an empty name yields Normal without any lookup.
        If Ignore_Empty AndAlso T = "" Then Return ToolType.Normal Else Return TLS.Get_TI(T).Kind()

    End Function

    Public Function T_Laser(T As String) As Boolean
        Return TLS.Get_TI(T).Kind() = ToolType.Laser
    End Function

    Public Function T_Lead_In(T As String) As Double
        Return TLS.GetValueByName(ToolProperty.Lead_In, T)
    End Function

    Public Function T_Pierce_Time(T As String) As Double
        Return TLS.GetValueByName(ToolProperty.Pierce_Time, T)
    End Function

    Public Function T_Tab_Rounded(T As String) As Boolean
        Return TLS.GetValueByName(ToolProperty.Round_Tabs, T) = 1
    End Function

    Public Function T_Fasenabstand(T As String) As Double
        ' Engraving uses 10 percent of the diameter, chamfer the larger of Offset and half the
        ' tip, profile half the tip, Obenunten the Offset, all other types 0.
        Select Case T_Typ(T)
            Case ToolType.Gravur
                Return TLS.GetValueByName(ToolProperty.Diameter, T) * 0.1
            Case ToolType.Fase
                Return mathematik.Max(TLS.GetValueByName(ToolProperty.Offset, T), TLS.GetValueByName(ToolProperty.Tip_Dia, T) / 2)
            Case ToolType.Profil
                Return TLS.GetValueByName(ToolProperty.Tip_Dia, T) / 2
            Case ToolType.Obenunten
                Return TLS.GetValueByName(ToolProperty.Offset, T)
            Case Else : Return 0
        End Select
    End Function

    Public Function T_Tip_Dia(T As String) As Double
        Return TLS.GetValueByName(ToolProperty.Tip_Dia, T)
    End Function

    Public Function T_R2Z_Faktor(T As String) As Double
        Dim A As Double = T_Angle(T)
        ' Angles above 170 use the factor of a 90 angle, which T_R2Z divides by and T_Z2R
        ' multiplies by.
        If A > 170 Then A = 90
        Return Tan(A / 2)
    End Function


    Public Function T_R2Z(T As String, R As Double, Optional Allow_Negative As Boolean = False, Optional Limit_TR As Boolean = True, Optional Flat_is_Carve As Boolean = True, Optional Oben As Boolean = True) As Double
        ' Unless Limit_TR is False, R is first held within 0..T_R.
        If Limit_TR Then mathematik.ClampInPlace(R, 0, T_R(T))

        Select Case T_Typ(T)
            Case ToolType.Normal
                If Flat_is_Carve Then
                    Return R / T_R2Z_Faktor(T)
                Else
                    Return 0
                End If
            Case ToolType.Gravur
                Return R / T_R2Z_Faktor(T)

            Case ToolType.Fase
                ' Inside half the tip diameter the flat tip gives depth 0; Allow_Negative lets the
                ' formula go below 0 instead.
                If Not Allow_Negative AndAlso R < T_Tip_Dia(T) / 2 Then
                    Return 0
                Else
                    Return (R - T_Tip_Dia(T) / 2) / T_R2Z_Faktor(T)
                End If

            Case ToolType.Obenunten
                ' Oben picks the sign of the offset T_R minus R applied to TDH.
                Return TLS.GetValueByName(ToolProperty.TDH, T) + (T_R(T) - R) * Oben.SelectDouble(-1, 1)

            Case ToolType.Kugel
                Return Kugel_R2Z(R, T_R(T))

            Case ToolType.Radius
                ' The bottom is flat out to T_R minus R_Edge, then the corner acts as a ball of
                ' radius R_Edge: T_R 3, R_Edge 1, R 2.5 gives Kugel_R2Z(0.5, 1).
                If R < T_R(T) - T_R_Edge(T) Then Return 0
                Return Kugel_R2Z(R - T_R(T) + T_R_Edge(T), T_R_Edge(T))

            Case ToolType.Kegel
                Dim P As _Punkt.Point4D = Kegel_Übergangspunkt(T)

                ' The corner arc applies inside P.X; beyond it, depth rises along the flank from
                ' P.Y, staying at P.Y for a 180 angle.
                If R < P.X Then Return Kugel_R2Z(R, T_R_Edge(T))
                If T_Angle(T) = 180 Then Return P.Y
                Return P.Y + (R - P.X) / T_R2Z_Faktor(T)


            Case Else : Return R / T_R2Z_Faktor(T)

        End Select
    End Function

    Public Function T_Z2R(T As String, Z As Double) As Double
        Select Case T_Typ(T)
            Case ToolType.Gravur
                ' Results are capped at the tool radius except for the Kugel and Radius cases.
                Return mathematik.Min(T_R(T), Z * T_R2Z_Faktor(T))
            Case ToolType.Fase
                Return mathematik.Min(T_R(T), Z * T_R2Z_Faktor(T) + T_Tip_Dia(T) / 2)
            Case ToolType.Kugel
                Return Kugel_Z2R(Z, T_R(T))
            Case ToolType.Radius
                Return Kugel_Z2R(Z, T_R_Edge(T)) + T_R(T) - T_R_Edge(T)
            Case ToolType.Kegel
                Dim P As _Punkt.Point4D = Kegel_Übergangspunkt(T)

                If Z < P.Y Then Return Kugel_Z2R(Z, T_R_Edge(T))

                Return mathematik.Min(T_R(T), P.X + (Z - P.Y) * T_R2Z_Faktor(T))


            Case Else : Return mathematik.Min(T_R(T), Z * T_R2Z_Faktor(T))
        End Select

    End Function

    Private Function Kegel_Übergangspunkt(T As String) As _Punkt.Point4D
        ' Offsets a flank segment from the origin, at 90 minus half the tool angle and of length
        ' T_R, by R_Edge and lifts it by R_Edge; X is read as the radius and Y as the depth where
        ' the corner arc meets the flank.
        Return Offset_2P(New _Linie.Segment2(New _Punkt.Point4D, Winkel_Abstand(New _Punkt.Point4D, 90 - T_Angle(T) / 2, T_R(T))), T_R_Edge(T), 1) + New _Punkt.Point4D(0, T_R_Edge(T))
    End Function

    Public Function Invalid_Carvetool(T As String) As String
        'Normal, Gravur, Fase, Obenunten, Radius, Kegel, Kugel, Profil

        If T_Angle(T) > 170 OrElse T_Typ(T).IsInArray(
        ToolType.Normal, ToolType.Bohrer, ToolType.Radius, ToolType.Kugel, ToolType.Profil, ToolType.Gewinde, ToolType.Laser) Then
            ' Returns the tool name itself when it cannot carve, so callers test for a non-empty
            ' result.
            Return T
        Else
            Return ""
        End If

    End Function

End Module

End Namespace
