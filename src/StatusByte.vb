' Indexes into a status record; StatusByte steps by two from Input to JoyZ, then by one for the
' TWI members.
Namespace Calleza
Public Enum StatusByte
    Status
    Buffer_Free_L
    ERR
    INP_ERR
    Input = 5
    InputHr = 7
    OVR_Feed = 9
    OVR_Spindle = 11
    JoyX = 13
    JoyY = 15
    JoyZ = 17
    TWI_Mode = 19
    TWI_Frame = 20
    TWI_Check = 21

End Enum

''' <summary>
''' From ERR onward, each shared name sits one above its StatusByte value, and TIME, FREQ and
''' ADC01–ADC07 are added from 23.
''' </summary>
Public Enum StatusWord64
    Status
    Buffer_Free = 1
    ERR = 3
    INP_ERR = 4
    INP = 6
    INP_HR = 8
    OVR_Feed = 10
    OVR_Spindle = 12
    JOY_X = 14
    JOY_Y = 16
    JOY_Z = 18
    TWI_Mode = 20
    TWI_Frame = 21
    TWI_Check = 22
    TIME = 23
    FREQ = 25
    ADC01 = 27
    ADC02 = 29
    ADC03 = 31
    ADC04 = 33
    ADC05 = 35
    ADC06 = 37
    ADC07 = 39
End Enum
End Namespace
