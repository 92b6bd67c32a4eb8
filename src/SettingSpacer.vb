Namespace Calleza
''' <summary>Empty grid cell of NominalSize that keeps a row or column open.</summary>
Public Class SettingSpacer
    Inherits PicControlBase
End Class
End Namespace
