Namespace Calleza
''' <summary>
''' Collects values as bytes and hashes them with SHA-256, the same on every run and machine. Strings and
''' arrays are fed with their length, so ("ab","c") and ("a","bc") differ. Enums go in as Integer.
''' </summary>
Public Class HashBuilder
    Private ReadOnly Data As New IO.MemoryStream

    Public Sub New()
    End Sub

    Public Sub New(Seed As String)
        H(Seed)
    End Sub

    Private Sub Add(B As Byte)
        Data.WriteByte(B)
    End Sub

    Private Sub Add(B() As Byte)
        Data.Write(B, 0, B.Length)
    End Sub

    ''' <summary>
    ''' The first 8 bytes of the SHA-256 of everything added so far.
    ''' </summary>
    Private Function State() As ULong
        Using SHA = Security.Cryptography.SHA256.Create()
            Return BitConverter.ToUInt64(SHA.ComputeHash(Data.ToArray), 0)
        End Using
    End Function

#Region "H"
    Public Sub H(S As String)
        If S Is Nothing Then S = ""
        H(S.Length)
        Add(Text.Encoding.UTF8.GetBytes(S))
    End Sub

    Public Sub H(S() As String)
        H(S.Length)
        For Each X In S : H(X) : Next
    End Sub

    Public Sub H(I As Integer)
        Add(BitConverter.GetBytes(I))
    End Sub

    Public Sub H(I() As Integer)
        H(I.Length)
        For Each X In I : H(X) : Next
    End Sub

    Public Sub H(L As List(Of Integer))
        H(L.ToArray)
    End Sub

    Public Sub H(D As Double)
        Add(BitConverter.GetBytes(D))
    End Sub

    Public Sub H(B As Boolean)
        Add(CByte(If(B, 1, 0)))
    End Sub

    Public Sub H(P As _Punkt.Point4D)
        H(P.X) : H(P.Y) : H(P.Z) : H(P.R)
    End Sub

    Public Sub H(R As Rectangle)
        H(R.X) : H(R.Y) : H(R.Width) : H(R.Height)
    End Sub

    ''' <summary>
    ''' Size and the 32-bit ARGB pixels.
    ''' </summary>
    Public Sub H(B As Bitmap)
        ' No picture (a tool without image) adds nothing.
        If B Is Nothing Then Exit Sub
        H(B.Width) : H(B.Height)
        Dim BD = B.LockBits(New Rectangle(0, 0, B.Width, B.Height), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
        Dim Data(BD.Stride * B.Height - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(BD.Scan0, Data, 0, Data.Length)
        B.UnlockBits(BD)
        Add(Data)
    End Sub

    ''' <summary>
    ''' Count bytes from Start; a negative Count means up to the end. Bytes past the end are
    ''' left out.
    ''' </summary>
    Public Sub H(B() As Byte, Start As Integer, Count As Integer)
        If Count < 0 Then Count = B.Length - Start
        For I = Start To Math.Min(Start + Count, B.Length) - 1
            Add(B(I))
        Next
    End Sub
#End Region

#Region "Output"
    Public Function To_U64() As ULong
        Return State
    End Function

    ''' <summary>
    ''' The first Len bytes of the hash in hex, a "-" after every four digits unless Compact:
    ''' To_Str(8, False) gives "1A2B-3C4D-5E6F-7081", To_Str(2, False) "1A2B".
    ''' </summary>
    Public Function To_Str(Len As Integer, Compact As Boolean) As String
        Dim S As String = State.ToString("X16").Substring(0, Len * 2)
        If Compact Then Return S
        Dim R As String = ""
        For I = 0 To S.Length - 1 Step 4
            R &= If(I > 0, "-", "") & S.Substring(I, Math.Min(4, S.Length - I))
        Next
        Return R
    End Function

    ''' <summary>
    ''' A file in the temp folder named by the hash.
    ''' </summary>
    Public Function Cachefile() As String
        Return AppPaths.Dirs.TempDir & To_Str(8, True) & ".bin"
    End Function
#End Region

End Class
End Namespace
