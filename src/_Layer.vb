' Holds a layer's file, name and on/off state. OS passes Datei, Name, Enabled and Visible to the
' BinaryFile in a fixed order, and the BinaryFile constructor relies on the same order; Altindex
' is not included.
Namespace Calleza
Public Class _Layer
    Public Datei As String = ""
    Public Name As String = ""
    Public Enabled As Boolean = True
    Public Visible As Boolean = True
    Public Altindex As Integer = -1
    Public Sub New(Datei As String, Name As String, VIS As Boolean)
        Me.Datei = Datei
        Me.Name = Name
        Me.Enabled = VIS
        Me.Visible = VIS
    End Sub
    Public Sub New(F As BinaryFile)
        OS(F)
    End Sub
    Public Sub OS(F As BinaryFile)
        F.IoString(Datei)
        F.IoString(Name)
        F.IoBool(Enabled)
        F.IoBool(Visible)
    End Sub
End Class
End Namespace
