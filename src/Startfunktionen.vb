Namespace Calleza
''' <summary>
''' Functions of the start and the main window: caption, selection check, settings import and the
''' change tests of the property fields, which also take the new value over.
''' </summary>
Public Module Startfunktionen

    ''' <summary>Window caption: program, window kind and version, then the file name and an extra text.</summary>
    Public Function Captiontext(Modus As String, Datei As String, Zusatz As String) As String
        Dim T As String = "Calleza " & Modus & " " & Version.Number_Str
        If Datei <> "" Then T &= " - " & File_Name_Ext(Datei)
        If Zusatz <> "" Then T &= " " & Zusatz
        Return T
    End Function

    ''' <summary>True when items or drawing lines are selected; otherwise tells the user so.</summary>
    Public Function Check_Markiert() As Boolean
        If OBJ.Any_Selected() OrElse DXF.Any_Selected() Then Return True
        Dialogs.Show_Message("MSG_Nothing_Selected", Nothing, True)
        Return False
    End Function

    ''' <summary>A text file holding settings ("Setting type=") is read as CAM settings and kept.</summary>
    Public Sub Import_Settings(D As String)
        Setup_CAM(D, True, "")
        CAM_Setup_Changed = True
    End Sub

    Public Function HasBindableChange(Item As MachiningItem, e As eInfo) As Boolean
        If Not Item.Anbindbar() OrElse Item.TabLength = e.Value Then Return False
        Item.TabLength = e.Value
        Return True
    End Function

    Public Function HasFinishAllowanceDiff(Item As MachiningItem, e As eInfo) As Boolean
        If Item.Schlichtzugabe_Soll = e.Value Then Return False
        Item.Schlichtzugabe_Soll = e.Value
        Return True
    End Function

    ''' <summary>Finishing tool (Schlicht) from the drop-down's Tag_S.</summary>
    Public Function HasTagSDiff(Item As MachiningItem, e As eInfo) As Boolean
        If Item.ToolFinish = e.Tag_S Then Return False
        Item.ToolFinish = e.Tag_S
        Return True
    End Function

    ''' <summary>Chamfer tool (Fase) from the drop-down's Tag_S.</summary>
    Public Function HasTagFDiff(Item As MachiningItem, e As eInfo) As Boolean
        If Item.ToolChamfer = e.Tag_S Then Return False
        Item.ToolChamfer = e.Tag_S
        Return True
    End Function

    ''' <summary>Clearing tool (Räum) from the drop-down's Tag_S.</summary>
    Public Function HasTagRDiff(Item As MachiningItem, e As eInfo) As Boolean
        If Item.ToolRest = e.Tag_S Then Return False
        Item.ToolRest = e.Tag_S
        Return True
    End Function

    Public Function IsChamferDifferent(Item As MachiningItem, Chamfer As Double, ChamferZ As Double) As Boolean
        Return Item.Fase <> Chamfer OrElse Item.Fase_Z <> ChamferZ
    End Function

End Module
End Namespace
