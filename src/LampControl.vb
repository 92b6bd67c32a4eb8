' Shows a lamp image for the Checked property and a tooltip while the pointer is over the control.
' Two bitmaps are rendered ahead of time, so Paint only picks one and draws it at the origin.
' Resize_Me re-renders both at the control's current size. It runs when Adjust_Width or
' Adjust_Height get a new value, when the global Translate event fires, and from the ST_P
' constructor. The parameterless constructor subscribes to Global_Events.Translate, and the other
' constructors chain to it first. The Disposed handler removes that subscription.
Namespace Calleza
Public Class LampControl
    Inherits cB_USER
    Private ST_P As String = Nothing
    Private My_SZ As New Size(-1, -1)
    Private _Checked As Boolean = False
    ''' <summary>
    ''' Both bitmaps start at 20 by 20 and keep that size until the first Resize_Me call replaces
    ''' them.
    ''' </summary>
    Private BMP_Lamp_on As Bitmap = Renderhelper.Render_BMP("Lamp", 20, 20, True, 0, True)
    Private BMP_Lamp_off As Bitmap = Renderhelper.Render_BMP("Lamp", 20, 20, False, 0, True)

    Public Sub New()
        DoubleBuffered = True
        AddHandler Global_Events.Translate, AddressOf Translate 'Größe anpassen
    End Sub

    Public Sub New(Name$, CT$, ST$, LO$, Optional Parent As Control = Nothing)
        Me.New
        Me.Name = Name
        Me.ConfigText = CT
        Me.SourceText = ST
        Me.LayoutKey = LO
        ' This constructor does not call Resize_Me, so the lamp keeps its 20 by 20 bitmaps until a
        ' Translate event or an Adjust call.
        NominalSize = New Size(ControlFields.H_Base, ControlFields.H_Base)
        If Parent IsNot Nothing Then Parent.Controls.Add(Me)
    End Sub

    Public Sub New(CT$, ST$, ST_P$, Parent As Control, Optional Back_Color As Color = Nothing, Optional V As Boolean = True)
        Me.New
        Me.ConfigText = CT
        Name = CT
        Me.SourceText = ST
        Me.ST_P = ST_P
        Size = New Size(21, 20)
        NominalSize = New Size(21, 20)
        TabIndex = 0
        TabStop = False
        Resize_Me()
        If Parent IsNot Nothing Then Parent.Controls.Add(Me)
        ' Color is a structure, so an omitted Back_Color compares equal to Nothing and the
        ' inherited BackColor is kept.
        If Back_Color <> Nothing Then BackColor = Back_Color
        Visible = V
    End Sub

    Public Overloads Function Suggest_Width%()
        Return ControlFields.W_Box
    End Function

    Public Overloads Function Suggest_Height() As Object
        ' Returns W_Box, the same value as Suggest_Width, so the suggested lamp is square.
        Return ControlFields.W_Box
    End Function

    Public Overloads Sub Adjust_Width(W%)
        If IntHelper.SetIfDifferent(My_SZ.Width, W) Then Resize_Me()
    End Sub

    Public Overloads Sub Adjust_Height(H%)
        If IntHelper.SetIfDifferent(My_SZ.Height, H) Then Resize_Me()
    End Sub

    Public Sub Resize_Me()
        ControlFields.U(Me, -1, -1, My_SZ.ScaledWidth(NominalSize), My_SZ.ScaledHeight(NominalSize), TriState.UseDefault, TriState.UseDefault, Nothing, Nothing, "NONE")
        ' Paint draws these at their own size without scaling, so they must be re-rendered
        ' whenever Width or Height changes.
        BMP_Lamp_on = Renderhelper.Render_BMP("Lamp", Width, Height, True, 0, True)
        BMP_Lamp_off = Renderhelper.Render_BMP("Lamp", Width, Height, False, 0, True)
    End Sub

    <ComponentModel.Browsable(False), ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Checked As Boolean
        Get
            Return _Checked
        End Get
        Set(V As Boolean)
            ' Repaints only when SetIfDifferent reports a change, so setting the same state twice
            ' does not redraw.
            If _Checked.SetIfDifferent(V) Then Refresh()
        End Set
    End Property

    Private Sub _P(o As Object, e As PaintEventArgs) Handles MyBase.Paint
        e.Graphics.DrawImage(_Checked.SelectBitmap(BMP_Lamp_on, BMP_Lamp_off), 0, 0)
    End Sub

    Private Sub Translate()
        Resize_Me()
    End Sub

    Private Sub _ME(o As Object, e As EventArgs) Handles MyBase.MouseEnter 'Hin- / rausmausen
        If Get_Props.No_Tip Then Exit Sub
        Tip(SourceText, ST_P)
    End Sub

    Private Sub _ML(o As Object, e As EventArgs) Handles MyBase.MouseLeave
        Tip_Hide(False)
    End Sub

    Private Sub _Disposed(o As Object, e As EventArgs) Handles MyBase.Disposed
        ' Without this, the global event would keep calling Resize_Me on a disposed control.
        RemoveHandler Global_Events.Translate, AddressOf Translate
    End Sub
End Class
End Namespace
