Namespace Calleza
''' <summary>
''' A hardware choice of the settings: its standard and allowed firmwares and how its bootloader
''' is reached. BL_Optionen(I) is the bootloader reply that selects FW_Optionen(I).
''' </summary>
Public Class c_HW_Info
    Public HW As Hardware
    Public FW_Standard As FirmwareTarget
    Public FW_Optionen As FirmwareTarget() = {}
    Public BL As Bootloader
    Public BL_Optionen As String() = {}
    ''' <summary>The bootloader's identification, e.g. the AVR signature.</summary>
    Public BL_Kennung As String = ""
    Public BL_Baudrate As Integer = 115200
    Public BL_Reset_Time As Integer = 20
    Public BL_Wait_Time As Integer = 500

    Public Sub New(HW As Hardware)
        Me.HW = HW
        Select Case HW
            Case Hardware.Klemmen_Adapter
                FW_Standard = FirmwareTarget.AVR64DB : FW_Optionen = {FirmwareTarget.AVR64DB}
                BL = Bootloader.Calleza : BL_Optionen = {"Estl_Boot AVR64DB"} : BL_Kennung = "Estl_Boot" : BL_Wait_Time = 100
            Case Hardware.LPT_Adapter
                FW_Standard = FirmwareTarget.Lpt64Db : FW_Optionen = {FirmwareTarget.Lpt64Db}
                BL = Bootloader.Calleza : BL_Optionen = {"Estl_Boot LPT64DB"} : BL_Kennung = "Estl_Boot" : BL_Wait_Time = 100
            Case Hardware.Nano, Hardware.Uno
                FW_Standard = FirmwareTarget.E_328 : FW_Optionen = {FirmwareTarget.E_328, FirmwareTarget.E_328B, FirmwareTarget.E_328B_PB, FirmwareTarget.C_328, FirmwareTarget.C_328_PB}
                BL = Bootloader.M328 : BL_Kennung = "1E950F;1E9514"
                If HW = Hardware.Nano Then BL_Baudrate = 57600
            Case Hardware.Mega
                FW_Standard = FirmwareTarget.E_2560 : FW_Optionen = {FirmwareTarget.E_2560}
                BL = Bootloader.M2560 : BL_Kennung = "STK500_2"
            Case Hardware.G_08, Hardware.G_PWM, Hardware.G_Safe
                FW_Standard = CType([Enum].Parse(GetType(FirmwareTarget), HW.ToString), FirmwareTarget) : FW_Optionen = {FW_Standard}
                BL = Bootloader.M328 : BL_Kennung = "1E950F;1E9514"
            Case Hardware.Ramps
                FW_Standard = FirmwareTarget.Ramps : FW_Optionen = {FirmwareTarget.Ramps}
                BL = Bootloader.M2560 : BL_Kennung = "STK500_2"
        End Select
    End Sub

    Public Function Name() As String
        Return HW.ToString.Replace("Caption_", "").Replace("_", " ")
    End Function

    ''' <summary>Caption entries head a group in the hardware list and cannot be chosen.</summary>
    Public Function Is_Caption() As Boolean
        Return HW.ToString.StartsWith("Caption_")
    End Function
End Class
End Namespace
