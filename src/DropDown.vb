' Provides a drop-down control that paints its own text box and arrow, and shows its choices in a
' borderless, topmost popup form that holds an EntryList. Update_Liste rebuilds the entries from
' the source chosen by Kind, such as tools, fonts, serial ports, languages, units, presets from
' Items, parameter sets or machine inputs and outputs. It runs before each popup and each width
' measurement. When the list reports a choice, LST_Changed copies its text, hides the popup and
' raises Changed followed by the global change event. Handlers for translation, closing all popups
' and tool changes are attached in the base constructor and removed in _Disposed.
Imports System.ComponentModel

Namespace Calleza
Public Class DropDown

    ''' <summary>
    ''' The other constructors chain here, so each instance attaches its three global handlers
    ''' exactly once, matching the three removals in _Disposed.
    ''' </summary>
    Sub New()
        MyBase.New()
        InitializeComponent()
        Me.DoubleBuffered = True
        Me.ForeColor = Color.Black
        Me.BackColor = Color.White
        AddHandler Global_Events.Translate, AddressOf Translate
        AddHandler Global_Events.Drop_Up, AddressOf Drop_Up_Event
        AddHandler Global_Events.Tool_Change, AddressOf Tool_Change_Event
    End Sub

    ''' <summary>
    ''' Typ defaults to Presets here, while the Kind property itself defaults to Normal. A given
    ''' Handler is attached to Changed, and a given Parent receives the control at the end, after
    ''' all fields are set.
    ''' </summary>
    Sub New(Name As String, CT As String, ST As String, LO As String, Optional Typ As ResourceKind = ResourceKind.Presets, Optional Parent As Control = Nothing, Optional Handler As [Delegate] = Nothing)
        Me.New()
        Me.Name = Name
        Me.ConfigText = CT
        Me.SourceText = ST
        Me.LayoutKey = LO
        Me.Kind = Typ
        Me.NominalSize = New Size(100, ControlFields.H_Base)
        Me.TabIndex = 100
        If Handler IsNot Nothing Then AddHandler Me.Changed, Handler
        If Parent IsNot Nothing Then Parent.Controls.Add(Me)
    End Sub

    ''' <summary>
    ''' CT serves as both the control name and ConfigText, and L is handed to ControlFields.U as the
    ''' length.
    ''' </summary>
    Public Sub New(X As Integer, Y As Integer, L As Integer, ST As String, CT As String, Optional Typ As ResourceKind = ResourceKind.Presets)
        Me.New
        Me.Name = CT
        Me.SourceText = ST
        Me.ConfigText = CT
        Me.Kind = Typ
        ControlFields.U(Me, X, Y, L, -1, TriState.UseDefault, TriState.UseDefault, Nothing, Nothing, "NONE")
    End Sub

    ''' <summary>
    ''' Entries is created with the control, but on the first Drop_Down it is placed inside the
    ''' popup form WND rather than in this control.
    ''' </summary>
    Public Entries As New EntryList

    ''' <summary>
    ''' Resizing on each show lets font or size changes made while hidden take effect.
    ''' </summary>
    Private Sub _VC(o As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then Resize_Me()
    End Sub

    ''' <summary>
    ''' Both dimensions start at -1 until Adjust_Width or Adjust_Height store a value; Resize_Me
    ''' passes this size with NominalSize to ScaledWidth.
    ''' </summary>
    Private My_SZ As New Size(-1, -1)
    ''' <summary>
    ''' Rebuilds the list first so the measurement reflects current content. When Measure_All is
    ''' set, it takes the widest first-cell text in its own cell font, then compares the current
    ''' Text and adds the arrow box width. For example, a widest entry of 80 and Text of 60 give 80
    ''' + W_Box.
    ''' </summary>
    Public Function Suggest_Width() As Integer
        Update_Liste()
        Dim w As Integer
        If Get_Props.Measure_All Then
            For Each a In Me.Entries.Zeilen
                w.SetIfHigher(Str_W(a.Zellen(0).Data, a.Zellen(0).Font(Me.Font)))
            Next
        End If
        w.SetIfHigher(Str_W(Text, Font))
        Return w + ControlFields.W_Box()
    End Function

    Public Function Suggest_Height()
        Return ControlFields.H_Def()
    End Function

    Public Sub Adjust_Width(W As Integer)
        ' SetIfDifferent only triggers a resize when the stored width actually changes, which
        ' avoids repeated layout.
        If My_SZ.Width.SetIfDifferent(W) Then Resize_Me()
    End Sub

    Public Sub Adjust_Height(H As Integer)
        If My_SZ.Height.SetIfDifferent(H) Then Resize_Me()
    End Sub

    ''' <summary>
    ''' The height always comes from H_Def; only the width depends on My_SZ and NominalSize.
    ''' </summary>
    Public Sub Resize_Me()
        ControlFields.Update_Font(Me, 1, False, False)
        ControlFields.U(Me, -1, -1, My_SZ.ScaledWidth(NominalSize), ControlFields.H_Def, TriState.UseDefault, TriState.UseDefault, Nothing, Nothing, "NONE")
    End Sub

    <DisplayName("_10_Typ")> Property Kind As ResourceKind = ResourceKind.Normal
    ''' <summary>
    ''' Semicolon-separated list read only when Kind is Presets.
    ''' </summary>
    <DisplayName("_11_Items")> Property Items As String = ""

    ''' <summary>
    ''' A language change can alter fonts and texts, so the control re-measures itself.
    ''' </summary>
    Private Sub Translate()
        Resize_Me()
    End Sub

    Public Event Changed(e As eInfo)
    ''' <summary>
    ''' Local subscribers are notified before the application-wide event.
    ''' </summary>
    Private Sub Send_Change(e As eInfo)
        RaiseEvent Changed(e)
        Global_Events.Send_Change(e)
    End Sub

    Public Sub Add(S As List(Of String))
        For Each a In S
            Add(a)
        Next
    End Sub

    Public Sub Add(S() As String)
        For Each a In S
            Add(a)
        Next
    End Sub

    ''' <summary>
    ''' Forwards to Add_Zeile, whose argument order differs, so the parameters are reordered here.
    ''' Rows with Selectable False serve as section headers in the lists below.
    ''' </summary>
    Public Sub Add(S As String, Optional T_O As Object = Nothing, Optional T_S As String = "", Optional T_I As Integer = -1, Optional Font As String = "Segoe UI", Optional Farbe As Color = Nothing, Optional Einrückung As Integer = 0, Optional Selectable As Boolean = True)
        Me.Entries.Add_Zeile(S, Einrückung, T_S, T_O, T_I, Farbe, Font, Selectable)
    End Sub

    Public Sub AddIf(B As Boolean, S As String, Optional T_O As Object = Nothing, Optional T_S As String = "", Optional T_I As Integer = -1, Optional Font As String = "Segoe UI", Optional Farbe As Color = Nothing, Optional Einrückung As Integer = 0, Optional Selectable As Boolean = True)
        If B Then Add(S, T_O, T_S, T_I, Font, Farbe, Einrückung, Selectable)
    End Sub

    ''' <summary>
    ''' Enthält compares the text and all three tags, so the same text with different tags is still
    ''' added.
    ''' </summary>
    Public Sub AddIfAbsent(S As String, Optional T_O As Object = Nothing, Optional T_S As String = "", Optional T_I As Integer = -1, Optional Font As String = "Segoe UI", Optional Farbe As Color = Nothing, Optional Einrückung As Integer = 0, Optional Selectable As Boolean = True)
        AddIf(Not Me.Entries.Enthält(S, T_O, T_S, T_I), S, T_O, T_S, T_I, Font, Farbe, Einrückung, Selectable)
    End Sub

    ''' <summary>
    ''' Tab_Key_Handling gets the key first; only keys it does not consume reach the base class.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef M As Message, ByVal K As Keys) As Boolean
        If Tab_Key_Handling(Me, K) Then
            Return True
        Else
            Return MyBase.ProcessCmdKey(M, K)
        End If
    End Function

    ''' <summary>
    ''' The text box spans Width-2-Height, leaving a square of side Height on the right for the
    ''' arrow image. With Width 150 and Height 24, the box is 124 wide and the arrow starts at x
    ''' 125. In design mode SourceText is shown instead of Text.
    ''' </summary>
    Private Sub _P(o As Object, e As PaintEventArgs) Handles Me.Paint
        With e.Graphics
            .Make_HQ()
            Using TB_Brush As New SolidBrush(Me.Get_Props.TB_Color)
                .FillRectangle(TB_Brush, 0, 0, Me.Width - 2 - Me.Height, Me.Height - 1)
            End Using
            .DrawRectangle(Pens.Black, 0, 0, Me.Width - 2 - Me.Height, Me.Height - 1)

            If Me.Get_Props.Align = Alignment.L Then .DrawString(Me.DesignMode.SelectText(SourceText, Text), Me.Font, Brushes.Black, 0, 0)

            If Me.Get_Props.Align = Alignment.R Then .DrawString(Me.DesignMode.SelectText(SourceText, Text), Me.Font, Brushes.Black, Me.Width - ControlFields.W_Box(), 0, Rechtsbündig)

            .DrawImage(Render_BMP("DN", Me.Height, Me.Height, Mouse_Inside, 0, True), Me.Width - Me.Height - 1, 0)
        End With
    End Sub

    ''' <summary>
    ''' Clicking toggles: the popup opens if it was never created or is hidden, otherwise it closes.
    ''' </summary>
    Private Sub Drop()
        If WND Is Nothing OrElse WND.Visible = False Then
            Drop_Down()
        Else
            Drop_Up()
        End If
    End Sub

    Private WND As Form
    ''' <summary>
    ''' Closes every open drop-down through the global event, this one included, and pumps messages
    ''' twice so those hides are processed before the list is rebuilt.
    ''' </summary>
    Public Sub Drop_Down()
        Global_Events.Send_Drop_Up()
        Application.DoEvents()
        Application.DoEvents()
        Tip_Hide(False)
        Update_Liste()

        Dim Pos = Me.PointToScreen(New Point)
        If WND Is Nothing Then
            ' The handler is attached only together with the one-time creation of WND, so repeated
            ' drops do not subscribe LST_Changed again.
            AddHandler Entries.Changed, AddressOf LST_Changed
            WND = New Form With
                {
                    .StartPosition = FormStartPosition.Manual,
                    .AutoScaleMode = AutoScaleMode.None,
                    .FormBorderStyle = FormBorderStyle.None,
                    .ShowIcon = False,
                    .ShowInTaskbar = False,
                    .BackColor = Color.White,
                    .TopMost = True
                }
            WND.Controls.Add(Entries)
            Entries.Props.FWD = Props.FWD
            Entries.Name = Me.Name
            Entries.ConfigText = ConfigText
            Entries.BackColor = Get_Props.TB_Color
        End If

        Entries.Prepare_Dropdown(Me, Me.Width)

        ' If the popup would run past the screen height with a 25 pixel margin, it is moved up.
        ' With screen height 1080, Pos.Y 900, Height 24 and list 200, the sum of 1149 exceeds
        ' 1080, so Pos.Y becomes 831 and the popup spans 855 to 1055.
        If Pos.Y + Me.Height + Entries.Height + 25 > System.Windows.Forms.Screen.FromControl(Me).Bounds.Height Then
            Pos.Y = System.Windows.Forms.Screen.FromControl(Me).Bounds.Height - Entries.Height - Me.Height - 25
        End If

        ' Right edges are aligned: a 200 wide list under a 150 wide control starts 50 pixels to
        ' the left.
        ControlFields.U(WND, Pos.X - (Entries.Width - Width), Pos.Y + Me.Height, Entries.Width, Entries.Height, TriState.True, TriState.UseDefault, Nothing, Nothing, "NONE")

        Entries.Scroll_To_Selection()

        ' Outside CNC mode, tool lists also scroll the main window's tool list to the selected
        ' tool.
        If Not CNC_Mode() AndAlso Kind.IsInArray(ResourceKind.Tools, ResourceKind.Tools_Empty) AndAlso TLS.Tool_Exists(Selected_Text) Then mw.MW_LST_Tools.Scroll_To_Tool(Selected_Text, True)
    End Sub

    ''' <summary>
    ''' Acts only while the popup is visible, so the global Drop_Up event is harmless for closed
    ''' controls.
    ''' </summary>
    Public Sub Drop_Up()
        If WND IsNot Nothing AndAlso WND.Visible Then
            WND.Hide()
            FWD(UiEvent.Drop_Up)
            If Not CNC_Mode() AndAlso Kind.IsInArray(ResourceKind.Tools, ResourceKind.Tools_Empty) Then
                mw.MW_LST_Tools.Highlight_Tool = ""
                mw.MW_LST_Tools.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the event with this control's identity and closes the popup before Changed is raised,
    ''' so handlers see it already closed; focus then returns to the control.
    ''' </summary>
    Sub LST_Changed(e As eInfo)
        Text = e.TXT
        e.Name = Me.Name
        e.ContentType = ConfigText
        e.Sender = Me
        Drop_Up()
        Send_Change(e)
        Me.Refresh()
        Me.Focus()
    End Sub

    Public Sub Clear()
        Entries.Clear()
    End Sub

    Public Sub Sort()
        Entries.Sort(0, 0)
    End Sub

    ''' <summary>
    ''' Nothing and Integer.MinValue mean "not given". The list is rebuilt first, then the given
    ''' selectors are applied in order, with a later one overriding an earlier one, and Text is
    ''' taken from the result.
    ''' </summary>
    Private Sub Set_Liste(Optional Tag_O As Object = Nothing, Optional Tag_S As String = Nothing, Optional Tag_I As Integer = Integer.MinValue, Optional Zeile As Integer = Integer.MinValue)
        Update_Liste()
        If Tag_O IsNot Nothing Then Entries.Set_Tag_O(Tag_O, False)
        If Tag_S IsNot Nothing Then Entries.Set_Tag_S(Tag_S, False)
        If Tag_I <> Integer.MinValue Then Entries.Set_Tag_I(Tag_I, False)
        If Zeile <> Integer.MinValue Then Entries.Set_Zeile(Zeile, False)
        Text = Entries.Selected_Text
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Clears both row and column selection and blanks the shown text without raising Changed.
    ''' </summary>
    Public Sub Deselect()
        Entries.I_Zeile = -1
        Entries.I_Spalte = -1
        Text = ""
    End Sub

    Public Sub Set_Tag_O(V As Object)
        Set_Liste(V)
    End Sub

    Public Sub Set_Tag_S(V As String)
        Set_Liste(Nothing, V)
    End Sub

    Public Sub Set_Tag_I(V As Integer)
        Set_Liste(Nothing, Nothing, V)
    End Sub

    Public Sub Set_Index(V As Integer)
        Set_Liste(Nothing, Nothing, Integer.MinValue, V)
    End Sub

    Public Function Selected_Tag_S() As String
        Return Entries.Selected_Tag_S
    End Function

    Public Function Selected_Tag_I() As Integer
        Return Entries.Selected_Tag_I
    End Function

    Public Function Selected_Text() As String
        Return Entries.Selected_Text
    End Function

    Public Function Selected_Index() As Integer
        Return Entries.I_Zeile
    End Function

    Public Function Tag_S_Exists(S As String) As Boolean
        Return Entries.Tag_S_Exists(S)
    End Function

    ''' <summary>
    ''' The selected row is remembered by position, not by text, and restored after refilling. Kind
    ''' Normal keeps the entries the caller added; every other kind is cleared and refilled.
    ''' </summary>
    Public Sub Update_Liste()
        Dim Current As Integer = Entries.I_Zeile
        If Kind <> ResourceKind.Normal Then Clear()
        Select Case Kind
            Case ResourceKind.Tools, ResourceKind.Tools_Empty, ResourceKind.Tools_Gravur, ResourceKind.Tools_Normal
                For Each a In TLS.Items
                    ' Tools and Tools_Empty show every tool. Tools_Gravur shows engraving or
                    ' chamfer tools with a tip diameter of at most 0.1, and Tools_Normal shows
                    ' only normal tools. The tool name is both text and Tag_S.
                    AddIf(If(Kind.IsInArray(ResourceKind.Tools, ResourceKind.Tools_Empty), True, If(Kind = ResourceKind.Tools_Gravur, a.Kind.IsInArray(ToolType.Gravur, ToolType.Fase) AndAlso Tool_Wrapper.T_Tip_Dia(a.Name) <= 0.1, If(Kind = ResourceKind.Tools_Normal, a.Kind = ToolType.Normal, False))), a.Name, Nothing, a.Name)
                Next
                ' The extra entry is added after all tools, so it ends up last.
                If Kind = ResourceKind.Tools_Empty Then Add(M_Sprache.Ü("No_Tool", Nothing))

            Case ResourceKind.Fonts
                ' Blue, non-selectable header rows split single-stroke fonts from installed system
                ' fonts.
                Add(M_Sprache.Ü("Single_Stroke_Fonts", Nothing),, "", -1, "Segoe UI", Color_Blau, 0, False)
                For Each a In List_Res("Font_")
                    ' Keeps the text after the first underscore and turns the remaining
                    ' underscores into spaces, so "Font_A_B" becomes "A B". Each entry is drawn in
                    ' its own font.
                    a = Strings.Ab_First(a, "_"c, False).Replace("_", " ")
                    Add(a, , a, , a)
                Next
                For Each a In List_Files(AppPaths.Dirs.Fonts, "*.dat", True, True, System.IO.SearchOption.TopDirectoryOnly, False, False, False, "")
                    a = Strings.File_Name(a)
                    Add(a, , a, , a)
                Next

                Add(M_Sprache.Ü("Regular_Fonts", Nothing),, "", -1, "Segoe UI", Color_Blau, 0, False)
                Using F As New System.Drawing.Text.InstalledFontCollection()
                    For Each a In F.Families
                        Add(a.Name, , a.Name, , a.Name)
                    Next
                End Using

            Case ResourceKind.Ports
                For Each a In System.IO.Ports.SerialPort.GetPortNames
                    Add(a, , a)
                Next
                ' With no serial ports present, a single placeholder entry is shown instead of an
                ' empty list.
                If Entries.Zeilen.Count = 0 Then _
                    Add(M_Sprache.Ü("CS_LST_Ports_None", Nothing))

            Case ResourceKind.Lng_Base, ResourceKind.Lng_User, ResourceKind.Lng_All
                If Kind = ResourceKind.Lng_All Then
                    For Each KS In c_Sprache.LNG_Sort(c_Sprache.LNG_All())
                        ' Each KS holds "name;code": the text shows "name (code)" and Tag_S holds
                        ' the code.
                        Add(Strings.FieldAt(KS, 0, ";"c, "") & " (" & Strings.FieldAt(KS, 1, ";"c, "") & ")", , Strings.FieldAt(KS, 1, ";"c, ""))
                    Next
                End If

                If Kind = ResourceKind.Lng_User Then
                    Add(M_Sprache.Ü("LST_Sprache_Full", Nothing),, "", -1, "Segoe UI", Color_Blau, 0, False)
                End If

                If Kind.IsInArray(ResourceKind.Lng_Base, ResourceKind.Lng_User) Then
                    For Each a In c_Sprache.Full
                        Add(LNG_Name(a), , a, , , , 20 * modul_paint.Scale)
                    Next
                End If

                If Kind = ResourceKind.Lng_User Then
                    Add(M_Sprache.Ü("LST_Sprache_Partial", Nothing),, "", -1, "Segoe UI", Color_Blau, 0, False)
                    For Each KS In c_Sprache.LNG_Sort(c_Sprache.LNG_Resources())
                        ' Partial translations show the translated percentage. AddIfAbsent skips a
                        ' language already listed with the same text and tags.
                        AddIfAbsent(Strings.FieldAt(KS, 0, ";"c, "") & " (" & M_Sprache.LNG_Translated(Strings.FieldAt(KS, 1, ";"c, "")) & "%)", , Strings.FieldAt(KS, 1, ";"c, ""), , , , 20 * modul_paint.Scale)
                    Next

                    Add(M_Sprache.Ü("LST_Sprache_Untranslated", Nothing),, "", -1, "Segoe UI", Color_Blau, 0, False)
                    For Each KS In c_Sprache.LNG_Sort(c_Sprache.LNG_All())
                        AddIfAbsent(Strings.FieldAt(KS, 0, ";"c, ""), , Strings.FieldAt(KS, 1, ";"c, ""), , , , 20 * modul_paint.Scale)
                    Next
                End If


            Case ResourceKind.Lengths
                List_Units(c_Units.U_Längen)

            Case ResourceKind.Lengths_Ask
                List_Units(c_Units.U_Ask_Längen)

            Case ResourceKind.LPT
                List_Enum("CS_LST_Pin_", New LineFunction)

            Case ResourceKind.Feeds
                List_Units(c_Units.U_Vorschub)

            Case ResourceKind.Spandicke
                List_Units(c_Units.U_Spandicken)

            Case ResourceKind.Encoders
                ' Iterates the enum range from ASCII to UTF32; Tag_I carries the numeric enum
                ' value.
                For a = TextEncoding.ASCII To TextEncoding.UTF32
                    Add(a.ToString, , a.ToString, CInt(a))
                Next

            Case ResourceKind.Presets
                ' A quoted item is shown literally without quotes. Otherwise it uses its own
                ' base-language translation if non-empty, else the translation of SourceText_item.
                ' For Items "A;B" with SourceText "X", "A" falls back to "X_A". IndexOf returns
                ' the first match, so duplicate items share a Tag_I.
                Dim Sub_Items As List(Of String) = Split_Str(Items, ";", False, False, False)
                For Each a1 In Sub_Items
                    Dim Idx As Integer = Sub_Items.IndexOf(a1)
                    Dim Line As String
                    If a1.Enthält("""") Then
                        a1 = Strings.Remove(a1, """")
                        Line = a1
                    ElseIf Sprache_Basis.ID_Exists(a1) AndAlso M_Sprache.Ü(a1, Nothing) <> "" Then
                        Line = M_Sprache.Ü(a1, Nothing)
                    Else
                        Line = M_Sprache.Ü(SourceText & "_" & a1, Nothing)
                    End If

                    Add(Line,, a1, Idx)
                Next

            Case ResourceKind.Paramset
                For Each a In TLS.PS_List("LIST_ALL")
                    ' The raw parameter set name becomes Tag_S, while the translated name is
                    ' shown.
                    Add(TLS.PS_Name_Translate(a), "", a)
                Next

            Case ResourceKind.CNC_Outputs
                ' The "none" entry takes row 0, so output i sits at row i+1 and is labelled from
                ' 1.
                Add(M_Sprache.Ü("OUT_LST_NONE", Nothing))
                For i = 0 To CncMachine.Outputs_Available - 1
                    Add(i + 1 & ": """ & CncMachine.OutputSettings.Name(i) & """")
                Next

            Case ResourceKind.CNC_Inputs
                Add(M_Sprache.Ü("IN_LST_NONE", Nothing))
                For i = 0 To CncMachine.Firmware.INP_CNT - 1
                    Add(i + 1 & ": """ & CncMachine.Inputs.Name(i) & """")
                Next

            Case ResourceKind.CNC_ADC_Inputs
                Add(M_Sprache.Ü("IN_LST_NONE", Nothing))
                ' Sensors are numbered from 1 and read directly by that number, unlike the
                ' zero-based inputs and outputs above.
                For i = 1 To CncMachine.Firmware.ADC_CNT
                    Add(i & ": """ & CncMachine.Sensors.Name(i) & """")
                Next
        End Select
        Entries.Set_Zeile(Current, False)
    End Sub

    ''' <summary>
    ''' Each enum value is converted through its byte value to Unit2; its name becomes Tag_S and the
    ''' value Tag_I.
    ''' </summary>
    Private Sub List_Units(L() As [Enum])
        For Each a In L
            Dim U = CType(Convert.ToByte(a), Unit2)
            Add(EH.Entries(U).Name_L, , U.ToString, U)
        Next
    End Sub

    Private Sub List_Enum(Prefix As String, E As [Enum])
        For Each a In E.List_Names
            ' The "None" member is skipped; the enum member name is kept as Tag_S.
            AddIf(Strings.Ungleich(a, "None"), M_Sprache.Ü(Prefix & a, Nothing), , a)
        Next
    End Sub

    Private Sub Drop_Up_Event()
        Drop_Up()
    End Sub

    Private Sub Tool_Change_Event()
        ' Keeps a parameter set list in step with the active set after a tool change.
        If Kind = ResourceKind.Paramset Then Set_Tag_S(TLS.ActivePs)
    End Sub

    Private Sub _MC(o As Object, e As MouseEventArgs) Handles Me.Click
        ' The translator service may consume the click, in which case no popup opens.
        If Translatorservice(Me, e) Then Exit Sub
        Drop()
    End Sub

    Dim Mouse_Inside As Boolean = False
    Private Sub _ME(o As Object, e As EventArgs) Handles Me.MouseEnter
        Mouse_Inside = True
        Me.Refresh()
    End Sub

    Private Sub _ML(o As Object, e As EventArgs) Handles Me.MouseLeave
        Mouse_Inside = False
        Me.Refresh()
    End Sub

    Private Sub _DE(o As Object, e As DragEventArgs) Handles Me.DragEnter
        ' Only tool lists accept drops, and only of integer data, which is offered as a copy.
        If Kind.IsInArray(ResourceKind.Tools, ResourceKind.Tools_Empty) Then If e.Data.GetDataPresent(GetType(Integer)) Then e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub _DragDrop(o As Object, e As DragEventArgs) Handles MyBase.DragDrop
        ' The double negation makes this the same tool-kind test as in _DE.
        If Not Kind.IsNotInArray(ResourceKind.Tools, ResourceKind.Tools_Empty) Then
            If e.Data.GetDataPresent(GetType(Integer)) Then
                ' The dropped integer is used both as the list row and as the index into TLS.Items
                ' for the tool name sent with the change.
                Dim i = CInt(e.Data.GetData(GetType(Integer)))
                Set_Index(i)
                Send_Change(New eInfo(Me, i, 0, "") With {.Tag_S = TLS.Items(i).Name})
                Drop_Up()
            End If
        End If
    End Sub

    Public Function Count() As Integer
        Return Entries.Count
    End Function

    Private _Text As String = ""
    ''' <summary>
    ''' Text is stored separately and only repaints; setting it neither selects a row nor raises
    ''' Changed.
    ''' </summary>
    Public Overrides Property Text As String
        Get
            Return _Text
        End Get
        Set(value As String)
            _Text = value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Without these removals, the global events would keep referencing and calling the disposed
    ''' control.
    ''' </summary>
    Private Sub _Disposed(o As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler Global_Events.Translate, AddressOf Translate
        RemoveHandler Global_Events.Drop_Up, AddressOf Drop_Up_Event
        RemoveHandler Global_Events.Tool_Change, AddressOf Tool_Change_Event
    End Sub
End Class
End Namespace
