Namespace Calleza
''' <summary>
''' Run-time layout of the program's controls: the layout key (LayoutKey, e.g. "X=1;Y=2;L=2;ALIGN=L")
''' places a control in a grid of columns and rows; the data exchange helpers B/D/E/I/S/... move
''' a value between a control and a setting in the direction R gives (R True reads the control).
''' </summary>
Public NotInheritable Class ControlFields

    Public Shared Dock_CTRL As Control = Nothing
    Public Shared Last_CTRL As String = ""

    Public Shared Font_Def As Font = Get_Font(1, False, False)
    Public Shared Font_L As Font = Get_Font(1.2, False, False)
    Public Shared Font_LB As Font = Get_Font(1.2, True, False)
    Public Shared Font_MLB As Font = Get_Font(1.5, True, False)
    Public Shared Font_XLB As Font = Get_Font(3, True, False)

    Private Const Hidden_Tag As String = "HIDE"

#Region "Masse und Fonts"

    Public Shared Function H_Base() As Integer
        Return 20
    End Function

    Public Shared Function H_Def() As Integer
        Return CInt(H_Base() * modul_paint.Scale)
    End Function

    ''' <summary>Height of a text box showing N lines.</summary>
    Public Shared Function H_Textbox(N As Integer) As Integer
        Return Math.Max(N, 1) * H_Def()
    End Function

    Public Shared Function W_Box() As Integer
        Return H_Def()
    End Function

    Public Shared Function Rand() As Integer
        Return CInt(4 * modul_paint.Scale)
    End Function

    ''' <summary>Point size of a font whose line is H pixels high.</summary>
    Public Shared Function Height_2_Font(H As Double) As Single
        Return CSng(Math.Max(1, H * 0.5))
    End Function

    Public Shared Function Create_Font(Size As Double, Name As String, Style As FontStyle, Optional Fallback As Font = Nothing) As Font
        Try
            Return New Font(Name, CSng(Math.Max(1, Size)), Style)
        Catch
            If Fallback IsNot Nothing Then Return Fallback
            Return New Font(FontFamily.GenericSansSerif, CSng(Math.Max(1, Size)), Style)
        End Try
    End Function

    Public Shared Function Get_Font(Scale As Double, Bold As Boolean, Mono As Boolean) As Font
        If Scale <= 0 Then Scale = 1
        Return Create_Font(Height_2_Font(H_Def() * Scale), SelectText(Mono, "Consolas", "Segoe UI"), SelectObject(Bold, FontStyle.Bold, FontStyle.Regular), Nothing)
    End Function

    Public Shared Sub Update_Font(C As Control, Scale As Double, Bold As Boolean, Mono As Boolean)
        Dim F As Font = Get_Font(Scale, Bold, Mono)
        If C.Font.Size <> F.Size OrElse C.Font.Bold <> F.Bold OrElse C.Font.Name <> F.Name Then C.Font = F
    End Sub

    Public Shared Sub Rescale_Fonts()
        Font_Def = Get_Font(1, False, False)
        Font_L = Get_Font(1.2, False, False)
        Font_LB = Get_Font(1.2, True, False)
        Font_MLB = Get_Font(1.5, True, False)
        Font_XLB = Get_Font(3, True, False)
    End Sub

#End Region

#Region "Layoutschlüssel"

    ''' <summary>
    ''' Reads a layout key: ';'-separated entries, NAME=VALUE or a bare flag, names in any case.
    ''' Numbers may use a decimal comma; TB_Color is "R,G,B".
    ''' </summary>
    Public Shared Function Get_Props(LYO As String) As _Props
        Dim P As New _Props With {.Loaded = True, .X = -1, .Y = -1, .L = 1, .H = 1, .Multi = 1, .Align = Alignment.R, .Scale = 1, .W_Min = 0, .W_Max = Integer.MaxValue, .GRP = "", .TB_Color = Color.White, .Setting_Name = ""}
        For Each Eintrag As String In (If(LYO, "")).Split(";"c)
            Dim K As String = Eintrag.Bis_First("="c).Trim.ToUpperInvariant
            Dim V As String = Ab_First(Eintrag, "="c, True).Trim
            Select Case K
                Case "X" : P.X = CInt(Num(V))
                Case "Y" : P.Y = CInt(Num(V))
                Case "L" : P.L = CInt(Num(V))
                Case "H" : P.H = CInt(Num(V))
                Case "MULTI" : P.Multi = CInt(Num(V))
                Case "ALIGN" : P.Align = CType(Strings.To_E(V, Alignment.R), Alignment)
                Case "BOLD" : P.Bold = True
                Case "MEASURE_ALL" : P.Measure_All = True
                Case "W_MIN" : P.W_Min = CInt(Num(V))
                Case "W_MAX" : P.W_Max = CInt(Num(V))
                Case "NO_TEXT" : P.No_Text = True
                Case "MEASURE" : P.Measure = True
                Case "SCALE" : P.Scale = Num(V)
                Case "SZ_MEASURE" : P.SZ_Measure = True
                Case "GRP" : P.GRP = V
                Case "TB_COLOR"
                    Dim C() As String = V.Split(","c)
                    If C.Length = 3 Then P.TB_Color = Color.FromArgb(CInt(Num(C(0))), CInt(Num(C(1))), CInt(Num(C(2))))
                Case "FWD" : P.FWD = True
                Case "FIXED_W" : P.Fixed_W = True
                Case "FIXED_H" : P.Fixed_H = True
                Case "NO_TIP" : P.No_Tip = True
                Case "MONO" : P.Mono = True
                Case "DEBUG" : P.Debug = True
                Case "SETTING" : P.Setting_Name = V
            End Select
        Next
        Return P
    End Function

    Private Shared Function Num(V As String) As Double
        Dim D As Double = 0
        Double.TryParse(V.Replace(","c, "."c), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, D)
        Return D
    End Function

    Private Shared Function Props_Of(C As Control) As _Props
        If C.GetType.GetMethod("Get_Props", Type.EmptyTypes) Is Nothing Then Return Get_Props("")
        Return CType(CObj(C).Get_Props(), _Props)
    End Function

    Private Shared Function Wert(D As Dictionary(Of Integer, Integer), K As Integer) As Integer
        Dim W As Integer = 0
        D.TryGetValue(K, W)
        Return W
    End Function

    Private Shared Function Has(C As Control, Member As String) As Boolean
        Return C.GetType.GetMember(Member).Length > 0
    End Function

#End Region

#Region "Platzieren"

    ''' <summary>
    ''' Sets position, size, visibility, enabled state, colours and text of C. -1, UseDefault,
    ''' Nothing and "NONE" leave the value as it is. A control made visible loses its hide tag; placing
    ''' a control that Tag marked hidden shows it.
    ''' </summary>
    Public Shared Sub U(C As Control, Optional X As Integer = -1, Optional Y As Integer = -1, Optional W As Integer = -1, Optional H As Integer = -1, Optional V As TriState = TriState.UseDefault, Optional E As TriState = TriState.UseDefault, Optional BC As Color = Nothing, Optional FC As Color = Nothing, Optional T As String = "NONE")
        If C Is Nothing Then Exit Sub
        If V = TriState.UseDefault AndAlso (X <> -1 OrElse Y <> -1) AndAlso TypeOf C.Tag Is String AndAlso CStr(C.Tag) = Hidden_Tag Then V = TriState.True
        Dim B As Rectangle = C.Bounds
        If X <> -1 Then B.X = X
        If Y <> -1 Then B.Y = Y
        If W >= 0 Then B.Width = W
        If H >= 0 Then B.Height = H
        If B <> C.Bounds Then C.Bounds = B
        If V <> TriState.UseDefault Then
            C.Visible = (V = TriState.True)
            C.Tag = If(V = TriState.True, "", Hidden_Tag)
        End If
        If E <> TriState.UseDefault Then C.Enabled = (E = TriState.True)
        If BC <> Nothing AndAlso C.BackColor <> BC Then C.BackColor = BC
        If FC <> Nothing AndAlso C.ForeColor <> FC Then C.ForeColor = FC
        If T <> "NONE" AndAlso C.Text <> T Then C.Text = T
    End Sub

    Public Shared Sub U(C() As Control, Optional X As Integer = -1, Optional Y As Integer = -1, Optional W As Integer = -1, Optional H As Integer = -1, Optional V As TriState = TriState.UseDefault, Optional E As TriState = TriState.UseDefault, Optional BC As Color = Nothing, Optional FC As Color = Nothing, Optional T As String = "NONE")
        For Each K As Control In C
            U(K, X, Y, W, H, V, E, BC, FC, T)
        Next
    End Sub

    Public Shared Function Dock_X(C As Control) As Integer
        Return C.Right + Rand()
    End Function

    Public Shared Function Dock_Y(C As Control) As Integer
        Return C.Top
    End Function

    ''' <summary>
    ''' Shows the buttons one below the other from X, Y (a new column when Limit_Y is reached) and
    ''' marks the one whose ConfigText names E as active; that one becomes Dock_CTRL.
    ''' </summary>
    Public Shared Sub Stack_BTNs(BTNs() As ImageButton, X As Integer, Y As Integer, E As [Enum], Optional Limit_Y As Integer = Integer.MaxValue)
        Dim Y0 As Integer = Y
        Dim W As Integer = 0
        Dock_CTRL = BTNs(0)
        For Each BTN As ImageButton In BTNs
            BTN.Resize_Me()
            If Y + BTN.Height > Limit_Y AndAlso Y > Y0 Then X += W + Rand() : Y = Y0 : W = 0
            U(BTN, X, Y, -1, -1, TriState.True)
            BTN.UpdateActive(E)
            W = Math.Max(W, BTN.Width)
            Y += BTN.Height + Rand()
        Next
    End Sub

    Public Shared Sub UPD(BTNs() As ImageButton, E As [Enum])
        For Each BTN As ImageButton In BTNs
            BTN.UpdateActive(E)
        Next
    End Sub

    ''' <summary>Marks every control directly on P as hidden until a placement shows it.</summary>
    Public Shared Sub Tag(P As Control)
        For Each C As Control In P.Controls
            C.Tag = Hidden_Tag
        Next
    End Sub

    Public Shared Sub Hide_Tagged(P As Control)
        For Each C As Control In P.Controls
            If TypeOf C.Tag Is String AndAlso CStr(C.Tag) = Hidden_Tag Then C.Visible = False
        Next
    End Sub

    ''' <summary>
    ''' Lays out the controls on P by their layout keys: columns X, rows Y, L columns wide, H rows high. Each
    ''' column is as wide as its widest single-column control, each row as high as its highest
    ''' control; a control without a width suggestion counts with its nominal width. Options: "RS"
    ''' resizes P to fit, "Hide=3,4," hides those rows, "FIXED=n" makes each of the first n columns
    ''' as wide as the widest control that starts there, spanning ones too. Controls without X/Y and
    ''' those in Skip stay.
    ''' </summary>
    Public Shared Sub Grid_Layout(P As Control, Optional Options As String = "", Optional Skip As List(Of Control) = Nothing)
        Dim Hide As New List(Of Integer)
        For Each Zeile As String In ParamValue(Options, "Hide").Split(","c)
            If Zeile.Trim <> "" Then Hide.Add(CInt(Num(Zeile)))
        Next
        Dim Fixed As Integer = CInt(Num(ParamValue(Options, "FIXED")))
        For Each C As Control In P.Controls.Cast(Of Control).ToList : Copies(C) : Next

        Dim Items As New List(Of KeyValuePair(Of Control, _Props))
        For Each C As Control In P.Controls
            If Skip IsNot Nothing AndAlso Skip.Contains(C) Then Continue For
            Dim PR As _Props = Props_Of(C)
            If PR.X < 1 OrElse PR.Y < 1 Then Continue For
            If Hide.Contains(PR.Y) Then
                U(C, , , , , TriState.False)
                Continue For
            End If
            Items.Add(New KeyValuePair(Of Control, _Props)(C, PR))
        Next

        Dim Col As New Dictionary(Of Integer, Integer)
        Dim Row As New Dictionary(Of Integer, Integer)
        Dim Max_X As Integer = 0, Max_Y As Integer = 0
        For Each It In Items
            Dim C = It.Key, PR = It.Value
            Dim W As Integer = If(Has(C, "Suggest_Width"), CInt(CObj(C).Suggest_Width()), C.Width)
            Dim H As Integer = If(Has(C, "Suggest_Height"), CInt(CObj(C).Suggest_Height()), C.Height)
            If W = 0 AndAlso Has(C, "NominalSize") Then W = CInt(CObj(C).NominalSize.Width * modul_paint.Scale)
            W = Math.Min(Math.Max(W, CInt(PR.W_Min * modul_paint.Scale)), PR.W_Max)
            If PR.L <= 1 OrElse PR.X <= Fixed Then Col(PR.X) = Math.Max(Wert(Col, PR.X), W)
            If PR.H <= 1 Then Row(PR.Y) = Math.Max(Wert(Row, PR.Y), H)
            Max_X = Math.Max(Max_X, PR.X + Math.Max(PR.L, 1) - 1)
            Max_Y = Math.Max(Max_Y, PR.Y + Math.Max(PR.H, 1) - 1)
        Next

        Dim Left(Max_X + 1) As Integer, Top(Max_Y + 1) As Integer
        Left(1) = Rand() : Top(1) = Rand()
        For N As Integer = 1 To Max_X
            Left(N + 1) = Left(N) + Wert(Col, N) + If(Col.ContainsKey(N), Rand(), 0)
        Next
        For N As Integer = 1 To Max_Y
            Top(N + 1) = Top(N) + Wert(Row, N) + If(Row.ContainsKey(N), Rand(), 0)
        Next

        For Each It In Items
            Dim C = It.Key, PR = It.Value
            Dim L As Integer = Math.Max(PR.L, 1)
            Dim Span As Integer = Left(PR.X + L) - Left(PR.X) - Rand()
            Dim W As Integer = Span
            If PR.Fixed_W OrElse PR.Align = Alignment.C Then
                W = C.Width
            ElseIf Has(C, "Adjust_Width") Then
                CObj(C).Adjust_Width(W)
            End If
            Dim H As Integer = If(PR.Fixed_H, C.Height, Top(PR.Y + Math.Max(PR.H, 1)) - Top(PR.Y) - Rand())
            If H < 1 Then H = C.Height
            U(C, Left(PR.X) + If(PR.Align = Alignment.C, (Span - W) \ 2, 0), Top(PR.Y), W, H, TriState.True)
        Next

        If Any_Para(Options, "RS") Then Adjust_ClientSize(P, False)
    End Sub

    ''' <summary>
    ''' Sizes F to hold its visible controls plus a margin; Center keeps its middle. While F is not
    ''' shown, every control without the hide tag counts.
    ''' </summary>
    Public Shared Sub Adjust_ClientSize(F As Control, Center As Boolean)
        Dim W As Integer = 0, H As Integer = 0
        For Each C As Control In F.Controls
            If TypeOf C.Tag Is String AndAlso CStr(C.Tag) = Hidden_Tag Then Continue For
            If F.Visible AndAlso Not C.Visible Then Continue For
            W = Math.Max(W, C.Right) : H = Math.Max(H, C.Bottom)
        Next
        Dim M As Point = New Point(F.Left + F.Width \ 2, F.Top + F.Height \ 2)
        F.ClientSize = New Size(W + Rand(), H + Rand())
        If Center Then F.Location = New Point(M.X - F.Width \ 2, M.Y - F.Height \ 2)
    End Sub

    ''' <summary>Moves F back onto the screen it is on.</summary>
    Public Shared Sub Adjust_Screen(F As Form)
        Dim A As Rectangle = System.Windows.Forms.Screen.FromControl(F).WorkingArea
        F.Left = Math.Max(A.Left, Math.Min(F.Left, A.Right - F.Width))
        F.Top = Math.Max(A.Top, Math.Min(F.Top, A.Bottom - F.Height))
    End Sub

    ''' <summary>
    ''' Rounded box around the visible controls of one corner of the view, in the coordinates of the
    ''' view, which starts Top pixels below the form's top.
    ''' </summary>
    Public Shared Function Get_Box(C As IEnumerable(Of Control), Ecke As Corner, Top As Integer) As Drawing2D.GraphicsPath
        Dim R As Rectangle = Rectangle.Empty
        For Each K As Control In C
            If K.Visible Then R = If(R.IsEmpty, K.Bounds, Rectangle.Union(R, K.Bounds))
        Next
        If R.IsEmpty Then Return New Drawing2D.GraphicsPath
        R.Inflate(Rand(), Rand())
        R.Offset(0, -Top)
        Return Create_Rounded_Box(R.X, R.Y, R.Width, R.Height, Rand() * 2)
    End Function

    ''' <summary>All controls under P whose layout key names the group GRP.</summary>
    Public Shared Function Find_GRP(P As Control, GRP As String) As List(Of Control)
        Dim L As New List(Of Control)
        For Each C As Control In P.Controls
            If Gleich(Props_Of(C).GRP, GRP) Then L.Add(C)
            L.AddRange(Find_GRP(C, GRP))
        Next
        Return L
    End Function

    Public Shared Function Find(P As Control, Name As String) As Control
        Dim F() As Control = P.Controls.Find(Name, True)
        If F.Length = 0 Then Return Nothing
        Return F(0)
    End Function

    ''' <summary>The control of type T on F whose name ends in "_" and the field name.</summary>
    Public Shared Function Find_Member(F As Control, Name As String, T As Type) As Control
        For Each C As Control In F.Controls
            If T.IsInstanceOfType(C) AndAlso C.Name.EndsWith("_" & Name, StringComparison.OrdinalIgnoreCase) Then Return C
            Dim R As Control = Find_Member(C, Name, T)
            If R IsNot Nothing Then Return R
        Next
        Return Nothing
    End Function

    ''' <summary>Takes the focus from C, leaving no control of its form active.</summary>
    Public Shared Sub Deselect_Active_Control(C As Control)
        Dim F As Form = C.FindForm
        If F IsNot Nothing Then F.ActiveControl = Nothing
    End Sub

    Public Shared Sub Goto_UD(F As Form, Target As SteppedNumberBox)
        F.ActiveControl = Target
        Target.Txt.Focus()
        Target.Txt.SelectAll()
    End Sub

    ''' <summary>Fills L with the post-processor presets (resources "PP_*"), the name shown and the resource as Tag_S.</summary>
    Public Shared Sub List_PPs(L As EntryList)
        L.Clear()
        Dim RS = My.Resources.ResourceManager.GetResourceSet(Globalization.CultureInfo.InvariantCulture, True, True)
        Dim Names As New List(Of String)
        For Each Eintrag As DictionaryEntry In RS
            If CStr(Eintrag.Key).StartsWith("PP_") AndAlso TypeOf Eintrag.Value Is String Then Names.Add(CStr(Eintrag.Key))
        Next
        Names.Sort()
        For Each Res As String In Names
            L.Add_Zeile(Res.Substring(3), 0, Res)
        Next
    End Sub

#End Region

#Region "Werte austauschen (R True: Control -> Wert)"

    ''' <summary>A DropDown holds a Boolean as its second (True) or first row.</summary>
    Public Shared Sub B(C As Control, ByRef V As Boolean, R As Boolean)
        If C Is Nothing Then Exit Sub
        If TypeOf C Is DropDown Then
            Dim DD As DropDown = CType(C, DropDown)
            If R Then V = DD.Selected_Index = 1 Else DD.Set_Index(If(V, 1, 0))
            Exit Sub
        End If
        If R Then V = CObj(C).Checked Else CObj(C).Checked = V
    End Sub
    Public Shared Sub B(F As Control, Name As String, ByRef V As Boolean, R As Boolean)
        B(Find(F, Name), V, R)
    End Sub

    Public Shared Sub D(C As Control, ByRef V As Double, R As Boolean)
        If C Is Nothing Then Exit Sub
        If R Then V = CObj(C).Value Else CObj(C).Value = V
    End Sub
    Public Shared Sub D(F As Control, Name As String, ByRef V As Double, R As Boolean)
        D(Find(F, Name), V, R)
    End Sub

    ''' <summary>Integer; a DropDown moves its row index.</summary>
    Public Shared Sub I(C As Control, ByRef V As Integer, R As Boolean)
        Dim DD As DropDown = TryCast(C, DropDown)
        If DD IsNot Nothing Then
            If R Then V = DD.Selected_Index Else DD.Set_Index(V)
            Exit Sub
        End If
        Dim X As Double = V
        D(C, X, R)
        V = CInt(X)
    End Sub

    ''' <summary>Text; a DropDown moves the Tag_S of its row (its text when the row has none).</summary>
    Public Shared Sub S(C As Control, ByRef V As String, R As Boolean)
        If C Is Nothing Then Exit Sub
        Dim DD As DropDown = TryCast(C, DropDown)
        If DD IsNot Nothing Then
            If R Then
                V = If(DD.Selected_Tag_S <> "", DD.Selected_Tag_S, DD.Text)
                Exit Sub
            End If
            DD.Update_Liste()
            If DD.Tag_S_Exists(V) Then DD.Set_Tag_S(V) Else DD.Text = V
            Exit Sub
        End If
        If R Then V = C.Text Else C.Text = V
    End Sub
    Public Shared Sub S(F As Control, Name As String, ByRef V As String, R As Boolean)
        S(Find(F, Name), V, R)
    End Sub

    ''' <summary>Enum by name: the DropDown row whose Tag_S is the enum name.</summary>
    Public Shared Sub E(C As Control, ByRef V As Object, R As Boolean)
        Dim DD As DropDown = TryCast(C, DropDown)
        If DD Is Nothing Then Exit Sub
        If R Then
            V = Strings.To_E(DD.Selected_Tag_S, CType(V, [Enum]))
        Else
            DD.Set_Tag_S(V.ToString)
        End If
    End Sub

    Public Shared Sub E(F As Control, Name As String, ByRef V As Object, R As Boolean)
        E(Find(F, Name), V, R)
    End Sub

    ''' <summary>Selection by row index; an enum is moved as its number.</summary>
    Public Shared Sub X(C As DropDown, ByRef V As Object, R As Boolean)
        If C Is Nothing Then Exit Sub
        If R Then
            Dim N As Integer = C.Selected_Index
            If TypeOf V Is [Enum] Then V = [Enum].ToObject(V.GetType, N) Else V = N
        Else
            C.Set_Index(CInt(V))
        End If
    End Sub
    Public Shared Sub X(F As Control, Name As String, ByRef V As Object, R As Boolean)
        X(TryCast(Find(F, Name), DropDown), V, R)
    End Sub

    Public Shared Sub T(C As DropDown, ByRef V As Object, R As Boolean)
        If C Is Nothing Then Exit Sub
        If R Then
            Dim N As Integer = C.Selected_Tag_I
            If TypeOf V Is [Enum] Then V = [Enum].ToObject(V.GetType, N) Else V = N
        Else
            C.Set_Tag_I(CInt(V))
        End If
    End Sub

    Public Shared Sub Tag_I(C As DropDown, ByRef V As Integer, R As Boolean)
        If C Is Nothing Then Exit Sub
        If R Then V = C.Selected_Tag_I Else C.Set_Tag_I(V)
    End Sub

    Public Shared Sub P(C As ImageButton, ByRef V As String, R As Boolean)
        If C Is Nothing Then Exit Sub
        If R Then V = C.PicSpec Else C.PicSpec = V
    End Sub

    ''' <summary>Array elements to the controls named by Pattern with "<>" replaced by each of Names.</summary>
    Public Shared Sub V(F As Control, Pattern As String, ByRef A As Double(), R As Boolean, Names() As String)
        For N As Integer = 0 To Names.Length - 1
            D(F, Pattern.Replace("<>", Names(N)), A(N), R)
        Next
    End Sub

    ''' <summary>
    ''' C, the designer's _00, and its copies _01, _02 ... where its key holds Multi=N: made on first
    ''' use, one column further each, so the control stands N times side by side.
    ''' </summary>
    Private Shared Function Copies(C As Control) As List(Of Control)
        Dim L As New List(Of Control) From {C}, PR As _Props = Props_Of(C)
        For I As Integer = 1 To PR.Multi - 1
            Dim Name As String = C.Name.Substring(0, C.Name.Length - 2) & I.ToString("00")
            Dim K As Control = Find(C.Parent, Name)
            If K Is Nothing Then
                K = CType(Activator.CreateInstance(C.GetType), Control)
                K.Name = Name : K.Font = C.Font : K.Size = C.Size : K.BackColor = C.BackColor : K.ForeColor = C.ForeColor
                For Each Eigenschaft In {"Kind", "Items", "ConfigText", "SourceText"}
                    If Has(K, Eigenschaft) Then CallByName(K, Eigenschaft, CallType.Set, CallByName(C, Eigenschaft, CallType.Get))
                Next
                CObj(K).LayoutKey = CObj(C).LayoutKey & ";Multi=1;X=" & (PR.X + I)
                CObj(K).Props = Get_Props(CObj(K).LayoutKey)
                C.Parent.Controls.Add(K)
            End If
            L.Add(K)
        Next
        Return L
    End Function

    ''' <summary>Enum array from Start on to C and its copies.</summary>
    Public Shared Sub EA(C As Control, ByRef V As Object, R As Boolean, Optional Start As Integer = 0)
        If C Is Nothing Then Exit Sub
        Dim N As Integer = Start
        For Each DD In Copies(C)
            If N > UBound(V) Then Exit For
            Dim EV As Object = V(N)
            E(DD, EV, R)
            V(N) = EV
            N += 1
        Next
    End Sub

    Public Shared Sub SA(C As Control, ByRef V() As String, R As Boolean)
        If C Is Nothing Then Exit Sub
        Dim N As Integer = 0
        For Each EF In Copies(C)
            If N > UBound(V) Then Exit For
            S(EF, V(N), R)
            N += 1
        Next
    End Sub

#End Region

End Class
End Namespace
