' Holds homing and travel limit settings and the parking options, synced into two sections:
' "Homing", and "Travel limit", which also carries the park flags and parking position.
Namespace Calleza
Public Class c_REF_S
    ''' <summary>
    ''' Homed is not synced, so it starts false on each new instance.
    ''' </summary>
    Public Homed As Boolean = False
    Public Order As String = "ZXY"
    Public Auto_Home As Boolean = False
    Public Dir As New _Punkt.Point4D(0, 0, 1)
    Public Feed1 As Double = 20
    Public Feed2 As Double = 3
    Public Back_Off As Double = 5
    Public LR_Offset As Double = 0
    Public Precise_Switch As Boolean = True
    Public TravelLimitEnabled As Boolean = False
    Public TravelLimit As New _Punkt.Point4D(1000)

    Public Park_A_Home As Boolean = False
    Public Park_A_Controller_Start As Boolean = False
    Public Park_A_Prog_End As Boolean = False
    Public Park_A_M00 As Boolean = False
    Public Park_Pos As _Punkt.Point4D

    Public Sub SyncSettings(ByVal s As c_Setting)
        s.Comment("Homing")
        s.SyncString(Order, "Home Order")
        s.SyncBool(Auto_Home, "Home auto")
        ' Dir gets 0 and 1 here, and TravelLimit 0 and 10000 below, in the trailing argument slots
        ' that other calls use for low and high bounds.
        s.SyncPoint(Dir, "Home dir", 0, 1)
        s.SyncDouble(Feed1, "Home F1", , 0.1, 1000)
        s.SyncDouble(Feed2, "Home F2", , 0.1, 1000)
        s.SyncDouble(Back_Off, "Home back off")
        s.SyncDouble(LR_Offset, "Home left right difference")
        s.SyncBool(Precise_Switch, "Home switch precise")
        s.Comment()

        s.Comment("Travel limit")
        ' Tool_Measure reads .REF.TravelLimitEnabled to decide whether it probes down by the
        ' current Z or by 1000.
        s.SyncBool(TravelLimitEnabled, "Travel limit enabled")
        s.SyncPoint(TravelLimit, "Travel limit", 0, 10000)
        s.SyncBool(Park_A_Home, "Park after homing")
        s.SyncBool(Park_A_Controller_Start, "Park after controller start")
        s.SyncBool(Park_A_Prog_End, "Park after CNC program end")
        s.SyncBool(Park_A_M00, "Park after M00 M01")
        s.SyncPoint(Park_Pos, "Parking pos")
        s.Comment()
    End Sub
End Class
End Namespace
