Namespace Calleza
''' <summary>
''' Pin functions of the parallel-port adapter (LPT64DB firmware). Pins are LPT pin numbers; -1
''' means unused. Each pin is wired to one AVR port bit.
''' </summary>
Public Class c_LPT_Adapter
    ''' <summary>The LPT pins the adapter drives.</summary>
    Public ReadOnly OUT_PINS As Integer() = {1, 2, 3, 4, 5, 6, 7, 8, 9, 14, 16, 17}
    ''' <summary>AVR port bit of each pin in OUT_PINS, same order.</summary>
    Private ReadOnly AVR_PINS As String() = {"B7", "B6", "B5", "B4", "B3", "B2", "B1", "B0", "G4", "G5", "G6", "G7"}

    ''' <summary>Two direction and two step slots per axis X, Y, Z.</summary>
    Public LPT_DIR(2, 1) As Integer
    Public LPT_STP(2, 1) As Integer
    Public LPT_SPINDLE As Integer = 1
    Public LPT_OUTPUT As Integer() = {14, 16, -1, -1, -1, -1}
    Public LPT_PWM As Integer = 17
    Public LPT_ENA_H As Integer() = {-1, -1, -1}
    Public LPT_ENA_L As Integer() = {-1, -1, -1}
    Public LPT_ENA_W As Integer = -1

    Public Sub New()
        For A As Integer = 0 To 2
            LPT_STP(A, 0) = 2 + A * 2 : LPT_DIR(A, 0) = 3 + A * 2
            LPT_STP(A, 1) = -1 : LPT_DIR(A, 1) = -1
        Next
    End Sub

    Public Function Pin_OK(P As Integer) As Boolean
        Return OUT_PINS.Contains(P)
    End Function
    ''' <summary>The AVR bit number of LPT pin P.</summary>
    Public Function PIN(P As Integer) As Integer
        Return S2I(AVR_PINS(Array.IndexOf(OUT_PINS, P)).Substring(1), 0)
    End Function
    Public Function Pin_Mask(P As Integer) As UInt32
        Return 1UI << PIN(P)
    End Function
    ''' <summary>The register R of the AVR port that LPT pin P is on.</summary>
    Public Function Port_Register(P As Integer, R As PortRegister) As Integer
        Return AvrRegisters.PRT_REG(AVR_PINS(Array.IndexOf(OUT_PINS, P)).Substring(0, 1), R)
    End Function

    ''' <summary>
    ''' Writes the step and direction pins into the firmware image, at the eight 0x03 bytes that
    ''' mark their place: for X, Y, Z slot 0 and 1 the step then the direction pin, each as port
    ''' index and bit mask (0, 0 when unused).
    ''' </summary>
    Public Sub Customize()
        Dim B() As Byte = CncMachine.FW_Buffer
        For I As Integer = 0 To UBound(B) - 7
            If B.Skip(I).Take(8).All(Function(x) x = 3) Then
                For A As Integer = 0 To 2
                    For S As Integer = 0 To 1
                        For Each P In {LPT_STP(A, S), LPT_DIR(A, S)}
                            B(I) = If(Pin_OK(P), CByte(Asc(AVR_PINS(Array.IndexOf(OUT_PINS, P))(0)) - Asc("A"c)), CByte(0))
                            B(I + 1) = If(Pin_OK(P), CByte(Pin_Mask(P)), CByte(0))
                            I += 2
                        Next
                    Next
                Next
                Exit Sub
            End If
        Next
    End Sub

    Public Sub IO(S As c_Setting)
        S.Comment("LPT adapter")
        For A As Integer = 0 To 2
            For I As Integer = 0 To 1
                S.IO_LPT_Pin(LPT_DIR(A, I), "LPT dir " & _Strings.AxisNames(A) & " " & (I + 1), OUT_PINS)
                S.IO_LPT_Pin(LPT_STP(A, I), "LPT step " & _Strings.AxisNames(A) & " " & (I + 1), OUT_PINS)
            Next
        Next
        S.IO_LPT_Pin(LPT_SPINDLE, "LPT spindle", OUT_PINS)
        For I As Integer = 0 To 5
            S.IO_LPT_Pin(LPT_OUTPUT(I), "LPT output " & (I + 1), OUT_PINS)
        Next
        S.IO_LPT_Pin(LPT_PWM, "LPT PWM", OUT_PINS)
        For I As Integer = 0 To 2
            S.IO_LPT_Pin(LPT_ENA_H(I), "LPT enable high " & (I + 1), OUT_PINS)
            S.IO_LPT_Pin(LPT_ENA_L(I), "LPT enable low " & (I + 1), OUT_PINS)
        Next
        S.IO_LPT_Pin(LPT_ENA_W, "LPT watchdog", OUT_PINS)
        S.Comment("")
    End Sub
End Class
End Namespace
