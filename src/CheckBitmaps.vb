' Declares four shared check-mark bitmaps, each one by one pixel.
Namespace Calleza
Public Module CheckBitmaps
    Public CheckYes As New Bitmap(1, 1), CheckNo As New Bitmap(1, 1), CheckYesInverted As New Bitmap(1, 1), CheckNoInverted As New Bitmap(1, 1)
End Module
End Namespace
