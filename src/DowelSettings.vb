' Holds the dowel dialog's settings in shared fields, and Save hands each one to a c_Setting
' object under a fixed text key.
Namespace Calleza

Public Class DowelSettings

  ''' <summary>
  ''' Because these fields are Shared, there is one set of values for the whole program, and all
  ''' code using this class sees the same copy.
  ''' </summary>
  Public Shared Preset As String = ""
  Public Shared Tool_Top As String = ""
  Public Shared Tool_Side As String = ""
  Public Shared Tool_Pocket As String = ""
  Public Shared PocketLength As Double = 0.0
  Public Shared PocketDepth As Double = 0.0
  Public Shared DrillPosition As Double = 0.0
  Public Shared DrillDiameter As Double = 0.0


  ''' <summary>
  ''' Emits a "Dowels dialog" comment first, then syncs the four tool strings and the four doubles
  ''' in a fixed order. The key strings identify each value to c_Setting, so changing one changes
  ''' where that value is filed.
  ''' </summary>
  Public Shared Sub Save(S As c_Setting)
    S.Comment("Dowels dialog")
    S.SyncString(Preset, "Dowel Preset", Nothing)
    S.SyncString(Tool_Top, "Dowel Tool Top", Nothing)
    S.SyncString(Tool_Side, "Dowel Tool Side", Nothing)
    S.SyncString(Tool_Pocket, "Dowel Tool Pocket", Nothing)
    S.SyncDouble(PocketLength, "Dowel Pocket length", Nothing, Double.MinValue, Double.MaxValue, False)
    S.SyncDouble(PocketDepth, "Dowel Pocket depth", Nothing, Double.MinValue, Double.MaxValue, False)
    S.SyncDouble(DrillPosition, "Dowel drill position", Nothing, Double.MinValue, Double.MaxValue, False)
    S.SyncDouble(DrillDiameter, "Dowel drill diameter", Nothing, Double.MinValue, Double.MaxValue, False)
  End Sub

End Class

End Namespace
