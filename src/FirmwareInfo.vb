Namespace Calleza
''' <summary>
''' What a firmware target offers: link speed, frame sizes, clock, step limits, flash layout and
''' the I/O the board has. DB64 boards fill INP/OUT/ADC from their EEPROM (EEProm_V1/V2).
''' </summary>
Public Class FirmwareInfo
    Public FW As FirmwareTarget
    Public Baud As Integer
    ''' <summary>Bytes of the status frame (command 11).</summary>
    Public GS_CNT As Integer
    ''' <summary>Step-batch slots of the board; Free reads this when the buffer is empty.</summary>
    Public CMD_CNT As Integer
    ''' <summary>Step timer clock in Hz.</summary>
    Public CLK As Double
    ''' <summary>Highest step rate in Hz.</summary>
    Public F_Max As Double
    ''' <summary>Ticks per second of the step pulse length timer.</summary>
    Public F_Res As Double
    ''' <summary>Bytes for the ramp table, two per entry.</summary>
    Public Ramp_Memory As Integer
    Public Flash_Block_Size As Integer
    Public Flash_Blocks As Integer
    Public INP_CNT As Byte
    Public INP_TYP(15) As PinPolarity
    Public OUT_CNT As Byte
    ''' <summary>Output pins as port letter and bit, e.g. "E2"; "" when unused.</summary>
    Public OUT_PRT(15) As String
    Public ENA_PRT As String = ""
    Public ENA_FORCED As Boolean
    Public ADC_CNT As Byte
    Public ADC_TYP(8) As RegisterIndex
    Public ADC_CAL(8) As Double
    Public ADC_CHN(8) As HardwareChannel
    Public RPM_Cal As UInt16
    Public RPM_SCA As Boolean
    Public PWM_Out, MOT_Out, RPM_Out, RUN_Out, MMS_Out As Boolean
    Public FRQ_Inp As Boolean
    Public USB_ISO As Boolean
    Public Autosquare As Boolean
    Public Handwheel As Boolean
    ''' <summary>The spindle PWM frequencies the board offers, in the order of PWM_Prescaler.</summary>
    Public PWM_Frequencies As Integer() = {}

    Public Sub New(FW As FirmwareTarget)
        Me.FW = FW
        For I As Integer = 0 To 15 : OUT_PRT(I) = "" : Next
        Select Case FW
            Case FirmwareTarget.AVR64DB, FirmwareTarget.Lpt64Db
                Baud = 500000 : GS_CNT = 41 : CMD_CNT = 1000 : CLK = 24000000.0 : F_Max = 300000
                Ramp_Memory = 16384 : Flash_Block_Size = 512 : Flash_Blocks = 128
                INP_CNT = 16 : ENA_PRT = "D7"
                PWM_Frequencies = {1000, 5000, 10000, 20000}
            Case FirmwareTarget.E_2560
                Baud = 115200 : GS_CNT = 22 : CMD_CNT = 400 : CLK = 16000000.0 : F_Max = 200000
                Ramp_Memory = 8192 : Flash_Block_Size = 256 : Flash_Blocks = 256
                INP_CNT = 32 : ENA_PRT = "A2"
                PWM_Frequencies = {1000}
            Case FirmwareTarget.Ramps
                Baud = 115200 : GS_CNT = 22 : CMD_CNT = 400 : CLK = 16000000.0 : F_Max = 200000
                Ramp_Memory = 8192 : Flash_Block_Size = 256 : Flash_Blocks = 256
                INP_CNT = 8
                PWM_Frequencies = {1000}
            Case FirmwareTarget.None
            Case Else
                ' ATmega328 boards: Uno, Nano, the Calleza 3-axis board and GRBL wiring.
                Baud = 115200 : GS_CNT = 22 : CMD_CNT = 100 : CLK = 16000000.0 : F_Max = 200000
                Ramp_Memory = 2048 : Flash_Block_Size = 128 : Flash_Blocks = 256
                INP_CNT = 8 : ENA_PRT = "B0"
                PWM_Frequencies = {1000}
        End Select
        F_Res = CLK / 8
    End Sub

    Public Function Name() As String
        Return FW.ToString
    End Function

    Public Function DB64() As Boolean
        Return FW = FirmwareTarget.AVR64DB OrElse FW = FirmwareTarget.Lpt64Db
    End Function

    Public Function LPT_Adapter() As Boolean
        Return FW = FirmwareTarget.Lpt64Db
    End Function

    ''' <summary>
    ''' Calleza's own boards; the others (Arduino, GRBL and Ramps wiring) restart on a DTR pulse.
    ''' </summary>
    Public Function Calleza_Original() As Boolean
        Return FW.IsInArray(FirmwareTarget.E_328B, FirmwareTarget.E_328B_PB, FirmwareTarget.C_328, FirmwareTarget.C_328_PB, FirmwareTarget.AVR64DB, FirmwareTarget.Lpt64Db)
    End Function
End Class
End Namespace
