' Holds touch-plate probing settings: feed rate, probe and angle distances, back-off, and a
' four-axis margin that defaults to 5 on its first three axes. Serialize passes each one to a
' c_Setting with its bounds.
Namespace Calleza
Public Class TouchPlateSettings
    Public FeedRate As Double = 5
    Public Probe_Dist As Double = 20
    Public Angle_Dist As Double = 50
    Public Margin As _Punkt.Point4D = New _Punkt.Point4D(5, 5, 5, 0)
    Public Back_Off As Double = 20
    Public Sub Serialize(ByVal S As c_Setting)
        S.Comment("Touch plate")
        S.SyncDouble(FeedRate, "TP F", Nothing, 0.01, 10000, False)
        S.SyncDouble(Probe_Dist, "TP probe distance", Nothing, 0.1, 1000, False)
        S.SyncDouble(Angle_Dist, "TP angle distance", Nothing, 0.1, 1000, False)
        S.SyncPoint(Margin, "TP margin", -1000, 1000)
        ' The back-off has a floor of 1.0, above the 0.1 floor set for both distances.
        S.SyncDouble(Back_Off, "TP back off", Nothing, 1.0, 1000, False)
        S.Comment("")
    End Sub
End Class
End Namespace
