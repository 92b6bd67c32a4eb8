Namespace Calleza
    Public Class NcCommand
        Public Zeile As Int32
        Public Position As _Punkt.Point4D
        Public Delta As _Punkt.Point4D
        Public Steps As Int32
        Public Feed As Single
        Public Speed As Single
        Public G00 As Boolean
        Public R_Soll, R_End As Short
        Public CMD As Boolean
        Public User_Int As Boolean
        Public Add_Delay As Single
        Public Section As Int32
        Public Zeit As Single
        Public Stift As Byte

        Public Sub New()

        End Sub

        Public Sub New(P As _Punkt.Point4D, F As Double, S As Double, Zeile As Int32, CMD As Boolean, Section As Int32, User_Int As Boolean, Add_Delay As Double, G00 As Boolean)
            Me.Position = P
            Me.Feed = F
            Me.Speed = S
            Me.Zeile = Zeile
            Me.CMD = CMD
            Me.G00 = G00
            Me.Section = Section
            Me.Add_Delay = Add_Delay
            Me.User_Int = User_Int
        End Sub

        Public Sub New(P As _Punkt.Point4D, I As NcCommand)
            Me.New(P, I.Feed, I.Speed, I.Zeile, I.CMD, I.Section, I.User_Int, I.Add_Delay, I.G00)
        End Sub

        Public Function F_Axis(A As Axis) As Double
            Return Delta.MillimeterValue(A) / _Punkt.VEC_L(Delta.MillimeterValue) * Feed
        End Function

        Public Function L_Pos() As _Punkt.Point4D
            Return Position - Delta.MillimeterValue
        End Function
    End Class
End Namespace
