Namespace Calleza
''' <summary>
''' Data-space addresses of AVR I/O registers, as the board's register read/write commands
''' (13/14) take them.
''' </summary>
Public Module AvrRegisters
    ''' <summary>AVR DB: port A at 0x400, 0x20 bytes per port; offsets of DIR...INP and PIN0CTRL.</summary>
    Private ReadOnly DB_Offset As Integer() = {&H0, &H1, &H2, &H4, &H5, &H6, &H8, &H10}
    ''' <summary>ATmega328/2560: PINx address of ports A to L (I skipped), DDRx and PORTx follow.</summary>
    Private ReadOnly M_PIN As New Dictionary(Of String, Integer) From {{"A", &H20}, {"B", &H23}, {"C", &H26}, {"D", &H29}, {"E", &H2C}, {"F", &H2F}, {"G", &H32}, {"H", &H100}, {"J", &H103}, {"K", &H106}, {"L", &H109}}

    ''' <summary>
    ''' The register R of port P ("B", or a pin like "E2" whose letter is used); -1 where the
    ''' controller has no such register (the set/clear registers exist only on AVR DB).
    ''' </summary>
    Public Function PRT_REG(P As String, R As PortRegister, Optional MCU As Microcontroller = Microcontroller.DB64) As Integer
        If P = "" Then Return -1
        Dim L As String = P.Substring(0, 1).ToUpperInvariant
        If MCU = Microcontroller.M328 Then
            If Not M_PIN.ContainsKey(L) Then Return -1
            Select Case R
                Case PortRegister.INP : Return M_PIN(L)
                Case PortRegister.DIR : Return M_PIN(L) + 1
                Case PortRegister.OUT : Return M_PIN(L) + 2
            End Select
            Return -1
        End If
        If L < "A" OrElse L > "G" Then Return -1
        Return &H400 + (Asc(L) - Asc("A")) * &H20 + DB_Offset(R)
    End Function

    ''' <summary>
    ''' Address of a register name: a port letter ("F", its DIR register), a port register
    ''' ("B_OUT"), a timer control register ("TCA1_SINGLE_CTRLA") or a hex number. -1 if unknown.
    ''' None is read as AVR DB.
    ''' </summary>
    Public Function ADDR(Name As String, MCU As Microcontroller) As Integer
        If MCU = Microcontroller.None Then MCU = Microcontroller.DB64
        Name = Name.Trim.ToUpperInvariant
        If Name = "" Then Return -1
        If Name.Length = 1 Then Return PRT_REG(Name, PortRegister.DIR, MCU)
        If Name.Length > 2 AndAlso Name(1) = "_"c Then
            Dim R As PortRegister
            If [Enum].TryParse(Name.Substring(2), True, R) Then Return PRT_REG(Name.Substring(0, 1), R, MCU)
        End If
        If Name.StartsWith("TCA0_SINGLE_CTRLA") Then Return &HA00
        If Name.StartsWith("TCA1_SINGLE_CTRLA") Then Return &HA40
        Try : Return Convert.ToInt32(Name.Replace("0X", "").Replace("&H", ""), 16) : Catch : Return -1 : End Try
    End Function
End Module
End Namespace
