' Provides a translation entry that serializes to a BinaryFile, helpers that choose languages and
' units from the system culture, and a class that splits one program line into an upper-case
' command and a comment. SavedEntry and c_Code_Line only hold data; the module functions read
' culture settings, and LNG_Change forwards each language change to Send_Translate.
Namespace Calleza
Public Class SavedEntry

#Region "Daten"
    Public ID As String = ""
    Public TXT As String = ""
    Public HasText As Boolean = False
    Public RTS As Boolean = False
    Public USER As Integer = 0
    Public TIME As Integer = 0
#End Region

#Region "Neu"

    Public Sub New(ByVal ID As String, ByVal TXT As String)
        Me.ID = ID
        Me.TXT = TXT
        ' HasText is false when the text equals c_Sprache.Empty.
        HasText = (TXT <> c_Sprache.Empty)
        USER = Globale_Variablen.Lizenz.Benutzername().GetHashCode()
        ' OLE automation date rounded by CInt to whole days.
        TIME = CInt(Now.ToOADate())
    End Sub

    Public Sub New(ByVal F As BinaryFile)
        ' The same Serialize fills the fields when reading, so its field order is the file layout
        ' for both directions.
        Serialize(F)
    End Sub

#End Region

#Region "DT"
    Public Sub Serialize(F As BinaryFile)
        F.IoString(ID)
        F.IoString(TXT)
        F.IoBool(HasText)
        F.IoBool(RTS)
        F.IoInt(USER)
        F.IoInt(TIME)
    End Sub

#End Region

End Class

Friend Module Sprachfunktionen

    Public Sub LNG_Change(S As String, Optional Base As Boolean = False)
        If Base Then
            Sprache_Basis.LNG = S
        Else
            Sprache.LNG = S
        End If
        Send_Translate()
    End Sub

    Public Function LNG_DEF(Base As Boolean) As String
        Dim Windowssprache As String = System.Globalization.CultureInfo.CurrentUICulture.Name
        LNG_DEF = "en"
        For Each S In SelectTexts(Base, c_Sprache.Base, c_Sprache.Full)
            ' The last listed language whose code followed by a hyphen appears in the UI culture
            ' name wins; for "de-DE", "de" matches, and with no match "en" is kept.
            Strings.SetIfTrue(LNG_DEF, Enthält(Windowssprache, S & "-"), S)
        Next
    End Function

    Public Function LNG_Inch() As Boolean
        LNG_Inch = Enthält(System.Globalization.CultureInfo.CurrentCulture.Name, "-US")
    End Function

    Public Function LNG_Name(LNG As String) As String
        Dim Suchname As String = ""
        For Each ci As System.Globalization.CultureInfo In System.Globalization.CultureInfo.GetCultures(System.Globalization.CultureTypes.AllCultures)
            ' Among the cultures with this two-letter code, the shortest display name is kept,
            ' which prefers the plain language name over region variants.
            Strings.SetIfTrue(Suchname,
                ci.TwoLetterISOLanguageName = LNG AndAlso (Suchname = "" OrElse ci.DisplayName.Length < Suchname.Length),
                ci.DisplayName)
        Next
        Return Suchname
    End Function

    Public Function Translatorservice(o As Object, E As MouseEventArgs) As Boolean
        ' Right-click with F3 on a control that has source text opens the translation lookup and
        ' reports the event as handled.
        If IsRightButton(E) AndAlso o.SourceText <> "" AndAlso KEY_P(Keys.F3, True, False) Then
            dlg_TR.Find_Translation(o.SourceText)
            Return True
        End If
    End Function

End Module

Public Class c_Code_Line

    Public CMD As String = ""
    Public Comment As String = ""
    Public Invalid As Boolean = False
    Public Exec_CMD As Boolean = False
    Public Spindle_On As Boolean = False
    Public Picture As GCodeCommand = GCodeCommand.None
    Public Zeile As Integer = 0
    Public Tool As Double = Double.MinValue

    Public Sub New(ByVal S As String, ByVal Spindle_On As Boolean, ByVal Zeile As Integer, ByVal Tool As Double)
        ' Text from the first ";" or "(" on becomes the comment with those brackets removed; "g0
        ' x10 (rapid)" gives CMD "G0 X10" and Comment "rapid".
        Dim I As Integer = S.IndexOfAny({";"c, "("c})
        If I = -1 Then
            CMD = S.ToUpperInvariant.Trim
        Else
            CMD = S.Substring(0, I).ToUpperInvariant.Trim
            Comment = Remove(S.Substring(I), ";", "(", ")").Trim
        End If
        Me.Spindle_On = Spindle_On
        Me.Zeile = Zeile
        Me.Tool = Tool
    End Sub

    Public Function Full_Line() As String
        Return CMD & " " & Comment
    End Function

End Class
End Namespace
