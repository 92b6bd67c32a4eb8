' Byte-sized message kinds numbered by declaration order from Frei at zero, so inserting a member
' shifts every later value.
Namespace Calleza
Public Enum ControlMessage As Byte
    Frei
    Add_CMD
    Statustimer
    Autozero
    Scan
    Autoport
    Identify
    Tastatur
    Maus
    Mausrad
    Gamepad
    Kommandointerpreter
    Hotkey_Makro
    Programm
    Spindel
    Handrad
    Joystick
    Servo
    Output
    Coolant
    Indexing
    Referenzfahrt
    Werkzeuglängenmessung
    Toolchange
    Surfacescan
    Antasten
    Parken
    Warten
    Hotkey_Wait
    Joy_Adjust
    Leveling
    ATC
    HW_Prog
    Bootloader
    Beenden
    DEBUG
    Force
    Watchdog
    CMD_Active
    JOG
    IO
    SN_Mon
    Simulieren_Jetzt
    ''' <summary>
    ''' Counting from Frei at zero, this last member takes the value 43.
    ''' </summary>
    Modell_Neuberechnen
End Enum
End Namespace
