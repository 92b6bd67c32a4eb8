' Holds program-wide constants and shared objects: numeric limits and markers, byte size units,
' bit-mask tables, a fixed culture for number text, text layout formats, option keyword strings,
' tolerances and Windows message codes. None of these has behaviour of its own. The string
' functions rely on N_DEF, D_MAX, Numberstyle, EN_US and c_Day_s.
Namespace Calleza
Public Module Konstanten

    '---Konstanten---------------------------------------------------------------------------------------------------------------------------------------------------
    'Standartmäßig 0-Werte
    Public Const N_DEF As Double = Double.MinValue
    ''' <summary>
    ''' D_MIN equals N_DEF, the most negative Double, so a value at this lower limit is also taken
    ''' as the N_DEF marker, for instance by D2S.
    ''' </summary>
    Public Const D_MIN As Double = Double.MinValue
    Public Const D_MAX As Double = Double.MaxValue
    ''' <summary>
    ''' -Single.MaxValue has the same value as Single.MinValue.
    ''' </summary>
    Public Const S_MIN As Single = -Single.MaxValue ' -Single.MaxValue
    Public Const S_MAX As Single = Single.MaxValue

    Public Const B_Max As Byte = 255
    Public Const I32_MIN As Integer = -2147483648
    Public Const I32_MAX As Integer = 2147483647
    Public Const I16_MIN As Short = -32768
    Public Const I16_MAX As Short = 32767
    Public Const U16_MAX As UShort = 65535
    Public Const U32_MAX As UInteger = 4294967295UI
    Public Const U64_MAX As ULong = 18446744073709551615UL

    Public Const Y = True
    Public Const N = False

    Public Const KB = 1024
    Public Const MB = 1048576
    Public Const GB = 1073741824

    ''' <summary>
    ''' Passing False for useUserOverride keeps the user's regional settings out of this culture, so
    ''' S2D and S2I read '.' as the decimal point.
    ''' </summary>
    Public EN_US As New Globalization.CultureInfo("en-US", False)
    ''' <summary>
    ''' Element i of each table is 2 to the power i, e.g. B_8(3) = 8, so each entry works as a
    ''' single-bit mask. B_32 ends at 2^31 and B_64 at 2^63, values that fit only the unsigned
    ''' types.
    ''' </summary>
    Public B_8() As Byte = {1, 2, 4, 8, 16, 32, 64, 128}
    Public B_32() As UInteger = {1, 2, 4, 8, 16, 32, 64, 128, 256, 512, 1024, 2048, 4096, 8192, 16384, 32768, 65536, 131072, 262144, 524288, 1048576, 2097152, 4194304, 8388608, 16777216, 33554432, 67108864, 134217728, 268435456, 536870912, 1073741824, 2147483648UI}
    Public B_64() As ULong = {1, 2, 4, 8, 16, 32, 64, 128, 256, 512, 1024, 2048, 4096, 8192, 16384, 32768, 65536, 131072, 262144, 524288, 1048576, 2097152, 4194304, 8388608, 16777216, 33554432, 67108864, 134217728, 268435456, 536870912, 1073741824, 2147483648, 4294967296, 8589934592, 17179869184, 34359738368, 68719476736,
                               137438953472, 274877906944, 549755813888, 1099511627776, 2199023255552, 4398046511104, 8796093022208, 17592186044416, 35184372088832, 70368744177664, 140737488355328, 281474976710656, 562949953421312, 1125899906842624, 2251799813685248, 4503599627370496, 9007199254740992, 18014398509481984,
                               36028797018963968, 72057594037927936, 144115188075855872, 288230376151711744, 576460752303423488, 1152921504606846976, 2305843009213693952, 4611686018427387904, 9223372036854775808UL}

    Public c_Bremshöhe As Double = 0.5
    ''' <summary>
    ''' These StringFormat objects are shared instances, so changing one affects every place that
    ''' uses it.
    ''' </summary>
    Public Rechtsbündig As New Drawing.StringFormat With {.Alignment = Drawing.StringAlignment.Far}
    Public Zentriert As New Drawing.StringFormat With {.Alignment = Drawing.StringAlignment.Center}
    Public Zentriert_90 As New Drawing.StringFormat With {.Alignment = Drawing.StringAlignment.Center, .FormatFlags = Drawing.StringFormatFlags.DirectionVertical}
    Public Zentriert_Mittig As New Drawing.StringFormat With {.Alignment = Drawing.StringAlignment.Center, .LineAlignment = Drawing.StringAlignment.Center}

    Public Const c_Name As String = "NAME", c_Delete As String = "DELETE", c_Decouple As String = "DECOUPLE", c_Hidden As String = "HIDDEN", c_Locked As String = "LOCKED"
    Public Const C_None As String = "NONE", c_Datei As String = "DATEI", c_Yes As String = "YES", c_No As String = "NO", c_Rename As String = "RENAME", c_Suitability As String = "SUITABILITY", c_New_PS As String = "NEW_PS", c_DEF_PS As String = "DEF_PS", c_List_All As String = "LIST_ALL", c_User_Edit As String = "_USER_EDIT"
    Public Const c_Multiselection As String = "MULTI_SELECTION", c_Not_Applicable As String = "NOT_APPLICABLE"

    ''' <summary>
    ''' NumberStyles.Float allows surrounding white space, a leading sign, a decimal point and an
    ''' exponent, but no thousands separators.
    ''' </summary>
    Public Const Numberstyle As Globalization.NumberStyles = Globalization.NumberStyles.Float
    Public Const c_Toleranz_Mehrdeutig As Double = 8
    Public Const c_Toleranz_Halbautomatik As Double = 0.02
    Public Const c_Toleranz_Automatik As Double = 0.1
    Public Const c_Fractionmarker As Double = 0.0000000001

    ''' <summary>
    ''' Windows message codes WM_SYSCOMMAND and WM_NCLBUTTONDOWN.
    ''' </summary>
    Public Const WM_Syscommand As Integer = &H112
    Public Const WM_NCLButtonDown As Integer = &HA1
    Public Const I_2H16 As Integer = 65536   '2^16
    Public Const I_2H15 As Integer = 32768   '2^15

    Public Class MX
        Public Const ADC As Integer = 8     'Most monitored data sources
        Public Const INP As Integer = 16    'Real Time IO-Pins
        Public Const OUT As Integer = 16    'Real Time IO-Pins
        Public Const MMS As Integer = 5     'Features per Motor
        Public Const MKR As Integer = 10     'Features per Motor
    End Class

    Public Class TOL
        Public Const OFFS_ADD_C As Double = 0.001
    End Class

    ''' <summary>
    ''' One day expressed in seconds, hours and milliseconds. Zeit_Str divides by c_Day_s to turn
    ''' seconds into a fraction of a day.
    ''' </summary>
    Public Const c_Day_s As Double = 86400
    Public Const c_Day_h As Double = 24
    Public Const c_Day_ms As Double = 86400000


End Module
End Namespace
