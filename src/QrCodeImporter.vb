Imports ZXing
Imports ZXing.QrCode.Internal

Namespace Calleza
''' <summary>
''' Reads the QR code of a picture (QR tells whether one was found) and turns a text into carve
''' items: the dark modules of its QR code, row by row joined into runs, Size wide with the
''' lower left corner at 0, 0.
''' </summary>
Public Class QrCodeImporter

    Public QR As Boolean = False
    Public Text As String = ""

    Public Sub New(D As String)
        Using B As New Bitmap(D)
            Dim Reader As New BarcodeReader
            Reader.Options.PossibleFormats = New List(Of BarcodeFormat) From {BarcodeFormat.QR_CODE}
            Reader.Options.TryHarder = True
            Dim R = Reader.Decode(B)
            If R IsNot Nothing Then Text = R.Text : QR = True
        End Using
    End Sub

    ''' <summary>The runs of dark modules as closed rectangles; Size is the width of the code.</summary>
    Public Shared Function Konturen(Text As String, Size As Double) As List(Of Contour2)
        Dim M = Encoder.encode(Text, ErrorCorrectionLevel.M).Matrix
        Dim S = Size / M.Width
        Dim L As New List(Of Contour2)
        For YI = 0 To M.Height - 1
            Dim X0 = -1
            For XI = 0 To M.Width
                Dim Dunkel = XI < M.Width AndAlso M(XI, YI) = 1
                If Dunkel AndAlso X0 = -1 Then X0 = XI
                If Not Dunkel AndAlso X0 <> -1 Then
                    Dim K As New Contour2
                    K.Create_Rect(X0 * S, (M.Height - 1 - YI) * S, (XI - X0) * S, S)
                    L.Add(K)
                    X0 = -1
                End If
            Next
        Next
        Return L
    End Function

    ''' <summary>Adds the code of Text as carve items, selected and grouped.</summary>
    Public Sub Erzeugen(Text As String, Size As Double)
        OBJ.Deselect_All()
        Groups.Add("QR " & Text)
        Dim G = Groups.Count - 1
        For Each K In Konturen(Text, Size)
            Dim I As New MachiningItem(SelectionKind.Carve, K)
            I.Groups.Add(G)
            OBJ.Items.Add(I)
        Next
    End Sub

End Class
End Namespace
