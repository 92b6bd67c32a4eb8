' Zero-based hardware choices in groups, each group led by a Caption_ member, with Ende last.
Namespace Calleza
Public Enum Hardware
    None
    Caption_Hardware
    Klemmen_Adapter
    LPT_Adapter

    Caption_Calleza
    Nano
    Uno
    Mega

    Caption_GRBL
    G_08
    G_PWM
    G_Safe

    Caption_Ramps
    Ramps
    RasPi_old_Pi

    Ende
End Enum
End Namespace
