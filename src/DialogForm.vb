' A fixed-border dialog base form that is shown owned by a given control, centered on it and kept
' out of the taskbar. Anzeigen records the owner and shows the form modal or modeless, or only
' restores its window state when it is already visible. The title comes from Ü applied to
' SourceText, set on Load and again whenever Global_Events.Translate fires. Closing normally just
' hides the form, and the owner is then brought to the front again.
Imports Calleza.ControlFields
Imports System.ComponentModel

Namespace Calleza
Public Class DialogForm : Inherits Form

#Region "Properties"

  <DisplayName("_01_CT")>
  Public Property ConfigText As String = ""
  <DisplayName("_02_ST")>
  Public Property SourceText As String = ""

#End Region 'Properties

  Public Sub New()
    MyBase.New()

    MaximizeBox = False
    MinimizeBox = False
    KeyPreview = True
    ShowInTaskbar = False
    StartPosition = FormStartPosition.CenterParent

    ForeColor = Color.Black
    BackColor = Color.White

    FormBorderStyle = FormBorderStyle.FixedDialog
    AutoScaleMode = Windows.Forms.AutoScaleMode.None
    Font = Font_Def 'Font muss vor der Übergabe von Parent festgelegt sein, damit alle Controls diesen Font übernehmen 
  End Sub

#Region "Internes"

  ''' <summary>
  ''' Two Shift messages whose LParam is 2752513, the second while Last_Shift_Press.Sekunden is
  ''' below 0.5, open the F1 tip just as F1 does. Any other Shift message clears the stored press.
  ''' Arrow keys are swallowed while no control is active.
  ''' </summary>
  Protected Overrides Function ProcessCmdKey(ByRef M As Message, K As Keys) As Boolean
    If K.ToString.Enthält("shift") Then
      If M.LParam = 2752513 Then
        If Last_Shift_Press.Sekunden < 0.5 Then
          ShowF1Tip()
        Else
          Last_Shift_Press = Now()
        End If
      Else
        Last_Shift_Press = Nothing
      End If
    End If
    If K.IsInArray(Keys.Left, Keys.Right, Keys.Up, Keys.Down) AndAlso ActiveControl Is Nothing Then
      Return True
    ElseIf K = Keys.F1 Then
      ShowF1Tip()
      Return True
    End If
    Return MyBase.ProcessCmdKey(M, K)
  End Function

  Private Sub Translation()
    Text = Ü(SourceText, Nothing)
  End Sub

  Private Sub _L(o As Object, e As EventArgs) Handles Me.Load
    If Not DesignMode Then Translation()
    AddHandler Global_Events.Translate, AddressOf Translation
  End Sub

  ''' <summary>
  ''' Owner from the last Anzeigen call, used to bring it back to the front once this form hides.
  ''' </summary>
  Private P As Control

  Public Sub Anzeigen(P As Control, Optional Modal As Boolean = False, Optional Topmost As Boolean = False)
    Try
      ' A disposed form, or a missing or disposed owner, returns silently, and any exception from
      ' showing is swallowed.
      If IsDisposed OrElse P Is Nothing OrElse P.IsDisposed Then
        Exit Sub
      End If
      Me.P = P
      Me.TopMost = Topmost
      If Visible Then
        WindowState = FormWindowState.Normal
      ElseIf Modal Then
        ShowDialog(P)
      Else
        Show(P)
      End If
    Catch ex As Exception
    End Try
  End Sub

  Private Sub _VC(o As Object, e As EventArgs) Handles MyBase.VisibleChanged
    Send_Drop_Up()
    If Visible Then
      BringToFront()
    Else
      Mausblock = Now()
    End If
    If Not Visible AndAlso P IsNot Nothing AndAlso Not Prog_Is_Closing Then
      P.BringToFront()
    End If
  End Sub

  Private Sub _LCSC(o As Object, e As EventArgs) Handles Me.SizeChanged, Me.LocationChanged
    Send_Drop_Up()
  End Sub

  Private Sub _DA(o As Object, e As EventArgs) Handles Me.Deactivate
    If ActiveControl Is Nothing Then Send_Drop_Up()
  End Sub

  Private Sub _DLG_Closing(o As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
    Send_Drop_Up()
    ' Closing is cancelled, unless the program itself is closing or the form is modal (a modal
    ' form is only hidden by its close, which also enables again the forms ShowDialog disabled).
    e.Cancel = Not Prog_Is_Closing AndAlso Not Modal
    Visible = False
  End Sub

#End Region 'Internes

End Class

End Namespace
