' Small numeric helpers shared across the program, covering compare-and-assign routines and
' min/max over two to four arguments or a jagged Int16 grid. The compare-and-assign routines track
' a running minimum or maximum together with an associated value. There are also clamping,
' swapping, step-based rounding, linear range mapping, index wrapping, list generation between two
' bounds and a hysteresis test. Many routines take ByRef arguments, so a caller's variables are
' updated in place inside loops.
Namespace Calleza
Module mathematik

'#############################################################################################################################################################################################################################
'# Funktionen

#Region "mathematik_001_Funktionen"

   'If lower than; Bedingt einlesen des Minimalwertes
    Function AssignIfLower(V As Double, ByRef M As Double) As Boolean
        ' Stores V and returns True only when V is strictly below M. Otherwise the function ends
        ' without a Return, so it yields False and leaves M untouched.
        If V < M Then
            M = V
            Return True
        End If
    End Function

   'If higher than; Bedingt einlesen des Maximalwertes
    Function AssignIfHigher(V As Double, ByRef M As Double) As Boolean
        If V > M Then
            M = V
            Return True
        End If
    End Function

   'Inlineif_Lower_than
    Sub AssignMinIf(V As Double, ByRef M As Double, ByRef Var As Integer, Wert As Integer)
        ' Updates the running minimum M and records Wert in Var for the same candidate. Because
        ' the test is strict, the first of several equal candidates keeps its Var.
        If V < M Then
            M = V
            Var = Wert
        End If
    End Sub

   'Inlineif_Lower_than
    Sub AssignMinIf(V As Double, ByRef M As Double, ByRef Var As Double, Wert As Double)
        If V < M Then
            M = V
            Var = Wert
        End If
    End Sub

   'Inlineif_Lower_than
    Sub AssignMinIf(V As Double, ByRef M As Double, ByRef Var As Object, Wert As Object)
        If V < M Then
            M = V
            Var = Wert
        End If
    End Sub

   'Inlineif_Higher_than
    Sub AssignMaxIf(V As Double, ByRef M As Double, ByRef Var As Integer, Wert As Integer)
        If V > M Then
            M = V
            Var = Wert
        End If
    End Sub

   'Inlineif_can_be_conditional_Lower_than
    Sub AssignMinIfCondition(C As Boolean, V As Double, ByRef M As Double, ByRef Var As Integer, Wert As Integer)
        ' C acts as a filter: a candidate whose C is False is ignored even when V is lower.
        If C AndAlso V < M Then
            M = V
            Var = Wert
        End If
    End Sub

#End Region


'#############################################################################################################################################################################################################################
'# Alle Größeren oder Kleineren Werte

#Region "mathematik_002_Alle_Größeren_oder_Kleineren_Werte"


    'Suche den größeren Wert
    <Runtime.CompilerServices.Extension> Function Max(A As Integer, B As Integer) As Integer
        If A > B Then Return A Else Return B
    End Function

    'Suche den größeren Wert
    <Runtime.CompilerServices.Extension> Function Max(A As Double, B As Double) As Double
        If A > B Then Return A Else Return B
    End Function

    'Suche den größeren Wert
    <Runtime.CompilerServices.Extension> Function Max(A As Double, B As Double, C As Double, Optional D As Double = Double.MinValue) As Double
        ' The optional D defaults to Double.MinValue, so a three-argument call can never pick it.
        ' Ties go to the earliest argument that reaches the maximum, and the same pattern holds
        ' for the Min overloads below.
        If A >= B AndAlso A >= C AndAlso A >= D Then
            Return A
        ElseIf B >= A AndAlso B >= C AndAlso B >= D Then
            Return B
        ElseIf C >= A AndAlso C >= B AndAlso C >= D Then
            Return C
        Else
            Return D
        End If
    End Function

    'Suche den kleineren Wert
    <Runtime.CompilerServices.Extension> Function Min(A As Byte, B As Byte) As Byte
        If A > B Then Return B Else Return A
    End Function

    'Suche den kleineren Wert
    <Runtime.CompilerServices.Extension> Function Min(A As Integer, B As Integer) As Integer
        If A < B Then Return A Else Return B
    End Function

    'Suche den kleineren Wert
    <Runtime.CompilerServices.Extension> Function Min(A As Double, B As Double) As Double
        If A < B Then Return A Else Return B
    End Function

    'Suche den kleineren Wert
    <Runtime.CompilerServices.Extension> Function Min(A As Double, B As Double, C As Double, Optional D As Double = Double.MaxValue) As Double
        If A <= B AndAlso A <= C AndAlso A <= D Then
            Return A
        ElseIf B <= A AndAlso B <= C AndAlso B <= D Then
            Return B
        ElseIf C <= A AndAlso C <= B AndAlso C <= D Then
            Return C
        Else
            Return D
        End If
    End Function

    'Suche den kleineren Wert
    <Runtime.CompilerServices.Extension> Function Min(A As Integer, B As Integer, C As Integer, Optional D As Integer = Integer.MaxValue) As Integer
        If A <= B AndAlso A <= C AndAlso A <= D Then
            Return A
        ElseIf B <= A AndAlso B <= C AndAlso B <= D Then
            Return B
        ElseIf C <= A AndAlso C <= B AndAlso C <= D Then
            Return C
        Else
            Return D
        End If
    End Function

#End Region


'#############################################################################################################################################################################################################################
'# Begrenzung von Werten

#Region "mathematik_003_Begrenzungen_von_Werten"


    'Begrenzen des Wertes A in den Grenzen
    Function Clamp(A As Double, B As Double, Optional C As Double = Double.MaxValue) As Double
        ' NaN fails every comparison, so it is checked explicitly and mapped to the lower bound B.
        ' Because C defaults to Double.MaxValue, a two-argument call acts as a lower bound only.
        ' If B exceeds C, the result is B.
        If A < B OrElse Double.IsNaN(A) Then
            Return B
        ElseIf A > C Then
            Return C
        Else
            Return A
        End If
    End Function

    Function Clamp(A As Integer, B As Integer, Optional C As Integer = Integer.MaxValue) As Integer
        If A < B Then
            Return B
        ElseIf A > C Then
            Return C
        Else
            Return A
        End If
    End Function

    'Begrenzen des Wertes A in den Grenzen
    Sub ClampInPlace(ByRef A As Double, B As Double, Optional C As Double = Double.MaxValue)
        ' The lower bound is applied first and the upper bound second, so when B exceeds C the
        ' value ends at C, unlike Clamp, which returns B. NaN becomes B before the upper test.
        If A < B OrElse Double.IsNaN(A) Then A = B
        If A > C Then A = C
    End Sub

    Sub ClampInPlace(ByRef A As Integer, B As Integer, Optional C As Integer = Integer.MaxValue)
        If A < B Then A = B
        If A > C Then A = C
    End Sub

    'Aufrunden auf... 
    Sub RaiseToMinimum(ByRef A As Double, B As Double)
        ' Raises A to at least B and replaces NaN with B; A = 0.2 with B = 0.5 gives 0.5, while A
        ' = 0.8 stays 0.8.
        If A < B OrElse Double.IsNaN(A) Then A = B
    End Sub

    'Abrunden auf...
    Sub LowerToMaximum(ByRef A As Double, B As Double)
        If A > B OrElse Double.IsNaN(A) Then A = B
    End Sub

#End Region

'#############################################################################################################################################################################################################################
'# Tauschen der Werte desselben Typs

#Region "mathematik_004_Swap"


    Sub Swap(ByRef A As Double, ByRef B As Double)
        Dim C = A
        A = B
        B = C
    End Sub

    Sub Swap(ByRef A As Object, ByRef B As Object)
        Dim C = A
        A = B
        B = C
    End Sub

    Sub Swap(ByRef A As Integer, ByRef B As Integer)
        Dim C = A
        A = B
        B = C
    End Sub

    Sub Swap(ByRef A As Byte, ByRef B As Byte)
        Dim C = A
        A = B
        B = C
    End Sub

    Sub Swap(ByRef A As _Punkt.Point4D, ByRef B As _Punkt.Point4D)
        Dim C = A
        A = B
        B = C
    End Sub

    Sub Swap(ByRef A As Point_XY.Point2D, ByRef B As Point_XY.Point2D)
        Dim C = A
        A = B
        B = C
    End Sub

#End Region


'#############################################################################################################################################################################################################################
'# Rundungen

#Region "mathematik_005_Alle_Größeren_oder_Kleineren_Werte"


    Function Abs(V As Double) As Double
        Return Math.Abs(V)
    End Function

    Function Abs_Diff(V As Double, W As Double) As Double
        Return Math.Abs(V - W)
    End Function

    Function Sign(V As Double) As Double
        Return Math.Sign(V)
    End Function

    Function Abrunden(V As Double, STP As Double) As Double
        ' Rounds V down to a multiple of STP: V = 7.3 with STP = 0.5 gives Floor(14.6) × 0.5 =
        ' 7.0, and Aufrunden gives Ceiling(14.6) × 0.5 = 7.5.
        Return Math.Floor(V / STP) * STP
    End Function

    <Runtime.CompilerServices.Extension> Function Aufrunden(V As Double, STP As Double) As Double
        Return Math.Ceiling(V / STP) * STP
    End Function

    <Runtime.CompilerServices.Extension> Function Runden(V As Double, Optional STP As Double = 1) As Double
        ' Math.Round uses banker's rounding by default, so midpoints go to the even multiple.
        ' Runden(2.5) = 2 and Runden(3.5) = 4, while Runden(7.25, 0.5) = Round(14.5) × 0.5 = 7.0.
        Return Math.Round(V / STP) * STP
    End Function

    'Umfang aus dem Radius berechnen
    Function Umfang(V As Double) As Double
        ' Circumference 2πr of radius V; a negative radius gives the same positive length.
        Return Abs(V * 2 * Math.PI)
    End Function

    'Prozentualer Anteil bezogen auf die Maximalgröße der Skala
    Function Anteil(V As Double, I_Min As Double, I_Max As Double, O_Min As Double, O_Max As Double) As Double
        ' Maps V linearly from the input range onto the output range: V = 5 in 0..10 onto 100..200
        ' gives PA = 0.5 and a result of 150. A V outside the input range extrapolates beyond the
        ' output range. An input or output range of zero width returns O_Min.
        Dim IB As Double = I_Max - I_Min
        If IB = 0 Then Return O_Min
        Dim OB As Double = O_Max - O_Min
        If OB = 0 Then Return O_Min
        'Ergebnis
        Dim PA As Double = (V - I_Min) / IB
        Return O_Min + OB * PA
    End Function

#End Region

'#############################################################################################################################################################################################################################
'# Funktionen von Arrays

#Region "mathematik_006_Funktionen_von_Arrays"


    'Für Array oder Aufzählungen; Index V mit der Schrittweite Dir zwischen Von und Bis umlaufen lassen. Pre_Count besagt, ob der neue (True) oder der alte Wert (False) zurückgegeben wird.
    Function Loop_Through(ByRef V As Integer, Von As Integer, Bis As Integer, Optional Dir As Integer = 1, Optional Pre_Count As Boolean = True) As Integer
        ' Steps V by Dir and wraps to the opposite end when it leaves Von..Bis, setting V to that
        ' bound rather than carrying the overshoot. With V = 3, Von = 0, Bis = 3 and Dir = 1, V
        ' becomes 0 and the function returns 0, or the old value 3 when Pre_Count is False.
        If Not Pre_Count Then Loop_Through = V
        V += Dir
        If V < Von Then V = Bis
        If V > Bis Then V = Von
        If Pre_Count Then Loop_Through = V
    End Function


    'Toggle zwischen zwei Zahlen hin und her (Variante 1)
    Function Toggle_Von_Bis(Von As Integer, Bis As Integer, B As Boolean) As List(Of Integer)
        Toggle_Von_Bis = New List(Of Integer)
        ' Counts from Von to Bis inclusive in whichever direction they lie, then reverses the list
        ' when B is set; 2 to 4 gives 2,3,4 or 4,3,2.
        For E = Von To Bis Step If(Bis < Von, -1, 1)
            Toggle_Von_Bis.Add(E)
        Next
        If B Then Toggle_Von_Bis.Reverse()
    End Function

    'Toggle zwischen zwei Zahlen hin und her (Variante 2)
    Function Toggle_Von_Bis(Von As Integer, Bis As Integer, Durchgang As Integer) As List(Of Integer)
        Toggle_Von_Bis = New List(Of Integer)
        ' Even Durchgang values give Von up to Bis and odd values give Bis down to Von, so
        ' alternate passes run back and forth. Both loops assume Von ≤ Bis and produce no entries
        ' otherwise.
        If Durchgang Mod 2 = 0 Then
            For E = Von To Bis
                Toggle_Von_Bis.Add(E)
            Next
        Else
            For E = Bis To Von Step -1
                Toggle_Von_Bis.Add(E)
            Next
        End If
    End Function

    'Verteilt Werte auf einer Strecke im jeweiligen Abstand auf
    Function Verteilen(Von As Double, Bis As Double, Optional STP As Double = 1, Optional Inc_Von As Boolean = True, Optional Inc_Bis As Boolean = True) As List(Of Double)
        Verteilen = New List(Of Double)
        Dim Diff As Double = Bis - Von
        ' A span of zero length or a step of zero yields just Von, ignoring Inc_Von and Inc_Bis.
        If Diff = 0 OrElse STP = 0 Then Verteilen.Add(Von) : Exit Function
        ' The step is shrunk so that whole segments fit exactly: 0 to 10 with STP 3 gives 10 /
        ' Ceiling(3.332) = 2.5. The added 0.001 keeps a span that is an exact multiple of STP from
        ' gaining an extra segment. A negative span gives a negative step, so the loop counts
        ' down.
        STP = Diff / Math.Ceiling(Math.Abs(Diff / (STP + 0.001)))
        If Inc_Von Then Verteilen.Add(Von)
        ' Interior points stop at Bis − 0.9 × STP so that the last one cannot land on Bis, which
        ' is added separately; the example above gives 0, 2.5, 5, 7.5, 10.
        For M = Von + STP To Bis - STP * 0.9 Step STP
            Verteilen.Add(M)
        Next
        If Inc_Bis Then Verteilen.Add(Bis)
    End Function

#End Region

'#############################################################################################################################################################################################################################
'# Hysterese

#Region "mathematik_007_Hysterese"

    Function Hysterese(Ist As Double, ByRef War As Double, Hyst As Double) As Boolean
        ' Reports a change, and moves the reference War, only once Ist has drifted at least Hyst
        ' from it. With War = 10 and Hyst = 0.5, a value of 10.3 is ignored, while 10.6 is
        ' accepted and stored. Any smaller drift returns False.
        If Math.Abs(Ist - War) >= Hyst Then
            War = Ist
            Return True
        End If
    End Function

#End Region


    <Runtime.CompilerServices.Extension> Function Min(ByRef A()() As Int16) As Int16
        Min = Int16.MaxValue
        ' Every row is scanned with the first row's upper bound, so the grid is expected to be
        ' rectangular. The minimum starts at Int16.MaxValue, and the Max overload below starts at
        ' Int16.MinValue.
        For X As Int32 = 0 To UBound(A) : For Y As Int32 = 0 To UBound(A(0)) : If A(X)(Y) < Min Then Min = A(X)(Y)
            Next Y : Next : End Function

    <Runtime.CompilerServices.Extension> Function Max(ByRef A()() As Int16) As Int16
        Max = Int16.MinValue
        For X As Int32 = 0 To UBound(A) : For Y As Int32 = 0 To UBound(A(0)) : If A(X)(Y) > Max Then Max = A(X)(Y)
            Next Y : Next : End Function

    '##Max
    <System.Diagnostics.DebuggerStepThrough()>
    <Runtime.CompilerServices.Extension>
    Public Function Max(ByVal D As Dictionary(Of String, Integer)) As String
        ' Returns the key that Strings.SetIfHigher tracks while ZW holds the best value so far; an
        ' empty dictionary leaves VRU at its initial value.
        Dim ZW As Integer = Integer.MinValue
        Dim VRU As String = ""
        For Each KV In D
            Strings.SetIfHigher(VRU, KV.Value, ZW, KV.Key)
        Next
        Return VRU
    End Function

End Module
End Namespace
