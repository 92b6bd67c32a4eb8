' Routes one eInfo event to the main window's actions by comparing e.Name, or in some branches
' e.ContentType, against keys built by Str_Gen.Decode. The actions cover editing of the selected
' items, files, tool libraries, text, tiling and simulation. Each branch is a separate If, so
' every branch is tested in turn and one event can trigger several of them. Only the Return
' statements in the ungroup and text branches stop that scan early. Editing branches add an
' UNDO_ADD entry before they change OBJ or its selection, and most of them end with Update_MW at
' Overlay or Complete quality. Dialog branches mostly just call Anzeigen on the matching dialog.
Namespace Calleza
Partial Public Class MainWindow
    Inherits Form

    ''' <summary>
    ''' The key is read from e.Name, or from e.ContentType for the clipboard, delete, group and undo
    ''' keys and for the sub-keys of the text and simulation branches. The payload comes from
    ''' e.Value, e.TXT, e.Tag_I, e.Tag_S, e.Tag_O, e.ValueDelta, e.V_Old or e.Aktiv, depending on
    ''' the branch.
    ''' </summary>
    Public Sub ApplyCommand(e As eInfo)

        ' When Globale_Variablen.EV_Filter returns True for this event and the decoded key, the
        ' whole dispatch is skipped and nothing below runs.
        If Not Globale_Variablen.EV_Filter(e, Str_Gen.Decode(New Integer() {158, 199, 546})) Then

            ' An exception thrown in any branch goes to the empty Catch. The branches after it are
            ' not tested for this event, and no message is shown.
            Try

                ' Inside the With, the calls .Gleich, .Enthält and .ContainsAny all test e.Name.
                ' The e.ContentType tests further down name their target explicitly and do not use
                ' the With target.
                With e.Name

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 573, 857, 43, 95, 323, 366, 395, 970})) Then

                        ' The undo entry is added before the names are written, so it is taken
                        ' while the old names are still in place. The same order is used in the
                        ' other editing branches.
                        UNDO_ADD(UndoType.OBJ_Props, Str_Gen.Decode(New Integer() {56, 105, 677, 186, 215, 366, 395, 970}))

                        ' Is_Same_Group turns the current selection into one index that is used to
                        ' look up Groups.
                        Dim same As Integer = OBJ.Is_Same_Group(OBJ.SEL_Items)
                        ' If IntHelper.I_Range accepts the index for Groups, the text renames that
                        ' Groups entry. Any other result falls through to renaming each selected
                        ' item.
                        If IntHelper.I_Range(same, Groups) Then
                            Groups(same) = e.TXT
                        Else
                            For Each alt As MachiningItem In OBJ.SEL_Items
                                alt.Name = e.TXT
                            Next
                        End If

                        ' Renaming only needs an Overlay redraw, not a Complete one.
                        Update_MW(RenderQuality.Overlay)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 14, 128, 248, 287, 416})) Then

                        UNDO_ADD(UndoType.OBJ_Props, Str_Gen.Decode(New Integer() {169, 323, 513, 789, 128, 248, 287, 416}))

                        For Each alt As MachiningItem In OBJ.SEL_Items
                            ' This branch writes Order_Soll on every selected item and then ends
                            ' without calling Update_MW.
                            alt.Order_Soll = e.Value
                        Next

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 1006, 244, 336, 804, 33})) Then

                        UNDO_ADD(UndoType.OBJ_Props, Str_Gen.Decode(New Integer() {169, 323, 513, 731, 851, 972, 42, 276}))

                        For Each alt As MachiningItem In OBJ.SEL_Items
                            ' Every selected item gets the same target depth. For example, e.Value
                            ' 3 sets Tiefe_Soll to 3 on each of them, and the Complete redraw
                            ' follows once after the loop.
                            alt.Tiefe_Soll = e.Value
                        Next

                        Update_MW(RenderQuality.Complete)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 33, 244, 907, 910, 250, 471, 539, 851, 972, 42, 276})) Then

                        UNDO_ADD(UndoType.OBJ_Props, Str_Gen.Decode(New Integer() {169, 323, 513, 666, 851, 907, 910, 250, 458, 731, 851, 972, 42, 276}))

                        For Each alt As MachiningItem In OBJ.SEL_Items
                            ' Tiefe_Start is set in the same way as Tiefe_Soll above, with the
                            ' same Complete redraw.
                            alt.Tiefe_Start = e.Value
                        Next

                        Update_MW(RenderQuality.Complete)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 848, 899, 986, 272, 304, 995, 42, 443, 658, 855})) Then

                        UNDO_ADD(UndoType.OBJ_Props, Str_Gen.Decode(New Integer() {169, 323, 513, 687, 899, 986, 308, 472, 995, 42, 443, 658, 855}))

                        For Each alt As MachiningItem In OBJ.SEL_Items
                            ' A change of tab height only triggers an Overlay redraw.
                            alt.TabHeight = e.Value
                        Next

                        Update_MW(RenderQuality.Overlay)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 848, 899, 986, 272, 907, 605, 871, 73, 173, 276})) Then

                        ' This branch records UndoType.OBJ, where the property branches above
                        ' record UndoType.OBJ_Props.
                        UNDO_ADD(UndoType.OBJ, Str_Gen.Decode(New Integer() {169, 323, 513, 687, 899, 986, 308, 379, 605, 871, 73, 173, 276}))

                        ' Items for which HasBindableChange returns False are neither recalculated
                        ' nor cleared, so they keep their Kontur_Vorzugspunkte.
                        For Each alt As MachiningItem In OBJ.SEL_Items.Where(Function(item) HasBindableChange(item, e))
                            alt.Neuberechnen(False, True, False, False)
                            ' Kontur_Vorzugspunkte is cleared after Neuberechnen on each item that
                            ' passed the filter.
                            alt.Kontur_Vorzugspunkte = Nothing
                        Next

                        ' The stored Def_Anbindungslänge changes even when no item passed the
                        ' filter, for example with an empty selection.
                        Def_Anbindungslänge = e.Value

                        Update_MW(RenderQuality.Complete)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 866, 956, 295, 804, 1013, 260, 386, 437, 562, 677, 33})) Then

                        UNDO_ADD(UndoType.OBJ, Str_Gen.Decode(New Integer() {169, 323, 513, 559, 643, 860, 968, 1013, 314, 337, 437, 562, 677, 33}))

                        ' The new width goes to OBJ as a whole through Set_Carve_Breite; the loop
                        ' over single items is not used here.
                        OBJ.Set_Carve_Breite(e.Value)

                        Update_MW(RenderQuality.Complete)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 21, 156, 378, 433, 546, 681, 899, 166, 250})) Then

                        UNDO_ADD(UndoType.OBJ, Str_Gen.Decode(New Integer() {169, 323, 513, 851, 156, 378, 433, 546, 681, 899, 166, 250}))

                        ' Only items for which HasFinishAllowanceDiff is True are recalculated,
                        ' with the first three Neuberechnen flags True. Items that already match
                        ' are skipped, which avoids needless recalculation.
                        For Each alt As MachiningItem In OBJ.SEL_Items.Where(Function(item) HasFinishAllowanceDiff(item, e))
                            alt.Neuberechnen(True, True, True, False)
                        Next

                        Update_MW(RenderQuality.Complete)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 907, 916, 986, 41, 214, 225, 276, 546, 991, 997, 146, 276, 318, 443, 760, 763, 1019, 250, 267})) Then

                        UNDO_ADD(UndoType.OBJ, Str_Gen.Decode(New Integer() {233, 345, 658, 186, 405, 511, 33, 117, 260, 343, 458, 666, 851, 907, 118, 214, 250, 267}))

                        ' The strategy arrives as an integer in e.Tag_I, not in e.Value, and is
                        ' handed to OBJ.Set_Räumstrategie.
                        OBJ.Set_Räumstrategie(e.Tag_I)

                        Update_MW(RenderQuality.Complete)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 907, 916, 986, 41, 276, 677, 811, 968, 272, 431, 811, 855, 864, 112, 173, 273, 343, 471, 677, 797})) Then

                        UNDO_ADD(UndoType.OBJ, Str_Gen.Decode(New Integer() {158, 199, 546, 907, 916, 986, 41, 276, 677, 811, 968, 272, 431, 811, 855, 864, 112, 173, 273, 343, 471, 677, 797}))

                        ' The same filter-then-recalculate pattern is used here, with HasTagSDiff.
                        ' The next two branches use HasTagFDiff and HasTagRDiff in the same way.
                        For Each alt As MachiningItem In OBJ.SEL_Items.Where(Function(item) HasTagSDiff(item, e))
                            alt.Neuberechnen(True, True, True, False)
                        Next

                        Update_MW(RenderQuality.Complete)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 907, 916, 986, 41, 460, 497, 510, 797, 871, 141, 246, 416, 558, 717, 766, 796, 797})) Then

                        UNDO_ADD(UndoType.OBJ, Str_Gen.Decode(New Integer() {233, 345, 658, 186, 205, 497, 510, 797, 871, 141, 246, 416, 558, 717, 766, 796, 797}))

                        For Each alt As MachiningItem In OBJ.SEL_Items.Where(Function(item) HasTagFDiff(item, e))
                            alt.Neuberechnen(True, True, True, False)
                        Next

                        Update_MW(RenderQuality.Complete)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 907, 916, 986, 41, 578, 728, 12, 386, 732, 112, 173, 273, 343, 471, 677, 797})) Then

                        UNDO_ADD(UndoType.OBJ, Str_Gen.Decode(New Integer() {158, 199, 546, 907, 916, 986, 41, 578, 728, 12, 386, 732, 112, 173, 273, 343, 471, 677, 797}))

                        For Each alt As MachiningItem In OBJ.SEL_Items.Where(Function(item) HasTagRDiff(item, e))
                            alt.Neuberechnen(True, True, True, False)
                        Next

                        Update_MW(RenderQuality.Complete)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 983, 1017, 102, 248, 498, 33, 43, 578, 804, 972, 1019})) Then

                        Dim alt As MachiningItem

                        UNDO_ADD(UndoType.OBJ, Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 983, 1017, 102, 248, 498, 33, 43, 578, 804, 972, 1019}))

                        ' The text holds two values on either side of a separator. The part before
                        ' it feeds Chamfer, and the part after it feeds ChamferZ.
                        Dim Chamfer As Double = S2D(Bis_First(e.TXT, Str_Gen.Decode(New Integer() {68}), False), Length_Calleza, 0)
                        Dim ChamferZ As Double = S2D(Ab_First(e.TXT, Str_Gen.Decode(New Integer() {68}), True), Length_Calleza, Double.MinValue)
                        ' With no text, Chamfer comes from the numeric field e.Value instead.
                        If e.TXT = "" Then
                            ' This check comes after both parses, so an empty e.TXT replaces only
                            ' Chamfer. ChamferZ keeps whatever S2D returned for the empty text.
                            Chamfer = e.Value
                        End If

                        ' Only items whose chamfer values differ from Chamfer and ChamferZ are touched.
                        For Each alt In OBJ.SEL_Items.Where(Function(item) IsChamferDifferent(item, Chamfer, ChamferZ))
                            ' Fase and Fase_Z are written before the depth is derived, because the
                            ' chamfer-tool case below reads alt.Fase.
                            alt.Fase = Chamfer
                            alt.Fase_Z = ChamferZ

                            ' For a chamfer tool, the target depth follows the chamfer size.
                            ' T_Fasenabstand of the rough tool plus the new Fase goes through
                            ' T_R2Z; for example, 0.5 and 2 pass 2.5.
                            If T_Typ(alt.ToolRough, False) = ToolType.Fase Then

                                alt.Tiefe_Soll = T_R2Z(alt.ToolRough, T_Fasenabstand(alt.ToolRough) + alt.Fase, False, True, True, True)

                            End If

                            ' Both T_Typ checks compare the same value, so at most one of them
                            ' sets Tiefe_Soll. A profile tool takes its H_Cut value from TLS, and
                            ' other tool types keep their depth.
                            If T_Typ(alt.ToolRough, False) = ToolType.Profil Then

                                alt.Tiefe_Soll = TLS.GetValueByName(ToolProperty.H_Cut, alt.ToolRough)

                            End If

                            ' Neuberechnen runs after Fase, Fase_Z and Tiefe_Soll are set on the
                            ' item, so the recalculation works on the new values.
                            alt.Neuberechnen(True, True, False, False)

                        Next
                        ' The item loop itself does not redraw, so the view is redrawn once here
                        ' after it.
                        Update_MW(RenderQuality.Complete)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 625, 102, 260, 295, 428, 511, 33, 117, 260, 343})) Then

                        UNDO_ADD(UndoType.OBJ, Str_Gen.Decode(New Integer() {158, 199, 546, 625, 102, 260, 295, 428, 511, 33, 117, 260, 343}))

                        ' OBJ.Räumen acts on the object as a whole, after a UndoType.OBJ entry has
                        ' been recorded.
                        OBJ.Räumen()

                        Update_MW(RenderQuality.Complete)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 625, 102, 260, 295, 391, 424, 558, 607, 899, 114})) Then

                        UNDO_ADD(UndoType.OBJ, Str_Gen.Decode(New Integer() {158, 199, 546, 625, 102, 260, 295, 391, 424, 558, 607, 899, 114}))

                        ' This branch follows the same undo-then-redraw pattern as the one above,
                        ' but calls OBJ.Insel.
                        OBJ.Insel()

                        Update_MW(RenderQuality.Complete)

                    End If

                    ' DLG_Open is on the right of AndAlso, so the dialog opens only for this key,
                    ' and the body runs only when DLG_Open returns True.
                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 446, 851, 166, 229})) AndAlso DLG_Open(FileFormat.Calleza, AppPaths.Dirs.Workingdir, "", Nothing, False) Then

                        ' Opening a project clears the undo history. Importing a drawing records an
                        ' undo step instead.
                        UNDO_CLR()
                        ' The name chosen in the dialog is read back from D_Open.FileName, and all
                        ' four Open_File flags are False for this kind of file.
                        Open_File(D_Open.FileName, False, False, False, False)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 227, 497, 33, 272, 366, 428})) AndAlso DLG_Open(FileFormat.Drawings, AppPaths.Dirs.Workingdir, Str_Gen.Decode(New Integer() {10, 118, 345, 433, 797, 864}), Nothing, False) Then

                        ' An import records a UndoType.ALL entry before Open_File. This branch
                        ' passes True as the second and fourth Open_File flags.
                        UNDO_ADD(UndoType.ALL, Str_Gen.Decode(New Integer() {533, 568, 760, 885, 937, 47, 73, 258, 450, 497, 33, 272, 366, 428}))
                        Open_File(D_Open.FileName, True, False, True, False)

                    End If

                    ' The last DLG_Open argument is True here, unlike the single-file opens, and
                    ' the loop below reads D_Open.FileNames.
                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 357, 559, 563})) AndAlso DLG_Open(FileFormat.Calleza, AppPaths.Dirs.Workingdir, "", Nothing, True) Then

                        ' One undo entry is added before the loop, so it covers all the files
                        ' opened below together.
                        UNDO_ADD(UndoType.ALL, Str_Gen.Decode(New Integer() {37, 128, 192, 273, 314, 318, 559, 563}))

                        For Each neufile As String In D_Open.FileNames

                            ' Each file is opened with only the last Open_File flag set. The files
                            ' are opened in the order D_Open.FileNames returns them.
                            Open_File(neufile, False, False, False, True)

                        Next

                    End If

                    ' The File_List.Count > 0 guard keeps the index calculation below from
                    ' producing -1.
                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 578, 763, 814, 834, 871, 30, 146, 460, 559, 864, 73})) AndAlso File_List.Count > 0 Then

                        UNDO_CLR()
                        ' An empty e.ContentType selects the last entry; with five files that is
                        ' index 4. Otherwise the number read by S2I is used, so "2" selects index
                        ' 2.
                        Dim recentFile As String = File_List.Item(SelectInt(e.ContentType = "", File_List.Count - 1, S2I(e.ContentType, 0)))
                        Open_File(recentFile, False, False, False, False)
                        ' The recent-file list is updated only after Open_File has returned, and
                        ' it receives the same path that was opened.
                        Update_Recent_File_List(recentFile)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 377, 598, 112, 605, 990, 182, 249, 336})) Then

                        ' The export writes to the fixed path AppPaths.Files.DXF_Edit_File, and no
                        ' undo entry is added.
                        DXF.Export(AppPaths.Files.DXF_Edit_File, True)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 276, 429, 444, 760, 991, 1019, 145, 272, 430, 562, 593, 640})) Then

                        ' Save(False) and Save_As(False) below serve the normal file keys;
                        ' Save_As(True) is used further down with its own key.
                        Save(False)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 276, 429, 444, 760, 991, 1019, 145, 272, 430, 562, 593, 640, 766, 21, 115})) Then

                        Save_As(False)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 276, 429, 444, 760, 991, 384, 972, 166})) Then

                        ' Four keys call Programming.Programmieren, each with a different flag
                        ' set: (F,F,F) here, (T,T,F) next, then (F,F,T) and (T,F,F) further down.
                        Programming.Programmieren(False, False, False)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 246, 598, 692, 811, 986, 47, 247})) Then

                        Programming.Programmieren(True, True, False)

                    End If

                    ' These tests use e.ContentType, not e.Name, so they can fire together with
                    ' any e.Name branch above that also matched.
                    If e.ContentType.Gleich(Str_Gen.Decode(New Integer() {439, 628, 658, 871})) Then

                        Open_Save.Copy()

                    End If

                    If e.ContentType.Gleich(Str_Gen.Decode(New Integer() {279, 295, 437, 658, 1019})) Then

                        Paste()

                    End If

                    If e.ContentType.Gleich(Str_Gen.Decode(New Integer() {533, 851, 916, 73, 343, 428})) Then

                        DEL_SEL()

                    End If

                    ' Grouping runs only when Check_Markiert reports a marked selection.
                    If e.ContentType.Gleich(Str_Gen.Decode(New Integer() {151, 156, 272, 326, 430})) AndAlso Check_Markiert() Then GRP_Selected()

                    If e.ContentType.Gleich(Str_Gen.Decode(New Integer() {169, 605, 815, 972, 272, 326, 430})) Then

                        ' In text mode, this key ends text editing with Text_Beenden(True, True)
                        ' and returns. No grouping is removed and no later branch is tested.
                        If CurrentMode = MachiningOperation.Text Then
                            Text_Beenden(True, True)
                            Return
                        End If
                        If Check_Markiert() Then GRP_Aufheben()

                    End If

                    If e.ContentType.Gleich(Str_Gen.Decode(New Integer() {169, 605, 775, 972})) Then

                        ' The two undo keys differ only in the Boolean passed to UNDO.
                        UNDO(True)

                    End If

                    If e.ContentType.Gleich(Str_Gen.Decode(New Integer() {10, 118, 857, 972})) Then

                        UNDO(False)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 391, 623, 1019, 117, 326, 726, 785, 851, 232, 287})) AndAlso Check_Markiert() Then

                        ' Hiding and locking act only when Check_Markiert holds; Unlock_All below
                        ' needs no selection.
                        OBJ.Hide_Lock_Selected()

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 391, 623, 1019, 117, 326, 726, 33, 444, 831, 117})) Then

                        OBJ.Unlock_All()

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 446, 559, 797, 986, 173})) Then

                        ' This key starts the Order operation through AM_Start, with no undo
                        ' entry.
                        AM_Start(MachiningOperation.Order)

                    End If

                    ' Each of these three one-line branches needs Check_Markiert to be True before
                    ' the OBJ call runs.
                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 350, 416, 658, 860, 26, 578, 763, 860, 1013, 173, 287, 797})) AndAlso Check_Markiert() Then OBJ.Anbindungen_Umdrehen()

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 350, 416, 658, 860, 26, 112, 198, 295, 558})) AndAlso Check_Markiert() Then OBJ.Anbindungen_Markieren()

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 446, 578, 795, 801, 827, 833, 1006, 429, 811})) AndAlso Check_Markiert() Then OBJ.To_DXF()

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 357, 733, 970, 232, 267, 797, 871})) Then

                        Programming.Programmieren(False, False, True)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 232, 444, 563, 593, 797, 853, 878})) Then

                        ' The two zoom factors are inverses, 1.5 and 1/1.5 ≈ 0.667, so one step in
                        ' and one step out returns to the same scale.
                        Zoom(1.5, -1, -1)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 232, 444, 563, 593, 797, 14, 165, 857})) Then

                        Zoom(1 / 1.5, -1, -1)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 242, 444, 634, 726, 899, 986})) Then

                        dlg_Layers.Anzeigen()

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 384, 628, 857, 30, 443, 872, 886, 378, 558, 899})) Then

                        ' CNC_Process_Start gets an empty argument here; a later key passes a
                        ' decoded argument instead.
                        CNC_Process_Start("")

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 357, 687, 857, 232, 446, 14, 118, 125, 232, 443, 640, 857})) Then

                        UNDO_ADD(UndoType.ALL, Str_Gen.Decode(New Integer() {168, 283, 857, 232, 512, 789, 118, 125, 232, 443, 640, 857}))
                        ' A UndoType.ALL entry is taken before the dialog opens, so it is in place
                        ' before the dialog can change anything.
                        dlg_Auto.Anzeigen(Me, False, False)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 357, 687, 857, 232, 446, 607, 899, 986, 295})) Then

                        ' OBJ.Select_Auto runs before UNDO_ADD here and in the next branch, so the
                        ' undo entry is taken after the automatic selection.
                        OBJ.Select_Auto()
                        UNDO_ADD(UndoType.ALL, Str_Gen.Decode(New Integer() {168, 283, 857, 232, 512, 687, 899, 986, 295}))
                        dlg_Tabs.Anzeigen(Me, False, False)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 357, 687, 857, 232, 446, 14, 54, 323, 416, 428, 437, 857})) Then

                        OBJ.Select_Auto()
                        UNDO_ADD(UndoType.ALL, Str_Gen.Decode(New Integer() {168, 283, 857, 232, 512, 789, 54, 323, 416, 428, 437, 857}))

                        dlg_Overcut.Anzeigen(Me, False, False)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 357, 687, 857, 232, 446, 578, 872})) Then

                        ' These dialog branches record UndoType.OBJ rather than ALL before
                        ' Anzeigen.
                        UNDO_ADD(UndoType.OBJ, Str_Gen.Decode(New Integer() {10, 272}))

                        dlg_RO.Anzeigen(Me, False, False)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 377, 623, 795, 112, 345})) Then

                        UNDO_ADD(UndoType.OBJ, Str_Gen.Decode(New Integer() {533, 623, 795, 112, 345}))

                        dlg_Dowel.Anzeigen(Me, False, False)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 228, 643, 864, 199, 433, 558, 815})) Then

                        UNDO_ADD(UndoType.OBJ, Str_Gen.Decode(New Integer() {151, 643, 864, 199, 433, 558, 815}))

                        dlg_Gehrung.Anzeigen(Me, False, False)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 391, 650, 814, 848, 975})) Then

                        UNDO_ADD(UndoType.OBJ, Str_Gen.Decode(New Integer() {237, 650, 814, 848, 975}))
                        ' Schritt is reset to 0 before each Anzeigen call, so the dialog starts
                        ' from step 0 every time it is opened by this key.
                        dlg_Inlay.Schritt = 0
                        dlg_Inlay.Anzeigen(Me, False, False)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 350, 640, 795, 864, 132, 166, 366, 428, 431, 446, 851, 166, 229})) AndAlso DLG_Open(FileFormat.E12, AppPaths.Dirs.Workingdir, "", Nothing, False) Then

                        ' Opening an E12 file clears the history, just as opening a Calleza file
                        ' does above.
                        UNDO_CLR()
                        Open_File(D_Open.FileName, False, False, False, False)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 350, 640, 795, 864, 132, 166, 366, 428, 431, 33, 429, 444, 760})) Then

                        Save_As(True)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 350, 497, 563, 872, 916, 26, 87, 244, 350, 498})) Then

                        ' The undo entry is added only after DLG_Open returns True, so a cancelled
                        ' dialog leaves the history unchanged. The next branch behaves the same
                        ' way.
                        If DLG_Open(FileFormat.TL, "", "", Nothing, False) Then
                            UNDO_ADD(UndoType.ALL, Str_Gen.Decode(New Integer() {303, 497, 563, 872, 916, 200, 207, 287, 350, 498}))
                            ' Add_Replace gets True here and False in the next branch; this flag
                            ' is the only difference between the two keys.
                            TLS.Add_Replace(D_Open.FileName, True)
                        End If

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 350, 497, 563, 872, 916, 26, 84, 128, 378})) Then

                        If DLG_Open(FileFormat.TL, "", "", Nothing, False) Then
                            UNDO_ADD(UndoType.ALL, Str_Gen.Decode(New Integer() {303, 497, 563, 872, 916, 200, 305, 433, 563}))
                            TLS.Add_Replace(D_Open.FileName, False)
                        End If

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 350, 497, 563, 872, 916, 26, 33, 429, 444, 760, 991, 384, 628, 814, 864, 132, 273, 343, 428})) Then

                        If DLG_Save(FileFormat.TL, "", "", "", Nothing) Then
                            ' Saving a tool library adds no undo entry. The two save keys differ
                            ' only in the Boolean passed to TLS.Save.
                            TLS.Save(D_Save.FileName, True)
                        End If

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 350, 497, 563, 872, 916, 26, 33, 429, 444, 760, 991, 166, 497, 563, 872})) Then

                        If DLG_Save(FileFormat.TL, "", "", "", Nothing) Then
                            TLS.Save(D_Save.FileName, False)
                        End If

                    End If

                    ' This key is matched by containment rather than equality, and the whole event
                    ' goes to MNU_Tools_View_Change.
                    If .Enthält(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 350, 497, 563, 872, 916, 26, 247, 366, 479, 510, 969})) Then

                        MNU_Tools_View_Change(e)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 350, 497, 563, 872, 916, 26, 33, 102, 343, 658, 232})) Then

                        ' dlg_TLO is opened by two different keys, here and further down.
                        dlg_TLO.Anzeigen(Me, False, False)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 350, 497, 563, 872, 916, 26, 391, 731, 864, 18, 192, 250})) Then

                        If DLG_Open(FileFormat.CSV, "", "", Nothing, False) Then
                            UNDO_ADD(UndoType.ALL, Str_Gen.Decode(New Integer() {303, 497, 563, 872, 916, 200, 237, 804, 864, 18, 192, 250}))
                            ' As with the other tool-library loads, the undo entry is recorded
                            ' only after a file has been chosen.
                            TLS.Import(D_Open.FileName)
                        End If

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 350, 497, 563, 872, 916, 26, 341, 666, 970, 18, 192, 250})) Then

                        If DLG_Save(FileFormat.CSV, "", "", "", Nothing) Then
                            TLS.Export(D_Save.FileName)
                        End If

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 350, 497, 563, 872, 916, 26, 377, 851, 986, 73, 87, 244, 350, 498})) Then

                        UNDO_ADD(UndoType.ALL, Str_Gen.Decode(New Integer() {303, 497, 563, 872, 916, 200, 533, 658, 986, 232, 598, 693, 795, 882, 930, 272, 282, 287}))
                        ' The file comes from AppPaths.Files.Tools_Def(False), not from a dialog,
                        ' and it is added with the True flag.
                        TLS.Add_Replace(AppPaths.Files.Tools_Def(False), True)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 350, 497, 563, 872, 916, 26, 377, 851, 986, 73, 276, 429, 444, 760})) Then

                        ' With Shift held, this key deletes the stored default through Del_Def;
                        ' otherwise it saves it through Save_Def.
                        If KEY_SHIFT() Then
                            TLS.Del_Def()
                        Else
                            TLS.Save_Def()
                        End If

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 346, 511, 102, 114, 260, 479, 33, 102, 343, 658, 232})) Then

                        DLG_GE.Anzeigen(Me, False, False)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 214, 378, 717, 33, 102, 343, 658, 232})) Then

                        DLG_PP.Anzeigen(Me, False, False)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 384, 972, 166, 635, 33, 102, 343, 658, 232})) Then

                        CNC_Process_Start(Str_Gen.Decode(New Integer() {75, 248, 343, 658, 232}))

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 350, 497, 563, 872, 916, 26, 33, 102, 343, 658, 232, 367})) Then

                        dlg_TLO.Anzeigen(Me, False, False)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 304, 613, 811, 247, 260, 598, 991})) Then

                        dlg_HK.Anzeigen(Me, False, False)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 350, 643, 760, 899, 917, 73, 166, 366, 428})) Then

                        ' This dialog is shown by setting Visible rather than by calling Anzeigen.
                        dlg_TR.Visible = True

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 276, 437, 717, 986, 232, 323, 332, 429, 444, 760})) Then

                        ' Zipper.Zip_Settings runs last, after the CAM, mode-directory and PP
                        ' settings calls, each of which receives False.
                        Setup_CAM(AppPaths.Files.CAM_Path, False, "")
                        State_CAM(False)
                        Standards.OS(CStr(AppPaths.Files.ModeDir()), False)
                        PP.ReadWriteSettings(AppPaths.Files.PP_Path, False, "")
                        Zipper.Zip_Settings()

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 276, 437, 717, 986, 232, 323, 578, 763, 875, 986, 232, 433, 578})) Then

                        Zipper.UNZip_Settings()

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 276, 437, 717, 986, 232, 323, 428, 615, 993, 429, 797, 997})) Then

                        dlg_Preset.Anzeigen(Me, False, False)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 242, 293, 295, 471, 498, 855})) Then

                        ' The text from Dialogs.Ask_Text is trimmed before Lizenz_Eingabe, so
                        ' leading and trailing spaces never reach it.
                        Lizenz.Lizenz_Eingabe(Dialogs.Ask_Text(Str_Gen.Decode(New Integer() {158, 326, 332, 634, 907, 1006, 250, 379, 726, 16, 198}), "", Nothing).Trim())

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 304, 995, 345, 804})) Then

                        ' The address is built from Web.Web_Page, a fixed path and the current
                        ' language code Sprache_Basis.LNG.
                        Web.Browse(Web.Web_Page & Str_Gen.Decode(New Integer() {212, 249, 570, 658, 763, 859, 889, 970, 117, 396}) & Sprache_Basis.LNG & Str_Gen.Decode(New Integer() {128, 650, 995, 345, 804}))

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 907, 916, 986, 41, 214, 295, 640, 760, 855, 970, 997, 1019, 173, 287, 535, 763, 30})) Then

                        ' This branch records UndoType.MIN, and the new value comes from the
                        ' string e.Tag_S.
                        UNDO_ADD(UndoType.MIN, Str_Gen.Decode(New Integer() {279, 295, 640, 760, 855, 970, 997, 1019, 173, 287, 535, 763, 30}))

                        TLS.ActivePs = e.Tag_S

                    End If

                    If .Enthält(Str_Gen.Decode(New Integer() {158, 199, 546, 625, 102, 260, 295, 357, 395, 437})) Then

                        ' The operation is read from e.ContentType by To_E, with
                        ' MachiningOperation.Selektieren given as the second argument.
                        AM_Start(CType(To_E(e.ContentType, MachiningOperation.Selektieren), MachiningOperation))

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 848, 972, 112, 145, 345, 360, 431, 558})) Then

                        ' The three shift keys pass e.ValueDelta as the first, second or third
                        ' T_Shift argument. The third gets it negated, so a delta of 2 becomes -2
                        ' there.
                        T_Shift(e.ValueDelta, 0, 0, False, True)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 848, 972, 112, 145, 345, 360, 431, 508})) Then

                        T_Shift(0, e.ValueDelta, 0, False, True)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 848, 972, 112, 145, 345, 360, 431, 483})) Then

                        T_Shift(0, 0, -e.ValueDelta, False, True)

                    End If

                    If .ContainsAny(New String() {Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 848, 972, 33, 43, 443, 972, 73, 260, 386, 437, 562, 677, 33}), Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 848, 972, 33, 43, 443, 972, 73, 260, 304, 995, 42, 443, 658, 855}), Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 848, 972, 33, 43, 443, 972, 73, 260, 460, 497, 732, 871, 232, 433})}) Then

                        UNDO_ADD(UndoType.ALL, Str_Gen.Decode(New Integer() {75, 677, 814, 972, 73}))
                        ' The factor is the ratio of the new value to the old one. For example,
                        ' V_Old 50 and Value 75 scale by 1.5, and the same numbers reversed scale
                        ' by about 0.667.
                        T_Scale(e.Value / e.V_Old, e.Sender)

                    End If

                    If .ContainsAny(New String() {Str_Gen.Decode(New Integer() {158, 199, 546, 625, 102, 260, 295, 350, 972, 166, 444, 864, 73, 260, 273, 287}), Str_Gen.Decode(New Integer() {158, 199, 546, 625, 102, 260, 295, 350, 972, 166, 444, 864, 73, 260, 578})}) Then

                        ' The tiling mode is read from e.ContentType, with TileMode.Tile_XY given
                        ' as the second To_E argument.
                        Set_T_Tile_Zwischenschritt(CType(To_E(e.ContentType, TileMode.Tile_XY), TileMode))

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 625, 102, 260, 295, 350, 972, 166, 444, 864, 73, 260, 384, 628, 857, 970, 192, 229, 232})) Then

                        T_Tile_Finish()

                    End If

                    If .ContainsAny(New String() {Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 848, 972, 166, 444, 864, 73, 260, 357, 394}), Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 848, 972, 166, 444, 864, 73, 260, 357, 634}), Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 848, 972, 166, 444, 864, 73, 260, 357, 378}), Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 848, 972, 166, 444, 864, 73, 260, 273}), Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 848, 972, 166, 444, 864, 73, 260, 431}), Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 848, 972, 166, 444, 864, 73, 260, 357})}) Then

                        ' When one of the two sub-keys steps from ±1 to 0, the control skips 0.
                        ' From 1 it jumps to -2, and from -1 it jumps to 2, because -2 ×
                        ' Sign(V_Old) is written back to e.Sender.
                        If ContainsAny(e.ContentType, New String() {Str_Gen.Decode(New Integer() {168, 394}), Str_Gen.Decode(New Integer() {168, 286})}) AndAlso Math.Abs(e.V_Old) = 1 AndAlso e.Value = 0 Then
                            e.Sender.value = -2 * Math.Sign(e.V_Old)
                        End If
                        ' T_Tile runs after the possible jump above, on every key in this group.
                        T_Tile(True)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 622, 811, 864, 198, 350, 972, 166, 444, 864, 73, 260, 480, 717, 899, 250, 428, 804, 864, 73, 141})) Then

                        T_Tile(True)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 848, 972, 33, 244, 907, 97, 192, 323, 357, 733, 815, 917, 73})) Then

                        T_Stamp(True)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 1013, 250, 343, 535, 598, 640, 848, 250, 811})) Then

                        ' The value and the text of the event are both passed to NP_Rand. The next
                        ' key calls it with Double.MinValue and an empty string instead.
                        OBJ.NP_Rand(e.Value, e.TXT)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 625, 102, 260, 295, 323, 692, 717, 866, 145, 229, 326, 428, 899})) Then

                        OBJ.NP_Rand(Double.MinValue, "")

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 625, 102, 260, 295, 428, 615, 993, 295, 578, 743, 102})) Then

                        Programming.Programmieren(True, False, False)

                    End If

                    ' The mode starts only when STL.Arbeitsbereich equals ClipMode.Mask; for any
                    ' other value this key does nothing.
                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 625, 102, 260, 295, 332, 658, 970, 118, 446, 479})) AndAlso STL.Arbeitsbereich = ClipMode.Mask Then

                        PM_Start(ProcessingMode.STL_FREI)

                    End If

                    If .Enthält(Str_Gen.Decode(New Integer() {158, 199, 546, 625, 102, 260, 295, 456, 30, 102})) Then

                        ' The Direction read from e.ContentType is kept in GM, and the same value
                        ' is then passed to OBJ.Set_Gravurrichtung.
                        GM = CType(To_E(e.ContentType, Direction.Direct), Direction)
                        OBJ.Set_Gravurrichtung(GM)
                        Update_MW(RenderQuality.Overlay)

                    End If

                    If .Enthält(Str_Gen.Decode(New Integer() {158, 199, 546, 625, 102, 260, 295, 446, 593, 102})) Then

                        ' AM_Reset runs before PS.Modus changes here.
                        PS.AM_Reset()

                        OM = CType(To_E(e.ContentType, OperationMode.Auto), OperationMode)

                        ' OperationMode.Manual gives SnapMode.Auto, and any other OperationMode,
                        ' Auto included, gives SnapMode.None.
                        PS.Modus = CType(SelectEnum(OM = OperationMode.Manual, SnapMode.Auto, SnapMode.None), SnapMode)

                        Update_MW(RenderQuality.Overlay)

                    End If

                    If .Enthält(Str_Gen.Decode(New Integer() {158, 199, 546, 625, 102, 260, 295, 332, 431, 437})) Then

                        ' Only SM is changed here, followed by an Overlay redraw.
                        SM = CType(To_E(e.ContentType, SelectionSource.OBJ), SelectionSource)
                        Update_MW(RenderQuality.Overlay)

                    End If

                    If .Enthält(Str_Gen.Decode(New Integer() {158, 199, 546, 625, 102, 260, 295, 428, 433, 467})) Then

                        PS.AM_Reset()
                        ' Unlike the branch above, PS.Modus is read directly from e.ContentType,
                        ' after the same AM_Reset call.
                        PS.Modus = CType(To_E(e.ContentType, SnapMode.None), SnapMode)
                        Update_MW(RenderQuality.Overlay)

                    End If

                    If .Gleich(Str_Gen.Decode(New Integer() {158, 199, 546, 625, 102, 260, 295, 384, 628, 814, 864, 132, 273, 343, 428})) Then

                        ' Fertig receives TK and Konturtyp, and the view is refreshed with an
                        ' Overlay redraw afterwards.
                        OBJ.Fertig(TK, Konturtyp, True)
                        Update_MW(RenderQuality.Overlay)

                    End If

                    If .Enthält(New String() {Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 969, 156, 247, 430, 562, 815}), Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 969, 156, 247, 430, 562, 991}), Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 21, 101, 110, 192, 206, 336, 857, 1013, 192, 201, 578, 804, 991, 47, 247, 273}), Str_Gen.Decode(New Integer() {158, 199, 546, 570, 760, 846, 21, 101, 110, 192, 206, 336, 857, 1013, 192, 201, 578, 804, 991, 47, 247, 260})}) Then

                        ' Any of the four keys rebuilds both the grid and the work area from all
                        ' four spin controls. The last two Point4D components are always 0.
                        modul_paint.Screen.Grid = New _Punkt.Point4D(MW_UD_Grid_X.Value, MW_UD_Grid_Y.Value, 0, 0) : modul_paint.Screen.Arbeitsbereich = New _Punkt.Point4D(MW_UD_Arbeitsbereich_X.Value, MW_UD_Arbeitsbereich_Y.Value, 0, 0)

                        ' Both an Overlay update and a Normal repaint through
                        ' modul_paint.Neuzeichnen are requested.
                        Update_MW(RenderQuality.Overlay) : modul_paint.Neuzeichnen(RenderQuality.Normal, "")

                    End If

                    If .Enthält(Str_Gen.Decode(New Integer() {737, 848, 860, 118, 132, 146})) Then

                        ' The text sub-command is chosen by e.ContentType, while e.Name only has
                        ' to contain the group key.
                        Select Case e.ContentType

                            Case Str_Gen.Decode(New Integer() {37, 203, 857, 30})

                                ' Each Format call changes one argument and passes
                                ' TriState.UseDefault or -1 for the others.
                                TXT.Format(e.TXT, TriState.UseDefault, TriState.UseDefault, -1)
                                ' ReadInverseAndSet is evaluated only when the entered text equals
                                ' the decoded key. The message appears only when it returns True.
                                If e.TXT.Gleich(Str_Gen.Decode(New Integer() {56, 215, 287, 386, 480, 593, 855, 940, 145, 405, 760, 795, 864, 378, 558})) AndAlso ReadInverseAndSet(Braille_MSG) Then
                                    Dialogs.Show_Message(Str_Gen.Decode(New Integer() {364, 405, 760, 795, 864, 378, 558, 991, 112, 326, 332}), Nothing, True)
                                End If

                            Case Str_Gen.Decode(New Integer() {364, 733, 872, 970})

                                ' Not e.Aktiv is cast to TriState, so Aktiv True gives
                                ' TriState.False (0) and Aktiv False gives TriState.True (-1). The
                                ' next case does the same with the second argument.
                                TXT.Format("", CType(Not e.Aktiv, TriState), TriState.UseDefault, -1)

                            Case Str_Gen.Decode(New Integer() {237, 264, 907, 972, 272, 431})

                                TXT.Format("", TriState.UseDefault, CType(Not e.Aktiv, TriState), -1)

                            Case Str_Gen.Decode(New Integer() {75, 672, 860, 146})

                                TXT.Format("", TriState.UseDefault, TriState.UseDefault, e.Value)

                            Case Str_Gen.Decode(New Integer() {233, 605, 658, 662}), Str_Gen.Decode(New Integer() {439, 615, 871, 30, 214, 416}), Str_Gen.Decode(New Integer() {10, 133, 443, 658, 855}), Str_Gen.Decode(New Integer() {129, 156, 443, 658, 848, 872, 118})

                                ' The four alignment keys share one case, and To_E turns
                                ' e.ContentType into a TextAlignment, with Left given as the
                                ' second argument.
                                TXT.Ausrichten(CType(To_E(e.ContentType, TextAlignment.Left), TextAlignment))

                            Case Str_Gen.Decode(New Integer() {56, 203, 273, 336, 360, 444, 578, 811, 815}), Str_Gen.Decode(New Integer() {237, 650, 811, 114, 232, 287}), Str_Gen.Decode(New Integer() {123, 165, 857, 18, 114, 232, 287}), Str_Gen.Decode(New Integer() {279, 511, 33, 117, 260, 343, 471, 681, 721, 811, 114, 232, 287}), Str_Gen.Decode(New Integer() {279, 511, 33, 117, 260, 343, 471, 14, 165, 857, 18, 114, 232, 287}), Str_Gen.Decode(New Integer() {439, 643, 860, 968, 1013, 260, 391, 650, 811, 114, 232, 287}), Str_Gen.Decode(New Integer() {439, 643, 860, 968, 1013, 260, 446, 165, 857, 18, 114, 232, 287}), Str_Gen.Decode(New Integer() {233, 444, 634, 726, 899})

                                ' The style keys share one case in the same way, with
                                ' CutSide.Engraving given as the second To_E argument.
                                TXT.Style = CType(To_E(e.ContentType, CutSide.Engraving), CutSide)

                            Case Str_Gen.Decode(New Integer() {233, 293, 811, 247, 314, 666, 995, 1019, 250, 692})

                                ' These spacing and width cases copy e.Value unchanged into the
                                ' matching TXT property.
                                TXT.Line_Space = e.Value

                            Case Str_Gen.Decode(New Integer() {439, 650, 815, 860, 53, 337, 437, 562, 677, 33})

                                TXT.Char_Width = e.Value

                            Case Str_Gen.Decode(New Integer() {439, 650, 815, 860, 53, 98, 226, 428, 692, 724})

                                TXT.Char_Space = e.Value

                            Case Str_Gen.Decode(New Integer() {46, 286, 433, 797, 319, 666, 995, 1019, 250, 692})

                                TXT.Word_Space = e.Value

                            Case Str_Gen.Decode(New Integer() {364, 511, 102, 248, 314, 666, 995, 1019, 250, 692})

                                TXT.Base_Space = e.Value

                            Case Str_Gen.Decode(New Integer() {75, 244, 907, 910, 250, 458, 666, 995, 1019, 250, 692})

                                TXT.Start_Space = e.Value

                            Case Str_Gen.Decode(New Integer() {364, 733, 864, 937, 986, 173})

                                ' The border case changes the contour settings and TransformMode
                                ' instead of a TXT property, and it still reaches TXT.Update
                                ' below.
                                SetContourSettings(SelectionKind.Text_Border, OperationMode.Auto, SnapMode.None, Direction.None)

                                TransformMode = ToolMode.Border

                            Case Str_Gen.Decode(New Integer() {123, 132})

                                ' Return skips TXT.Update, the redraw and the focus change below.
                                Text_Beenden(True, False)
                                Return

                            Case Str_Gen.Decode(New Integer() {533, 851, 972, 42, 276})

                                ' The depth case copies e.Value into TXT.Tiefe, in the same way as
                                ' the spacing cases above.
                                TXT.Tiefe = e.Value

                        End Select

                        ' Every case except the one that returns reaches this point, and so does a
                        ' ContentType that matches no case.
                        TXT.Update(True)

                        ' Focus goes back to MW_Anzeige after each text change.
                        Update_MW(RenderQuality.Overlay) : MW_Anzeige.Focus()

                    End If

                    If .Enthält(Str_Gen.Decode(New Integer() {737, 33, 114, 206})) Then

                        ' Sim_Maus_Scroll is cleared for every simulation sub-command before the
                        ' dispatch below.
                        Sim_Maus_Scroll = False

                        ' Only the part of e.ContentType before the decoded separator picks the
                        ' case. Numbers for some cases are read later from fields 1 to 3, split on
                        ' ';'.
                        Select Case Bis_First(e.ContentType, Str_Gen.Decode(New Integer() {181}), False)

                            Case Str_Gen.Decode(New Integer() {75, 672, 804})

                                ' A Tag_O that is not found in Gcode.Sim_List gives an index that
                                ' I_Range rejects. Sim_Pos then keeps its value, but the repaint
                                ' below still runs.
                                Sim_Start_Item = Gcode.Sim_List.IndexOf(CType(e.Tag_O, c_Simitem))

                                If IntHelper.I_Range(Sim_Start_Item, Gcode.Sim_List) Then

                                    ' The list position is mapped through the item's Index into
                                    ' Gcode.Sim, because the two lists are indexed separately.
                                    Sim_Pos = Gcode.Sim.Item(Gcode.Sim_List.Item(Sim_Start_Item).Index).Pos

                                End If

                                modul_paint.Complete_Simrepaint(RenderQuality.Complete)

                            Case Str_Gen.Decode(New Integer() {151, 170, 378})

                                modul_paint.Complete_Simrepaint(RenderQuality.Complete)

                            Case Str_Gen.Decode(New Integer() {478, 907})

                                Gcode.Rotate(FieldDouble(e.ContentType, 1, ";"c, 0), FieldDouble(e.ContentType, 2, ";"c, 0), FieldDouble(e.ContentType, 3, ";"c, 0), False)

                            Case Str_Gen.Decode(New Integer() {75, 578})

                                ' The speed is multiplied rather than replaced, so two events with
                                ' factor 2 give four times the speed.
                                Sim_Speed *= FieldDouble(e.ContentType, 1, ";"c, 0)

                            Case Str_Gen.Decode(New Integer() {279, 635, 848, 975})

                                ' Starting at or beyond Prog_Length rewinds Sim_Pos to 0, so
                                ' pressing play after the end restarts from the beginning.
                                If Sim_Pos >= Gcode.Prog_Length Then

                                    Sim_Pos = 0

                                End If

                                ' The timer works as a toggle. A running simulation is stopped;
                                ' otherwise T_Sim is reset with 100 and a full repaint is made.
                                If T_Sim.Enabled Then

                                    T_Sim.Stop()

                                Else

                                    Sonstige.Reset(T_Sim, 100)

                                    modul_paint.Complete_Simrepaint(RenderQuality.Complete)

                                End If

                                ' The play button follows the timer state as it is after the
                                ' toggle above.
                                MW_BTN_SIM_Play.Aktiv = T_Sim.Enabled

                            Case Str_Gen.Decode(New Integer() {123, 132})

                                ' The timer is stopped and the button cleared before PM_Start
                                ' switches back to Sim_Returnmode.
                                T_Sim.Stop()
                                MW_BTN_SIM_Play.Aktiv = False

                                PM_Start(Sim_Returnmode)

                                ' Both STL modes reopen dlg_3D. Any other return mode not listed
                                ' here reopens no dialog in this Select.
                                Select Case Sim_Returnmode

                                    Case ProcessingMode.STL_BLOCK

                                        dlg_3D.Anzeigen(Me, False, False)

                                    Case ProcessingMode.STL_FREI

                                        dlg_3D.Anzeigen(Me, False, False)

                                    Case ProcessingMode.PicturesMode

                                        DLG_Halftoner.Anzeigen(Me, False, False)

                                    Case ProcessingMode.Laserpic

                                        dlg_Laser.Anzeigen("")

                                End Select

                                ' Return_Inlay reopens dlg_Inlay in addition to the dialog chosen
                                ' above, whatever the return mode.
                                If Return_Inlay Then dlg_Inlay.Anzeigen(Me, False, False)

                        End Select

                    End If

                End With

            Catch ex As Exception

            End Try

        End If

    End Sub

End Class
End Namespace
