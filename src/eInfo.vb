' Describes one UI event, such as a value change with its old and new value. Every instance is
' recorded in Event_History, with an id taken from Event_Counter as it is built.
Namespace Calleza
Public Class eInfo

    Public EventId As Integer = 0

    Public Sender As Object = Nothing
    Public Name As String = ""
    Public ContentType As String = ""
    Public SubType As String = ""
    Public Value As Double = 0
    Public V_Old As Double = 0
    Public ValueDelta As Double = 0

    Public Index As Integer = -1
    Public TXT As String = ""
    Public Tag_S As String = ""
    Public Tag_I As Integer = -1
    Public Tag_O As Object = Nothing

    Public Aktiv As Boolean = False

    Public Spalte As Integer = 0
    Public Spalte_Tag_S As String = ""

    Public Button As MouseButtons
    Public EVNT As UiEvent = UiEvent.None

    Sub New(Sender As Object, Name As String, Optional CT As String = "", Optional ST As String = "", Optional V As Double = 0, Optional V_Old As Double = 0, Optional TXT As String = "")

        EventId = IntHelper.Post_Inc(Event_Counter, 1, Integer.MaxValue)

        Me.Sender = Sender
        Me.Name = Name
        Me.ContentType = CT
        Me.SubType = ST
        Me.Value = V
        Me.V_Old = V_Old
        ' ValueDelta is fixed at construction; changing Value or V_Old later does not update it.
        Me.ValueDelta = V - V_Old
        Me.TXT = TXT

        ' Registration happens in this constructor, which the other two chain to, so every
        ' instance lands in the history.
        Event_History.Add(Me)

    End Sub

    Sub New(O As Object, Optional V As Double = 0, Optional V_Old As Double = 0, Optional TXT As String = "")
        ' O is late bound, so it must expose Name, ConfigText and SourceText members or this call fails at run
        ' time.
        Me.New(O, O.Name, O.ConfigText, O.SourceText, V, V_Old, TXT)
    End Sub

    Sub New(O As Object, EVNT As UiEvent)
        Me.New(O)
        ' EVNT is set after chaining, so among the constructors only this one sets it to something
        ' other than UiEvent.None.
        Me.EVNT = EVNT
    End Sub


End Class
End Namespace
