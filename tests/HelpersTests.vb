Imports Xunit
Imports Calleza

Namespace Tests
    ''' <summary>Formula entry (Matheval), unit conversion (c_Units) and known fractions (c_Fractions).</summary>
    Public Class HelpersTests

        Public Sub New()
            If EH Is Nothing Then EH = New c_Units()
        End Sub

        <Fact>
        Public Sub Formula_Keeps_Precedence_And_Brackets()
            Assert.Equal(11.0, M_Matheval.Matheval("2+3*(4-1)"), 9)
            Assert.Equal(3.5, M_Matheval.Matheval("10-(3+4*3)/2+1"), 9)
        End Sub

        <Fact>
        Public Sub Formula_With_Unbalanced_Brackets_Gives_The_Default()
            Assert.Equal(-1.0, M_Matheval.Matheval("(2+3", Unit2.None, -1))
        End Sub

        <Fact>
        Public Sub Formula_With_Misordered_Brackets_Gives_The_Default()
            Assert.Equal(-1.0, M_Matheval.Matheval(")2+3(", Unit2.None, -1))
        End Sub

        <Fact>
        Public Sub Formula_Division_By_Zero_Gives_Zero()
            Assert.Equal(5.0, M_Matheval.Matheval("4/0+5"), 9)
        End Sub

        <Fact>
        Public Sub Formula_Result_Is_Converted_Once_From_Its_Unit()
            Assert.Equal(50.8, M_Matheval.Matheval("1+1", Unit2.Inch), 9)
        End Sub

        <Fact>
        Public Sub Lengths_And_Feeds_Convert_Between_Mm_And_Inch()
            Assert.Equal(25.4, EH.To_Base(1, Unit2.Inch), 9)
            Assert.Equal(2.0, EH.To_Unit(50.8, Unit2.Inch), 9)
            Assert.Equal(50.8, Stringfunktionen.S2D("2", Unit2.Inch), 9)
            ' The base feed is mm/s: 600 mm/min = 10 mm/s = 23.622 inch/min.
            Assert.Equal(10.0, EH.To_Base(600, Unit2.mm_min), 9)
            Assert.Equal(600 / 25.4, EH.To_Unit(10, Unit2.inch_min), 9)
        End Sub

        <Fact>
        Public Sub A_Typed_Fraction_Is_Shown_As_That_Fraction()
            Dim V As Double = M_Matheval.Matheval("1/4", Unit2.Inch, 0, True)
            Assert.Equal(6.35, V, 6)
            Assert.Equal("1/4", Stringfunktionen.D2S(V, Unit2.Inch, "", False, -1, True))
            ' The same length typed as a number is not a known fraction.
            Assert.NotEqual("1/4", Stringfunktionen.D2S(6.35, Unit2.Inch, "", False, -1, True))
        End Sub

        <Fact>
        Public Sub A_Range_With_A_Zero_Step_Goes_Straight_To_Its_End()
            Assert.Equal({0.0, 1.0}, Double_Extensions.StepRange(0, 0, 1).ToArray)
        End Sub

        <Fact>
        Public Sub Hex_Text_With_A_Pair_That_Is_Not_Hex_Gives_No_Bytes()
            Assert.Equal({CByte(10), CByte(255)}, Strings.HEX2BA("0AFF"))
            Assert.Null(Strings.HEX2BA("0AZZ"))
        End Sub

        <Fact>
        Public Sub A_Command_Name_Of_Several_Letters_Stays_One_Name()
            Dim Old = Globale_Variablen.CncMachine
            Globale_Variablen.CncMachine = New CncController
            Globale_Variablen.CncMachine.Ramp_Create(True) ' its steps per mm
            Try
                Assert.Equal({"X=10", "YY=20"}, Strings.Split_CMD("X10YY20").Select(Function(C) C.CMD & "=" & C.VAL).ToArray)
            Finally
                Globale_Variablen.CncMachine = Old
            End Try
        End Sub

    End Class
End Namespace
