' Helpers that allocate and fill jagged arrays, copy and join byte or control arrays, and build
' string arrays from a prefix plus a running number. The ReDim_* routines treat their sizes as
' inclusive upper bounds, as VB's ReDim does, so each call makes C1+1 rows of C2+1 cells. The
' Create* functions take counts and make exactly C (or C1 by C2) elements. ReDim_I32_3D builds
' each slice with ReDim_I32_2D. No routine keeps state between calls.
Imports System
Imports System.Math
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Collections.Generic
Namespace Calleza


#Disable Warning BC42105 ' Die Funktion verfügt nicht über alle möglichen Pfade einen Rückgabewert.
#Disable Warning BC42353 ' Die Funktion verfügt nicht über alle möglichen Pfade einen Rückgabewert.
#Disable Warning BC42105 ' Die Funktion verfügt nicht über alle möglichen Pfade einen Rückgabewert.

Module Arrayfunktionen
#Region "Arrayfunktionen"
    ''' <summary>
    ''' Replaces A with C1+1 rows of C2+1 doubles; for example, C1=2 and C2=3 give 3 rows of 4. New
    ''' cells already hold 0, so the fill pass runs only when V is nonzero, because a nonzero Double
    ''' converts to True.
    ''' </summary>
    Public Sub ReDim_Double_2D(ByRef A()() As Double,
                            ByVal C1 As Int32,
                            ByVal C2 As Int32,
                            Optional ByVal V As Double = 0)

        ReDim A(C1)
        For I = 0 To C1
            ReDim A(I)(C2)
        Next

        If V Then
            For I = 0 To C1
                For J = 0 To C2
                    A(I)(J) = V
                Next
            Next
        End If


    End Sub

    Public Sub ReDim_Byte_2D(ByRef A()() As Byte,
                            ByVal C1 As Int32,
                            ByVal C2 As Int32)

        ReDim A(C1)
        For I = 0 To C1
            ReDim A(I)(C2)
        Next
    End Sub

    ''' <summary>
    ''' Same shape rule as ReDim_Double_2D. V defaults to Nothing, which is 0, so the fill is
    ''' skipped and the cells keep their default 0.
    ''' </summary>
    Public Sub ReDim_I16_2D(ByRef A()() As Int16,
                            ByVal C1 As Int32,
                            ByVal C2 As Int32,
                            Optional ByVal V As Int16 = Nothing)

        ReDim A(C1)
        For I = 0 To C1
            ReDim A(I)(C2)
        Next

        If V Then
            For I = 0 To C1
                For J = 0 To C2
                    A(I)(J) = V
                Next
            Next
        End If
    End Sub

    Public Sub ReDim_I32_2D(ByRef A()() As Int32,
                            ByVal C1 As Int32,
                            ByVal C2 As Int32)

        ReDim A(C1)
        For I = 0 To C1
            ReDim A(I)(C2)
        Next

    End Sub

    ''' <summary>
    ''' After the rows are sized, each cell gets its own new empty List, so no two cells share a
    ''' list and no cell is Nothing.
    ''' </summary>
    Public Sub ReDim_I32L_2D(ByRef A()() As List(Of Int32),
                        ByVal C1 As Int32,
                        ByVal C2 As Int32)

        ReDim A(C1)
        For I = 0 To C1
            ReDim A(I)(C2)
        Next


        For I = 0 To C1
            For J = 0 To C2
                A(I)(J) = New List(Of Int32)
            Next
        Next

    End Sub

    ''' <summary>
    ''' The outer dimension gets C1+1 slices. Each slice A(I) is passed ByRef to ReDim_I32_2D, which
    ''' replaces it with C2+1 rows of C3+1 zeros.
    ''' </summary>
    Public Sub ReDim_I32_3D(ByRef A()()() As Int32,
                        ByVal C1 As Int32,
                        ByVal C2 As Int32,
                        ByVal C3 As Int32)

        ReDim A(C1)

        For I = 0 To C1
            ReDim_I32_2D(A(I), C2, C3)
        Next

    End Sub


    Public Sub ReDim_UI64_2D(ByRef A()() As UInt64,
                        ByVal C1 As Int32,
                        ByVal C2 As Int32)

        ReDim A(C1)
        For I = 0 To C1
            ReDim A(I)(C2)
        Next
    End Sub

    ''' <summary>
    ''' Returns a new array holding the C bytes from A(Start) to A(Start+C-1). C=0 gives an empty
    ''' array, and a range past the end of A throws IndexOutOfRangeException.
    ''' </summary>
    Public Function Copy_B_A(ByVal A() As Byte,
                             ByVal Start As Int32,
                             ByVal C As Int32) As Byte()

        Dim B(C - 1) As Byte

        For i = 0 To C - 1
            B(i) = A(Start + i)
        Next

        Return B

    End Function

    ''' <summary>
    ''' Writes C bytes from A, starting at A_Start, into the existing array B, starting at B_Start.
    ''' B is not resized, so both ranges must fit.
    ''' </summary>
    Public Sub Insert_B_A(ByVal A() As Byte,
                          ByRef B() As Byte,
                          ByVal A_Start As Int32,
                          ByVal B_Start As Int32,
                          ByVal C As Int32)


        For i = 0 To C - 1
            B(B_Start + i) = A(A_Start + i)
        Next


    End Sub

    ''' <summary>
    ''' When B is Nothing, the same A instance is returned, not a copy. Otherwise a new array holds
    ''' A followed by B; for example, lengths 3 and 2 give length 5, with B starting at index 3.
    ''' </summary>
    Public Function Concat_B_A(ByVal A() As Byte,
                               ByVal B() As Byte) As Byte()

        Dim C() As Byte

        If B Is Nothing Then Return A

        ReDim C(A.Length + B.Length - 1)

        A.CopyTo(C, 0)
        B.CopyTo(C, A.Length)

        Return C

    End Function

    ''' <summary>
    ''' Same joining rule as Concat_B_A, applied to Control arrays. Only the array is new; the
    ''' controls themselves are shared.
    ''' </summary>
    Public Function Concat_Control_A(ByVal A() As Control,
                                     ByVal B() As Control) As Control()

        Dim C() As Control

        If B Is Nothing Then Return A

        ReDim C(A.Length + B.Length - 1)

        A.CopyTo(C, 0)
        B.CopyTo(C, A.Length)

        Return C

    End Function


    ''' <summary>
    ''' Takes a count: C=3 gives indices 0 to 2, each set to V, which defaults to False.
    ''' </summary>
    Public Function CreateBoolArray(ByVal C As Int32, Optional ByVal V As Boolean = Nothing) As Boolean()
        Dim A(C - 1) As Boolean

        For I = 0 To C - 1
            A(I) = V
        Next
        Return A

    End Function

    ''' <summary>
    ''' V is an Int32 that is narrowed to Byte on assignment, so a value outside 0 to 255 throws
    ''' OverflowException.
    ''' </summary>
    Public Function CreateByteArray(ByVal C As Int32, Optional ByVal V As Int32 = Nothing) As Byte()
        Dim A(C - 1) As Byte

        For I = 0 To C - 1
            A(I) = V
        Next
        Return A

    End Function


    Public Function CreateInt32Array(ByVal C As Int32, Optional ByVal V As Int32 = Nothing) As Int32()
        Dim A(C - 1) As Int32

        For I = 0 To C - 1
            A(I) = V
        Next
        Return A

    End Function

    ''' <summary>
    ''' Makes C1 rows of C2 cells, as counts rather than bounds. As in ReDim_Double_2D, the fill is
    ''' skipped when V is 0.
    ''' </summary>
    Public Function CreateInt32Array2D(ByVal C1 As Int32,
                              ByVal C2 As Int32,
                              Optional ByVal V As Int32 = Nothing) As Int32()()
        Dim A(C1 - 1)() As Int32
        For I = 0 To C1 - 1
            ReDim A(I)(C2 - 1)
        Next


        If V Then
            For I = 0 To C1 - 1
                For J = 0 To C2 - 1
                    A(I)(J) = V
                Next
            Next
        End If

        Return A

    End Function

    ''' <summary>
    ''' Unlike the numeric variants, this writes V into every cell even when V is False.
    ''' </summary>
    Public Function CreateBoolArray2D(ByVal C1 As Int32,
                              ByVal C2 As Int32,
                              Optional ByVal V As Boolean = False) As Boolean()()

        Dim A(C1 - 1)() As Boolean
        For I = 0 To C1 - 1
            ReDim A(I)(C2 - 1)
        Next


        For I = 0 To C1 - 1
            For J = 0 To C2 - 1
                A(I)(J) = V
            Next
        Next


        Return A

    End Function

    Public Function CreateDoubleArray(ByVal C As Int32, Optional ByVal V As Double = Nothing) As Double()
        Dim A(C - 1) As Double

        For I = 0 To C - 1
            A(I) = V
        Next
        Return A

    End Function

    ''' <summary>
    ''' Every element receives the same V reference, so a change made through one index shows
    ''' through all of them. Passing Nothing gives an array of Nothing.
    ''' </summary>
    Public Function CreateDoubleListArray(ByVal C As Int32, ByVal V As List(Of Double)) As List(Of Double)()
        Dim A(C - 1) As List(Of Double)

        For I = 0 To C - 1
            A(I) = V
        Next
        Return A

    End Function


    ''' <summary>
    ''' Builds C strings. Each string is V, followed by Nr formatted with F whenever Nr is not
    ''' negative; Nr is advanced through IntHelper.Post_Inc.
    ''' </summary>
    Public Function AC_STR(ByVal C As Int32,
                           Optional ByVal V As String = "",
                           Optional ByVal Nr As Int32 = Integer.MinValue,
                           Optional ByVal F As String = "0",
                           Optional ByVal Except As String = "") As String()


        Dim A(C - 1) As String
        For I = 0 To C - 1
            ' SelectText is an ordinary call, so its arguments are evaluated first. The formatting
            ' and the Post_Inc on Nr therefore run on every pass, even when Nr is negative and the
            ' empty string is chosen.
            A(I) = V & SelectText(Nr >= 0, Microsoft.VisualBasic.Strings.Format(IntHelper.Post_Inc(Nr, 1, Integer.MaxValue), F), "")
        Next

        ' Except is a ';'-separated list of pairs split at '='. The first field is used as an
        ' index, and that element is replaced by the second field; for example, "0=Start;2=End"
        ' overrides elements 0 and 2. An index outside 0 to C-1 throws.
        If Except <> "" Then
            For Each PKT In Split_Str(Except, ";", False, False, False)
                A(CInt(FieldDouble(PKT, 0, "="c, 0))) = FieldAt(PKT, 1, "="c, "")
            Next
        End If

        Return A

    End Function


#End Region
End Module


#Enable Warning BC42105 ' Die Funktion verfügt nicht über alle möglichen Pfade einen Rückgabewert.
#Enable Warning BC42353 ' Die Funktion verfügt nicht über alle möglichen Pfade einen Rückgabewert.
#Enable Warning BC42105 ' Die Funktion verfügt nicht über alle möglichen Pfade einen Rückgabewert.
End Namespace
