' Switch input choices Yes, No, Auto and Man, numbered zero to three.
Namespace Calleza
Public Enum SwitchInput
    Yes
    No
    Auto
    Man
End Enum
End Namespace
