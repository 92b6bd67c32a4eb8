' Byte-sized input roles with Unused at zero; M_1 to M_10 take 17 to 26, and Other takes 27.
Namespace Calleza
Public Enum InputType As Byte
    Unused
    Limit
    Limit_YL
    Limit_YR
    Probe
    Probe_TLS
    Fault
    OVR
    Spindle_Start
    CNC_Start
    Pause_Stop
    OK
    ATC_Unlocked
    ATC_Locked
    ATC_Tool_Inserted
    ATC_Cover
    TLS_Cover
    M_1
    M_2
    M_3
    M_4
    M_5
    M_6
    M_7
    M_8
    M_9
    M_10
    Other
End Enum
End Namespace
