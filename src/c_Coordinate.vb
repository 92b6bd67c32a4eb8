Namespace Calleza
''' <summary>
''' Output format of one G-code word (axis, arc offset, feed, speed or line number). The key given
''' to New names the setting keys and the DLG_PP controls, Name is the letter written.
''' </summary>
Public Class c_Coordinate
    Private ReadOnly Key As String
    Public Name As String
    Public Enable As Boolean = True
    ''' <summary>Written on every line, not only when its text changes.</summary>
    Public Repeat As Boolean = False
    ''' <summary>Place in the line; equal orders keep the order in which the words are added.</summary>
    Public Order As Integer = 2
    Public Scale As Double = 1
    ''' <summary>Number format; empty takes the unit's format.</summary>
    Public Format As String = ""

    Public Sub New(Key As String)
        Me.Key = Key
        Name = Key
    End Sub

    Public Sub SaveSettings(L As c_Setting)
        L.SyncString(Name, Key & " name", Nothing)
        L.SyncBool(Enable, Key & " enable", Nothing)
        L.SyncBool(Repeat, Key & " repeat", Nothing)
        L.SyncDouble(Order, Key & " order", Nothing, Double.MinValue, Double.MaxValue, False)
        L.SyncDouble(Scale, Key & " scale", Nothing, Double.MinValue, Double.MaxValue, False)
        L.SyncString(Format, Key & " format", Nothing)
    End Sub

    ''' <summary>R true copies the DLG_PP controls of this key into the fields, R false fills them.</summary>
    Public Sub RW_Controls(R As Boolean)
        ControlFields.S(DLG_PP, "PP_EDT_Name_" & Key, Name, R)
        ControlFields.B(DLG_PP, "PP_CHK_Enable_" & Key, Enable, R)
        ControlFields.B(DLG_PP, "PP_CHK_Repeat_" & Key, Repeat, R)
        ControlFields.D(DLG_PP, "PP_UD_Order_" & Key, Order, R)
        ControlFields.D(DLG_PP, "PP_UD_Scale_" & Key, Scale, R)
        ControlFields.S(DLG_PP, "PP_EDT_Format_" & Key, Format, R)
    End Sub
End Class
End Namespace
