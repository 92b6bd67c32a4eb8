' Holds webcam settings: an application string, four window margins, a four-axis tool offset and
' two display switches. Serialize passes them to a c_Setting and bounds the margins and the
' offset.
Namespace Calleza
Public Class WebcamSettings
    Public Prog As String = ""
    ''' <summary>
    ''' Upper bound 3 gives four entries, matched in order to left, right, top and bottom in
    ''' Serialize.
    ''' </summary>
    Public Margin(3) As Double
    Public Offset As _Punkt.Point4D = New _Punkt.Point4D(0)
    Public Align_To_Preview As Boolean = False
    Public Crosshairs As Boolean = True

    Public Sub Serialize(ByVal S As c_Setting)
        With S
            .Comment("Webcam")
            .SyncString(Prog, "Webcam application", Nothing)
            .SyncDoubleArray(Margin, "Webcam window margin <>", {"left", "right", "top", "bottom"}, 0, 10000)
            .SyncPoint(Offset, "Webcam tool offset", -10000, 10000)
            .SyncBool(Align_To_Preview, "Webcam aligned to preview", Nothing)
            .SyncBool(Crosshairs, "Webcam show crosshairs", Nothing)
            .Comment("")
        End With
    End Sub
End Class
End Namespace
