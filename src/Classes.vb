' Two sample accumulators. c_Averager gathers values per period P and, on a period change, turns
' the finished period into Value: a plain mean, or with FREQ a rate over the summed T.
' MovingAverage returns the mean of all samples with the largest ones dropped.
Namespace Calleza
Public Class c_Averager
    Public FREQ As Boolean = False, Value As Double = 0, IsReady As Boolean = False
    Public SUM As UInt32 = 0, Minimum, Maximum, SampleCount As Int32
    Private PER As Int32 = -1
    Private T_SUM As Int32 = 0, CNT As Int32 = 0
    Public Function Valid_Result() As Boolean
        ' With FREQ, a period too small in both SUM and T_SUM is not closed, and its samples roll
        ' into the next one.
        Return Not FREQ OrElse SUM > 100 OrElse T_SUM > 50000
    End Function
    Public Sub Add(ByVal I As UInt32, ByVal P As Int32, ByVal T As Int32)
        ' Until Clear first sets PER, no period change is detected.
        If Not P = PER AndAlso Not PER = -1 AndAlso Valid_Result() Then
            Calc()
            Clear(P)
            ' IsReady turns true on the fourth accepted period change.
            If Not CNT >= 3 Then
                CNT += 1
            Else
                IsReady = True
            End If
        End If
        SUM += I
        Double_Extensions.SetIfLower(Minimum, CInt(I)) : IntHelper.SetIfHigher(Maximum, CInt(I))
        T_SUM += T : SampleCount += 1
    End Sub

    Public Sub Clear(ByVal P As Int32)
        PER = P : SUM = 0 : T_SUM = 0 : SampleCount = 0 : Minimum = Int32.MaxValue : Maximum = Int32.MinValue
    End Sub

    Public Sub Calc()
        If Not FREQ Then If SampleCount > 0 Then Value = SUM / SampleCount
        ' Example: SUM 200 over T_SUM 20000 gives 200 * 0.5 = 100.
        If FREQ Then If T_SUM > 0 Then Value = SUM * (10000 / T_SUM)
    End Sub
End Class
Public Class MovingAverage
    Public Samples As New List(Of Double), TrimFraction As Double = 0.1
    Public Sub New(Optional ByVal F As Double = 0.1)
        Me.TrimFraction = F
    End Sub
    Public Sub ADD(ByVal V As Double)
        Samples.Add(V)
    End Sub
    Public Function Value() As Double
        Dim R As Double = 0
        For I As Integer = 0 To Samples.Count - 1 Step 1
            R += Samples(I)
        Next
        R /= Samples.Count
        If Samples.Count < 3 Then
            Return R
        Else
            ' A copy of Samples is rewritten, ending up as sorted deviations from the mean.
            Dim S As New List(Of Double)(Samples)
            For I As Integer = 0 To S.Count - 1 Step 1
                S(I) -= R
            Next
            S.Sort()
            Dim N As Integer = CInt(Samples.Count * TrimFraction)
            If N = 0 Then N = 1
            Dim R2 As Double = 0
            ' Skips the N largest, and adding R back restores the values, so 10 samples at 0.1
            ' average the 9 smallest. Empty Samples give NaN.
            For I As Integer = 0 To Samples.Count - 1 - N Step 1
                R2 += S(I) + R
            Next
            Return R2 / (Samples.Count - N)
        End If
    End Function
End Class
End Namespace
