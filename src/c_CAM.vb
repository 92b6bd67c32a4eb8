Namespace Calleza

    ''' <summary>The CAM program's object, created at the start (CAMX).</summary>
    Public Class c_CAM
    End Class

End Namespace
