' Column layouts for a table. c_Spalte holds one column's content type, requested and actual
' width, offset, tag, edit flag and a list of pictures. c_Spalten_Def builds a list of these from
' four parallel arrays. Pictures are attached to a column either as bitmaps or rendered from
' semicolon-separated strings. The module keeps a one-column default definition.
Imports Calleza
Imports Calleza.ControlFields
Imports Calleza.Renderhelper

Namespace Calleza

Public Class c_Spalte
    Public ColumnType As LabelContentType = LabelContentType.TXT
    Public Soll_Breite As Integer = -1
    Public Offset As Integer = 0
    Public Ist_Breite As Integer = 0
    Private Pics As New List(Of Bitmap)
    Public Tag_S As String = ""
    Public Can_Edit As Boolean = False

    Public Sub New(Typ As LabelContentType, Soll_Breite As Integer, Tag As String, Can_Edit As Boolean)
        Me.ColumnType = Typ
        Me.Soll_Breite = Soll_Breite
        Tag_S = Tag
        Me.Can_Edit = Can_Edit
    End Sub


    Public Sub Add_Pic(BMP As Bitmap)
        Pics.Add(BMP)
    End Sub
    ''' <summary>
    ''' For an empty list, or an index that I_Range rejects, a new 1x1 bitmap is returned instead of
    ''' indexing the list.
    ''' </summary>
    Public Function Get_Pic(Index As Integer)
        If Pics.Count > 0 AndAlso IntHelper.I_Range(Index, 0, Pics.Count - 1) Then
            Return Pics(Index)
        Else
            Return New Bitmap(1, 1)
        End If
    End Function
    Public Function Get_Pic_Count() As Integer
        Return Pics.Count
    End Function
End Class

Public Module m_Spalten_Def
    ''' <summary>
    ''' Each array has one element, giving a single column with the enum's default value, width -1,
    ''' an empty tag and editing off.
    ''' </summary>
    Public Standardspaltendef As New c_Spalten_Def(New LabelContentType(0) {}, {-1}, {""}, New Boolean(0) {})
End Module


Public Class c_Spalten_Def
    Public Spalten As New List(Of c_Spalte)

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Adds one column per index of Typen. If Bounds_Synced rejects the arrays, no columns are
    ''' added.
    ''' </summary>
    Public Sub New(Typen() As LabelContentType, Breiten() As Integer, Tags() As String, Can_Edit() As Boolean)
        If Bounds_Synced({Typen, Breiten, Tags, Can_Edit}) Then
            For i As Integer = 0 To UBound(Typen)
                Spalten.Add(New c_Spalte(Typen(i), Breiten(i), Tags(i), Can_Edit(i)))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Appends only when O_Range is false for Index. Each call adds to the pictures already on the
    ''' column.
    ''' </summary>
    Public Sub Def_Pics(Index As Integer, Pics() As Bitmap)
        If Not IntHelper.O_Range(Index, Spalten) Then
            For Each Pic In Pics
                Spalten(Index).Add_Pic(Pic)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Each string is split on ';'. Field 0 is passed as text, fields 1 and 3 as booleans
    ''' defaulting to False and True, and field 2 as a double defaulting to 0, with H_Def as both
    ''' sizes. For example, "x;True;1.5" yields True, 1.5 and the default True.
    ''' </summary>
    Public Sub Def_Pics(Index As Integer, Pics() As String)
        If Not IntHelper.O_Range(Index, Spalten) Then
            For Each Pic In Pics
                Spalten(Index).Add_Pic(Render_BMP(Strings.FieldAt(Pic, 0, ";"c, ""), H_Def, H_Def, Strings.FieldBool(Pic, 1, ";"c, False), Strings.FieldDouble(Pic, 2, ";"c, 0), Strings.FieldBool(Pic, 3, ";"c, True)))
            Next
        End If
    End Sub

End Class
End Namespace
