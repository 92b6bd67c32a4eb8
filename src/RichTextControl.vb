' A RichTextBox that keeps Tab as input, selects all on Ctrl+A, and reports its full text after
' every key release. The text goes to its own Changed event and to Global_Events.Send_Change. Font
' scale, weight and monospace come from layout props found by LayoutKey. They are applied on each
' global Translate event and whenever the control becomes visible.
Namespace Calleza
Public Class RichTextControl
    Inherits RichTextBox
    Private _LYO$ = ""
    Public Props As _Props

    Public Sub New()
        AddHandler Global_Events.Translate, AddressOf Translate
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then RemoveHandler Global_Events.Translate, AddressOf Translate
        MyBase.Dispose(disposing)
    End Sub

    Private Sub Translate()
        ' Get_Props is called three times here, but only the first call that finds Loaded false
        ' does the lookup.
        ControlFields.Update_Font(Me, Get_Props.Scale, Get_Props.Bold, Get_Props.Mono)
    End Sub

    Protected Overrides Function IsInputKey(Key As Keys) As Boolean
        ' Claiming Tab as an input key keeps it from moving focus, so a tab is typed into the
        ' text.
        If Key = Keys.Tab Then Return True
        Return MyBase.IsInputKey(Key)
    End Function

    Private Sub _KD(o As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.A AndAlso KEY_CTRL() Then SelectAll()
    End Sub

    Private Sub _KU(o As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        ' Fires on every key release, including arrows and modifiers, so listeners may get the
        ' same Text repeatedly.
        RaiseEvent Changed(New eInfo(Me, 0, 0, "") With {.TXT = Text})
        Global_Events.Send_Change(New eInfo(Me, 0, 0, "") With {.TXT = Text})
    End Sub

    Private Sub _VC(o As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' Reapplies the font whenever the box is shown, covering Translate events missed or layout
        ' props changed while hidden.
        If Visible Then Translate()
    End Sub

    <ComponentModel.DisplayName("_04_LO")> 'Eigenschaftsfenster
    Public Property LayoutKey As String
        Get
            Return _LYO
        End Get
        Set(value As String)
            _LYO = value
        End Set
    End Property

    Public Function Get_Props() As _Props
        ' Props are loaded from LayoutKey once. Changing LayoutKey after Loaded is set does not reload them.
        If Not Props.Loaded Then Props = ControlFields.Get_Props(LayoutKey)
        Return Props
    End Function

    <ComponentModel.DisplayName("_01_CT")> 'Eigenschaftsfenster
    Public Property ConfigText As String = ""

    <ComponentModel.DisplayName("_02_ST")>
    Public Property SourceText As String = ""

    Public Event Changed(e As eInfo)

    Private Sub _ME(o As Object, e As EventArgs) Handles MyBase.MouseEnter 'ToolTip
        Tip(SourceText, "")
    End Sub

    Private Sub _ML(o As Object, e As EventArgs) Handles MyBase.MouseLeave
        Tip_Hide(False)
    End Sub
End Class
End Namespace
