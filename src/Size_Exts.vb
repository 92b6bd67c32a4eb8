Namespace Calleza
Module Size_Exts


''' <summary>
''' Extension on Size called as a.ScaledWidth(b), passing a's width and b's width times
''' modul_paint.Scale to IntHelper.ValueOrFallback.
''' </summary>
<Runtime.CompilerServices.Extension>
Public Function ScaledWidth(ByVal MY_SZ As Size, ByVal SZ As Size) As Integer
    ' CInt rounds half to even. For example, 101 * 1.5 = 151.5 gives 152.
    Return IntHelper.ValueOrFallback(MY_SZ.Width, CInt(SZ.Width * modul_paint.Scale))
End Function

<Runtime.CompilerServices.Extension>
Public Function ScaledHeight(ByVal MY_SZ As Size, ByVal SZ As Size) As Integer
    ' Heights work like widths; height 40 at scale 1.25 gives CInt(50.0) = 50.
    Return IntHelper.ValueOrFallback(MY_SZ.Height, CInt(SZ.Height * modul_paint.Scale))
End Function

End Module
End Namespace
