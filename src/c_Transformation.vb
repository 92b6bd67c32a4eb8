Namespace Calleza
''' <summary>
''' The transform list of one SVG tag: its matrices in the order written in the attribute.
''' </summary>
Public Class c_Transformation
    Public Items As New List(Of c_SVG_Matrix)
End Class
End Namespace
