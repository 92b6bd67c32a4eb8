' Line roles: None is -1, Dir 0–2, Step 3–5, Spindle 6, Output_1 7, and the rest rise in order to
' Unused at 17.
Namespace Calleza
Public Enum LineFunction
    None = -1

    Dir_X = 0
    Dir_Y = 1
    Dir_Z = 2

    Step_X = 3
    Step_Y = 4
    Step_Z = 5

    Spindle = 6

    Output_1 = 7
    Output_2
    Output_3
    Output_4
    Output_5
    Output_6
    PWM

    Enable_H
    Enable_L
    Watchdog
    Unused

End Enum

End Namespace
