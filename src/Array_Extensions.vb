' Extension helpers for arrays cover filling and allocating, summing, concatenating,
' semicolon-separated text round trips, byte-buffer field access, Intel HEX text export and byte
' pattern search. Most loops are bounded by CNT, which returns the last index rather than a count,
' so "0 To CNT(A)" visits each element and an empty array gives -1 and no iterations. The
' byte-buffer accessors share one convention: a base offset A plus an index IDX, with R True
' reading the buffer into V and R False writing V into it.
Namespace Calleza
Module Array_Extensions

    <Runtime.CompilerServices.Extension> Sub Init(ByRef A() As List(Of _Linie.Segment2))
        ' Each slot gets its own new list, so the slots never share one list instance.
        For I As Int32 = 0 To CNT(A) : A(I) = New List(Of _Linie.Segment2) : Next : End Sub
    <Runtime.CompilerServices.Extension> Sub Init(ByRef A() As _Punkt.Point4D, V As _Punkt.Point4D)
        For I As Int32 = 0 To CNT(A) : A(I) = V : Next : End Sub

    <Runtime.CompilerServices.Extension> Sub Create(ByRef A()() As List(Of Int32), SX As Int32, SY As Int32)
        ' ReDim uses upper bounds, so SX=2 and SY=3 give 3 rows of 4 entries, each holding a
        ' separate empty list.
        ReDim A(SX)
        For X As Int32 = 0 To SX : ReDim A(X)(SY) : For Y As Int32 = 0 To SY : A(X)(Y) = New List(Of Int32) : Next Y : Next : End Sub

    <Runtime.CompilerServices.Extension> Sub Create(ByRef A()() As Boolean, SX As Int32, SY As Int32)
        ReDim A(SX)
        ' ReDim leaves every entry of each row False.
        For X As Int32 = 0 To SX : ReDim A(X)(SY) : Next : End Sub

    <Runtime.CompilerServices.Extension> Sub Init(ByRef A() As Int32, Optional V As Int32 = 0)
        For I As Int32 = 0 To UBound(A) : A(I) = V : Next : End Sub
    <Runtime.CompilerServices.Extension> Sub Init(ByRef A() As Byte, Optional V As Byte = 0, Optional ST As Int32 = 0, Optional ED As Int32 = -1)
        ' ED = -1 means "up to the last index". ST and ED are both inclusive.
        If ED = -1 Then ED = CNT(A)
        For I As Int32 = ST To ED : A(I) = V : Next : End Sub

    <Runtime.CompilerServices.Extension> Function Summe(ByRef A() As Int32, Optional ST As Int32 = 0, Optional C As Int32 = -1) As Int32
        ' The loop covers C elements from ST, with the count otherwise taken from the fallback
        ' UBound(A)+1-ST. For example, length 5 and ST 2 give 3 elements, indices 2 to 4.
        For I As Int32 = ST To ST + IntHelper.ValueOrFallback(C, UBound(A) + 1 - ST) - 1 : Summe += A(I) : Next : End Function
    <Runtime.CompilerServices.Extension> Function Summe(ByRef A() As Double, Optional ST As Int32 = 0, Optional C As Int32 = -1) As Double
        For I As Int32 = ST To ST + IntHelper.ValueOrFallback(C, UBound(A) + 1 - ST) - 1 : Summe += A(I) : Next : End Function

    <Runtime.CompilerServices.Extension> Sub Init(ByRef A() As Double, Optional V As Double = 0)
        For I As Int32 = 0 To UBound(A) : A(I) = V : Next : End Sub

    <Runtime.CompilerServices.Extension> Function Join(A() As Windows.Forms.Control, B() As Windows.Forms.Control) As Windows.Forms.Control()
        ' A Nothing B returns A itself. Otherwise the result holds A's elements followed by B's.
        If B Is Nothing Then Return A
        Dim J(A.Length + B.Length - 1) As Windows.Forms.Control : A.CopyTo(J, 0) : B.CopyTo(J, A.Length) : Return J
    End Function
    <Runtime.CompilerServices.Extension> Function Join(A() As String, B() As String) As String()
        If B Is Nothing Then Return A
        Dim J(A.Length + B.Length - 1) As String : A.CopyTo(J, 0) : B.CopyTo(J, A.Length) : Return J
    End Function

    <Runtime.CompilerServices.Extension> Function To_CSV(ByRef A() As Int32) As String
        ' Each value is followed by ";", including the last, so {1,2} gives "1;2;". An empty array
        ' leaves the result Nothing.
        For I As Int32 = 0 To CNT(A) : To_CSV &= A(I) & ";" : Next : End Function
    <Runtime.CompilerServices.Extension> Sub From_CSV(ByRef A() As Int32, S As String, Optional DEF As Int32 = 0)
        For I As Int32 = 0 To CNT(A) : A(I) = FieldDouble(S, I, ";"c, DEF) : Next : End Sub

    <Runtime.CompilerServices.Extension> Function To_CSV(ByRef A() As Boolean) As String
        ' Booleans are written as "Y" or "N", matching the text From_CSV reads back.
        For I As Int32 = 0 To CNT(A) : To_CSV &= A(I).SelectText("Y", "N") & ";" : Next : End Function
    <Runtime.CompilerServices.Extension> Sub From_CSV(ByRef A() As Boolean, S As String, Optional DEF As Boolean = False)
        For I As Int32 = 0 To CNT(A) : A(I) = FieldBool(S, I, ";"c, DEF) : Next : End Sub

    <Runtime.CompilerServices.Extension> Function To_CSV(ByRef A() As String) As String
        For I As Int32 = 0 To CNT(A) : To_CSV &= A(I) & ";" : Next : End Function
    <Runtime.CompilerServices.Extension> Sub From_CSV(ByRef A() As String, S As String, Optional DEF As Boolean = False)
        For I As Int32 = 0 To CNT(A) : A(I) = FieldAt(S, I, ";"c, DEF) : Next : End Sub

    ''' <summary>
    ''' The copy stops at index C-1, so a longer A is cut to C bytes and a shorter one keeps V in
    ''' the tail. For example, 3 bytes padded to C=5 give A0 A1 A2 V V. A Nothing A yields pure
    ''' padding.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Function PadBytes(ByRef A() As Byte, C As Int32, Optional V As Byte = 0) As Byte()
        Dim DA() As Byte = CreateByteArray(C, V)
        If A IsNot Nothing Then
            For I As Int32 = 0 To mathematik.Min(CNT(A), C - 1) : DA(I) = A(I) : Next
        End If
        Return DA
    End Function

    <Runtime.CompilerServices.Extension> Function Bounds_Synced(A() As Array) As Boolean
        Bounds_Synced = True
        ' Each sub-array from index 1 on has its upper bound compared with that of sub-array 0. An
        ' outer array with zero or one entries stays True.
        For I As Int32 = 1 To UBound(A) : Boolean_Extensions.SetIfTrue(Bounds_Synced, UBound(A(I)) <> UBound(A(0)), False) : Next : End Function

    <Runtime.CompilerServices.Extension> Sub Init_OA(Of T As New)(ByVal A() As Object)
        ' Each slot receives a fresh T from Activator.CreateInstance.
        For I As Int32 = 0 To UBound(A) : A(I) = Create_Object_of_Type(Of T)() : Next : End Sub
    Public Function Create_Object_of_Type(Of T As New)() As Object
        Return Activator.CreateInstance(Of T)() : End Function

    <Runtime.CompilerServices.Extension> Function CNT(A As Array) As Int32
        ' CNT returns the upper bound, one less than the length, and -1 when the array is empty.
        Return UBound(A) : End Function

    <Runtime.CompilerServices.Extension> Sub RW_Bool(ByRef B() As Byte, A As Int32, I As Int32, ByRef V As Boolean, Optional R As Boolean = True)
        If R Then V = B(A + I \ 8).TestBit(I Mod 8) Else B(A + I \ 8).W_Bit(I Mod 8, V)
    End Sub

    <Runtime.CompilerServices.Extension> Sub RW_Byte(ByRef B() As Byte, A As Int32, ByRef V As Byte, Optional R As Boolean = True, Optional MI As Byte = Byte.MinValue, Optional MA As Byte = Byte.MaxValue, Optional IDX As Int32 = 0)
        ' The value is clamped to MI..MA in both directions, so neither the caller nor the buffer
        ' receives an out-of-range byte.
        If R Then V = Clamp(B(A + IDX), MI, MA) Else B(A + IDX) = Clamp(V, MI, MA)
    End Sub

    <Runtime.CompilerServices.Extension> Sub ReadWriteUInt16(ByRef B() As Byte, A As Int32, ByRef V As UInt16, Optional R As Boolean = True, Optional IDX As Int32 = 0)
        If R Then V = ReadUInt16(B, A, IDX) Else WriteUInt16(B, A, V, IDX)
    End Sub

    <Runtime.CompilerServices.Extension> Sub RW_Port(ByRef B() As Byte, A As Int32, ByRef V As String, Optional R As Boolean = True, Optional IDX As Int32 = 0)
        If R Then V = B(A + IDX).Byte_2_Port Else B(A + IDX) = V.Port_2_Byte
    End Sub

    <Runtime.CompilerServices.Extension> Function ReadUInt16(B() As Byte, A As Int32, Optional IDX As Int32 = 0) As UInt32
        ' The value is little-endian, with the low byte first, and IDX counts 16-bit words. IDX=2
        ' reads bytes A+4 and A+5, and the bytes 34h, 12h give 1234h.
        Return B(A + IDX * 2) + B(A + IDX * 2 + 1) * 256UI : End Function
    <Runtime.CompilerServices.Extension> Sub WriteUInt16(B() As Byte, A As Int32, V As UInt32, Optional IDX As Int32 = 0)
        B(A + IDX * 2) = V.ByteShift08 : B(A + IDX * 2 + 1) = V.ByteShift16 : End Sub

    <Runtime.CompilerServices.Extension> Function ReadSingle(B() As Byte, ByRef A As Int32) As Single
        Return New HexCodec.ByteSplitter(B, IntHelper.Post_Inc(A, 4, Int32.MaxValue), 4).S
    End Function

    <Runtime.CompilerServices.Extension> Function Copy(B() As Byte, ByRef A As Int32, L As Int32) As Byte()
        Dim C(L - 1) As Byte
        ' L bytes are copied starting at A. The ByRef A is left unchanged.
        For I As Int32 = A To A + L - 1 : C(I - A) = B(I) : Next : Return C : End Function

    ''' <summary>
    ''' The export emits 16-byte data records at addresses J*16. Once the data runs out, the rest of
    ''' the record is padded with FF and WE ends the loop after that record.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Function Intel_HEX(B() As Byte) As String
        Dim J As Int32 = 0, CH As String, LE As Int32, CS As Byte, WE As Boolean = False
        Do
            CH = ":10" & Microsoft.VisualBasic.Format(J * 16, "X4") & "00"
            For I As Int32 = 0 To 16 - 1
                If J * 16 + I > CNT(B) Then WE = True : CH &= "FF" Else CH &= Microsoft.VisualBasic.Format(B(J * 16 + I), "X2")
            Next
            ' The first 20 bytes of the record are summed: count, two address bytes, type and 16
            ' data bytes, i.e. 40 hex characters after the colon.
            LE = 0 : For I As Int32 = 0 To 10 * 2 - 1 : LE += Convert.ToInt32(CH.Substring(1 + I * 2, 2), 16) : Next
            ' The checksum is the low byte of the negated sum. XOR with 256 only touches bit 8, so
            ' it does not change that low byte.
            CS = (-(LE Xor 256) And 255) : CH &= Microsoft.VisualBasic.Format(CS, "X2")
            ' A record whose 32 data characters are all FF is dropped. An empty input, or the
            ' padding record after an exact multiple of 16 bytes, produces no data line, and
            ' output starts with a line break.
            If CH.Substring(9, 32) <> "FFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFF" Then Intel_HEX &= vbCrLf & CH
            J += 1
        Loop Until WE
        ' The closing ":00000001FF" is the end-of-file record.
        Intel_HEX &= vbCrLf & ":00000001FF" : End Function

    <Runtime.CompilerServices.Extension> Function To_Str(A() As Int32, Optional D As Char = vbTab) As String
        ' Every value, including the last, is followed by the separator D.
        For I As Int32 = 0 To CNT(A) : To_Str &= A(I) & D : Next : End Function

    <Runtime.CompilerServices.Extension> Sub Print(A() As Int32, Optional D As Char = vbTab)
        Debugging.Write(To_Str(A, D), "", "", "", "", "", "", "", "", "", "", "") : End Sub

    <Runtime.CompilerServices.Extension> Function IndexOf(A() As Byte, B() As Byte) As Int32
        ' An empty B, or a B longer than A, returns -1.
        If CNT(A) < CNT(B) OrElse CNT(B) < 0 Then Return -1
        Dim C As Byte = B(0)
        ' Start positions run only up to CNT(A)-CNT(B), so A(I+J) never leaves A. A candidate is
        ' compared in full only when its first byte matches, and the first full match wins.
        For I As Int32 = 0 To CNT(A) - CNT(B)
            If A(I) = C Then
                For J As Int32 = 1 To CNT(B)
                    ' A mismatch jumps to CN, which moves the outer loop to the next start
                    ' position.
                    If A(I + J) <> B(J) Then GoTo CN
                Next
                Return I
            End If
CN:     Next
        Return -1 : End Function

    <Runtime.CompilerServices.Extension> Function Identisch(A() As Byte, B() As Byte, O As Int32) As Boolean
        ' B is compared against A from offset O. If B would run past the end of A, the result is
        ' False, and an empty B gives True.
        For I As Int32 = 0 To CNT(B) : If I + O > CNT(A) OrElse A(I + O) <> B(I) Then Return False
        Next : Return True : End Function


    ''' <summary>
    ''' The List overload follows the same last-index convention, giving -1 when empty.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function CNT(Of T)(ByVal L As List(Of T)) As Integer
        CNT = L.Count - 1
    End Function

    ''' <summary>
    ''' Strings also follow the last-index convention.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Function CNT(ByVal S As String) As Integer
        Return S.Length - 1
    End Function
End Module
End Namespace
