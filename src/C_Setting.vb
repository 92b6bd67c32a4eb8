' Keeps settings as text key/value pairs in a case-insensitive dictionary, loaded from a preset
' text or a file when reading and written back to the file on Save when writing. Each instance is
' fixed to one direction at construction, and the many Sync* methods use that direction: in
' reading mode they overwrite the caller's variable from stored text, in writing mode they store
' it. The file format has indented sub-keys, ';' comment lines, multi-line blocks between marker
' lines and a final "EOL=" hash line that Open can check. A reflection constructor syncs every
' public field of an object with matching controls on a form and then saves.
Imports System.Reflection

Namespace Calleza

Public Class c_Setting

    ''' <summary>
    ''' Keys are built by KS, so a value stored under a Subkey looks like "NAME&gt;SUBKEY"; lookups
    ''' ignore case.
    ''' </summary>
    Public Values As New Dictionary(Of String, String)(StringComparer.InvariantCultureIgnoreCase)
    ''' <summary>
    ''' Both flags come from the constructor's R argument and are opposite there; every Sync method
    ''' consults them to decide direction.
    ''' </summary>
    Public IsReading As Boolean
    Public IsWriting As Boolean
    Public Datei As String
    Public Subkey As String = ""
    ''' <summary>
    ''' Set only while reading, when a Type was requested and the stored "Type" differs; the values
    ''' stay loaded.
    ''' </summary>
    Public Invalid As Boolean = False
    ''' <summary>
    ''' A line holding exactly CS opens a multi-line value and a line holding exactly CE closes it;
    ''' Save and Open must use the same pair.
    ''' </summary>
    Private CS As String = "[>>>]"
    Private CE As String = "[<<<]"
    ''' <summary>
    ''' Counter that gives each comment entry its own key, so repeated comments do not overwrite
    ''' each other.
    ''' </summary>
    Private Comments As Int32 = 0
    ''' <summary>
    ''' Rebuilt by Open and by Save; it accumulates the hash that is compared with or written as the
    ''' EOL value.
    ''' </summary>
    Private H As New HashBuilder
    Private Check_Hash As Boolean = False

    '-------------------------------------------------------------------------------------------------------------------
    '------ Speichern/Laden eines Einstellungsblockes in einer Datei
    '-------------------------------------------------------------------------------------------------------------------
    Public Sub New(Optional Datei As String = "", Optional R As Boolean = True, Optional Preset As String = "", Optional Subkey As String = "", Optional Check_Hash As Boolean = False, Optional Typ As String = "")
        Me.Datei = Datei
        Me.IsReading = R
        IsWriting = Not R
        Me.Subkey = Subkey
        Me.Check_Hash = Check_Hash
        ' A non-empty Preset takes precedence over the file, which is then not read at all.
        If R AndAlso Preset <> "" Then Open(Strings.Split_Str(Preset, vbNewLine, False, False, False))
        If R AndAlso Preset = "" AndAlso File_Exists(Datei) Then Open(Read_Textdatei_Lines(Datei, TextEncoding.UTF8, False, False, False, False, False, ControlChars.NullChar))
        ' A missing Type key also counts as a mismatch, because ReadString returns "" for it.
        If R AndAlso Typ <> "" Then If ReadString("Type") <> Typ Then Invalid = True
        ' Writing mode always stores the program version, which the Version function later reads
        ' back.
        If IsWriting Then Values("Version") = Calleza.Version.Number
        If IsWriting AndAlso Typ <> "" Then Values("Type") = Typ
    End Sub
    Private Function Setting_Name(C As Object, S As String) As String
        ' Late-bound call to Get_Props; a control's own Setting_Name overrides the field name as
        ' key.
        If C IsNot Nothing AndAlso C.GetType.GetMember("Get_Props") IsNot Nothing AndAlso C.Get_Props.Setting_Name <> "" Then
            Return C.Get_Props.Setting_Name
        Else
            ' Fallback key is the field name with underscores as spaces, e.g. "Feed_Rate" becomes
            ' "Feed Rate".
            Return S.Replace("_", " ")
        End If
    End Function
    Public Sub New(D As String, O As Object, F As Form, R As Boolean)

        ' Loads the file (when R is True) before the fields are walked, so the Sync calls below
        ' can read from it.
        Me.New(D, R, "", "", False, "")

        Dim Member() As FieldInfo

        '-----  Durch die Parameterdatei gehen
        Member = O.GetType.GetFields()
        For Each MI In Member

            ' Each branch calls the Sync method twice: the first fills V from the file when
            ' reading, the second, after the control exchange, stores the final value when
            ' writing, so the last written value wins.
            If MI.FieldType Is GetType(Boolean) Then
                Dim T As Control = ControlFields.Find_Member(F, MI.Name, GetType(ImageCheckBox))
                If T IsNot Nothing Then
                    Debugging.Write(T.Name, "", "", "", "", "", "", "", "", "", "", "")
                    Dim V As Boolean = CType(MI.GetValue(O), Boolean)
                    SyncBool(V, Setting_Name(T, MI.Name))
                    ControlFields.B(T, V, IsWriting)
                    MI.SetValue(O, V)
                    SyncBool(V, Setting_Name(T, MI.Name))
                End If
            End If
            If MI.FieldType Is GetType(Double) Then
                Dim T As Control = ControlFields.Find_Member(F, MI.Name, GetType(SteppedNumberBox))
                If T IsNot Nothing Then
                    Dim V As Double = CType(MI.GetValue(O), Double)
                    SyncDouble(V, Setting_Name(T, MI.Name))
                    ControlFields.D(CType(T, SteppedNumberBox), V, IsWriting)
                    MI.SetValue(O, V)
                    SyncDouble(V, Setting_Name(T, MI.Name))
                End If
            End If
            ' Enums use separate paths: reading applies the file, then the control, then the
            ' field; writing takes the value from the control first and only then stores it.
            If MI.FieldType.IsEnum Then
                Dim T As Control = ControlFields.Find_Member(F, MI.Name, GetType(DropDown))
                If T IsNot Nothing Then
                    Debugging.Write(T.Name, "", "", "", "", "", "", "", "", "", "", "")
                    Dim V As System.Enum = CType(MI.GetValue(O), System.Enum)
                    If R Then
                        SyncEnum(V, Setting_Name(T, MI.Name))
                        ControlFields.E(CType(T, DropDown), V, IsWriting)
                        MI.SetValue(O, V)
                    End If
                    If IsWriting Then
                        ControlFields.E(CType(T, DropDown), V, IsWriting)
                        SyncEnum(V, Setting_Name(T, MI.Name))
                    End If
                End If
            End If
            ' Int32 fields go through SyncDouble; CInt rounds half to even, so a stored 2.5
            ' becomes 2.
            If MI.FieldType Is GetType(Int32) Then
                Dim T As Control = ControlFields.Find_Member(F, MI.Name, GetType(SteppedNumberBox))
                If T IsNot Nothing Then
                    Dim V As Int32 = CType(MI.GetValue(O), Int32)
                    Dim VD As Double = V
                    SyncDouble(VD, Setting_Name(T, MI.Name))
                    V = CInt(VD)
                    ControlFields.I(T, V, IsWriting)
                    MI.SetValue(O, V)
                    VD = V
                    SyncDouble(VD, Setting_Name(T, MI.Name))
                    V = CInt(VD)
                End If
            End If
            ' String fields are synced even when no EditField is found; Setting_Name then falls
            ' back to the field name.
            If MI.FieldType Is GetType(String) Then
                Dim T As Control = ControlFields.Find_Member(F, MI.Name, GetType(EditField))
                Dim V As String = CType(MI.GetValue(O), String)
                SyncString(V, Setting_Name(T, MI.Name))
                ControlFields.S(T, V, IsWriting)
                MI.SetValue(O, V)
                SyncString(V, Setting_Name(T, MI.Name))
            End If

        Next
        ' Has no effect in reading mode because Save exits early there.
        Save()

    End Sub

    Private Sub Open(S As List(Of String))
        H = New HashBuilder
        Dim SEC As String = ""
        For D As Int32 = 0 To S.Count - 1

            ' Every line except the last is hashed, untrimmed and including comments and blanks,
            ' because the last line is expected to hold "EOL=<hash>". A block is hashed with its
            ' key line as one string, as Save writes it.
            Dim Raw As String = S(D)
            Dim Block As Boolean = D < S.Count - 1 AndAlso S(D + 1) = CS AndAlso Raw.Trim() <> "" AndAlso Raw(0) <> ";"c AndAlso Strings.Ab_First(Raw, "="c, True) = ""
            ' Block start lines are left out here; they are hashed below together with their whole
            ' block.
            If D < S.Count - 1 AndAlso Not Block Then H.H(Raw)
            If S(D).Length = 0 Then Continue For
            If S(D)(0) = ";" Then Continue For
            ' An unindented line resets SEC, so it becomes a new top-level name and the indented
            ' lines after it are stored as SEC>KEY.
            If S(D)(0).Is_None_Of(" "c, vbTab(0)) Then SEC = ""
            S(D) = S(D).TrimStart()
            If S(D) = "" Then Continue For
            Dim KEY As String = ""
            ' The line's name part becomes SEC for a top-level line and KEY for an indented line
            ' under it.
            If SEC = "" Then
                SEC = Strings.Bis_First(S(D), "="c, False)
            Else
                KEY = Strings.Bis_First(S(D), "="c, False)
            End If
            ' "<NL>" lets a single-line value carry line breaks.
            Dim V As String = Strings.Ab_First(S(D), "="c, True).Replace("<NL>", vbNewLine)
            ' Example: "NOTES=", "[>>>]", "a", "b", "[<<<]" gives V = "a" & newline & "b", and D
            ' jumps to the CE line so the block's content is not parsed as keys; without a closing
            ' marker, V keeps the collected text and D is not advanced.
            If V = "" AndAlso D < S.Count - 1 AndAlso S(D + 1) = CS Then
                For D2 As Int32 = D + 2 To S.Count - 2
                    V &= S(D2)
                    If S(D2 + 1) <> CE Then
                        V &= vbNewLine
                    Else
                        ' Hashes the key line, CS, content and CE joined by newlines, exactly the
                        ' single string Save hashes for a block.
                        H.H(Raw & vbNewLine & String.Join(vbNewLine, S.GetRange(D + 1, D2 + 1 - D)))
                        Block = False
                        D = D2 + 1
                        Exit For
                    End If
                Next
                If Block Then H.H(Raw)
            End If
            ' Several names separated by ';' in one indented line all receive the same value.
            For Each K As String In Strings.Split_Str(KEY, ";", False, False, False)
                Values(KS(SEC, K)) = V
            Next

        Next
        If Check_Hash Then
            ' A mismatch is only logged; the loaded values are still used.
            If H.To_Str(8, False) <> ReadString("EOL") Then Debugging.Write("Setting Checksum mismatch", Datei, "", "", "", "", "", "", "", "", "", "")
        End If

    End Sub

    Public Sub Save()

        ' Reading instances never write, and Dont_Save suppresses writing globally.
        If IsReading OrElse Datei = "" OrElse Dont_Save Then Exit Sub
        Dim T As New Textfile_Writer(Datei, TextEncoding.UTF8)
        ' If the writer cannot be created, nothing is written and no error is raised.
        If T.Invalid Then Exit Sub

        H = New HashBuilder
        For Each P As KeyValuePair(Of String, String) In Values
            Dim S As String = ""
            ' Case-sensitive test; an empty comment is written as a blank line, which Open also
            ' hashes, so checksums still match.
            If P.Key.Contains("Comment") Then
                If P.Value <> "" Then S = ";" & P.Value
            ElseIf P.Value.Contains(vbNewLine) Then
                S = Strings.Bis_First(P.Key, ">"c, False) & "=" & vbNewLine & CS & vbNewLine & P.Value & vbNewLine & CE
            Else
                S = Strings.Bis_First(P.Key, ">"c, False) & "=" & P.Value
            End If
            ' Each written line or block is hashed in the same form Open hashes it when reading.
            H.H(S)
            T.WriteLine(S)
        Next
        ' The EOL line is last, and Open leaves the last line out of the hash.
        T.WriteLine("EOL=" & H.To_Str(8, False))
        T.Close()

    End Sub

    Private Function KS(K As String, SK As String) As String
        ' Example: KS("Speed", "Axis1") gives "SPEED>AXIS1" and KS("Speed", "") gives "SPEED".
        If SK = "" Then Return K.ToUpperInvariant() Else Return K.ToUpperInvariant() & ">" & SK.ToUpperInvariant()
    End Function
    Public Function Contains_Key(K As String) As Boolean
        ' Checks the Subkey-specific key first, then the plain one.
        Return Values.ContainsKey(KS(K, Subkey)) OrElse Values.ContainsKey(KS(K, ""))
    End Function

    Public Sub Comment(Optional S As String = "")
        ' Only takes effect in writing mode; the numbered key makes Save write it as a ';' line.
        If IsWriting Then Values("Comment" & IntHelper.Post_Inc(Comments, 1, Integer.MaxValue)) = S
    End Sub

    Public Function CheckType(T As String) As Boolean
        Dim T_R As String = T
        SyncString(T_R, "Setting type")
        ' In writing mode T is stored and read back unchanged, so only reading with a differing
        ' non-empty stored type shows the message and returns False.
        If T_R <> "" AndAlso Strings.Ungleich(T_R, T) Then Dialogs.Show_Message("MSG_Wrong_Setting_Type", {Datei}, True) : Return False
        Return True
    End Function

    Public Function Version() As Double
        Return ReadDouble("Version")
    End Function

    Public Function ReadString(K As String, Optional DEF As String = "") As String
        ' A value under the current Subkey overrides the plain key; DEF is returned only when
        ' neither exists.
        If Values.ContainsKey(KS(K, Subkey)) Then
            Return Values(KS(K, Subkey))
        ElseIf Values.ContainsKey(KS(K, "")) Then
            Return Values(KS(K, ""))
        End If
        Return DEF
    End Function
    Public Sub WriteString(V As String, K As String)
        Values(KS(K, Subkey)) = V
    End Sub

    Public Sub SyncStringList(ByRef V As List(Of String), K As String, Optional LIM As String = ";")
        ' An empty or missing stored value leaves V unchanged, so the caller's default survives.
        If IsReading Then Dim S As String = ReadString(K) : If S <> "" Then V = Strings.Split_Str(S, LIM, False, False, False)
        If IsWriting AndAlso V IsNot Nothing Then WriteString(Verketten(V, LIM, "", "", True, -1), K)
    End Sub

    Public Function ReadDouble(K As String) As Double
        Return S2D(ReadString(K).ToUpperInvariant().Trim, Unit2.mm, 0)
    End Function
    Public Sub WriteDouble(V As Double, K As String)
        ' "G17" gives enough digits for the double to read back as the same value.
        WriteString(To_Str.FormatOrDefault(V, "G17"), K)
    End Sub

    Public Function ReadBool(K As String) As Boolean
        Return Strings.To_B(ReadString(K), False)
    End Function
    Public Sub WriteBool(V As Boolean, K As String)
        WriteString(YesNoLetter(V), K)
    End Sub

    Public Sub SyncDoubleArray(ByRef V() As Double, K As String, Optional N() As String = Nothing, Optional Min As Double = -Double.MaxValue, Optional Max As Double = Double.MaxValue)
        For U As Int32 = 0 To CNT(V)
            SyncDouble(V(U), ArrayKey.Arraykey(K, U, N), , Min, Max)
        Next
    End Sub
    Public Sub SyncDoubleList(ByRef V As List(Of Double), K As String)
        ' A list written empty is stored as "" and therefore not replaced when read back.
        If IsReading Then Dim S As String = ReadString(K) : If S <> "" Then V = Strings.ParseDoubleList(S)
        If IsWriting AndAlso V IsNot Nothing Then
            Dim S As String = ""
            For Each Val As Double In V : S &= To_Str.FormatOrDefault(Val, "G17") & ";" : Next
            ' Drops the trailing ';' only when at least one value was appended.
            If V.Count > 0 Then S = S.Substring(0, S.Length - 1)
            WriteString(S, K)
        End If
    End Sub
    Public Sub SyncBoolArray(ByRef V() As Boolean, K As String, Optional N() As String = Nothing)
        For U As Int32 = 0 To CNT(V)
            SyncBool(V(U), ArrayKey.Arraykey(K, U, N))
        Next
    End Sub
    Public Sub SyncIntArrayCsv(ByRef V() As Int32, K As String, Optional Def As Int32 = 0)
        ' These CSV variants test only IsReading, so any other instance writes.
        If IsReading Then From_CSV(V, ReadString(K), Def) Else WriteString(To_CSV(V), K)
    End Sub
    Public Sub SyncBoolArrayCsv(ByRef V() As Boolean, K As String, Optional Def As Boolean = False)
        If IsReading Then From_CSV(V, ReadString(K), Def) Else WriteString(To_CSV(V), K)
    End Sub
    Public Sub SyncStringArrayCsv(ByRef V() As String, K As String, Optional Def As Boolean = False)
        If IsReading Then From_CSV(V, ReadString(K), Def) Else WriteString(To_CSV(V), K)
    End Sub

    Public Sub ReadEnumArray(ByRef V() As Int32, K As String, Typ As System.Enum)
        For U As Int32 = 0 To CNT(V)
            Try
                Dim S As String = Strings.FieldAt(ReadString(K), U, ";"c, "").Trim
                ' Typ.GetType gives the runtime enum type of the sample value; fields that fail to
                ' parse are skipped and keep their old entry.
                If S <> "" Then V(U) = CInt([Enum].Parse(Typ.GetType, S))
            Catch Ex As Exception
            End Try
        Next
    End Sub
    Public Sub AVR_ADDR(ByRef V As Int32, K As String)
        ' Both AVR_ADDR overloads only read, whatever the mode.
        V = AvrRegisters.ADDR(ReadString(K), Microcontroller.None)
    End Sub
    Public Sub AVR_ADDR(ByRef V() As Int32, K As String)
        For U As Int32 = 0 To UBound(V)
            V(U) = AvrRegisters.ADDR(Strings.FieldAt(ReadString(K), U, ";"c, ""), Microcontroller.None)
        Next
    End Sub
    Public Function ReadUInt64(K As String) As System.UInt64
        K = K.ToUpperInvariant
        ' A missing key returns MaxValue, which callers can treat as "not set".
        If Contains_Key(K) Then Return Strings.ParseUInt64(ReadString(K)) Else Return ULong.MaxValue
    End Function
    Public Function ReadUInt32(K As String) As System.UInt32
        K = K.ToUpperInvariant
        ' CUInt throws OverflowException if the stored value exceeds UInt32.MaxValue.
        If Contains_Key(K) Then Return CUInt(Strings.ParseUInt64(ReadString(K))) Else Return UInt32.MaxValue
    End Function
    Public Sub SyncPoint(ByRef P As _Punkt.Point4D, K As String, Optional Min As Double = -Double.MaxValue, Optional Max As Double = Double.MaxValue)
        For Z As Axis = Axis.AxisX To Axis.AxisZ
            ' One key per Axis value from AxisX to AxisZ, named "K " plus the enum name.
            SyncDouble(P(Z), K & " " & Z.ToString(), , Min, Max)
        Next
    End Sub
    Public Sub SyncPoint(ByRef P As List(Of _Punkt.Point4D), K As String, Optional Min As Double = -Double.MaxValue, Optional Max As Double = Double.MaxValue)
        Dim S As String = ""
        If IsWriting Then
            For IND As Int32 = 0 To P.Count - 1
                For Z As Axis = Axis.AxisX To Axis.AxisZ
                    S &= To_Str.FormatOrDefault(P(IND)(Z), "G17") & ";"
                Next
            Next
            WriteString(S, K)
        End If
        ' Point count comes from the ';' count: two points write six ';', giving 6/3 - 1 = 1, so
        ' indices 0 to 1; an empty string gives -1 and no points, and R is set to 0.
        If IsReading Then P = New List(Of _Punkt.Point4D) : S = ReadString(K) : For IND As Int32 = 0 To CInt(Strings.Count_Char(S, ";"c) / 3 - 1) : P.Add(New _Punkt.Point4D(Strings.FieldDouble(S, IND * 3 + 0, ";"c, 0), Strings.FieldDouble(S, IND * 3 + 1, ";"c, 0), Strings.FieldDouble(S, IND * 3 + 2, ";"c, 0), 0)) : Next
    End Sub
    Public Sub SyncPointPath(ByRef A As Contour2, K As String)
        Dim S As String = ""
        If IsWriting Then
            For IND As Int32 = 0 To A.Count - 1
                For Z As Int32 = 0 To 3
                    ' Four components per point, using Axis values 0 to 3 as indexes.
                    S &= To_Str.FormatOrDefault(A.Points(IND)(CType(Z, Axis)), "G17") & ";"
                Next
            Next
            WriteString(S, K)
        End If
        ' Same counting as the point list, with four fields per point: eight ';' give indices 0
        ' and 1.
        If IsReading Then A = New Contour2 : S = ReadString(K) : For IND As Int32 = 0 To CInt(Strings.Count_Char(S, ";"c) / 4 - 1) : A.Add(New _Punkt.Point4D(Strings.FieldDouble(S, IND * 4 + 0, ";"c, 0), Strings.FieldDouble(S, IND * 4 + 1, ";"c, 0), Strings.FieldDouble(S, IND * 4 + 2, ";"c, 0), Strings.FieldDouble(S, IND * 4 + 3, ";"c, 0))) : Next

    End Sub
    Public Sub IO_LPT_Pin(ByRef Pin As Int32, K As String, Valid_Pins() As Int32)
        ' A missing key leaves Pin untouched and skips validation.
        If IsReading AndAlso Not Contains_Key(K) Then Exit Sub
        If IsReading Then Pin = CInt(ReadDouble(K)) Else WriteString(Pin.ToString, K)
        ' An invalid pin becomes -1 afterwards, even in writing mode after the original number was
        ' written.
        If IntHelper.ContainsInt(Pin, Valid_Pins) = False Then Pin = -1
    End Sub
    Public Sub IO_Date(ByRef V As DateTime, K As String)
        Try
            ' Dates are stored as OLE automation doubles; any failure, such as an out-of-range
            ' value, sets the current time.
            If IsReading Then V = Date.FromOADate(ReadDouble(K)) Else WriteDouble(V.ToOADate, K)
        Catch Ex As Exception
            V = Now
        End Try
    End Sub
    Public Sub IO_Color(ByRef V As Drawing.Color, K As String)
        If IsReading Then
            ' Only red, green and blue are stored; FromArgb with three arguments makes the color
            ' opaque, and 255 is the field default passed in.
            V = Drawing.Color.FromArgb(CInt(Strings.FieldDouble(ReadString(K), 0, ";"c, 255)), CInt(Strings.FieldDouble(ReadString(K), 1, ";"c, 255)), CInt(Strings.FieldDouble(ReadString(K), 2, ";"c, 255)))
        Else
            WriteString(V.R & ";" & V.G & ";" & V.B, K)
        End If
    End Sub
    Public Sub IO_Dict(ByRef V As Dictionary(Of String, _Punkt.Point4D), K As String)
        Try
            Dim S As String = ""
            If IsReading Then
                SyncString(S, K)
                ' The dictionary is cleared even when the key is missing, since SyncString then
                ' leaves S empty.
                V.Clear()
                For Each Z As String In Strings.Split_Str(S, vbNewLine, False, False, False)
                    ' Each line must hold exactly four ';', as "key;X;Y;Z;R"; other lines,
                    ' including keys containing ';', are dropped.
                    If Strings.Count_Char(Z, ";"c) = 4 Then V(Strings.FieldAt(Z, 0, ";"c, "")) = New _Punkt.Point4D(Strings.FieldDouble(Z, 1, ";"c, 0), Strings.FieldDouble(Z, 2, ";"c, 0), Strings.FieldDouble(Z, 3, ";"c, 0), Strings.FieldDouble(Z, 4, ";"c, 0))
                Next
            Else
                For Each K1 In V
                    S &= K1.Key & ";" & K1.Value.X & ";" & K1.Value.Y & ";" & K1.Value.Z & ";" & K1.Value.R & vbNewLine
                Next
                ' The multi-line text is saved by Save as a CS/CE block.
                SyncString(S.Trim(), K)
            End If
        Catch Ex As Exception
        End Try
    End Sub

    Public Sub SyncBool(ByRef V As Boolean, K As String, Optional C As Control = Nothing)
        ' Reads only when reading and the key exists; otherwise V keeps its default.
        If Readable(K) Then V = ReadBool(K)
        ControlFields.B(C, V, IsReading = False)
        If IsWriting Then WriteBool(V, K)
    End Sub
    Public Sub SyncDouble(ByRef V As Double, K As String, Optional C As Control = Nothing, Optional Min As Double = -Double.MaxValue, Optional Max As Double = Double.MaxValue, Optional Allow_N_DEF As Boolean = False)
        ' Clamps only a value just read, e.g. Min 0, Max 10 and stored 12 give 10; with
        ' Allow_N_DEF, a stored Double.MinValue escapes clamping.
        If Readable(K) Then V = ReadDouble(K) : If V <> Double.MinValue OrElse Allow_N_DEF = False Then V = mathematik.Clamp(V, Min, Max)
        ControlFields.D(C, V, IsReading = False)
        If IsWriting Then WriteDouble(V, K)
    End Sub
    Public Sub SyncEnum(ByRef V As System.Enum, K As String, Optional C As Control = Nothing, Optional Valid() As System.Enum = Nothing, Optional Def As System.Enum = Nothing)
        If Readable(K) Then V = Strings.To_E(ReadString(K), V)
        ControlFields.E(C, V, IsReading = False)
        If IsWriting Then WriteString(V.ToString, K)
        ' Checked after writing, so the stored text keeps the original value while V is replaced
        ' by Def.
        If Valid IsNot Nothing AndAlso Enum_Extensions.IsNotInArray(V, Valid) Then V = Def
    End Sub
    Public Sub SyncEnumArray(ByRef V As Object, K As String, Def As System.Enum, Optional C As Control = Nothing, Optional Start As Int32 = 0, Optional Count As Int32 = Int32.MaxValue)
        ' Count given: loops over exactly Count items, e.g. Start 2, Count 3 covers indices 2 to
        ' 4; default: runs through the last index.
        If Count = Int32.MaxValue Then Count = UBound(V) - Start Else Count -= 1
        Dim Z As String = ""
        If Readable(K) Then
            Z = ReadString(K)
            For U As Int32 = Start To Start + Count
                ' Field positions are relative to Start, so field 0 goes to V(Start).
                V(U) = Strings.To_E(Strings.FieldAt(Z, U - Start, ";"c, ""), Def)
            Next
        End If
        ControlFields.EA(C, V, IsReading = False, Start)
        If IsWriting Then
            For U As Int32 = Start To Start + Count
                Z &= V(U).ToString & ";"
            Next
            ' Removes every trailing ';', dropping trailing empty items; on read, FieldAt's ""
            ' default refills them.
            WriteString(Z.TrimEnd(";"c), K)
        End If
    End Sub
    Public Sub SyncStringArray(ByRef V() As String, K As String, Optional C As Control = Nothing)
        Dim Z As String = ""
        If Readable(K) Then
            Z = ReadString(K)
            For U As Int32 = 0 To UBound(V)
                V(U) = Strings.FieldAt(Z, U, ";"c, "")
            Next
        End If
        ControlFields.SA(C, V, IsReading = False)
        If IsWriting Then
            For U As Int32 = 0 To UBound(V)
                Z &= V(U) & ";"
            Next
            WriteString(Z.TrimEnd(";"c), K)
        End If
    End Sub
    Public Sub SyncString(ByRef V As String, K As String, Optional C As Control = Nothing)
        If V Is Nothing Then V = ""
        ' When reading a missing key, the method exits before the control is touched and V keeps
        ' its value.
        If IsReading AndAlso Readable(K) = False Then Exit Sub
        If IsReading Then V = ReadString(K)
        ControlFields.S(C, V, IsReading = False)
        If IsWriting Then WriteString(V, K)
    End Sub

    Private Function Readable(K As String) As Boolean
        Return IsReading AndAlso Contains_Key(K)
    End Function

End Class

End Namespace
