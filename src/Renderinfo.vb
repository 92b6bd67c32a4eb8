' Holds drawing attributes for one render item and pairs them with a contour. These values are
' read from a BinaryFile in a fixed order.
Namespace Calleza
Public Class c_Renderinfo
    Public Text As String = ""
    Public C_Line As System.Drawing.Color
    Public C_Fill As System.Drawing.Color
    Public W_Line As Double = 1

    Public Dont_Fill As Boolean = False
    Public Dont_Paint As Boolean = False
    Public Dashed As Boolean = False
    Public Sub New()
    End Sub
    Sub New(F As BinaryFile)
        LoadFrom(F)
    End Sub

    ''' <summary>
    ''' The read order (line colour, fill colour, line width, text) must match the file layout.
    ''' Dont_Fill, Dont_Paint and Dashed are not read and keep their defaults.
    ''' </summary>
    Public Sub LoadFrom(F As BinaryFile)
        F.I_Color(C_Line)
        F.I_Color(C_Fill)
        F.IoDouble(W_Line)
        F.IoString(Text)
    End Sub
End Class
Public Class c_Renderitem
    Public Contour As Contour2
    Public Info As c_Renderinfo
    Public Sub New(F As BinaryFile)
        ' After the info block comes one byte for the selection kind, then the arc contour data,
        ' which is scaled by 0.01 after conversion.
        Info = New c_Renderinfo(F)
        Dim Typ As SelectionKind = F.ReadByte
        Contour = New _Bogenkontur(F, False, True).To_Kontur(Typ)
        Contour.T_Scale(0.01, Nothing)
    End Sub
    Public Sub New(K As Contour2, I As c_Renderinfo)
        Me.Contour = K
        Me.Info = I
    End Sub
End Class
End Namespace
