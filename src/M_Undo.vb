' Keeps undo and redo history as snapshot files named UNDO plus a number in the snapshot
' directory, with UNDO_CNT choosing the current file. UNDO_ADD writes a type tag, the shared mode
' and view state, then the parts that type selects. UNDO steps to a neighbouring file and reads it
' back through the same Io routines, so each write and read keeps the same field order.
Namespace Calleza
Public Module M_UNDO
    ''' <summary>
    ''' Number of the current snapshot file; UNDO_File adds an offset to it to name neighbouring
    ''' files.
    ''' </summary>
    Private UNDO_CNT As Integer = 0
    ''' <summary>
    ''' Last history action; UNDO_ADD checks it for Undo to decide whether to reuse the current
    ''' slot.
    ''' </summary>
    Private UNDO_LST As UndoAction = UndoAction.None

    Public Enum UndoAction
        None
        Add
        Undo
        Redo
    End Enum
    Public Enum UndoType
        None
        MIN
        ALL
        OBJ_TLS
        Drawing
        OBJ
        Tools
        Item_Added
        OBJ_Props
        T_Move
        Toolkit
    End Enum

    ''' <summary>
    ''' Writes a snapshot of the parts Typ selects into the file at the new count, then records Add.
    ''' </summary>
    Public Sub UNDO_ADD(Typ As UndoType, Caller As String)
        ' After an undo, the count is lowered and then raised again, so the new snapshot
        ' overwrites the current file; at count 2 it writes UNDO2, not UNDO3.
        If UNDO_LST = UndoAction.Undo AndAlso UNDO_CNT > 0 Then UNDO_CNT -= 1
        UNDO_CNT += 1

        Debugging.Write("SNAP", Typ.ToString, CStr(UNDO_CNT), Caller, "", "", "", "", "", "", "", "")

        Dim F As New BinaryFile(UNDO_File(0), False, False, False, True, True)
        F.IoEnum(Typ, Nothing)

        UNDO_OS_State(F)

        Select Case Typ
            Case UndoType.ALL
                DXF.Snapshot(F)
                OBJ.Snapshot(F)
                UNDO_OS_OBJ_Props(F)
                TLS.Snapshot(F)
            Case UndoType.OBJ_TLS
                OBJ.Snapshot(F)
                UNDO_OS_OBJ_Props(F)
                TLS.Snapshot(F)
            Case UndoType.Drawing
                DXF.Snapshot(F)
            Case UndoType.OBJ
                OBJ.Snapshot(F)
                UNDO_OS_OBJ_Props(F)
            Case UndoType.Tools
                TLS.Snapshot(F)
            Case UndoType.Item_Added
                F.IoInt(OBJ.Items.Count)
            Case UndoType.OBJ_Props
                UNDO_OS_OBJ_Props(F)
            Case UndoType.Toolkit
                UNDO_OS_TK(F)
            Case UndoType.T_Move
                UNDO_OS_OBJ_Props(F)
        End Select

        F.Cache_Push()
        UNDO_LST = UndoAction.Add
    End Sub

    ''' <summary>
    ''' Reads only the leading type tag of the current file, and gives None when that file is
    ''' absent.
    ''' </summary>
    Private Function UNDO_Last_Typ() As UndoType
        If Not File_Exists(UNDO_File(0)) Then Return UndoType.None

        Dim LT As UndoType = UndoType.None
        Dim F As New BinaryFile(UNDO_File(0), True, False, False, True, False)
        F.IoEnum(LT, Nothing)
        F.Close()

        Return LT
    End Function

    ''' <summary>
    ''' Deletes the newest snapshots while their stored type equals Typ, lowering the count once for
    ''' each deleted file.
    ''' </summary>
    Public Sub UNDO_KILL_Typ(Typ As UndoType)
        While UNDO_Last_Typ() = Typ
            File_Delete(UNDO_File(0))
            UNDO_CNT -= 1
        End While
    End Sub

    ''' <summary>
    ''' Moves one step through the history and restores the snapshot it finds there; when no file
    ''' exists in that direction, only the save below can have run.
    ''' </summary>
    Public Sub UNDO(Undo As Boolean)
        F_Cache_Wait()

        If Undo Then Debugging.Write("UNDO", CStr(UNDO_CNT), "", "", "", "", "", "", "", "", "", "") Else Debugging.Write("REDO", CStr(UNDO_CNT), "", "", "", "", "", "", "", "", "", "")

        ' When an undo comes straight after an Add, it first saves the present state (Toolkit or
        ' ALL, following the newest tag) so a later redo can return to it.
        If Undo AndAlso UNDO_LST = UndoAction.Add Then
            If UNDO_Last_Typ() = UndoType.Toolkit Then
                UNDO_ADD(UndoType.Toolkit, "UNDO TK")
            Else
                TLS.Dirty(True)
                UNDO_ADD(UndoType.ALL, "UNDO ALL")
            End If
        End If


        Dim F As BinaryFile
        Dim UT As UndoType
        ' The step from SelectInt decides whether UNDO_File(-1) or UNDO_File(1) is tested, then
        ' moves UNDO_CNT so UNDO_File(0) names that file; at count 3 with step -1, UNDO2 is tested
        ' and read.
        If File_Exists(UNDO_File(Undo.SelectInt(-1, 1))) Then
            UNDO_CNT += Undo.SelectInt(-1, 1)
            F = New BinaryFile(UNDO_File(0), True, False, False, True, False)
            F.IoEnum(UT, Nothing)

            UNDO_OS_State(F)

            Select Case UT
                Case UndoType.ALL
                    DXF.Undo(F)
                    OBJ.Undo(F)
                    UNDO_OS_OBJ_Props(F)
                    TLS.Undo(F)
                    OBJ.Neuberechnen(True, True, True, True, False, "")
                Case UndoType.OBJ_TLS
                    OBJ.Undo(F)
                    UNDO_OS_OBJ_Props(F)
                    TLS.Undo(F)
                    OBJ.Neuberechnen(True, True, True, True, False, "")
                Case UndoType.Drawing
                    DXF.Undo(F)
                Case UndoType.OBJ
                    OBJ.Undo(F)
                    UNDO_OS_OBJ_Props(F)
                    OBJ.Neuberechnen(True, True, True, True, False, "")
                Case UndoType.Tools
                    TLS.Undo(F)
                Case UndoType.Item_Added
                    Remove_Ab(OBJ.Items, F.ReadInt)
                Case UndoType.OBJ_Props
                    UNDO_OS_OBJ_Props(F)
                Case UndoType.Toolkit
                    UNDO_OS_TK(F)
                Case UndoType.T_Move
                    UNDO_OS_OBJ_Props(F)
                    ' TS_DX, TS_DY and TS_DA were just reloaded by UNDO_OS_State, so the shift
                    ' applies those stored offsets, negated and signed by Pos_Neg.
                    mw.T_Shift(-mw.TS_DX * Undo.Pos_Neg, -mw.TS_DY * Undo.Pos_Neg, -mw.TS_DA * Undo.Pos_Neg, True, False)
            End Select
            F.Close()

            ' Item_Added and T_Move snapshots are deleted once applied, so a later step cannot
            ' replay the same file.
            If UT.IsInArray(UndoType.Item_Added, UndoType.T_Move) Then File_Delete(UNDO_File(0))

            mw.Update_MW(RenderQuality.Overlay)
            Neuzeichnen(RenderQuality.Complete, "")

            If Undo Then UNDO_LST = UndoAction.Undo Else UNDO_LST = UndoAction.Redo
        End If
    End Sub

    Public Sub UNDO_CLR()
        Debugging.Write("UNDO CLR", "", "", "", "", "", "", "", "", "", "", "")

        UNDO_CNT = 0
        Clear_Temp_Files(AppPaths.Dirs.Snapshot_Dir, 0)
    End Sub

    ''' <summary>
    ''' Joins the directory, the text UNDO and UNDO_CNT plus Add; count 4 with Add -1 gives UNDO3.
    ''' </summary>
    Public Function UNDO_File(Optional Add As Integer = 0) As String
        Return AppPaths.Dirs.Snapshot_Dir & "UNDO" & (UNDO_CNT + Add)
    End Function

    ''' <summary>
    ''' Serves both writing and reading through F's Io calls, so a single field list keeps both
    ''' sides in step.
    ''' </summary>
    Private Sub UNDO_OS_State(F As BinaryFile)
        F.IoEnum(CurrentMode, Nothing)
        F.IoEnum(GM, Nothing)
        F.IoEnum(OM, Nothing)
        F.IoEnum(PS.Modus, Nothing)

        F.IoPoint(modul_paint.Screen.Center)
        F.IoPoint(modul_paint.Screen.Shift)
        F.IoDouble(modul_paint.Screen.ZoomLevel)

        F.IoString(TLS.Tool)
        F.IoString(TLS.ActivePs)

        F.IoPoint(Nullpunkt)
        F.IoPoint(Transform.P_Ref)
        F.IoPoint(Transform.P_Ref_DRW)
        F.IoDouble(mw.TS_DX)
        F.IoDouble(mw.TS_DY)
        F.IoDouble(mw.TS_DA)
    End Sub

    ''' <summary>
    ''' Count comes from the file when reading and from OBJ.Items when writing; properties match
    ''' items by position, not by name.
    ''' </summary>
    Private Sub UNDO_OS_OBJ_Props(F As BinaryFile)
        Dim Count As Integer
        If F.IsReading Then
            Count = F.ReadInt
        Else
            Count = OBJ.Items.Count
            F.IoInt(Count)
        End If


        ' When reading, OBJ.Items must already hold at least Count entries, because items are
        ' addressed by index and none are created here.
        For i As Integer = 0 To Count - 1
            With OBJ.Items(i)
                F.IoBool(.Selected)
                F.IoString(.Name)
                F.IoDouble(.Order_Soll)
                F.IoDouble(.Tiefe_Soll)
                F.IoDouble(.Tiefe_Start)
                F.IoDouble(.Carve_Breite)
                F.IoDouble(.TabLength)
                F.IoDouble(.TabHeight)
                F.IoDouble(.Schlichtzugabe_Soll)
                F.IoDouble(.Fase)
                F.IoBool(.Locked)
            End With
        Next

        F.IoStringList(Groups)
    End Sub

    Private Sub UNDO_OS_TK(F As BinaryFile)
        F.IoEnum(CurrentMode, Nothing)
        F.IoEnum(OM, Nothing)
        F.IoEnum(GM, Nothing)
        F.IoEnum(PS.Modus, Nothing)

        F.IoContourItem(TK)

    End Sub

End Module
End Namespace
