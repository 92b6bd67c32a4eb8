' Channel codes: D0–D7 are 0–7, E0–E7 are 8–15, F0–F5 are 16–21, and FRQ is 255.
Namespace Calleza
Public Enum HardwareChannel
    FRQ = 255
    D0 = 0
    D1 = 1
    D2 = 2
    D3 = 3
    D4 = 4
    D5 = 5
    D6 = 6
    D7 = 7
    E0 = 8
    E1 = 9
    E2 = 10
    E3 = 11
    E4 = 12
    E5 = 13
    E6 = 14
    E7 = 15
    F0 = 16
    F1 = 17
    F2 = 18
    F3 = 19
    F4 = 20
    F5 = 21
End Enum
End Namespace
