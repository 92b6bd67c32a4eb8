' Holds per-sensor settings for eight analog inputs as parallel arrays indexed by sensor number,
' plus one averager object per slot. A sensor's type comes from TypeOverride unless that is
' Preset, in which case CncMachine.Firmware supplies it. Init, V_Ref, ReadRawVoltage and U_Raw all
' get the type through ResolveType. ReadVoltage builds on ReadRawVoltage, which turns the averaged
' reading into a raw value and applies input bias and gain. ReadVoltage then applies the piecewise
' CONV_INP/CONV_OUT conversion and output bias and gain. Serialize hands every per-sensor field to
' a c_Setting under keys built from ID.
Namespace Calleza
Public Class SensorSettings
    ''' <summary>
    ''' Declared with upper bound 8, so there are nine averagers; the constructor fills every slot,
    ''' so none is Nothing when Init or ReadRawVoltage indexes it.
    ''' </summary>
    Public Averagers(8) As c_Averager
    Public ID() As String = AC_STR(8, "ADC_", 0, "00", "0=FREQ")
    Public Name() As String = AC_STR(8, "ADC ", 0, "0", "0=Freq")
    ''' <summary>
    ''' Preset means the type reported by CncMachine.Firmware is used; any other value overrides it.
    ''' Sensor 0 defaults to frequency.
    ''' </summary>
    Public TypeOverride() As RegisterIndex = {RegisterIndex.Frequency2, RegisterIndex.Preset, RegisterIndex.Preset, RegisterIndex.Preset, RegisterIndex.Preset, RegisterIndex.Preset, RegisterIndex.Preset, RegisterIndex.Preset, RegisterIndex.Preset, RegisterIndex.Preset}
    Public Format_Str() As String = AC_STR(8, "0.00", Integer.MinValue, "0", "")
    Public Show() As Boolean = CreateBoolArray(8, False)
    Public Ignore() As SwitchInput = CreateInt32Array(8, 0)
    Public Show_Min() As Double = CreateDoubleArray(8, 0)
    Public Show_Max() As Double = CreateDoubleArray(8, 1000)
    Public OK_Min() As Double = CreateDoubleArray(8, 0)
    Public OK_Max() As Double = CreateDoubleArray(8, 1000)

    ''' <summary>
    ''' Calibration points: CONV_INP(I) holds raw values and CONV_OUT(I) the values they map to,
    ''' paired by position, so CONV_OUT(I) needs at least as many entries as CONV_INP(I).
    ''' </summary>
    Public CONV_INP() As List(Of Double) = CreateDoubleListArray(8, ParseDoubleList("0;1"))
    Public CONV_OUT() As List(Of Double) = CreateDoubleListArray(8, ParseDoubleList("0;1"))
    Public In_Add() As Double = CreateDoubleArray(8, 0)
    ''' <summary>
    ''' A percentage: the value is multiplied by 1 + InputGain/100, so 5 gives ×1.05 and the default
    ''' 0 leaves it unchanged; Out_Pro works the same way on the output side.
    ''' </summary>
    Public InputGain() As Double = CreateDoubleArray(8, 0)
    Public Out_Add() As Double = CreateDoubleArray(8, 0)
    Public Out_Pro() As Double = CreateDoubleArray(8, 0)
    Public Preset() As String = AC_STR(8, "", Integer.MinValue, "0", "")
    Public Preset_Changed() As Boolean = CreateBoolArray(8, False)
    Public Sub New()
        For I = 0 To UBound(Averagers)
            Averagers(I) = New c_Averager
        Next
    End Sub
    ''' <summary>
    ''' Sensors left on Preset read their type from CncMachine.Firmware, so that object must be set first.
    ''' An averager works in frequency mode only for frequency sensors.
    ''' </summary>
    Public Sub Init()
        For I = 0 To 7
            Averagers(I).FREQ = ResolveType(I) = RegisterIndex.Frequency2
        Next
    End Sub
    Public Function ResolveType(ByVal I As Integer) As RegisterIndex
        Return If(TypeOverride(I) <> RegisterIndex.Preset, TypeOverride(I), CncMachine.Firmware.ADC_TYP(I))
    End Function
    Public Function V_Ref(ByVal I As Integer) As Byte
        ' Current2 sensors get V2048, Voltage sensors V4096, and every other type, resistance and
        ' frequency included, falls back to VCC.
        Select Case ResolveType(I)
            Case RegisterIndex.Current2 : Return VREF.V2048
            Case RegisterIndex.Voltage : Return VREF.V4096
            Case Else : Return VREF.VCC
        End Select
    End Function
    Public Function ReadRawVoltage(ByVal I As Integer) As Double
        Dim T As Double
        Select Case ResolveType(I)
            ' With R = ADC_CAL(I) and x = Value/65535, the result is R/(1-x) - R; for example, R =
            ' 1000 and Value = 32767.5 give x = 0.5 and 1000/0.5 - 1000 = 1000.
            Case RegisterIndex.Resistance : T = (CncMachine.Firmware.ADC_CAL(I) / (1.0 - Averagers(I).Value / 65535.0)) - CncMachine.Firmware.ADC_CAL(I)
            ' Every other type divides the averaged value by the calibration factor.
            Case Else : T = Averagers(I).Value / CncMachine.Firmware.ADC_CAL(I)
        End Select
        ' Bias is added before the gain is applied: T = 10, In_Add = 2 and InputGain = 5 give 12 ×
        ' 1.05 = 12.6.
        Return (T + In_Add(I)) * (1 + InputGain(I) / 100)
    End Function
    Public Function ReadVoltage(ByVal I As Integer) As Double
        With CONV_INP(I)
            ' Bei weniger als 2 Messpunkten, keine Kalibrierung
            If .Count < 2 Then Return ReadRawVoltage(I)

            ' Finde den Bereich
            Dim V0 As Double = ReadRawVoltage(I)
            ' K selects the segment between points K and K+1; readings beyond either end of the
            ' list use the segment at that end, whether the points ascend or descend.
            Dim K As Integer = 0
            ' For CONV_INP = 0;1;2 and a reading of 5, the second branch applies and picks K = 1,
            ' the segment from 1 to 2.
            If .First < .Last AndAlso V0 <= .First Then
                K = 0
            ElseIf .First < .Last AndAlso V0 >= .Last Then
                K = .Count - 2
            ElseIf .First > .Last AndAlso V0 <= .Last Then
                K = .Count - 2
            ElseIf .First > .Last AndAlso V0 >= .First Then
                K = 0
            Else
                ' Only readings strictly inside the span reach this loop; the first segment that
                ' I_Range accepts wins, and K stays 0 if none does.
                For J = 0 To .Count - 2
                    If V0.I_Range(CONV_INP(I)(J), CONV_INP(I)(J + 1)) Then
                        K = J
                        Exit For
                    End If
                Next
            End If

            ' Output bias and then the percentage gain are applied after the conversion, in the
            ' same order as on the input side.
            Return (V0.Interpolieren(CONV_INP(I)(K), CONV_INP(I)(K + 1), CONV_OUT(I)(K), CONV_OUT(I)(K + 1)) + Out_Add(I)) * (1 + Out_Pro(I) / 100)
        End With
    End Function
    Public Function U_Raw(ByVal I As Integer) As Unit2
        ' Each listed type pairs with the unit at the same position in the second array.
        Return IntHelper.Translate(CInt(ResolveType(I)), {RegisterIndex.Resistance, RegisterIndex.Current2, RegisterIndex.Voltage, RegisterIndex.Frequency2}, {Unit2.Ohm, Unit2.mA, Unit2.V, Unit2.Hz}, 0)
    End Function


    Public Sub Serialize(ByVal S As c_Setting)
        S.Comment("Sensors")
        For I = 0 To 7
            ' Every key embeds ID(I), so each sensor's entries stay distinct only while the IDs
            ' differ.
            Dim T = "Sensor " & ID(I) & " "
            S.SyncString(Name(I), T & "name", Nothing)
            S.SyncEnum(TypeOverride(I), T & "type", Nothing, Nothing, Nothing)
            S.SyncString(Format_Str(I), T & "format", Nothing)
            S.SyncBool(Show(I), T & "show", Nothing)
            S.SyncEnum(Ignore(I), T & "ignore", Nothing, Nothing, Nothing)
            S.SyncDouble(Show_Min(I), T & "show min", Nothing, Double.MinValue, Double.MaxValue, False)
            S.SyncDouble(Show_Max(I), T & "show max", Nothing, Double.MinValue, Double.MaxValue, False)
            S.SyncDouble(OK_Min(I), T & "OK min", Nothing, Double.MinValue, Double.MaxValue, False)
            S.SyncDouble(OK_Max(I), T & "OK max", Nothing, Double.MinValue, Double.MaxValue, False)
            S.SyncDoubleList(CONV_INP(I), T & "conversion in")
            S.SyncDoubleList(CONV_OUT(I), T & "conversion out")
            S.SyncDouble(In_Add(I), T & "calibration in bias", Nothing, Double.MinValue, Double.MaxValue, False)
            S.SyncDouble(InputGain(I), T & "calibration in gain", Nothing, Double.MinValue, Double.MaxValue, False)
            S.SyncDouble(Out_Add(I), T & "calibration out bias", Nothing, Double.MinValue, Double.MaxValue, False)
            S.SyncDouble(Out_Pro(I), T & "calibration out gain", Nothing, Double.MinValue, Double.MaxValue, False)
            S.SyncString(Preset(I), T & "preset name", Nothing)
            S.SyncBool(Preset_Changed(I), T & "preset changed", Nothing)
            ' The empty comment after each sensor separates its block from the next one.
            S.Comment("")
        Next
    End Sub
    Public Function Any_Used()
        ' Returns True as soon as any sensor has Show set; no return type is declared, so the
        ' Boolean comes back as Object.
        Return Show.Any(Function(x) x)
    End Function

End Class
End Namespace
