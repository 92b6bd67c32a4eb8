' Maps named hotkey actions to combinations of virtual-key codes, stored as hex strings joined by
' "+", and polls key state through GetAsyncKeyState. KEYS_Init must run first to fill the key and
' action tables from resources. KEYS_OS loads or saves the bindings and then rebuilds KEY_Hot, the
' set of keys that Get_Hotkey scans. Hotty turns the currently held combination into press, repeat
' and release events, using module-level state that carries over between calls.
Namespace Calleza
Module m_Tastatur
    ''' <summary>
    ''' The key is the action name and the value is the hex key-code string, e.g. "11+41". The
    ''' lookup ignores case.
    ''' </summary>
    Public Hotkeys As New Dictionary(Of String, String)(StringComparer.InvariantCultureIgnoreCase)
    ''' <summary>
    ''' One event from Hotty. Pressed marks the first report, Released marks the end, and Time holds
    ''' the milliseconds held for repeats. Id is shared by all events of one hold.
    ''' </summary>
    Structure _Hotty
        Dim Hotkey As String
        Dim Pressed As Boolean
        Dim Released As Boolean
        Dim Time As Integer
        Dim Id As Integer
        Sub New(S As String, Pressed As Boolean, Released As Boolean, Time As Integer, Id As Integer)
            Me.Hotkey = S
            Me.Pressed = Pressed
            Me.Released = Released
            Me.Time = Time
            Me.Id = Id
        End Sub
    End Structure
    Structure HotkeyInfo
        Dim CncOnly As Boolean
        Dim Group, Fixed As String
        Dim Value As Integer
    End Structure
    Structure _KEYP
        Dim GermanName, EnglishName, ControlType As String
        Dim Ignore As Boolean
    End Structure
    Public HKY_Props As New Dictionary(Of String, HotkeyInfo)(StringComparer.InvariantCultureIgnoreCase)
    ''' <summary>
    ''' The array has 257 entries. Only indexes 0 to 255 are filled by KEYS_Init.
    ''' </summary>
    Public KEY_Props(0 To 256) As _KEYP
    Public KEY_Hot As New BitArray(256)
    ''' <summary>
    ''' Per-key latch for KEY_P's Once mode. A bit stays set from the reported press until the key
    ''' is seen up.
    ''' </summary>
    Dim KEY_PRS As New BitArray(256)
    Dim _ESC As Boolean = False
    ''' <summary>
    ''' The combination returned by the previous Get_Hotkey call. It is used to keep the order of
    ''' keys that are still held.
    ''' </summary>
    Dim _Get_Hotkey_E As String = ""
    Dim _Numlock_Check As Boolean = True
    ''' <summary>
    ''' The Hotty state is the current action, its call counter, its start time and the running
    ''' event id.
    ''' </summary>
    Dim _Hotty_K As String = ""
    Dim _Hotty_R As Integer = 0
    Dim _Hotty_T As Date = Now()
    Dim _Hotty_I As Integer = 0

    Sub KEYS_Init()
        Dim KE As UInt32
        For KE = 0 To 255
            With KEY_Props(KE)
                .GermanName = "#" & UInt32Extensions.TO_HEX(KE, 1)
                .EnglishName = .GermanName
            End With
        Next KE
        ' Each resource line is "hexcode;German;English;control type". The word Semikolon stands
        ' for ";" because ";" is the field separator. A control type of IGNORE excludes the key
        ' from Get_Hotkey.
        For Each Z As String In Split_Str(My.Resources._Keys, vbNewLine, False, False, False)
            Dim KB As Integer = Hex2I(FieldAt(Z, 0, ";"c, ""), 0, 255)
            With KEY_Props(KB)
                .GermanName = FieldAt(Z, 1, ";"c, "").Replace("Semikolon", ";")
                .EnglishName = FieldAt(Z, 2, ";"c, "").Replace("Semikolon", ";")
                .ControlType = FieldAt(Z, 3, ";"c, "")
                If FieldAt(Z, 3, ";"c, "") = "IGNORE" Then .Ignore = True
            End With
        Next
        Dim HKY_P As New HotkeyInfo
        ' A hotkey line is "action;CNC or other;group;fixed;value". It is keyed by the action
        ' name, so a later duplicate replaces an earlier one.
        For Each Z As String In Split_Str(My.Resources._Hotkeys, vbNewLine, True, True, False)
            HKY_P.CncOnly = Gleich(FieldAt(Z, 1, ";"c, ""), "CNC")
            HKY_P.Group = FieldAt(Z, 2, ";"c, "")
            HKY_P.Fixed = FieldAt(Z, 3, ";"c, "")
            HKY_P.Value = FieldDouble(Z, 4, ";"c, 0)
            HKY_Props(FieldAt(Z, 0, ";"c, "")) = HKY_P
        Next Z
    End Sub

    Sub KEYS_OS(S As c_Setting, CAM_CNC As String)
        For Each Z As String In Split_Str(My.Resources._Hotkeys, vbNewLine, True, True, False)
            If Gleich(FieldAt(Z, 1, ";"c, ""), CAM_CNC) Then
                Dim KEY As String = FieldAt(Z, 0, ";"c, "")
                Dim B As String = "KEY " & KEY
                ' Older settings store two Keys values under "KEY x 1" and "KEY x 2". They are
                ' converted to hex, with the lower code placed first. A zero first key leaves the
                ' binding unchanged.
                If S.IsReading AndAlso S.Contains_Key(B & " 1") Then
                    Dim K_1 As Keys = Keys.None : S.SyncEnum(K_1, B & " 1", Nothing, Nothing, Nothing)
                    Dim KEY_1 As UInt32 = K_1
                    Dim K_2 As Keys = Keys.None : S.SyncEnum(K_2, B & " 2", Nothing, Nothing, Nothing)
                    Dim KEY_2 As UInt32 = K_2
                    If KEY_1 Then
                        If KEY_2 AndAlso KEY_1 > KEY_2 Then Swap(KEY_1, KEY_2)
                        Hotkeys(KEY) = UInt32Extensions.TO_HEX(KEY_1, 1)
                        If KEY_2 Then Hotkeys(KEY) = UInt32Extensions.TO_HEX(KEY_1, 1) & "+" & UInt32Extensions.TO_HEX(KEY_2, 1)
                    End If
                End If
                ' The single string entry is read after the two-key form, so it wins when both
                ' exist.
                If S.IsReading AndAlso S.Contains_Key(B) Then Hotkeys(KEY) = S.ReadString(B, "")
                If S.IsWriting Then S.WriteString(Hotkeys.Get_Value(KEY), B)
            End If
        Next Z
        ' Must follow any binding change, otherwise Get_Hotkey keeps scanning the old key set.
        KEYS_Update_Hot()
    End Sub

    Sub KEYS_Update_Hot()
        KEY_Hot.SetAll(False)
        For Each Z As String In Split_Str(Hotkeys.Values.ToList, "+", False, False, True)
            ' Every hex code in every binding marks its key as hot.
            KEY_Hot(Hex2I(Z, Integer.MinValue, Integer.MaxValue)) = True
        Next Z
    End Sub

    ''' <summary>
    ''' Returns False for codes outside 1 to 255. With Flush, a true result is read a second time,
    ''' which consumes the "pressed since last query" bit, so the key must still be down.
    ''' </summary>
    Function KEY_P(K As Keys, Optional Flush As Boolean = True, Optional Once As Boolean = False) As Boolean
        If K <= 0 OrElse K > 255 Then Return False
        Dim R As Boolean = CBool(NativeMethods.GetAsyncKeyState(K))
        If R And Flush And Not Once Then R = CBool(NativeMethods.GetAsyncKeyState(K))
        If Once AndAlso Not R Then KEY_PRS(K) = False
        ' With Once, True is returned a single time per press. Further calls stay False until the
        ' key has been seen up, which clears the latch in the line above.
        If Once Then If R Then If KEY_PRS(K) Then R = False Else KEY_PRS(K) = True
        Return R
    End Function

    ''' <summary>
    ''' Returns True if any key in the array is down, and False if none is or the array is empty.
    ''' </summary>
    Function KEY_P(K() As Keys) As Boolean
        For Each Z As Keys In K
            If KEY_P(Z) Then Return True
        Next Z
    End Function

    Sub KEY_Flush()
        For K As Integer = 0 To 255
            ' Reading every key discards any pending "pressed since last query" state. The result
            ' is thrown away.
            Dim R As Boolean = CBool(NativeMethods.GetAsyncKeyState(K))
        Next K
    End Sub

    Property EscapePressed As Boolean
        Get
            ' Escape latches: once seen, the property stays True until set to False. In CNC mode
            ' with the machine not ready, a press also sends the ESC_by_Key message.
            If Not _ESC Then _ESC = KEY_P(Keys.Escape, False) : If CNC_Mode() AndAlso _ESC AndAlso Not CncMachine.Ready Then CNC_MSG("ESC_by_Key", Nothing, ResetState.Lock, False, 0)
            Return _ESC
        End Get
        Set(value As Boolean)
            _ESC = value
        End Set
    End Property

    Function Get_Hotkey(Optional New_Hotkey As Boolean = False, Optional Flush As Boolean = False) As String
        If CurrentMode = MachiningOperation.Text Then Return ""
        Dim H0 As String = "", H1 As String, D As UInt32
        For D = 8 To 255
            ' Scans codes 8 to 255. Without New_Hotkey only hot keys are scanned, and ignored keys
            ' are always skipped. Held keys are collected as "XX+" hex fields.
            If KEY_Hot(D) OrElse New_Hotkey Then If Not KEY_Props(D).Ignore Then If CBool(NativeMethods.GetAsyncKeyState(D)) Then If Not Flush OrElse CBool(NativeMethods.GetAsyncKeyState(D)) Then H0 &= UInt32Extensions.TO_HEX(D, 1) & "+"
        Next D
        H1 = ""
        ' Keys from the previous combination that are still held keep their old order. Newly held
        ' keys are appended after them, so the order reflects which key was pressed first.
        For Each Z As String In Split_Str(_Get_Hotkey_E, "+", False, False, False)
            AddIfTrue(H1, ("+" & H0).Enthält("+" & Z & "+"), Z, "+")
        Next Z
        For Each Z As String In Split_Str(H0, "+", False, False, False)
            AddIfTrue(H1, Not ("+" & H1 & "+").Contains("+" & Z & "+"), Z, "+")
        Next Z
        ' With at least two separators, the first two fields are swapped when the first compares
        ' greater than the second. The result keeps only three fields.
        If Count_Char(H1, "+"c) >= 2 AndAlso FieldInt(H1, 0, "+"c, 0) > FieldInt(H1, 1, "+"c, 0) Then H1 = FieldAt(H1, 1, "+"c, "") & "+" & FieldAt(H1, 0, "+"c, "") & "+" & FieldAt(H1, 2, "+"c, "")
        _Get_Hotkey_E = H1
        Return H1
    End Function

    Sub Key_Wait_Release(K As Keys)
        While KEY_P(K, True) : DoEvents_Sleep(10) : End While
    End Sub

    Sub Numlock_Check()
        If _Numlock_Check AndAlso Not My.Computer.Keyboard.NumLock AndAlso Hotkeys.Get_Value("KB_EN") = "90" Then
            While KEY_P(Keys.NumLock) : DoEvents_Sleep(10) : End While
            ' Sends a synthetic NumLock key down (flag 1) and then key up (flag 3). If this
            ' throws, later checks are turned off.
            Try : NativeMethods.keybd_event(Keys.NumLock, 20, 1, 0) : NativeMethods.keybd_event(Keys.NumLock, 20, 3, 0)
            Catch ex As Exception : _Numlock_Check = False : End Try
            ' Reads NumLock once more, which consumes the state left by the synthetic press.
            DoEvents_Sleep(10) : Dim R As Boolean = KEY_P(Keys.NumLock)
        End If
    End Sub

    Function Hotty(S As String, Optional Window As Form = Nothing, Optional Press_Only As Boolean = False) As List(Of _Hotty)
        Dim L As New List(Of _Hotty)
        If CNC_Setup_DLG_Open Then Return L
        ' If a focused edit, tool list or stepped number box claims any of the keys, through the
        ' ControlType class code EDT or UD, no events are returned and the control keeps the key.
        If S <> "" AndAlso Window IsNot Nothing AndAlso Window.ActiveControl IsNot Nothing AndAlso Is_One_Of(Window.ActiveControl.GetType, {GetType(ToolListControl), GetType(EditField), GetType(SteppedNumberBox)}) Then
            For Each Z As String In Split_Str(S, ";", False, False, False)
                Dim H As Integer = Hex2I(Z, Integer.MinValue, Integer.MaxValue), C As String = ""
                If Is_One_Of(Window.ActiveControl.GetType, {GetType(ToolListControl), GetType(EditField)}) Then C = "EDT"
                If Is_One_Of(Window.ActiveControl.GetType, {GetType(SteppedNumberBox)}) Then
                    C = "UD"
                    If Window.ActiveControl.Name = "MW_UD_NP_Margin" Then C = "EDT"
                End If
                If H.I_Range(KEY_Props) AndAlso KEY_Props(H).ControlType.Enthält(C) Then Return L
            Next Z
        End If
        Dim A As String = Hotkeys.Key(S), B As HotkeyInfo
        If A <> "" Then B = HKY_Props.Get_Value(A)
        ' An action whose CNC-only flag differs from the current mode is dropped. With no action
        ' found, B stays default, so it counts as not CNC-only.
        If CNC_Mode() <> B.CncOnly Then A = ""
        ' A change of action first emits a release event for the old one. It then resets the timer
        ' and counter and starts a new id.
        If _Hotty_K <> A Then
            If _Hotty_K <> "" AndAlso Not Press_Only Then L.Add(New _Hotty(_Hotty_K, False, True, 0, _Hotty_I))
            _Hotty_K = A : _Hotty_T = Now() : _Hotty_R = 1 : _Hotty_I += 1
        End If
        If A <> "" Then
            ' Focus is cleared so the hotkey does not also reach the control.
            If Window IsNot Nothing Then Window.ActiveControl = Nothing
            ' _Hotty_R is 1 only on the first call after a change, which produces the press event.
            ' Later calls while held produce repeat events carrying the elapsed milliseconds.
            If _Hotty_R.Post_Inc(1, Integer.MaxValue) = 1 OrElse Press_Only Then
                L.Add(New _Hotty(A, True, False, 0, _Hotty_I))
            Else
                If Not Press_Only Then L.Add(New _Hotty(A, False, False, Millisekunden(_Hotty_T), _Hotty_I))
            End If
        End If
        Return L
    End Function

    Function HOTK_P(K As String) As Boolean
        Dim H As String = Get_Hotkey(False, False)
        ' Needs an exact match of the whole held combination, in Get_Hotkey's order. Calling
        ' Get_Hotkey also updates the remembered combination.
        If H <> "" AndAlso H = Hotkeys.Get_Value(K) Then Return True
    End Function

    Sub HOTK_Re_pressed_Init(K As String, ByRef B As Boolean)
        B = HOTK_P(K)
    End Sub

    Function HOTK_Re_Pressed(K As String, ByRef B As Boolean) As Boolean
        ' A release sets B to False. B never goes back to True here, so every later call while the
        ' hotkey is held returns True.
        If Not HOTK_P(K) Then B = False : Return False
        If Not B Then Return True
    End Function

    Function KEY_SHIFT() As Boolean
        Return KEY_P({Keys.LShiftKey, Keys.RShiftKey})
    End Function

    Function KEY_CTRL() As Boolean
        Return KEY_P({Keys.LControlKey, Keys.RControlKey})
    End Function

End Module
End Namespace
