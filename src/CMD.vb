' Byte command codes numbered from zero, where explicit values leave some codes unassigned.
Namespace Calleza
Public Enum CMD As Byte
    Reset
    Identify
    Get_Config
    Clear_Errors
    Cleanup
    Get_Kommandorest
    Prog_data
    Prog_start
    Prog_pause
    Motion_Update
    Set_Feed_Override

    Get_State
    Config
    Read_IO
    Write_IO
    Init_Handrad
    Read_Handrad
    Spindleconfig
    Watchdog
    ''' <summary>
    ''' Watchdog is 18, so 19 is unused; TWI_Transfer and Index follow as 21 and 22.
    ''' </summary>
    SPI_Transfer = 20
    TWI_Transfer
    Index

    Coolant = 24
    HR_Init
    Get_EEProm

    DBG = 28
    Read_SN = 30
    Start_Bootloader

End Enum
End Namespace
