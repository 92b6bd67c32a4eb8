' Keeps an ordered list of tool records together with the selected tool name and an active preset
' name. Property values are resolved from the relevant preset, then the base preset, and then
' adjusted for each tool kind. The list is loaded from and saved to binary files, merged from
' another file through a temporary instance, and imported and exported as semicolon-separated
' text. For undo it is captured as one snapshot string per tool. Bulk changes set Updating while
' they run and call Send_Tool_Change afterwards; edits to geometry properties or a change of the
' active preset trigger recalculation through OBJ. Sorting uses a priority list of properties,
' each with its own direction.
Namespace Calleza
Public Class c_Tools
    ''' <summary>Folder of a shared tool list, empty for none; kept with the CAM settings.</summary>
    Public Shared Path As String = ""
    ''' <summary>
    ''' Hands the shared Path to S.SyncString under the key "Tool list folder"; Open checks Path to
    ''' decide whether the default-list file is tried first.
    ''' </summary>
    Public Shared Sub OS(S As c_Setting)
        S.SyncString(Path, "Tool list folder", Nothing)
    End Sub

    ''' <summary>
    ''' An empty T means the selected tool, because Get_TI falls back to Tool; an unknown name
    ''' silently resolves to the first item.
    ''' </summary>
    Public Function GetValueByName(ByVal P As ToolProperty, Optional ByVal T As String = "") As Double
        Return GetValue(P, Get_TI(T))
    End Function
    Public Function GetValueByIndex(ByVal P As ToolProperty, ByVal IDX As Integer) As Double
        Return GetValue(P, Items(IDX))
    End Function
    ''' <summary>
    ''' Double.MinValue marks "not set", so a value missing from the relevant preset comes from the
    ''' base preset. Then the Select overrides by tool kind, and cases that do not return fall
    ''' through to Return Value. Example: Offset on a Fase tool with stored offset 1 and Tip_Dia 4
    ''' gives Max(1, 4/2) = 2.
    ''' </summary>
    Public Function GetValue(ByVal P As ToolProperty, ByVal TI As ToolRecord) As Double
        Dim Value As Double = TI.Relevant_PS(P).Get_D(P)
        If Value = Double.MinValue Then Value = TI.Base_PS.Get_D(P)

        Select Case P
            ' Unset ratings and coolant values become 0; other properties can still come back as
            ' Double.MinValue when neither preset sets them.
            Case ToolProperty.Suitability, ToolProperty.Cool_Flood, ToolProperty.Cool_Mist
                If Value = Double.MinValue Then Return 0

            ' Obenunten reports 90, kinds outside Kegel, Gravur and Fase report 180, and those
            ' three keep their stored angle.
            Case ToolProperty.Angle
                If TI.Kind = ToolType.Obenunten Then Return 90
                If IsNotInArray(TI.Kind, ToolType.Kegel, ToolType.Gravur, ToolType.Fase) Then Return 180

            Case ToolProperty.Tip_Dia
                If IsNotInArray(TI.Kind, ToolType.Fase, ToolType.Profil) Then Return 0

            ' Obenunten keeps its stored offset while every other non-Fase kind gets 0; a Fase
            ' offset is never below half its tip diameter.
            Case ToolProperty.Offset
                If TI.Kind = ToolType.Obenunten Then Return Value
                If IsNotInArray(TI.Kind, ToolType.Fase) Then Return 0
                Return mathematik.Max(Value, GetValue(ToolProperty.Tip_Dia, TI) / 2)

            ' Example: a Radius tool with diameter 6 and stored edge 4 gives Min(4, 3) = 3; a
            ' Kugel tool ignores the stored edge and always returns half the diameter.
            Case ToolProperty.R_Edge
                Select Case TI.Kind
                    Case ToolType.Radius, ToolType.Kegel
                        Return mathematik.Min(Value, GetValue(ToolProperty.Diameter, TI) / 2)
                    Case ToolType.Kugel
                        Return GetValue(ToolProperty.Diameter, TI) / 2
                    Case Else
                        Return 0
                End Select

            Case ToolProperty.H_Cut
                If TI.Kind <> ToolType.Profil Then Return 0

            Case ToolProperty.Plunge_Angle
                ' Also returns 90 for every kind whenever PP.IsTwoDimensional() is true.
                If IsInArray(TI.Kind, ToolType.Bohrer, ToolType.Gewinde, ToolType.Laser) OrElse PP.IsTwoDimensional() Then Return 90

            Case ToolProperty.Dpp, ToolProperty.Dpp_F, ToolProperty.Dpp_D
                ' In that same mode the Dpp family is fixed at 10000 regardless of what is stored.
                If PP.IsTwoDimensional() Then Return 10000

            Case ToolProperty.T_Stepover, ToolProperty.T_Width, ToolProperty.T_Osc
                If IsInArray(TI.Kind, ToolType.Bohrer, ToolType.Gewinde, ToolType.Gravur, ToolType.Fase, ToolType.Profil, ToolType.Laser) Then Return 0
        End Select

        Return Value
    End Function
    ''' <summary>
    ''' In two-dimensional mode the Dpp family and Plunge_Angle display "---". String-typed
    ''' properties read only the base preset's text, skipping other presets and all GetValue
    ''' overrides. Double-typed ones go through GetValue and are then formatted by D2S, with the
    ''' extra flag set for Diameter and the Dpp family. Any other data type yields "".
    ''' </summary>
    Public Function GetString(ByVal P As ToolProperty, Optional ByVal T As String = "", Optional ByVal Append_Unit As Boolean = False, Optional ByVal Stellen As Integer = -1) As String
        If PP.IsTwoDimensional() AndAlso IsInArray(P, ToolProperty.Dpp, ToolProperty.Dpp_F, ToolProperty.Dpp_D, ToolProperty.Plunge_Angle) Then Return "---"
        If TP(P).Data = DepthType.S Then Return Get_TI(T).Base_PS.Items(P).Text
        If TP(P).Data = DepthType.D Then Return D2S(GetValue(P, Get_TI(T)), TP(P).Unit, "", Append_Unit, Stellen, IsInArray(P, ToolProperty.Diameter, ToolProperty.Dpp, ToolProperty.Dpp_F, ToolProperty.Dpp_D), False, "")
        Return ""
    End Function
    ''' <summary>
    ''' Parentheses mark values for which Param_Defined is false in T's relevant preset.
    ''' </summary>
    Public Function GS_Bracketed(ByVal P As ToolProperty, Optional ByVal T As String = "", Optional ByVal Append_Unit As Boolean = False, Optional ByVal Stellen As Integer = -1) As String
        Dim Value As String = GetString(P, T, Append_Unit, Stellen)
        If Param_Defined(P, T) Then Return Value
        Return "(" & Value & ")"
    End Function

    ''' <summary>
    ''' Items is empty when Create_New_Tool runs, so it builds a blank record and the list ends with
    ''' exactly one tool.
    ''' </summary>
    Public Sub Init_Tool_List()
        Items.Clear()
        Create_New_Tool(False, "Tool_Example")
        ActivePs = "DEF_PS"
    End Sub
    ''' <summary>
    ''' The name is the translated S made unique against existing names, and the number is one above
    ''' the highest. When a tool is selected, the new record copies that tool, passing All_PS to
    ''' Copy. The new item becomes the selection, which fires Send_Tool_Change if the name differs.
    ''' </summary>
    Public Sub Create_New_Tool(ByVal All_PS As Boolean, Optional ByVal S As String = "Tool_New")
        Dim Name As String = Make_Unique(Ü(S, Nothing), Items.Select(Function(x) x.Name).ToList, " ", "")
        Dim Index As Integer = Next_Tool_Number()
        Dim TI As ToolRecord
        If Tool = "" OrElse Items Is Nothing OrElse Items.Count = 0 Then
            TI = New ToolRecord(Name, Index)
        Else
            TI = Get_TI(Tool).Copy(Name, Index, All_PS)
        End If
        Items.Add(TI)
        Select_Index(Items.Count - 1)
    End Sub
    ''' <summary>
    ''' Returns highest Number + 1, at least 1; numbers 3 and 7 give 8, and gaps are not reused.
    ''' </summary>
    Public Function Next_Tool_Number() As Integer
        If Items Is Nothing Then Return 1
        Dim Value As Integer = 1
        For Each TI In Items
            IntHelper.SetIfHigher(Value, TI.Number + 1)
        Next
        Return Value
    End Function
    ''' <summary>
    ''' With a custom Path, the default-list file is tried first, and a failure is reported except
    ''' in CNC mode. Otherwise the default file is tried and the regular Tools_File is used as
    ''' fallback; the list is never left empty.
    ''' </summary>
    Public Sub Open()
        If c_Tools.Path <> "" Then
            If File_Exists(AppPaths.Files.Tools_Def(False)) AndAlso Open(AppPaths.Files.Tools_Def(False)) Then Return
            If Not CNC_Mode() Then Dialogs.Show_Message("MSG_Tool_List_Custom_Path_Not_Available", {AppPaths.Files.Tools_Def(True)}, True)
        End If
        If Not File_Exists(AppPaths.Files.Tools_Def(False)) OrElse Not Open(AppPaths.Files.Tools_Def(False)) Then Open(AppPaths.Files.Tools_File)
        If Items.Count = 0 Then Init_Tool_List()
    End Sub
    ''' <summary>
    ''' The result is assigned to the function name so the file is closed after reading.
    ''' </summary>
    Public Function Open(ByVal D As String) As Boolean
        Dim F As New BinaryFile(D, True, False, False, True, False)
        Open = Open(F, False)
        F.Close()
    End Function
    ''' <summary>
    ''' Leftover flags are cleared and Items emptied unless Keep_Items is set. Files below version
    ''' 12000 produce a message and contribute nothing. Records are read in order; empty names and
    ''' names already present (compared with Gleich) are dropped, so the first occurrence wins. Any
    ''' exception ends reading silently and keeps what was read. The result is Items.Count &gt; 0,
    ''' which includes kept items. If the list is empty it is re-initialised, so Items(0) exists
    ''' when the selection is reset to it.
    ''' </summary>
    Public Function Open(ByVal F As BinaryFile, Optional ByVal Keep_Items As Boolean = False) As Boolean
        If F.Invalid Then Return False

        Reset_Leftover()

        Updating = True

        If Not Keep_Items Then Items.Clear()

        Try
            If F.Version < 12000 Then Dialogs.Show_Message("MSG_Tool_File_Too_Old", Nothing, True)

            If F.Version >= 12000 Then
                For I As Integer = 0 To F.ReadInt - 1
                    Dim TI As New ToolRecord(F)
                    If Not Tool_Exists(TI.Name) AndAlso TI.Name <> "" Then Items.Add(TI)
                Next
            End If
        Catch ex As Exception
        End Try

        Open = Items.Count > 0

        If Not Open Then Init_Tool_List()

        Tool = Items(0).Name

        Updating = False
        Send_Tool_Change()
    End Function

    Public Sub Save()
        ' Writes every tool to the regular tool file.
        Save(AppPaths.Files.Tools_File, True)
    End Sub
    Public Sub Save_Def()
        ' Asks before overwriting an existing default list.
        If File_Exists(AppPaths.Files.Tools_Def(False)) AndAlso Not Dialogs.Ask_Yes_No("MSG_Overwrite_Def_Tool_List", Nothing) Then Exit Sub
        Save(AppPaths.Files.Tools_Def(False), True)
    End Sub
    Public Sub Del_Def()
        If File_Exists(AppPaths.Files.Tools_Def(False)) AndAlso Dialogs.Ask_Yes_No("MSG_Del_Def_Tool_List", Nothing) Then File_Delete(AppPaths.Files.Tools_Def(False))
    End Sub
    Public Sub Save(ByVal D As String, Optional ByVal All As Boolean = True)
        Dim F As New BinaryFile(D, False, False, False, True, False)
        Save(F, All, False)
        F.Close()
    End Sub
    ''' <summary>
    ''' All writes every tool. With neither flag set, only the selected tool is written; Used_Only
    ''' writes the tools T_Used reports. The layout is a count followed by each record, the same
    ''' order Open(F) reads back with ReadInt and the ToolRecord constructor.
    ''' </summary>
    Public Sub Save(ByVal F As BinaryFile, Optional ByVal All As Boolean = True, Optional ByVal Used_Only As Boolean = False)
        If F.Invalid Then Exit Sub
        Reset_Leftover()
        Dim L As New List(Of ToolRecord)
        For Each TI In Items
            If All Then L.Add(TI)
            If Not All AndAlso Not Used_Only AndAlso TI.Name = Tool Then L.Add(TI)
            If Used_Only AndAlso T_Used(TI.Name, True) Then L.Add(TI)
        Next
        F.IoInt(L.Count)
        For Each TI In L
            TI.Serialize(F)
        Next
    End Sub
    ''' <summary>
    ''' Is_Leftover is set by Delete_Unused, cleared for tools merged in Add_Replace, and reported
    ''' at the end of Add_Replace.
    ''' </summary>
    Public Sub Reset_Leftover()
        For Each TI In Items
            TI.Is_Leftover = False
        Next
    End Sub
    ''' <summary>
    ''' Reads D into a temporary c_Tools. With Replace, unused tools are removed and the survivors
    ''' are flagged as leftovers; each same-name tool is then swapped whole. Without Replace,
    ''' presets are merged one by one, overwriting same-name presets and appending new ones. Tools
    ''' with new names are appended. Tools still flagged afterwards are listed in a message.
    ''' </summary>
    Public Sub Add_Replace(ByVal D As String, ByVal Replace As Boolean)
        If Not File_Readable(D, 5) Then Exit Sub

        Updating = True

        If Replace Then Delete_Unused()

        For Each N_TI In (New c_Tools(Nothing, D)).Items
            If Tool_Exists(N_TI.Name) Then
                ' Get_Index uses the same Gleich comparison as Tool_Exists, so the index is valid
                ' here.
                If Replace Then Items(Get_Index(N_TI.Name)) = N_TI
                If Not Replace Then
                    Dim TI As ToolRecord = Items(Get_Index(N_TI.Name))
                    For Each N_PS In N_TI.Items
                        If TI.PS_Exists(N_PS.Name) Then
                            TI.Items(TI.Get_PS_Index(N_PS.Name)) = N_PS
                        Else
                            TI.Items.Add(N_PS)
                        End If
                    Next
                    TI.Is_Leftover = False
                End If
            Else
                Items.Add(N_TI)
            End If
        Next

        Updating = False
        Send_Tool_Change()

        Dim Leftover As New List(Of String)
        For Each TI In Items
            AddIf(Leftover, TI.Is_Leftover, TI.Name)
        Next
        If Leftover.Count > 0 Then Dialogs.Show_Message("MSG_Tools_Leftover", {String_Lists.To_Str(Leftover, "[-]", "[]")}, True)
    End Sub

    ''' <summary>
    ''' The header row must start with Name, and a Paramset column may only appear second. Unknown
    ''' headers are reported but do not stop the import; structural header errors jump straight to
    ''' the message. Each data row starts in the DEF_PS preset of an existing or new tool. Other
    ''' cells are applied with Set_S, after &lt;NL&gt; and &lt;SK&gt; are turned back into a line
    ''' break and ';'.
    ''' </summary>
    Public Sub Import(ByVal D As String)
        Dim First_Line As Boolean = False
        Dim Master_Columns As New List(Of ToolProperty)
        Dim Error_Message As String = ""
        Dim Paramset_Column As Boolean = False
        Dim Image_Column As Integer = -1
        Dim New_Tool_Created As Boolean = False
        Delete_Unused()
        For Each Line In Read_Textdatei_Lines(D, TextEncoding.UTF8, False, False, False, False, True, "#"c)
            Dim Cells As List(Of String) = Split_Str(Line, ";", False, False, False)
            ' First_Line routes the first line read into this header branch.
            If ReadInverseAndSet(First_Line) Then
                For Col As Integer = 0 To Cells.Count - 1
                    Dim Cell As String = Cells(Col)
                    If Gleich(Cell, "Paramset") Then
                        If Col <> 1 Then
                            Error_Message &= "[-]Parametersatz Eigenschaft nicht in 2. Spalte...[]" & vbCrLf
                            GoTo Error_
                        Else
                            Paramset_Column = True
                        End If
                    End If
                    If Gleich(Cell, "Image") Then Image_Column = Col
                    Master_Columns.Add(To_E(Cell, ToolProperty.None))
                    If Master_Columns.Last = ToolProperty.None AndAlso ContainsNone(Cell, "Paramset", "Image") Then Error_Message &= "[-]Ungültige Eigenschaft: " & Cell & "...[]" & vbCrLf
                Next
                If Master_Columns.Count < 1 Then
                    Error_Message &= "[-]1. Zeile enthält keine Eigenschaftsdefinition...[]" & vbCrLf
                    GoTo Error_
                End If
                If Master_Columns(0) <> ToolProperty.Name Then
                    Error_Message &= "[-]1. Spalte ist nicht der Werkzeugname...[]" & vbCrLf
                    GoTo Error_
                End If
            Else
                Dim TI As ToolRecord = Nothing
                Dim PS As ToolPreset = Nothing
                For Col As Integer = 0 To Cells.Count - 1
                    Dim Cell As String = Cells(Col)
                    If Col = 0 Then
                        If Cell = "" Then
                            Error_Message &= "[-]Leerer Werkzeugname in Zeile " & (Col + 2) & "...[]" & vbCrLf
                            GoTo Error_
                        Else
                            If Tool_Exists(Cell) Then
                                TI = Get_TI(Cell)
                            Else
                                ' Tools created by import all get number 1.
                                TI = New ToolRecord(Cell, 1)
                                Items.Add(TI)
                                New_Tool_Created = True
                            End If
                            PS = TI.Get_PS("DEF_PS")
                        End If
                    ElseIf Col = 1 AndAlso Paramset_Column Then
                        ' The first preset of a newly created tool must be empty, Default or
                        ' Standard; otherwise the cell is cleared and the row stays in DEF_PS.
                        If ReadAndReset(New_Tool_Created) AndAlso ContainsNone(Cell, "", "Default", "Standard") Then
                            Error_Message &= "[-]1. Parametersatz für " & TI.Name & " ist nicht Standardparametersatz...[]" & vbCrLf
                            Cell = ""
                        End If
                        If Cell <> "" Then
                            If TI.PS_Exists(Cell) Then
                                PS = TI.Get_PS(Cell)
                            Else
                                TI.PS_Add(Cell)
                                PS = TI.Items.Last
                            End If
                        End If
                    Else
                        If Col < Master_Columns.Count AndAlso Master_Columns(Col) <> ToolProperty.None Then
                            If Cell <> "" Then
                                ' Base-only properties are refused outside the base preset and
                                ' collected as a message instead of being set.
                                If TP(Master_Columns(Col)).Is_Base AndAlso Not PS.Is_Base Then
                                    Error_Message &= "[-]Eigenschaft " & Master_Columns(Col).ToString & " für Werkzeug " & TI.Name & " außerhalb Standardparametersatz gesetzt...[]" & vbCrLf
                                Else
                                    PS.Set_S(Master_Columns(Col), Replace(Cell, {"<NL>", "<SK>"}, {vbCrLf, ";"}))
                                End If
                            End If
                        End If
                        If Col = Image_Column Then TI.Add_IMG(Cell)
                    End If
                Next
            End If
        Next

        If Items.Count = 0 Then Init_Tool_List()

        ActivePs = "DEF_PS"
        Send_Tool_Change()

' Reached both after a normal run and after a fatal header error; in the latter case the list
' reset and Send_Tool_Change are skipped. Collected non-fatal messages are shown as well.
Error_:
        If Error_Message = "" Then Exit Sub
        Dialogs.Show_Message("MSG_Tool_Import_Error", {Error_Message}, True)
    End Sub
    Public Sub Export(ByVal D As String)
        Dim TWr As New Textfile_Writer(D, TextEncoding.UTF8)

        ' Name in column 0 and Paramset in column 1 match what Import requires of the header.
        Dim Column_Definition As String = "Name;Paramset"
        For Each Prop As ToolProperty In TLS.Export_Order
            Column_Definition &= ";" & Prop.ToString
        Next
        Column_Definition &= ";Image"
        TWr.WriteLine(Column_Definition)

        For I As Integer = 0 To Items.Count - 1
            Items(I).Export(TWr, I)
        Next
        TWr.Close()
    End Sub

    ''' <summary>
    ''' Translation of "DEF_PS", cached on first use.
    ''' </summary>
    Private C_DEF_PS_Translated As String = ""
    Public Function PS_Name_Translate(ByVal S As String) As String
        If C_DEF_PS_Translated = "" Then C_DEF_PS_Translated = Ü("DEF_PS", Nothing)
        Return S.Replace("DEF_PS", C_DEF_PS_Translated)
    End Function
    ''' <summary>
    ''' "LIST_ALL" merges unique preset names from all tools; any other T uses that tool's presets.
    ''' Sorting starts at index 1, so the first name keeps its place.
    ''' </summary>
    Public Function PS_List(Optional ByVal T As String = "") As List(Of String)
        PS_List = New List(Of String)
        If Items.Count = 0 Then Exit Function
        If T = "LIST_ALL" Then
            For Each TI In Items
                AddAllUnique(PS_List, TI.PS_List)
            Next
        Else
            PS_List = Get_TI(T).PS_List
        End If
        PS_List.Sort(1, PS_List.Count - 1, Nothing)
    End Function
    Public Function PS_Exists(ByVal T As String, ByVal S As String) As Boolean
        Return PS_List(T).Any(Function(x) Gleich(x, S))
    End Function
    ''' <summary>
    ''' Names containing DEF_PS or LIST_ALL are rejected without a message; empty names and names
    ''' already in the selected tool get a message. "" means rejected.
    ''' </summary>
    Private Function PS_Name_Check(ByVal S As String) As String
        S = Remove_Double_Spaces(S.Trim)
        If ContainsAny(S, "DEF_PS", "LIST_ALL") Then Return ""
        If S = "" Then Dialogs.Show_Message("MSG_PS_Name_Invalid", Nothing, True) : Return ""
        If PS_Exists("", S) Then Dialogs.Show_Message("MSG_PS_Name_Double", {S}, True) : Return ""
        Return S
    End Function
    ''' <summary>
    ''' The undo entry is recorded before the change. Afterwards each tool holding a preset that
    ''' matches S gets its name set to exactly S.
    ''' </summary>
    Public Sub PS_Add(ByVal S As String)
        If PS_Name_Check(S) = "" Then Exit Sub
        UNDO_ADD(UndoType.MIN, "PS ADD")
        If Dialogs.Ask_Yes_No("MSG_PS_Add_All", {S}) Then
            For Each TI In Items
                TI.PS_Add(S)
            Next
        Else
            Selected_TI.PS_Add(S)
        End If
        For Each TI In Items
            If TI.PS_Exists(S) Then TI.Get_PS(S).Name = S
        Next
        ActivePs = S
    End Sub
    Public Sub PS_Rename(ByVal S As String, ByVal Alt As String)
        ' DEF_PS can never be renamed; S is the new name and Alt the old one.
        If Alt = "DEF_PS" OrElse PS_Name_Check(S) = "" Then Exit Sub
        If Dialogs.Ask_Yes_No("MSG_PS_Rename_All", {Alt, S}) Then
            For Each TI In Items
                TI.PS_Rename(S, Alt)
            Next
        Else
            Selected_TI.PS_Rename(S, Alt)
        End If
        ActivePs = S
    End Sub
    Public Sub PS_Delete(ByVal S As String)
        ' DEF_PS can never be deleted; the active preset returns to DEF_PS afterwards.
        If S = "DEF_PS" Then Exit Sub
        If Dialogs.Ask_Yes_No("MSG_PS_Delete_All", {S}) Then
            For Each TI In Items
                TI.PS_Delete(S)
            Next
        Else
            Selected_TI.PS_Delete(S)
        End If
        ActivePs = "DEF_PS"
    End Sub
    Public Sub PS_Decouple(ByVal S As String)
        Selected_TI.PS_Decouple(S)
    End Sub

    ''' <summary>
    ''' SES lists sort keys by recency of use; Sort_Dir holds a direction factor per property,
    ''' indexed by enum value.
    ''' </summary>
    Private SES As New List(Of ToolProperty)
    Private Sort_Dir(55) As Integer
    ''' <summary>
    ''' Moving E to the front makes earlier keys tie-breakers. Example: sorting by Diameter and then
    ''' by Name orders by Name, with Diameter deciding ties.
    ''' </summary>
    Public Sub Sort(ByVal E As ToolProperty)
        SES.Remove(E)
        SES.Insert(0, E)
        Toggle(Sort_Dir(E), -1, 1)
        Items.Sort(AddressOf CMP)
    End Sub
    Private Function CMP(ByVal X As ToolRecord, ByVal Y As ToolRecord) As Integer
        Return CMP_Rank(X, Y, 0)
    End Function
    ''' <summary>
    ''' Both records become string keys through CMP_Str. Suitability below 1 counts as 5, and
    ''' doubles are formatted with 5 decimals first. Equal keys recurse to the next rank, and
    ''' equality on the last rank returns 0. The result is multiplied by that property's direction.
    ''' </summary>
    Private Function CMP_Rank(ByVal X As ToolRecord, ByVal Y As ToolRecord, ByVal Rank As Integer) As Integer
        Dim Value_X As String = ""
        Dim Value_Y As String = ""
        Select Case SES(Rank)
            Case ToolProperty.Suitability
                Dim A As Double = X.Relevant_PS(ToolProperty.Suitability).Items(ToolProperty.Suitability).Number
                If A < 1 Then A = 5
                Dim B As Double = Y.Relevant_PS(ToolProperty.Suitability).Items(ToolProperty.Suitability).Number
                If B < 1 Then B = 5
                Value_X = CMP_Str(A)
                Value_Y = CMP_Str(B)
            Case Else
                If TP(SES(Rank)).Data = DepthType.S Then
                    Value_X = CMP_Str(X.Base_PS.Items(SES(Rank)).Text)
                    Value_Y = CMP_Str(Y.Base_PS.Items(SES(Rank)).Text)
                End If
                If TP(SES(Rank)).Data = DepthType.D Then
                    Value_X = CMP_Str(D2S(X.Relevant_PS(SES(Rank)).Items(SES(Rank)).Number, Unit2.Float_4, "", False, 5, False, False, ""))
                    Value_Y = CMP_Str(D2S(Y.Relevant_PS(SES(Rank)).Items(SES(Rank)).Number, Unit2.Float_4, "", False, 5, False, False, ""))
                End If
        End Select
        If Value_X = Value_Y Then
            If Rank = SES.Count - 1 Then Return 0
            Return CMP_Rank(X, Y, Rank + 1)
        End If
        Return SelectInt(Value_X < Value_Y, -1, 1) * Sort_Dir(SES(Rank))
    End Function
    ''' <summary>
    ''' Left-pads each digit run to 20 characters so ordinary string comparison orders numbers
    ''' numerically. Example: "T9" becomes "T" plus 19 zeros and "9", which sorts before "T10".
    ''' </summary>
    Public Function CMP_Str(ByVal S As String) As String
        If S Is Nothing OrElse S = "" Then Return ""
        CMP_Str = ""
        Dim Buffer As String = ""
        For Each C As Char In S
            If Char.IsDigit(C) Then
                Buffer &= C
            Else
                If Buffer <> "" Then CMP_Str &= Buffer.PadLeft(20, "0"c) : Buffer = ""
                CMP_Str &= C
            End If
        Next
        If Buffer <> "" Then CMP_Str &= Buffer.PadLeft(20, "0"c)
    End Function

    Private _Dirty As Boolean = False
    ''' <summary>
    ''' Writes the dirty flag, and only when it is set also the count and each tool's snapshot
    ''' string, then clears the flag. Undo reads the same layout.
    ''' </summary>
    Public Sub Snapshot(ByVal F As BinaryFile)
        F.IoBool(_Dirty)
        If Not _Dirty Then Exit Sub
        _Dirty = False
        F.IoInt(Items.Count)
        For Each TI In Items
            F.IoString(TI.Snapshot)
        Next
    End Sub
    ''' <summary>
    ''' A False flag leaves the list untouched. Otherwise each stored string names a file under
    ''' Tools_Snapshots from which a record is rebuilt, in the saved order.
    ''' </summary>
    Public Sub Undo(ByVal F As BinaryFile)
        If Not F.ReadBool Then Exit Sub
        Items.Clear()
        For I As Integer = 0 To F.ReadInt - 1
            Items.Add(New ToolRecord(New BinaryFile(AppPaths.Dirs.Tools_Snapshots & F.ReadString, True, False, False, True, False)))
        Next
        mw.MW_LST_Tools.Measure()
    End Sub

    Public Function Param_Defined(ByVal E As ToolProperty, Optional ByVal T As String = "") As Boolean
        Return Get_TI(T).Relevant_PS(E).Param_Defined(E)
    End Function
    Public Function Locked() As Boolean
        Return Get_TI("").Locked
    End Function
    Public Sub Upd_From_D(ByVal E As ToolProperty, ByVal V As Double)
        ' A locked tool rejects every change except to Locked itself, so it can still be unlocked;
        ' Set_D returning False skips recalculation.
        If E <> ToolProperty.Locked AndAlso Locked() Then Exit Sub
        If Not Get_TI("").Set_D(E, V) Then Exit Sub
        Check_Neuberechnung(E)
    End Sub
    Public Sub Upd_From_S(ByVal E As ToolProperty, ByVal S As String)
        If Locked() Then Exit Sub
        If Not Get_TI("").Set_S(E, S) Then Exit Sub
        Check_Neuberechnung(E)
    End Sub
    ''' <summary>
    ''' Geometry and T_Stepover/T_Width changes use the full OBJ.Neuberechnen call, Stepover a
    ''' reduced one, and Step_Height only calls OBJ.HP_Reset; other properties trigger nothing.
    ''' </summary>
    Private Sub Check_Neuberechnung(ByVal E As ToolProperty)
        Select Case E
            Case ToolProperty.Diameter, ToolProperty.Tip_Dia, ToolProperty.Offset, ToolProperty.T_Stepover, ToolProperty.T_Width
                OBJ.Neuberechnen(True, True, True, False, False, Tool)
            Case ToolProperty.Stepover
                OBJ.Neuberechnen(False, False, True, False, False, Tool)
            Case ToolProperty.Step_Height
                OBJ.HP_Reset()
        End Select
    End Sub

    Public Sub Loop_Suitability(ByVal Button As System.Windows.Forms.MouseButtons)
        ' The left button steps the suitability by 1 through Loop_Through up to the maximum from
        ' TP; other buttons clear it to 0.
        If IsLeftButton(Button) Then
            Upd_From_D(ToolProperty.Suitability, Loop_Through(Get_TI().Suitability(""), 0, TP(ToolProperty.Suitability).Max, 1, True))
        Else
            Upd_From_D(ToolProperty.Suitability, 0)
        End If
    End Sub

    Private _PS As String = ""
    Public Property ActivePs As String
        Get
            Return _PS
        End Get
        Set(ByVal S As String)
            ' Recalculation and Send_Tool_Change happen only when Was_Diff reports a different
            ' name.
            If Was_Diff(_PS, S) Then
                OBJ.Neuberechnen(True, True, True, False, False, "")
                Send_Tool_Change()
            End If
        End Set
    End Property

    ''' <summary>
    ''' With F, reads from the given stream; with D, opens that file. Add_Replace uses this to build
    ''' a temporary list.
    ''' </summary>
    Public Sub New(Optional ByVal F As BinaryFile = Nothing, Optional ByVal D As String = "")
        If F IsNot Nothing Then Open(F, False)
        If D <> "" Then Open(D)
    End Sub

    Public Export_Order As ToolProperty() = {
        ToolProperty.Type, ToolProperty.Suitability,
        ToolProperty.Number, ToolProperty.Diameter, ToolProperty.Angle, ToolProperty.Tip_Dia,
        ToolProperty.Offset, ToolProperty.R_Edge, ToolProperty.H_Cut, ToolProperty.Flutes,
        ToolProperty.Dpp, ToolProperty.Plunge_Angle, ToolProperty.F, ToolProperty.Fz, ToolProperty.Rpm,
        ToolProperty.Dpp_F, ToolProperty.F_F, ToolProperty.Fz_F, ToolProperty.Rpm_F,
        ToolProperty.Dpp_D, ToolProperty.Peck, ToolProperty.Fz_D, ToolProperty.Rpm_D,
        ToolProperty.Stepover, ToolProperty.Step_Height, ToolProperty.T_Stepover, ToolProperty.T_Width, ToolProperty.T_Osc, ToolProperty.Pitch, ToolProperty.IT_D1, ToolProperty.OT_D1, ToolProperty.IT_D2, ToolProperty.OT_D2,
        ToolProperty.Cool_Flood, ToolProperty.Cool_Mist, ToolProperty.Comment}

    ''' <summary>
    ''' Tool is the selected tool's name; "" is replaced by the first tool's name on the next
    ''' Get_TI.
    ''' </summary>
    Public Items As New List(Of ToolRecord)
    Public Tool As String = ""
    Public Function GetToolType(Optional ByVal T As String = "") As ToolType
        Return Get_TI(T).Kind
    End Function
    Public Function Selected_TI() As ToolRecord
        Return Get_TI([Tool])
    End Function
    ''' <summary>
    ''' Returns Nothing only for an empty list. As a side effect, an empty Tool adopts the first
    ''' name. An unknown T falls back to the first tool, so callers cannot detect a missing name
    ''' here.
    ''' </summary>
    Public Function Get_TI(Optional ByVal T As String = "") As ToolRecord
        If Items.Count = 0 Then Return Nothing
        If Tool = "" Then Tool = Index_2_Name(0)
        If T = "" Then T = Tool
        Dim Value As ToolRecord = Items.Find(Function(x) Gleich(x.Name, T))
        If Value Is Nothing Then Return Items.First
        Return Value
    End Function
    Public Function Get_TI_by_Index(ByVal I As Integer) As ToolRecord
        If Items.Count = 0 Then Return Nothing
        ' The first record with that Number wins, and a missing number falls back to the first
        ' tool.
        Dim Value As ToolRecord = Items.Find(Function(x) x.Number = I)
        If Value Is Nothing Then Return Items.First
        Return Value
    End Function
    Public Function Tool_Exists(ByVal T As String) As Boolean
        Return Items.Any(Function(x) Gleich(x.Name, T))
    End Function
    Public Function Get_Index(ByVal T As String) As Integer
        Return Items.FindIndex(Function(x) Gleich(x.Name, T))
    End Function
    Public Function Index_2_Name(ByVal I As Integer) As String
        ' Out-of-range indexes give "".
        If I_Range(I, Items) Then Return Items(I).Name
        Return ""
    End Function
    Public Function Number_2_Name(ByVal Nr As Integer) As String
        For Each TI In Items
            If TI.Number = Nr Then Return TI.Name
        Next
        Return ""
    End Function
    Public Sub Select_Index(ByVal I As Integer)
        ' An out-of-range index yields "" for the selection.
        If Was_Diff([Tool], Index_2_Name(I)) Then Send_Tool_Change()
    End Sub
    ''' <summary>
    ''' Refuses empty or unknown names, tools T_Used reports, and the last remaining tool. It marks
    ''' dirty and records undo before removing, then reselects the first tool if the deleted one was
    ''' selected.
    ''' </summary>
    Public Sub Delete(ByVal T As String)
        If T = "" Then Exit Sub
        If O_Range(Get_Index(T), Items) Then Exit Sub
        If T_Used(T, False) Then Dialogs.Show_Message("MSG_Tool_Used", Nothing, True) : Exit Sub
        If Count() = 1 Then Dialogs.Show_Message("MSG_Last_Tool", Nothing, True) : Exit Sub
        Dirty(False)
        UNDO_ADD(UndoType.Tools, "Tool Delete")
        Enter_Safe_State()
        Items.RemoveAt(Get_Index(T))
        If [Tool] = T Then Select_Index(0)
    End Sub
    Public Function Count() As Integer
        Return Items.Count
    End Function
    Public Sub Delete_Unused()
        ' FindAll builds a new list holding only used tools; the survivors are flagged as
        ' leftovers so Add_Replace can tell which ones the merged file did not refresh.
        Items = Items.FindAll(Function(x) T_Used(x.Name, False))
        For Each TI In Items
            TI.Is_Leftover = True
        Next
    End Sub
    Public Function Tools_Verschieden(ByVal T1 As String, ByVal T2 As String) As Boolean
        ' Compares names after T_No_Klammer_Name is applied to both.
        Return T_No_Klammer_Name(T1) <> T_No_Klammer_Name(T2)
    End Function

    ''' <summary>
    ''' Makes the next Snapshot store the list; All also marks each tool dirty.
    ''' </summary>
    Public Sub Dirty(Optional ByVal All As Boolean = False)
        _Dirty = True
        If All Then
            For Each TI In Items
                TI.Dirty(True)
            Next
        End If
    End Sub
End Class
End Namespace
