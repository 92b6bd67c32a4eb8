Namespace Calleza
''' <summary>Which kind of third-party board the chosen firmware drives.</summary>
Public Module MachineTypeChecks
    Public Function Ramps() As Boolean
        Return CncMachine.Firmware.FW = FirmwareTarget.Ramps
    End Function
    Public Function GRBL() As Boolean
        Return CncMachine.Firmware.FW.IsInArray(FirmwareTarget.G_08, FirmwareTarget.G_PWM, FirmwareTarget.G_Safe)
    End Function
End Module
End Namespace
