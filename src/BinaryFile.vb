Namespace Calleza
''' <summary>
''' Reads or writes one binary file (or a byte array). Every stream starts with the file version
''' (Int32); the rest follows the order of the Io* calls. Each Io* method reads into its ByRef
''' argument when reading and writes it when writing, so one routine serves both directions.
''' Reading loads the whole file at once; writing collects the bytes and stores them on Close
''' (or, for a cached file, on Cache_Write in the background writer).
''' </summary>
Public Class BinaryFile
    Private ReadOnly Path As String
    Private ReadOnly Reading As Boolean
    Private ReadOnly Cached As Boolean
    Private ReadOnly Buffer As IO.MemoryStream
    Private ReadOnly BR As IO.BinaryReader
    Private ReadOnly BW As IO.BinaryWriter
    Private ReadOnly _Valid As Boolean = True
    Public Version As Integer

    ''' <summary>
    ''' P3, P4 and P5 are kept for the callers (P3 is only set for the licence file); they do not
    ''' change the layout. A missing file opened for reading is Invalid.
    ''' </summary>
    Public Sub New(Path As String, Read As Boolean, P3 As Boolean, P4 As Boolean, P5 As Boolean, Optional Cached As Boolean = False)
        Me.New(If(Read, Read_Binaryfile(Path), Nothing), Read, Path)
        Me.Cached = Cached
    End Sub

    ''' <summary>
    ''' Reads a resource (or other byte array) written in the same layout. When writing, Name is
    ''' the file that Close stores.
    ''' </summary>
    Public Sub New(Data As Byte(), Read As Boolean, Name As String)
        Path = Name
        Reading = Read
        If Read Then
            Buffer = New IO.MemoryStream(Data, False)
            BR = New IO.BinaryReader(Buffer)
            _Valid = Data.Length >= 4
            If _Valid Then Version = BR.ReadInt32
        Else
            Buffer = New IO.MemoryStream
            BW = New IO.BinaryWriter(Buffer)
            Version = Global.Calleza.Version.File_Version
            BW.Write(Version)
        End If
    End Sub

#Region "State"
    Public ReadOnly Property IsReading As Boolean
        Get
            Return Reading
        End Get
    End Property

    Public ReadOnly Property IsWriting As Boolean
        Get
            Return Not Reading
        End Get
    End Property

    Public ReadOnly Property Valid As Boolean
        Get
            Return _Valid
        End Get
    End Property

    Public ReadOnly Property Invalid As Boolean
        Get
            Return Not _Valid
        End Get
    End Property

    ''' <summary>
    ''' A writer stores its bytes now (a cached writer waits for Cache_Write).
    ''' </summary>
    Public Sub Close()
        If Reading Then
            BR.Close()
        ElseIf Not Cached Then
            Write_Binaryfile(Path, Buffer.ToArray)
        End If
    End Sub

    ''' <summary>
    ''' Hands a cached writer to the background writer (Service.F_Cache_Fred).
    ''' </summary>
    Public Sub Cache_Push()
        UNDO_WRITE_FILE(Me)
    End Sub

    Public Sub Cache_Write()
        Write_Binaryfile(Path, Buffer.ToArray)
    End Sub
#End Region

#Region "Read"
    Public Function ReadInt() As Integer
        Return BR.ReadInt32
    End Function

    Public Function ReadString() As String
        Return BR.ReadString
    End Function

    Public Function ReadBool() As Boolean
        Return BR.ReadBoolean
    End Function

    Public Function ReadByte() As Byte
        Return BR.ReadByte
    End Function

    Public Function ReadUInt64() As UInt64
        Return BR.ReadUInt64
    End Function
#End Region

#Region "Simple values"
    Public Sub IoBool(ByRef B As Boolean)
        If Reading Then B = BR.ReadBoolean Else BW.Write(B)
    End Sub

    Public Sub IoByte(ByRef B As Byte)
        If Reading Then B = BR.ReadByte Else BW.Write(B)
    End Sub

    Public Sub IoInt(ByRef I As Integer)
        If Reading Then I = BR.ReadInt32 Else BW.Write(I)
    End Sub

    Public Sub IoDouble(ByRef D As Double)
        If Reading Then D = BR.ReadDouble Else BW.Write(D)
    End Sub

    Public Sub IoString(ByRef S As String)
        If Reading Then S = BR.ReadString Else BW.Write(If(S, ""))
    End Sub

    ''' <summary>
    ''' Stored as Int32. A value read that the enum does not define gives Def.
    ''' </summary>
    Public Sub IoEnum(Of T As Structure)(ByRef E As T, Def As Object)
        If Reading Then
            Dim V As Integer = BR.ReadInt32
            If [Enum].IsDefined(GetType(T), [Enum].ToObject(GetType(T), V)) Then
                E = DirectCast([Enum].ToObject(GetType(T), V), T)
            Else
                E = DirectCast([Enum].ToObject(GetType(T), If(Def, 0)), T)
            End If
        Else
            BW.Write(Convert.ToInt32(E))
        End If
    End Sub

    Public Sub IoPoint(ByRef P As _Punkt.Point4D)
        IoDouble(P.X) : IoDouble(P.Y) : IoDouble(P.Z) : IoDouble(P.R)
    End Sub

    Public Sub I_Color(ByRef C As Color)
        If Reading Then C = Color.FromArgb(BR.ReadInt32) Else BW.Write(C.ToArgb)
    End Sub

    ''' <summary>
    ''' PNG bytes behind their length; length 0 stands for no picture.
    ''' </summary>
    Public Sub I_IMG(ByRef B As Bitmap)
        If Reading Then
            Dim L As Integer = BR.ReadInt32
            B = Nothing
            If L > 0 Then B = New Bitmap(New IO.MemoryStream(BR.ReadBytes(L)))
        ElseIf B Is Nothing Then
            BW.Write(0)
        Else
            Dim M As New IO.MemoryStream
            B.Save(M, Imaging.ImageFormat.Png)
            BW.Write(CInt(M.Length))
            BW.Write(M.ToArray)
        End If
    End Sub
#End Region

#Region "Lists"
    Public Sub IoIntList(ByRef L As List(Of Integer))
        Dim C As Integer = If(Reading, 0, L.Count)
        IoInt(C)
        If Reading Then L = New List(Of Integer)
        For I = 0 To C - 1
            Dim V As Integer = If(Reading, 0, L(I))
            IoInt(V)
            If Reading Then L.Add(V)
        Next
    End Sub

    Public Sub IoDoubleList(ByRef L As List(Of Double))
        Dim C As Integer = If(Reading, 0, L.Count)
        IoInt(C)
        If Reading Then L = New List(Of Double)
        For I = 0 To C - 1
            Dim V As Double = If(Reading, 0, L(I))
            IoDouble(V)
            If Reading Then L.Add(V)
        Next
    End Sub

    Public Sub IoStringList(ByRef L As List(Of String))
        Dim C As Integer = If(Reading, 0, L.Count)
        IoInt(C)
        If Reading Then L = New List(Of String)
        For I = 0 To C - 1
            Dim V As String = If(Reading, "", L(I))
            IoString(V)
            If Reading Then L.Add(V)
        Next
    End Sub

    ''' <summary>
    ''' A jagged Int16 array: the row count, then each row's length and values.
    ''' </summary>
    Public Sub IO(ByRef A()() As Int16)
        Dim C As Integer = If(Reading, 0, A.Length)
        IoInt(C)
        If Reading Then ReDim A(C - 1)
        For I = 0 To C - 1
            Dim N As Integer = If(Reading, 0, A(I).Length)
            IoInt(N)
            If Reading Then A(I) = New Int16(N - 1) {}
            For J = 0 To N - 1
                If Reading Then A(I)(J) = BR.ReadInt16 Else BW.Write(A(I)(J))
            Next
        Next
    End Sub
#End Region

#Region "Geometry"
    ''' <summary>
    ''' The count, then the first Count points; reading makes the array at least that long.
    ''' </summary>
    Public Sub IoPointArray(ByRef P() As _Punkt.Point4D, ByRef Count As Integer)
        IoInt(Count)
        If Reading Then ReDim P(Math.Max(Count - 1, 0))
        For I = 0 To Count - 1
            IoPoint(P(I))
        Next
    End Sub

    ''' <summary>
    ''' As IoPointArray, with each coordinate stored as Single.
    ''' </summary>
    Public Sub I_P_Small(ByRef P() As _Punkt.Point4D, ByRef Count As Integer)
        IoInt(Count)
        If Reading Then ReDim P(Math.Max(Count - 1, 0))
        For I = 0 To Count - 1
            If Reading Then
                P(I) = New _Punkt.Point4D(BR.ReadSingle, BR.ReadSingle, BR.ReadSingle, BR.ReadSingle)
            Else
                BW.Write(CSng(P(I).X)) : BW.Write(CSng(P(I).Y)) : BW.Write(CSng(P(I).Z)) : BW.Write(CSng(P(I).R))
            End If
        Next
    End Sub

    Public Sub IoContourItem(ByRef K As Contour2)
        If Reading Then K = New Contour2(Me) Else K.Serialize(Me)
    End Sub

    Public Sub IoContourItems(ByRef L As List(Of Contour2))
        Dim C As Integer = If(Reading, 0, L.Count)
        IoInt(C)
        If Reading Then L = New List(Of Contour2)
        For I = 0 To C - 1
            If Reading Then L.Add(New Contour2(Me)) Else L(I).Serialize(Me)
        Next
    End Sub

    Public Sub IoContourItemGroups(ByRef L As List(Of List(Of Contour2)))
        Dim C As Integer = If(Reading, 0, L.Count)
        IoInt(C)
        If Reading Then L = New List(Of List(Of Contour2))
        For I = 0 To C - 1
            Dim G As List(Of Contour2) = If(Reading, Nothing, L(I))
            IoContourItems(G)
            If Reading Then L.Add(G)
        Next
    End Sub

    ''' <summary>
    ''' Flag is handed on to each arc contour's own reader/writer.
    ''' </summary>
    Public Sub IoArcContours(ByRef L As List(Of _Bogenkontur), Flag As Boolean)
        Dim C As Integer = If(Reading, 0, L.Count)
        IoInt(C)
        If Reading Then L = New List(Of _Bogenkontur)
        For I = 0 To C - 1
            If Reading Then L.Add(New _Bogenkontur(Me, False, Flag)) Else L(I).OS(Me, False, Flag)
        Next
    End Sub

    ''' <summary>
    ''' End points, object, layer, tag, circle, visibility and groups (behind a presence flag).
    ''' Returns the segment read or written.
    ''' </summary>
    Public Function IoLineEntry(ByRef L As _Linie.Segment2) As _Linie.Segment2
        IoPoint(L.Start) : IoPoint(L.End)
        IoInt(L.OBJ) : IoInt(L.Layer) : IoInt(L.Tag_I) : IoInt(L.Kreis)
        IoBool(L.Visible)
        Dim HasGroups As Boolean = L.Groups IsNot Nothing
        IoBool(HasGroups)
        If HasGroups Then IoIntList(L.Groups) Else L.Groups = Nothing
        Return L
    End Function

    Public Sub IoLineEntries(ByRef L As List(Of _Linie.Segment2))
        Dim C As Integer = If(Reading, 0, L.Count)
        IoInt(C)
        If Reading Then L = New List(Of _Linie.Segment2)
        For I = 0 To C - 1
            Dim S As _Linie.Segment2 = If(Reading, New _Linie.Segment2, L(I))
            IoLineEntry(S)
            If Reading Then L.Add(S)
        Next
    End Sub

    ''' <summary>
    ''' A presence flag, then the object's own Save (which reads when reading into NewInstance).
    ''' </summary>
    Friend Sub IoObject(Of T As Interfaces.IStateSaver)(ByRef Obj As T, NewInstance As T, Parent As Object)
        Dim Present As Boolean = Obj IsNot Nothing
        IoBool(Present)
        If Not Present Then
            Obj = Nothing
            Exit Sub
        End If
        If Reading Then Obj = NewInstance
        Obj.Save(Me, Parent)
    End Sub
#End Region

End Class
End Namespace
