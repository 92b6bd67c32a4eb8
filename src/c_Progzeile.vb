Namespace Calleza
''' <summary>
''' One written move: its values and the texts formatted for output, compared with the next move
''' so that only changed words are written.
''' </summary>
Public Class c_Progzeile
    Public Location As Point4D
    Public ArcI As Double
    Public ArcJ As Double
    Public Feed As Double
    Public Speed As Double
    ''' <summary>The tool in use.</summary>
    Public Text As String = ""
    Public XText As String = ""
    Public YText As String = ""
    Public ZText As String = ""
    Public ArcIText As String = ""
    Public ArcJText As String = ""
    Public FeedText As String = ""
    Public SpeedText As String = ""
    ''' <summary>The command word (G0, G1, ...).</summary>
    Public CText As String = ""
End Class
End Namespace
