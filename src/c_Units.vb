' Keeps a table of unit descriptions indexed by the numeric value of Unit2. Each entry holds
' display names, decimal places, number formats, a step increment, an optional list of preset
' steps and a factor to the base unit. The constructor fills the table through IU. Every lookup
' method first passes its unit through Translate_Unit, so generic units such as Length or Feed
' resolve to the concrete unit chosen in Einstellungen before the entry is read. Conversions
' multiply or divide by the entry's factor, and millimetres and millimetres per second have factor
' 1.
Namespace Calleza
Public Class c_Units

    ''' <summary>
    ''' Bounds run from 0 to 57, and slots are addressed by CByte of a Unit2 value. Each entry must
    ''' therefore sit at the index equal to its enum value, and slots not assigned below keep their
    ''' default.
    ''' </summary>
    Public Entries(57) As s_Unit
    ''' <summary>
    ''' Option lists for choosing units; only the first also offers Ask.
    ''' </summary>
    Public Shared U_Ask_Längen() As System.Enum = {Unit2.Ask, Unit2.µm, Unit2.mm, Unit2.cm, Unit2.m, Unit2.mil, Unit2.Inch, Unit2.ft}
    Public Shared U_Längen() As System.Enum = {Unit2.µm, Unit2.mm, Unit2.cm, Unit2.m, Unit2.mil, Unit2.Inch, Unit2.ft}
    Public Shared U_Vorschub() As System.Enum = {Unit2.µm_s, Unit2.mm_s, Unit2.cm_s, Unit2.m_s, Unit2.µm_min, Unit2.mm_min, Unit2.cm_min, Unit2.m_min, Unit2.mil_s, Unit2.inch_s, Unit2.ft_s, Unit2.mil_min, Unit2.inch_min, Unit2.ft_min}
    Public Shared U_Spandicken() As System.Enum = {Unit2.Prozent, Unit2.mm, Unit2.Inch, Unit2.µm, Unit2.cm, Unit2.mil}

    Public Sub New()

        ' Preset step values shared by the metric length units.
        Dim Si As String = "0,1;0,2;0,3;0,4;0,5;0,6;0,7;0,8;0,9;1,0;1,5;2;3;4;5;6;7;8;9;10;15;20;25;30;35;40;45;50;60;70;80;90;100;150;200;300;400;500;600;700;800;900;1000"

        Entries(0) = IU(Unit2.None, 0, 0, Inc:=1, Faktor:=1)
        ' Factors convert to millimetres, so 1 µm times 0.001 is 0.001 mm.
        Entries(1) = IU(Unit2.µm, 0, 0, Inc:=1, Faktor:=0.001, Steps:=Si)
        Entries(2) = IU(Unit2.mm, 2, 4, 1, 1, Si)
        Entries(3) = IU(Unit2.cm, 3, 5, 1, 10, Si)
        Entries(4) = IU(Unit2.m, 5, 7, 1, 1000, Si)
        Entries(8) = IU(Unit2.µm_s, 0, 0, Inc:=1, Faktor:=0.001)
        Entries(9) = IU(Unit2.mm_s, 1, 3, 1, 1)
        Entries(10) = IU(Unit2.cm_s, 2, 4, 1, 10)
        Entries(11) = IU(Unit2.m_s, 3, 5, 1, 1000)
        ' Per-minute feeds divide by 60 to reach millimetres per second, so 600 mm/min times 1/60
        ' gives 10 mm/s.
        Entries(12) = IU(Unit2.µm_min, 0, 0, Inc:=1, Faktor:=0.001 / 60)
        Entries(13) = IU(Unit2.mm_min, 0, 0, Inc:=1, Faktor:=1 / 60)
        Entries(14) = IU(Unit2.cm_min, 1, 3, 1, 10 / 60)
        Entries(15) = IU(Unit2.m_min, 2, 4, 1, 1000 / 60)
        ' Imperial lengths also convert to millimetres, so 2 inch times 25.4 gives 50.8 mm.
        Entries(5) = IU(Unit2.mil, 0, 0, 2.54, 0.0254)
        Entries(6) = IU(Unit2.Inch, 3, 5, 2.54, 25.4)
        Entries(7) = IU(Unit2.ft, 5, 7, 2.54, 304.8)
        Entries(16) = IU(Unit2.mil_s, 0, 0, Faktor:=0.0254)
        Entries(17) = IU(Unit2.inch_s, 2, 4, 1, 25.4)
        Entries(18) = IU(Unit2.ft_s, 2, 4, 1, 304.8)
        Entries(19) = IU(Unit2.mil_min, 0, 0, Faktor:=0.0254 / 60)
        Entries(20) = IU(Unit2.inch_min, 0, 2, 1, 25.4 / 60)
        Entries(21) = IU(Unit2.ft_min, 1, 3, 1, 304.8 / 60)
        Entries(22) = IU(Unit2.rpm, 0, 0, Inc:=1000)
        Entries(23) = IU(Unit2.Prozent, 1, 2, 5)
        Entries(24) = IU(Unit2.Grad, 2, 4, 45, 1, "0;30;45;60;90;120;135;150;180;210;225;240;270;300;315;330;360")
        Entries(25) = IU(Unit2.Int_Faktor, 0, 0)
        Entries(26) = IU(Unit2.Int_Faktor, 2, 4)
        ' A Stellen_P of -1 makes the second place count equal Stellen.
        Entries(27) = IU(Unit2.Int, 0, -1)
        Entries(28) = IU(Unit2.Float_1, 1, -1)
        Entries(29) = IU(Unit2.Float_2, 2, -1)
        Entries(30) = IU(Unit2.Float_3, 3, -1)
        Entries(31) = IU(Unit2.Float_4, 4, -1)
        Entries(35) = IU(Unit2.A, 3, -1)
        Entries(36) = IU(Unit2.mA, 2, -1)
        Entries(37) = IU(Unit2.V, 2, -1)
        Entries(38) = IU(Unit2.Bar, 2, -1)
        Entries(39) = IU(Unit2.M_Bar, 0, -1)
        Entries(40) = IU(Unit2.L_Min, 1, -1)
        Entries(41) = IU(Unit2.Celsius, 1, -1)
        Entries(42) = IU(Unit2.Ohm, 0, -1)
        Entries(43) = IU(Unit2.Hz, 1, -1)
        Entries(44) = IU(Unit2.pc, 0, 0)
        Entries(45) = IU(Unit2.pt, 0, 0)
        Entries(46) = IU(Unit2.px, 0, 0)
        Entries(47) = IU(Unit2.DPI, 0, 0)
        Entries(34) = IU(Unit2.s, 1, 1)
        Entries(33) = IU(Unit2.ms, 0, 0)
        Entries(32) = IU(Unit2.µs, 0, 0)
        Entries(48) = IU(Unit2.Ask, 0, 0)
        Entries(57) = IU(Unit2.Custom, 0, 0)


    End Sub

    ''' <summary>
    ''' Builds one entry. Stellen and Stellen_P set the decimal places of the two formats, Inc sets
    ''' the step increment, Faktor sets the multiplier to the base unit and Steps gives the preset
    ''' values as text.
    ''' </summary>
    Private Function IU(ByVal U As Unit2, ByVal Stellen As Integer, Optional ByVal Stellen_P As Integer = -1, Optional ByVal Inc As Double = 1, Optional ByVal Faktor As Double = 1, Optional ByVal Steps As String = "", Optional ByVal Einheit As String = "") As s_Unit
        If Stellen_P = -1 Then Stellen_P = Stellen
        Dim R As New s_Unit
        R.Name_S = Alt(Einheit, Ü("Abbr_" & U.ToString, Nothing))
        R.Name_L = Ü("Unit_" & U.ToString, Nothing)
        R.Stellen = Stellen
        R.Stellen_P = Stellen_P
        ' For a positive place count the pattern is "0." padded with zeros, so 3 places give
        ' "0.000" and zero places give "0".
        R.Format = (Stellen > 0).SelectText("0.".PadRight(Stellen + 2, "0"c), "0")
        R.Format_P = (Stellen_P > 0).SelectText("0.".PadRight(Stellen_P + 2, "0"c), "0")
        R.Inc = Inc
        R.Faktor = Faktor
        R.Steps = Strings.ParseDoubleList(Steps)
        ' Half of the last displayed digit, so 2 places give 10^-2 / 2 = 0.005.
        R.Hysterese = 10 ^ -R.Stellen / 2
        Return R
    End Function

    ''' <summary>
    ''' Generic units resolve to the unit configured for that context in Einstellungen. Any other
    ''' unit comes back unchanged through the initial assignment.
    ''' </summary>
    Public Function Translate_Unit(ByVal U As Unit2) As Unit2
        Translate_Unit = U
        Select Case U
            Case Unit2.Length : Return Einstellungen.Length_Calleza
            Case Unit2.Length_DXF : Return Einstellungen.Length_DXF
            Case Unit2.Length_STL : Return Einstellungen.Length_STL
            Case Unit2.Length_CNC : Return Einstellungen.Length_CNC
            Case Unit2.Feed : Return Einstellungen.Feed_Calleza
            Case Unit2.Feed_CNC : Return Einstellungen.Feed_CNC
            Case Unit2.Feed_Vc : Return Einstellungen.Feed_Vc
            Case Unit2.Spandicke : Return Einstellungen.Unit_Spandicke
        End Select
    End Function

    ''' <summary>
    ''' Divides a base value by the factor, so 50 mm in cm is 50 / 10 = 5.
    ''' </summary>
    Public Function To_Unit(ByVal V As Double, ByVal U As Unit2) As Double
        Return V / Entries(CByte(Translate_Unit(U))).Faktor
    End Function

    ''' <summary>
    ''' Inverse of To_Unit, so 5 cm becomes 5 * 10 = 50 mm.
    ''' </summary>
    Public Function To_Base(ByVal V As Double, ByVal U As Unit2) As Double
        Return V * Entries(CByte(Translate_Unit(U))).Faktor
    End Function

    Public Function Inc(ByVal U As Unit2) As Double
        Return Entries(CByte(Translate_Unit(U))).Inc
    End Function

    Public Function Steps(ByVal U As Unit2) As List(Of Double)
        Return Entries(CByte(Translate_Unit(U))).Steps
    End Function

    Public Function Format_P(ByVal U As Unit2) As String
        Return Entries(CByte(Translate_Unit(U))).Format_P
    End Function

    Public Function Stellen_P(ByVal U As Unit2) As Integer
        Return Entries(CByte(Translate_Unit(U))).Stellen_P
    End Function

    Public Function Name_S(ByVal U As Unit2) As String
        Return Entries(CByte(Translate_Unit(U))).Name_S
    End Function

    ''' <summary>
    ''' Returns the whole translated entry for callers that need several of its fields at once.
    ''' </summary>
    Public Function L(ByVal U As Unit2) As s_Unit
        Return Entries(CByte(Translate_Unit(U)))
    End Function

End Class
End Namespace
