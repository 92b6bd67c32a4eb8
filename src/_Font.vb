Namespace Calleza
''' <summary>
''' The font of one glyph. Stroke marks a single-stroke font built from a font template; text typed by
''' the user passes False, so a family without single-stroke glyphs is taken from the installed
''' TrueType fonts.
''' </summary>
Public Class _Font
    Public FamilyName As String = ""
    Public Bold As Boolean = False
    Public Italic As Boolean = False
    Public Stroke As Boolean = False

    Public Sub New()
    End Sub
    Public Sub New(FamilyName As String, Bold As Boolean, Italic As Boolean, Stroke As Boolean)
        Me.FamilyName = FamilyName
        Me.Bold = Bold
        Me.Italic = Italic
        Me.Stroke = Stroke
    End Sub
    Public Sub New(F As BinaryFile)
        Serialize(F)
    End Sub
    ''' <summary>
    ''' Reads and writes in one field order.
    ''' </summary>
    Public Sub Serialize(F As BinaryFile)
        F.IoString(FamilyName)
        F.IoBool(Bold)
        F.IoBool(Italic)
        F.IoBool(Stroke)
    End Sub
End Class
End Namespace
