' UI event kinds with None at zero; mouse events come first, then keys, and Key_Enter and Key_ESC
' are last.
Namespace Calleza
Public Enum UiEvent
    None
    M_Dn
    M_L_Up
    M_R_Up
    M_L_Click
    M_R_Click
    M_L_Double_Click
    M_R_Double_Click
    M_Enter
    M_Leave
    Key_Up
    Key_Down
    Key_Left
    Key_Right
    Enter
    Leave

    Zeilenvorschau
    Edit
    Drop_Up

    Key_Enter
    Key_ESC
End Enum
End Namespace
