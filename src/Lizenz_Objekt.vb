Namespace Calleza

''' <summary>
''' Verwaltet Lizenznummer, Freischaltung und Lizenzdaten
''' </summary>
Public Class Lizenz_Objekt

    ''' <summary>
    ''' Die eingetragene Lizenznummer
    ''' </summary>
    Private Lizenz_Nr As String = ""
    ''' <summary>
    ''' Rechner-ID, für die die Lizenz freigeschaltet ist
    ''' </summary>
    Private Lizenz_Akt_Roh As String = ""
    ''' <summary>
    ''' Enthält die zur Lizenznummer gehörenden Lizenzdaten
    ''' </summary>
    Public Lizenz As New Lizenzdaten()
    ''' <summary>
    ''' Enthält die Lizenzdaten eines Upgrades
    ''' </summary>
    Private Lizenz_Upgrade As New Lizenzdaten()
    ''' <summary>
    ''' Ist gesetzt, wenn die Lizenz auf diesem Rechner freigeschaltet ist
    ''' </summary>
    Public OK As Boolean = False
    ''' <summary>
    ''' Anzahl der Nutzungen
    ''' </summary>
    Public Nutzungen As Integer
    ''' <summary>
    ''' Zufallswert zur Verschlüsselung der Serverantworten
    ''' </summary>
    Private Security_Id As Integer = 0
    ''' <summary>
    ''' Maximale Anzahl an Übertragungen einer Lizenz
    ''' </summary>
    Private Max_Übertragungen As Integer = 5
    ''' <summary>
    ''' Enthält die Seriennummer der Festplatte
    ''' </summary>
    Private Seri_Nr As String = ""

    ''' <summary>
    ''' Setzt die Lizenz auf den Ursprungszustand zurück
    ''' </summary>
    Public Sub Lizenz_Reset()
        ' Both settings keys that Einlesen_Sec reads the license number from are cleared to empty.
        ' Otherwise the next start would restore the number from the settings even though the
        ' license files are gone.
        For Each s As String In New String() {Str_Gen.Txt({478, 482, 658}), Str_Gen.Txt({478, 482, 692})}
            Hilfsfunktionen.Einstellung(Str_Gen.Txt({122, 240, 598}), s, "")
        Next
        ' Both license files are deleted: index 0 in the app data directory and index 1 in the
        ' profile directory. With them gone, the constructor's Read_Block loop finds nothing to
        ' restore on the next start.
        For i As Integer = 0 To 1
            IO_funktionen.File_Delete(TD_Lic_File(i))
        Next
        ' Clearing OK also makes Abgelaufen false, because that check requires OK. After a reset,
        ' LiHinweis therefore reports a missing license rather than an expired one.
        OK = False
        ' The menu is refreshed only when mw is set, so a reset during startup just changes the
        ' state.
        If mw IsNot Nothing Then mw.Update_License_Menu()
    End Sub

    ''' <summary>
    ''' Liest die Lizenzdaten ein
    ''' </summary>
    Public Sub New()
        ' Four random bytes from the cryptographic generator become a per-instance number.
        ' Replace_ReKey sends it with every request, and Antwort_Entschlüsseln uses it as the
        ' starting key counter. A reply therefore decodes only in the instance whose request
        ' produced it.
        Dim Zufall(3) As Byte
        Using Generator As New System.Security.Cryptography.RNGCryptoServiceProvider()
            Generator.GetBytes(Zufall)
        End Using
        ' The four bytes are read as a UInt32 and reduced modulo 10001, giving 0 to 10000. For
        ' example, 123456 Mod 10001 = 123456 − 12·10001 = 3444.
        Security_Id = CInt(BitConverter.ToUInt32(Zufall, 0) Mod 10001UI)
        ' The license number is loaded from the settings without asking the user; a missing number
        ' stays empty here.
        Einlesen_Sec(False)
        ' Both license files are checked in order, app data (0) first and then profile (1). The
        ' same loop also decides whether the server must be asked.
        For i As Integer = 0 To 1
            If IO_funktionen.File_Exists(TD_Lic_File(i)) Then
                ' Reading overwrites Lizenz_Nr, Lizenz_Akt_Roh, Lizenz.LiDatum and
                ' Lizenz.Lizenzverz from the file. A file whose stored hash does not match clears
                ' only Lizenz_Nr.
                Read_Block(True, i)
                ' Only the profile file (i = 1) can turn the license on, and only when its stored
                ' machine ID equals this machine's ID. Lizenz_Setzen(True) then rewrites both
                ' files.
                If Lizenz_Akt_Roh = Rechner_ID() AndAlso i = 1 Then Lizenz_Setzen(True)
            End If
            ' The server is consulted only when a number and a bound machine ID are both known,
            ' but the file is missing or was bound to another machine.
            If Lizenz_Nr <> "" AndAlso Lizenz_Akt_Roh <> "" Then
                If (Not IO_funktionen.File_Exists(TD_Lic_File(i))) OrElse (Lizenz_Akt_Roh <> Rechner_ID()) Then
                    ' The server is skipped when the number contains the text checked by
                    ' mail_enthalten. The query runs once, on the second pass, and only with a
                    ' connection. It is synchronous, so startup waits for the reply.
                    If Not mail_enthalten() AndAlso i = 1 AndAlso Lizenz_Server.Verbindung_Vorhanden() Then
                        Lizenz_Abrufen()
                        ' OK becomes true only if the server reports Gültig and lists this machine
                        ' as active.
                        Lizenz_Setzen(Lizenz.Lizenzstufe = Lizenzstatus.Gültig AndAlso Ist_Aktiv(Rechner_ID()))
                    End If
                End If
            End If
        Next
        ' An asynchronous refresh is started after the synchronous checks. Its result arrives
        ' later in Lizenz_Antwort and can still change OK.
        Lizenz_Laden_Some()
    End Sub

    ''' <summary>
    ''' Prüft, ob die Lizenznummer eine Kennung enthält
    ''' </summary>
    Private Function mail_enthalten() As Boolean
        ' This true/false result gates every server contact in the constructor and in
        ' Lizenz_Laden_Some.
        Return Strings.Enthält(Lizenz_Nr, Str_Gen.Txt({10, 118, 250, 386}))
    End Function

    ''' <summary>
    ''' Prüft, ob es sich um eine Upgradenummer handelt
    ''' </summary>
    Private Function Ist_Upgrade_Nr(Wert As String) As Boolean
        ' An upgrade number is recognised only by its leading text; the third argument to
        ' Begins_With is passed as False. Einlesen_Sec uses this test to refuse such a number as
        ' the license number.
        Return Strings.Begins_With(Wert, Str_Gen.Txt({169, 232, 276, 497}), False)
    End Function

    ''' <summary>
    ''' Gibt die Seriennummer zurück
    ''' </summary>
    Public Function Seri_Nr_Str() As String
        ' A cached serial number is returned at once. An empty result is not cached, so the next
        ' call queries again.
        If Seri_Nr <> "" Then Return Seri_Nr
        ' The WMI query runs on its own thread so the caller can stop waiting. The thread does not
        ' return its value; it writes it into a setting that the caller polls.
        Dim Abfrage As Threading.ThreadStart =
            Sub()
                Try
                    ' The query text contains the first two characters of the system directory,
                    ' for example "C:" from "C:\Windows". The serial number therefore belongs to
                    ' the system drive.
                    For Each Objekt As Management.ManagementObject In New Management.ManagementObjectSearcher(Str_Gen.Txt({75, 248, 345, 558, 593, 640, 186, 195, 605, 872, 141, 386, 970, 112, 267, 416, 480, 970, 972, 21, 54, 386, 607, 864, 899, 53, 165, 395, 872, 443, 491, 799, 102, 249, 453, 857, 928, 963, 128, 386, 692, 991, 443, 972, 62, 650, 732, 970, 15, 337, 640, 872, 899, 993, 314, 370, 526, 855, 970, 314, 995, 346, 404}) & Environment.SystemDirectory.Substring(0, 2) & Str_Gen.Txt({54})).Get()
                        ' Each object found overwrites the same setting, so with several results
                        ' the last one wins. An exception leaves the setting as it was.
                        Hilfsfunktionen.Einstellung(Str_Gen.Txt({533, 662}), Str_Gen.Txt({478, 482, 692}), Objekt.Properties(Str_Gen.Txt({478, 605, 872, 141, 386, 970, 112, 267, 416, 480, 970, 972, 21, 54, 386, 607, 864, 899})).Value.ToString)
                    Next
                Catch ex As Exception
                End Try
            End Sub
        Dim t As New Threading.Thread(Abfrage)
        t.Start()
        Dim s As Date = Now
        ' The loop waits, polling every 50 ms, while the thread is running. It stops once the
        ' thread ends, or once 5 seconds have passed and the setting is non-empty. A value left
        ' from an earlier run can therefore end the wait after 5 seconds even if the query has not
        ' finished.
        While t.ThreadState = Threading.ThreadState.Running AndAlso (Date_Extensions.Sekunden(s) < 5 OrElse Hilfsfunktionen.Einstellung(Str_Gen.Txt({533, 662}), Str_Gen.Txt({478, 482, 692})) = "")
            Hilfsfunktionen.Sleep(50)
        End While
        ' The setting, not the thread, is the source of the result. Rechner_ID hashes it, so
        ' changing where it is stored changes every machine ID.
        Seri_Nr = Hilfsfunktionen.Einstellung(Str_Gen.Txt({533, 662}), Str_Gen.Txt({478, 482, 692}))
        Return Seri_Nr
    End Function

    ''' <summary>
    ''' Informiert über eine fehlende oder abgelaufene Lizenz
    ''' </summary>
    Public Sub LiHinweis()
        ' The notice applies both to a missing or inactive license and to an active license whose
        ' end lies before the version date.
        If Not OK OrElse Abgelaufen() Then
            ' The first 19 uses pass silently; the notice starts when Nutzungen reaches 20.
            If Nutzungen >= 20 Then
                ' The countdown equals the number of uses, capped at 150 for an expired license
                ' and 900 for a missing one. For example, 40 uses give 40; 2000 uses give 900 if
                ' the license is missing, or 150 if it is expired.
                Dlg_Info.Countdown = CInt(mathematik.Min(CDbl(Nutzungen), Boolean_Extensions.SelectDouble(Abgelaufen(), 150, 900)))
                Dialogs.Show_Message(Boolean_Extensions.SelectText(Abgelaufen(), Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 446, 165, 857, 14, 272, 366, 428, 857}), Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 33, 444, 558, 640, 993, 102, 391, 640, 993})),
                                New String() {Lizenzende_Str(), M_Sprache.Ü(Boolean_Extensions.SelectText(Version.CNC_Mode(), Str_Gen.Txt({233, 272, 672, 681, 721, 970, 141, 446, 726, 16, 198, 341, 384, 972, 166}), Str_Gen.Txt({233, 272, 672, 681, 721, 970, 141, 446, 726, 16, 198, 341, 384, 443, 467})),
                                                                          New String() {M_Sprache.Ü(Boolean_Extensions.SelectText(Abgelaufen(), Str_Gen.Txt({233, 272, 672, 775, 846, 33, 272, 366, 428, 431, 622, 628, 848, 986}), Str_Gen.Txt({233, 272, 672, 907, 995, 260, 692, 871, 917, 937, 991, 26, 38, 198})))})}, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gibt das Lizenzdatum zurück, oder Nothing
    ''' </summary>
    Public Function LiDatum_DateTime() As Date
        Try
            Dim Date_Str As String = Lizenz.LiDatum.ToString
            ' LiDatum is an integer in YYMMDD form and must have exactly six digits. 240315
            ' passes, but a year below 10, such as 90101, has five digits and yields Nothing.
            ' Nothing for a Date is Date.MinValue.
            If Date_Str.Length <> 6 Then Return Nothing
            ' Two digits each give year (plus 2000), month and day; 240315 becomes 15 March 2024.
            ' An impossible month or day throws and falls to the Catch.
            Return New Date(CInt(2000 + Stringfunktionen.S2D(Strings.Sub_Str(Date_Str, 0, 2), Unit2.None, 0)), CInt(Stringfunktionen.S2D(Strings.Sub_Str(Date_Str, 2, 2), Unit2.None, 0)), CInt(Stringfunktionen.S2D(Strings.Sub_Str(Date_Str, 4, 2), Unit2.None, 0)))
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Gibt das Lizenzende zurück
    ''' </summary>
    Public Function Lizenzende() As Date
        ' The end date is the license date plus Lizenzverz days, added as OLE automation days. A
        ' missing date gives Date.MinValue, whose ToOADate is 0, so the end becomes 30 December
        ' 1899 plus the extension days.
        Return Date.FromOADate(LiDatum_DateTime.ToOADate + Lizenz.Lizenzverz)
    End Function

    ''' <summary>
    ''' Gibt das Lizenzende als Datum string zurück
    ''' </summary>
    Public Function Lizenzende_Str() As String
        Return Lizenzende.ToShortDateString
    End Function

    ''' <summary>
    ''' Gibt das Lizenzende nach dem Upgrade als String zurück
    ''' </summary>
    Public Function Lizenz_Upgrade_Str() As String
        ' The upgrade extends from today if the license has already ended, otherwise from its
        ' current end. For example, an end of 10 January, today 1 March and 365 upgrade days give
        ' 1 March of the next year.
        Return Date.FromOADate(Boolean_Extensions.SelectDouble(Now > Lizenzende(), Now.ToOADate, Lizenzende.ToOADate) + Lizenz_Upgrade.Lizenzverz).ToShortDateString
    End Function

    ''' <summary>
    ''' Gibt die Lizenzbeschreibung zurück
    ''' </summary>
    Public Function Lizenz_Str() As String
        ' The status text starts from OK and is replaced by the expired text when Abgelaufen is
        ' true. Expiry therefore overrides "active".
        Dim lic_Str As String = Boolean_Extensions.SelectText(OK, Str_Gen.Txt({233, 272, 672, 983, 100, 247, 378}), Str_Gen.Txt({233, 272, 672, 33, 444, 558, 640, 993, 102, 391, 640, 993}))
        If Abgelaufen() Then lic_Str = Str_Gen.Txt({233, 272, 672, 14, 165, 857, 14, 272, 366, 428, 857})
        ' Both the heading and the status are translated and trimmed before being joined with a
        ' fixed separator.
        Return M_Sprache.Ü(Str_Gen.Txt({158, 199, 546, 588, 658, 831, 199, 242, 293, 295, 471, 498, 855})).Trim & Str_Gen.Txt({501, 573}) & M_Sprache.Ü(lic_Str).Trim
    End Function

    ''' <summary>
    ''' Setzt die Anfrage an den Lizenzserver zusammen
    ''' </summary>
    ''' <param name="Nummer">Die Lizenznummer</param>
    ''' <param name="ID">Die Rechner-ID</param>
    ''' <param name="Befehl">Der Befehl an den Server</param>
    ''' <param name="Daten">Zusätzliche Daten</param>
    Private Function Replace_ReKey(Nummer As String, ID As String, Befehl As String, Optional Daten As String = "") As String
        ' The checksum adds each character code that is even and subtracts each one that is odd.
        ' For "AB", −65 + 66 = 1. Its absolute value goes into the request, so the server can
        ' compare it against the number it received.
        Dim Checksum As Integer = 0
        For i As Integer = 0 To Nummer.Count - 1
            Checksum += Asc(Nummer(i)) * Boolean_Extensions.SelectInt(Asc(Nummer(i)) Mod 2 = 0, 1, -1)
        Next
        ' Seven placeholders in the request template are replaced in order. They take the number,
        ' machine ID, command, extra data, checksum, Security_Id, and the mode text followed by
        ' Version.Rechte_JJJJMMDD. The two arrays must stay the same length and in step.
        Return Strings.Replace(Str_Gen.Txt({243, 578, 692, 970, 133, 314, 692, 108, 198, 857, 968, 285, 364, 386, 546, 914, 108, 296, 857, 997, 1014, 228, 439, 673, 857, 899, 166, 228, 602, 809, 857, 917, 272, 456, 494, 784, 857, 904, 146, 228, 399, 596, 857, 916, 232, 456, 468, 752, 857, 885, 26, 228, 279, 579, 857, 16, 228}),
                               New String() {Str_Gen.Txt({39, 343, 578}), Str_Gen.Txt({39, 173, 350}), Str_Gen.Txt({39, 47, 272}), Str_Gen.Txt({39, 133, 146}), Str_Gen.Txt({39, 345, 430}), Str_Gen.Txt({39, 672, 726}), Str_Gen.Txt({39, 70, 228})},
                               New String() {Nummer, ID, Befehl, Daten, CStr(Math.Abs(Checksum)), CStr(Security_Id),
                                             Boolean_Extensions.SelectText(Version.CNC_Mode(), Str_Gen.Txt({439, 972, 166}), Str_Gen.Txt({439, 443, 467})) & CStr(Version.Rechte_JJJJMMDD)})
    End Function

    ''' <summary>
    ''' Sendet eine Anfrage an den Lizenzserver und gibt die entschlüsselte Antwort zurück
    ''' </summary>
    Private Function Server_Anfrage(Nummer As String, ID As String, Befehl As String, Optional Daten As String = "") As String
        ' Without a connection or with an empty ID, the result is an empty string. Lizenz_Lesen
        ' turns that into Lizenzstatus.Keine, and the success checks in Deaktivieren and
        ' Freischalten fail.
        If Not Lizenz_Server.Verbindung_Vorhanden() OrElse Strings.Leer(ID) Then Return ""
        ' The request waits at most 5000 for a reply, and the reply is decoded with this
        ' instance's Security_Id.
        Return Antwort_Entschlüsseln(Lizenz_Server.Anfrage(Replace_ReKey(Nummer, ID, Befehl, Daten), 5000))
    End Function

    ''' <summary>
    ''' Fragt die Lizenzdaten im Hintergrund beim Server ab
    ''' </summary>
    Private Sub Lizenz_Laden_Some()
        ' The same conditions as the constructor's server check apply. With no number, a number
        ' containing the mail_enthalten text, or no connection, nothing is sent.
        If Not Strings.Leer(Lizenz_Nr) AndAlso Not mail_enthalten() AndAlso Lizenz_Server.Verbindung_Vorhanden() Then
            Dim SW As New TimeoutWebClient(10000, False)
            ' The request is the same data query that Lizenz_Abrufen sends. The raw reply is
            ' handed to Lizenz_Antwort instead of being returned here.
            SW.Str_Async(Replace_ReKey(Lizenz_Nr, Rechner_ID(), Str_Gen.Txt({237}), ""), AddressOf Lizenz_Antwort)
        End If
    End Sub

    ''' <summary>
    ''' Verarbeitet die Antwort des Lizenzservers
    ''' </summary>
    Public Sub Lizenz_Antwort(Antwort As String)
        Try
            ' Lizenz is replaced with the parsed reply before the status is examined. An
            ' undecodable reply therefore leaves empty data in Lizenz while OK keeps its previous
            ' value.
            Lizenz = Lizenz_Lesen(Antwort_Entschlüsseln(Antwort))
            Select Case Lizenz.Lizenzstufe
                Case Lizenzstatus.Keine
                    ' With no recognised status, OK and the stored files stay untouched.
                    Return
                Case Lizenzstatus.Gültig
                    ' A valid license turns OK on only if this machine's entry is active.
                    Lizenz_Setzen(Ist_Aktiv(Rechner_ID()))
                Case Lizenzstatus.Gesperrt
                    Lizenz_Setzen(False)
                    ' The message waits until Globale_Variablen.Startup is cleared, handling
                    ' pending events every 10 ms. A blocked license is thus reported only after
                    ' startup has finished.
                    While Globale_Variablen.Startup
                        Hilfsfunktionen.DoEvents_Sleep(10)
                    End While
                    Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 539, 650, 732, 112, 287, 732, 815, 857}), Nothing, True)
                Case Else
                    Lizenz_Setzen(False)
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Prüft, ob zur Rechner-ID ein Eintrag vorhanden ist
    ''' </summary>
    Public Function Hat_Eintrag(ID As String) As Boolean
        ' An empty ID never counts as an entry. The other per-ID lookups rely on this instead of
        ' checking for empty themselves.
        Return Not Strings.Leer(ID) AndAlso Lizenz.Lizenzableitungen.ContainsKey(ID)
    End Function

    ''' <summary>
    ''' Prüft, ob die Lizenz für die Rechner-ID freigeschaltet ist
    ''' </summary>
    Public Function Ist_Aktiv(ID As String) As Boolean
        ' An entry counts as active only while the whole license is Gültig; any other status makes
        ' every machine inactive.
        If Hat_Eintrag(ID) AndAlso Lizenz.Lizenzstufe = Lizenzstatus.Gültig Then
            ' A blocked entry is also marked Aktiv by Lizenz_Lesen, so this returns true for
            ' blocked machines. Deaktivieren relies on that to reach its blocked check.
            Return Lizenz.Lizenzableitungen(ID).Aktiv
        End If
        Return False
    End Function

    ''' <summary>
    ''' Prüft, ob die Rechner-ID gesperrt ist
    ''' </summary>
    Public Function Ist_Gesperrt(ID As String) As Boolean
        ' Unlike Ist_Aktiv, this does not depend on the license status, so a blocked machine stays
        ' blocked under any status.
        If Hat_Eintrag(ID) Then Return Lizenz.Lizenzableitungen(ID).Gesperrt
        Return False
    End Function

    ''' <summary>
    ''' Gibt die Anzahl der Übertragungen der Rechner-ID zurück
    ''' </summary>
    Public Function Anzahl_Übertragungen(ID As String) As Integer
        If Hat_Eintrag(ID) Then Return Lizenz.Lizenzableitungen(ID).Anzahl
        Return 0
    End Function

    ''' <summary>
    ''' Gibt den Rechnernamen der Rechner-ID zurück
    ''' </summary>
    Public Function Rechnername(ID As String) As String
        If Hat_Eintrag(ID) Then Return Lizenz.Lizenzableitungen(ID).Name
        Return ""
    End Function

    ''' <summary>
    ''' Gibt die Lizenz auf der Rechner-ID frei
    ''' </summary>
    Public Sub Deaktivieren(ID As String)
        ' Only an active machine can be released. For any other ID, the call does nothing and
        ' shows nothing.
        If Ist_Aktiv(ID) Then
            ' A blocked machine cannot be released; the message is shown instead.
            If Ist_Gesperrt(ID) Then
                Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 907, 995, 260, 692, 871, 917, 937, 991, 1005, 369, 726, 14, 133, 378, 30, 272, 811, 247}), Nothing, True)
                Return
            End If
            ' The confirmation, which shows the used and maximum transfer counts, is asked only
            ' from the second transfer on. At 0 or 1 transfers, release goes ahead without asking.
            If Anzahl_Übertragungen(ID) < 2 OrElse Dialogs.Ask_Yes_No(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 539, 851, 132, 250, 295, 350, 416, 471, 526, 607, 30, 52, 214, 386, 732, 860, 132, 232, 249, 273}), New String() {CStr(Anzahl_Übertragungen(ID)), CStr(Max_Übertragungen)}) Then
                ' Only the first field of the reply is compared with the success text, the same
                ' text Lizenz_Lesen maps to Gültig.
                If Strings.FieldAt(Server_Anfrage(Lizenz_Nr, ID, Str_Gen.Txt({533}), ""), 0, CChar(Str_Gen.Txt({128})), "") = Str_Gen.Txt({123, 132}) Then
                    ' The license data is fetched again so the entry list reflects the release. OK
                    ' is cleared only when the released ID is this machine.
                    Lizenz_Abrufen()
                    If ID = Rechner_ID() Then Lizenz_Setzen(False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Schaltet die Lizenz für die Rechner-ID frei
    ''' </summary>
    Public Sub Freischalten(ID As String)
        ' Activation runs only for a machine that is neither active nor blocked; otherwise the
        ' call does nothing.
        If Not Ist_Aktiv(ID) AndAlso Not Ist_Gesperrt(ID) Then
            ' A full license is refused. For example, 3 active entries with Anz_Liznr = 3 are
            ' rejected, and the message shows both counts.
            If Anzahl_Aktiv() >= Lizenz.Anz_Liznr Then
                Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 570, 643, 797, 899, 1019, 97, 326, 558, 30}), New String() {CStr(Anzahl_Aktiv()), CStr(Lizenz.Anz_Liznr)}, True)
                Return
            End If
            ' The check is strictly greater than. With Max_Übertragungen = 5, an ID with 5
            ' transfers may still be activated, but one with 6 may not.
            If Anzahl_Übertragungen(ID) > Max_Übertragungen Then
                Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 578, 763, 132, 250, 295, 350, 416, 471, 526, 607, 30, 52, 214, 242, 293, 804, 132, 336}), New String() {CStr(Max_Übertragungen)}, True)
                Return
            End If
            If Strings.FieldAt(Server_Anfrage(Lizenz_Nr, ID, Str_Gen.Txt({56}), ""), 0, CChar(Str_Gen.Txt({128})), "") = Str_Gen.Txt({123, 132}) Then
                ' This machine is given the computer's name only when its entry has no name yet,
                ' so a name set earlier is kept.
                If ID = Rechner_ID() AndAlso Rechnername(Rechner_ID()) = "" Then
                    Name_Setzen(ID, My.Computer.Name)
                End If
                Lizenz_Abrufen()
                ' OK is set only for this machine and only if the refreshed data is Gültig.
                ' Activating another ID just updates the list.
                If Lizenz.Lizenzstufe = Lizenzstatus.Gültig AndAlso ID = Rechner_ID() Then Lizenz_Setzen(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gibt die Anzahl der freigeschalteten Arbeitsplätze zurück
    ''' </summary>
    Public Function Anzahl_Aktiv() As Integer
        ' Every active entry is counted, including blocked ones, since Lizenz_Lesen marks those as
        ' active too.
        Return CInt(Lizenz.Lizenzableitungen.LongCount(Function(x) x.Value.Aktiv))
    End Function

    ''' <summary>
    ''' Ruft die Lizenzdaten vom Server ab
    ''' </summary>
    Public Sub Lizenz_Abrufen()
        ' Lizenz is replaced whatever the outcome. Without a connection the empty reply yields
        ' Keine, zero seats and no entries.
        Lizenz = Lizenz_Lesen(Server_Anfrage(Lizenz_Nr, Rechner_ID(), Str_Gen.Txt({237}), ""))
    End Sub

    ''' <summary>
    ''' Ruft die Lizenzdaten eines Upgrades vom Server ab
    ''' </summary>
    Public Sub Upgrade_Abrufen(Upgrade_Nr As String)
        ' This only fills Lizenz_Upgrade; the current license data is not changed.
        Lizenz_Upgrade = Lizenz_Lesen(Server_Anfrage(Upgrade_Nr, Rechner_ID(), Str_Gen.Txt({237}), ""))
    End Sub

    ''' <summary>
    ''' Gibt die Rechner-ID zurück
    ''' </summary>
    Public Function Rechner_ID() As String
        ' The ID is a fixed prefix plus a hash of the system drive's serial number. The first call
        ' may block while Seri_Nr_Str waits for WMI.
        Return Str_Gen.Txt({168, 248, 379}) & New HashBuilder(Seri_Nr_Str()).To_Str(4, True)
    End Function

    ''' <summary>
    ''' Liest die Lizenznummer aus der Registry oder fragt sie ab
    ''' </summary>
    ''' <param name="Abfragen">Wahr: Fehlt die Lizenznummer, wird sie abgefragt</param>
    Private Sub Einlesen_Sec(Optional Abfragen As Boolean = False)
        ' The first settings key is tried first. It is the one Lizenz_Setzen writes, so a number
        ' saved by this class is found there.
        If Lizenz_Nr = "" Then
            Lizenz_Nr = Entschlüsseln(Hilfsfunktionen.Einstellung(Str_Gen.Txt({122, 240, 598}), Str_Gen.Txt({478, 482, 692})))
        End If
        If Lizenz_Nr = "" Then
            ' The second key is tried only when the first gave nothing or could not be decrypted.
            Lizenz_Nr = Entschlüsseln(Hilfsfunktionen.Einstellung(Str_Gen.Txt({122, 240, 598}), Str_Gen.Txt({478, 482, 658})))
        End If
        If Lizenz_Nr = "" Then
            If Abfragen Then
                ' The user is asked only when both keys failed and Abfragen is true. Cancelling or
                ' entering nothing leaves the number empty.
                Lizenz_Nr = Dialogs.Ask_Text(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 446, 559, 693, 814, 834, 917, 993, 41, 578, 907, 995, 260, 692, 871, 917, 937}), "", Nothing)
            End If
        End If
        ' An upgrade number is never accepted as the license number. It is cleared even if it came
        ' from the settings or the dialog.
        If Ist_Upgrade_Nr(Lizenz_Nr) Then Lizenz_Nr = ""
    End Sub

    ''' <summary>
    ''' Führt ein Lizenzupgrade durch
    ''' </summary>
    Public Sub Upgrade_Durchführen(Upgrade_Nr As String)
        ' Unlike the constructor, this may ask the user for the license number, since an upgrade
        ' needs a base license.
        Einlesen_Sec(True)
        If Lizenz_Nr = "" Then
            Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 760, 851, 14, 164, 226, 260, 692, 871, 917, 937}), Nothing, True)
            Return
        End If
        Lizenz_Abrufen()
        ' The base license must be Gültig or Upgrade. Anything else, including Keine when the
        ' server cannot be reached, shows the number as invalid and resets everything.
        If Enum_Extensions.IsNotInArray(Lizenz.Lizenzstufe, New [Enum]() {Lizenzstatus.Gültig, Lizenzstatus.Upgrade}) Then
            Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 570, 605, 872, 906, 986, 117, 247}), New String() {Lizenz_Nr}, True)
            Lizenz_Reset()
            Return
        End If
        Upgrade_Abrufen(Upgrade_Nr)
        Select Case Lizenz_Upgrade.Lizenzstufe
            Case Lizenzstatus.Gültig
                ' Bis_First is applied to the upgrade's entry text up to the first separator
                ' character. A non-empty result is shown to the user and stops the upgrade.
                Dim Fehler As String = Strings.Bis_First(Lizenz_Upgrade.Lizenzableitungen_Str, CChar(Str_Gen.Txt({181})), True)
                If Fehler <> "" Then
                    Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 726, 16, 198, 341, 578, 763, 857, 986, 378, 546, 970, 18}), Fehler)
                    Return
                End If
                ' The upgrade must cover exactly as many seats as the current license; both counts
                ' are shown when they differ.
                If Lizenz_Upgrade.Anz_Liznr <> Lizenz.Anz_Liznr Then
                    Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 726, 16, 198, 341, 535, 635, 732, 991, 33, 118, 323, 811}), New String() {CStr(Lizenz_Upgrade.Anz_Liznr), CStr(Lizenz.Anz_Liznr)}, True)
                    Return
                End If
                ' The confirmation shows the license number, the new end date from
                ' Lizenz_Upgrade_Str and the upgrade number.
                If Dialogs.Ask_Yes_No(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 570, 626, 33, 272, 366, 428}), New String() {Lizenz_Nr, Lizenz_Upgrade_Str(), Upgrade_Nr}) Then
                    ' Here the whole reply must equal the success text, not only its first field
                    ' as in Deaktivieren and Freischalten.
                    If Server_Anfrage(Lizenz_Nr, Rechner_ID(), Str_Gen.Txt({169}), Upgrade_Nr) = Str_Gen.Txt({123, 132}) Then
                        Lizenz_Abrufen()
                        Freischalten(Rechner_ID())
                        If Ist_Aktiv(Rechner_ID()) Then Lizenz_Setzen(True)
                        Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 570, 626, 33, 272, 366, 428, 431, 446, 479}), Nothing, True)
                        dlg_LI.Anzeigen(mw, True, True)
                        Return
                    End If
                    Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 33, 102, 173, 206, 323, 416, 907, 14, 133, 378, 30, 272, 811, 247}), Nothing, True)
                    Return
                End If
            Case Lizenzstatus.Ungültig
                Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 570, 605, 872, 906, 986, 117, 247}), New String() {Upgrade_Nr}, True)
                Return
            ' This covers Keine, for example when there is no connection, as well as Upgrade or
            ' Gesperrt for the upgrade number.
            Case Else
                Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 33, 102, 173, 206, 323, 416, 907, 14, 133, 378, 30, 272, 811, 247}), Nothing, True)
        End Select
    End Sub

    ''' <summary>
    ''' Verarbeitet eine eingegebene Lizenznummer, Upgradenummer oder einen Freischaltcode
    ''' </summary>
    Public Sub Lizenz_Eingabe(Eingabe As String)
        If Not Strings.Leer(Eingabe) Then
            ' Two characters in the input are each replaced by the same character before any
            ' comparison.
            Eingabe = Strings.Replace(Eingabe, New String() {Str_Gen.Txt({297}), Str_Gen.Txt({315})}, New String() {Str_Gen.Txt({737}), Str_Gen.Txt({737})})
            ' One reserved input only reports whether the server can be reached. When it cannot,
            ' the message shows this machine's ID.
            If Strings.Gleich(Eingabe, Str_Gen.Txt({123, 133, 378, 30, 272, 811, 247})) Then
                If Not Lizenz_Server.Erreichbar() Then
                    Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 446, 798, 832, 30, 272, 811, 247, 326, 431, 598}), New String() {Rechner_ID()}, True)
                    Return
                End If
                Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 446, 511, 593, 872, 917, 247}), Nothing, True)
                Return
            End If
            ' A second reserved input resets the license completely.
            If Strings.Gleich(Eingabe, Str_Gen.Txt({10, 118, 429, 797, 997})) Then
                Lizenz_Reset()
                Return
            End If
            ' Input shorter than 10 characters is rejected as an invalid number before any server
            ' contact.
            If Eingabe.Length < 10 Then
                Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 570, 605, 872, 906, 986, 117, 247}), New String() {Eingabe}, True)
                Return
            End If
            If Ist_Upgrade_Nr(Eingabe) Then
                Upgrade_Durchführen(Eingabe)
                Return
            End If
            ' An offline activation code is recognised by its prefix and a trimmed length of
            ' exactly 28. It is checked locally, without the server.
            If Strings.Begins_With(Eingabe, Str_Gen.Txt({10, 578, 692, 975}), False) AndAlso Eingabe.Trim.Length = 28 Then
                ' The code is upper-cased and seven characters are normalised to three replacement
                ' characters before being stored as the license number.
                Lizenz_Nr = Strings.Replace(Eingabe.ToUpperInvariant,
                                            New String() {Str_Gen.Txt({315}), Str_Gen.Txt({297}), Str_Gen.Txt({255}), Str_Gen.Txt({123}), Str_Gen.Txt({212}), Str_Gen.Txt({237}), Str_Gen.Txt({19})},
                                            New String() {Str_Gen.Txt({737}), Str_Gen.Txt({737}), Str_Gen.Txt({405}), Str_Gen.Txt({405}), Str_Gen.Txt({101}), Str_Gen.Txt({101}), Str_Gen.Txt({101})}).Trim
                Dim Code As String = Strings.Remove(Lizenz_Nr, Str_Gen.Txt({10, 578, 692, 975}))
                Dim h As New HashBuilder()
                ' The first 20 characters after the prefix are hashed. The two-unit hash string
                ' must equal characters 20 to 23, which catches typing errors.
                h.H(Strings.Sub_Str(Code, 0, 20))
                If h.To_Str(2, False) <> Strings.Sub_Str(Code, 20, 4) Then
                    Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 570, 605, 872, 906, 986, 117, 247}), New String() {Lizenz_Nr}, True)
                    Return
                End If
                ' After the separator characters are removed, at least 16 characters must remain
                ' for the split below.
                Code = Strings.Remove(Code, Str_Gen.Txt({737}))
                Dim Teil1 As String = ""
                Dim Teil2 As String = ""
                Dim Jahr, Monat, Tag As Integer
                ' The first 16 characters are split by position: even positions go to Teil1 and
                ' odd positions to Teil2. For example, "a1b2c3…" gives Teil1 "abc…" and Teil2
                ' "123…".
                For i As Integer = 0 To 7
                    Teil1 &= Code(i * 2)
                    Teil2 &= Code(i * 2 + 1)
                Next
                h = New HashBuilder()
                h.H(Str_Gen.Txt({128, 267, 446, 526, 797, 958, 2, 170}))
                h.H(Rechner_ID())
                ' Teil1 must equal a hash of a fixed text plus this machine's ID, with separators
                ' removed, so the code works only on the machine it was made for.
                If Strings.Remove(h.To_Str(4, False), Str_Gen.Txt({737})) <> Teil1 Then
                    Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 570, 605, 872, 906, 986, 117, 247}), New String() {Lizenz_Nr}, True)
                    Return
                End If
                ' The first four hex digits of Teil2 encode the date as year·372 + (month−1)·31 +
                ' (day−1).
                Dim Wert As Integer = Convert.ToInt32(Teil2.Substring(0, 4), 16)
                ' For example, hex 2300 is 8960. 8960 / 372 gives year 24 with remainder 32, which
                ' gives month 1+1 = 2 and day 1+1 = 2, so LiDatum = 240202.
                Jahr = CInt(Math.Floor(Wert / 372))
                Dim Rest As Integer = Wert - Jahr * 372
                Monat = CInt(Math.Floor(Rest / 31))
                Dim Rest_Tage As Integer = Rest - Monat * 31
                Monat += 1
                Tag = Rest_Tage
                Tag += 1
                Lizenz.LiDatum = Jahr * 10000 + Monat * 100 + Tag
                ' The last four hex digits of Teil2 give the extension in days; hex 016D is 365.
                Lizenz.Lizenzverz = Convert.ToInt32(Teil2.Substring(4, 4), 16)
                ' The code is stored and activated first. An expired code therefore still sets OK,
                ' and Abgelaufen then reports it.
                Lizenz_Setzen(True)
                If Abgelaufen() Then
                    Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 446, 165, 857, 14, 272, 366, 428, 857}), New String() {CStr(Lizenzende()), Version.Number_Str, Version.Datum.ToShortDateString}, True)
                    Return
                End If
                Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 446, 798, 832, 30, 272, 811, 247, 260, 907, 995, 260, 692, 871, 917, 937, 991, 14, 132}), New String() {Lizenzende_Str()}, True)
                Return
            End If
            ' Any other input is taken as a license number and checked with the server.
            Lizenz_Nr = Eingabe
            Lizenz_Abrufen()
            Select Case Lizenz.Lizenzstufe
                Case Lizenzstatus.Gültig
                    ' A valid but expired license leads straight to the upgrade prompt without
                    ' activating this machine.
                    If Abgelaufen() Then
                        Upgrade_Abfragen()
                        Return
                    End If
                    ' This machine is activated automatically only if it has no entry at all and a
                    ' seat is free. A released or blocked entry is not re-activated here.
                    If Not Lizenz.Lizenzableitungen.ContainsKey(Rechner_ID()) AndAlso Anzahl_Aktiv() < Lizenz.Anz_Liznr Then
                        Freischalten(Rechner_ID())
                        Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 446, 479}), Nothing, True)
                    End If
                    If Ist_Aktiv(Rechner_ID()) Then Lizenz_Setzen(True)
                    dlg_LI.Anzeigen(mw, True, True)
                    Return
                Case Lizenzstatus.Ungültig
                    Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 570, 605, 872, 906, 986, 117, 247}), New String() {Lizenz_Nr}, True)
                    Return
                Case Lizenzstatus.Gesperrt
                    Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 539, 650, 732, 112, 287, 732, 815, 857}), Nothing, True)
                    Return
                Case Lizenzstatus.Upgrade
                    Upgrade_Abfragen()
                    Return
            End Select
            ' This is reached for Keine, which means no connection or an unrecognised reply.
            Dialogs.Show_Message(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 33, 102, 173, 206, 323, 416, 907, 14, 133, 378, 30, 272, 811, 247}), Nothing, True)
        End If
    End Sub

    ''' <summary>
    ''' Fragt eine Upgradenummer ab
    ''' </summary>
    Private Sub Upgrade_Abfragen()
        Dim Upgrade_Nr As String = Dialogs.Ask_Text(Str_Gen.Txt({158, 326, 332, 634, 907, 1006, 250, 379, 446, 798, 832, 857, 899, 907, 114, 497, 33, 272, 366, 428}), "", New String() {Lizenz_Nr})
        ' Only input with the upgrade prefix starts an upgrade. Anything else, including
        ' cancelling, opens the license dialog instead.
        If Not Strings.Leer(Upgrade_Nr) AndAlso Ist_Upgrade_Nr(Upgrade_Nr) Then
            Upgrade_Durchführen(Upgrade_Nr)
            Return
        End If
        dlg_LI.Anzeigen(mw, True, True)
    End Sub

    ''' <summary>
    ''' Wahr: Die Lizenz gilt nicht für diese Version
    ''' </summary>
    Public Function Abgelaufen() As Boolean
        ' Expiry is measured against Version.Datum, not today's date. An inactive license is never
        ' called expired.
        Return OK AndAlso Lizenzende() < Version.Datum
    End Function

    ''' <summary>
    ''' Setzt den Lizenzstatus und speichert die Lizenzdaten
    ''' </summary>
    ''' <param name="Aktiv">Wahr: Lizenz auf diesem Rechner freigeschaltet</param>
    Private Sub Lizenz_Setzen(Aktiv As Boolean)
        ' The encrypted number is always written to the first settings key, whatever Aktiv is.
        Hilfsfunktionen.Einstellung(Str_Gen.Txt({122, 240, 598}), Str_Gen.Txt({478, 482, 692}), Verschlüsseln(Lizenz_Nr))
        OK = Aktiv
        Lizenz_Akt_Roh = Boolean_Extensions.SelectText(Aktiv, Rechner_ID(), "")
        ' Both files are rewritten with the same data, each with its own hash.
        For i As Integer = 0 To 1
            Read_Block(False, i)
        Next
        If mw IsNot Nothing Then mw.Update_License_Menu()
    End Sub

    ''' <summary>
    ''' Gibt den Pfad der Lizenzdatei zurück
    ''' </summary>
    Private Function TD_Lic_File(Nr As Integer) As String
        ' Index 0 selects the file in the app data directory; any other index selects the profile
        ' directory.
        Return Boolean_Extensions.SelectText(Nr = 0, AppPaths.Dirs.AppDataDir & Str_Gen.Txt({233, 293, 295, 471, 498, 855, 78, 143, 272, 366}), AppPaths.Dirs.ProfileDir & Str_Gen.Txt({19, 250, 273, 386, 444, 558, 864, 308, 334, 872, 118}))
    End Function

    ''' <summary>
    ''' Sendet Daten an den Lizenzserver
    ''' </summary>
    Public Sub Daten_Senden(Daten As String)
        ' The server reply is ignored, so the caller cannot tell whether the data arrived.
        Server_Anfrage(Lizenz_Nr, Rechner_ID(), Str_Gen.Txt({158}), Daten)
    End Sub

    ''' <summary>
    ''' Setzt den Rechnernamen der Rechner-ID
    ''' </summary>
    Public Sub Name_Setzen(ID As String, Name As String)
        ' Names are not sent for blocked machines.
        If Not Ist_Gesperrt(ID) Then
            Server_Anfrage(Lizenz_Nr, ID, Str_Gen.Txt({627}), Name)
        End If
    End Sub

    ''' <summary>
    ''' Verschlüsselt einen Text zur Ablage
    ''' </summary>
    Private Function Verschlüsseln(Wert As String) As String
        If Strings.Leer(Wert) Then Return ""
        ' Each character is shifted by a counter starting at 5739, using the offsets that
        ' IntHelper.Post_Inc supplies. Entschlüsseln must start at the same value and advance the
        ' same way.
        Dim z As Integer = 5739
        ' The output starts with one marker character and then adds the hex digits per character.
        ' For example, code 65 plus 5739 is 5804, hex 16AC. Sums from 4096 to 65535 give exactly
        ' four digits, which is the layout Entschlüsseln expects.
        Dim Ergebnis As String = Str_Gen.Txt({128})
        For Each c As Char In Wert
            Ergebnis &= Hex(AscW(c) + IntHelper.Post_Inc(z, 1, Integer.MaxValue))
        Next
        Return Ergebnis
    End Function

    ''' <summary>
    ''' Entschlüsselt einen abgelegten Text
    ''' </summary>
    Private Function Entschlüsseln(Wert As String) As String
        Try
            ' A value is accepted only if it contains the marker and its length is 4n+1: one
            ' marker plus four digits per character. Anything else yields an empty string.
            If Wert.Contains(Str_Gen.Txt({128})) AndAlso Wert.Length Mod 4 = 1 Then
                Dim z As Integer = 5739
                Dim Ergebnis As String = ""
                ' For length 4n+1, the upper bound (4n+1)/4 − 1 = n − 0.75 rounds to n − 1, so
                ' exactly n characters are read. For example, length 9 reads positions 1 and 5.
                For i As Integer = 0 To CInt(Wert.Length / 4 - 1)
                    Ergebnis &= Chr(Strings.Extract_Hex(Wert, i * 4 + 1, 4) - IntHelper.Post_Inc(z, 1, Integer.MaxValue))
                Next
                Return Ergebnis
            End If
            Return ""
        Catch ex As Exception
            ' Any failure, such as a character code that Chr rejects, makes the whole result empty
            ' rather than partial.
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Liest oder schreibt die Lizenzdatei
    ''' </summary>
    ''' <param name="Lesen">Wahr: Lesen, Unwahr: Schreiben</param>
    ''' <param name="Nr">Nummer der Lizenzdatei</param>
    Private Sub Read_Block(Lesen As Boolean, Nr As Integer)
        ' When F.Invalid is set, the file is skipped and the current fields keep their values.
        Dim F As New BinaryFile(TD_Lic_File(Nr), Lesen, True, False, True, False)
        If Not F.Invalid Then
            Try
                Dim h As HashBuilder
                ' Only the number is stored encrypted; the machine ID and both integers are stored
                ' as they are.
                If F.IsReading Then
                    Lizenz_Nr = Entschlüsseln(F.ReadString())
                Else
                    F.IoString(Verschlüsseln(Lizenz_Nr))
                End If
                ' IoString and IoInt follow the file's direction, so this one sequence both writes
                ' and reads the format. Reordering these calls changes the file layout and makes
                ' existing files fail the hash.
                F.IoString(Lizenz_Akt_Roh)
                F.IoInt(Lizenz.LiDatum)
                F.IoInt(Lizenz.Lizenzverz)
                h = New HashBuilder()
                h.H(New String() {Lizenz_Nr, Lizenz_Akt_Roh})
                ' The hash covers the four values just read or written, so a changed date or
                ' extension in the file is detected.
                h.H(New Integer() {Lizenz.LiDatum, Lizenz.Lizenzverz})
                If Not Lesen Then
                    F.IoString(h.To_Str(8, False))
                ElseIf F.ReadString() <> h.To_Str(8, False) Then
                    ' On a mismatch only the number is cleared. The date, extension and machine ID
                    ' read from the file stay in memory.
                    Lizenz_Nr = ""
                End If
            Catch ex As Exception
            End Try
            ' The file is closed even when reading failed, because exceptions are caught inside
            ' the Try.
            F.Close()
        End If
    End Sub

    ''' <summary>
    ''' Liest oder schreibt die Anzahl der Nutzungen
    ''' </summary>
    ''' <param name="F">Die Datei, in der die Nutzungen abgelegt sind</param>
    Public Sub Prüfe_Security(F As BinaryFile)
        If F.IsReading Then
            Dim ID As String = F.ReadString()
            Dim Anzahl As Integer = F.ReadInt()
            ' A count stored for another machine is ignored. For this machine, SetIfHigher is
            ' applied, so it can raise Nutzungen.
            If ID = Rechner_ID() Then
                IntHelper.SetIfHigher(Nutzungen, Anzahl)
            End If
        End If
        ' Reading and writing are independent checks, and the write order (ID, then count) must
        ' match the read order above.
        If F.IsWriting() Then
            F.IoString(Rechner_ID())
            F.IoInt(Nutzungen)
        End If
    End Sub

    ''' <summary>
    ''' Entschlüsselt die Antwort des Lizenzservers
    ''' </summary>
    Public Function Antwort_Entschlüsseln(Antwort As String) As String
        ' Each reply character is translated through these 32 entries. Characters not in Von are
        ' dropped.
        Dim Von As String() = New String() {Str_Gen.Txt({40}), Str_Gen.Txt({48}), Str_Gen.Txt({168}), Str_Gen.Txt({364}), Str_Gen.Txt({439}), Str_Gen.Txt({533}), Str_Gen.Txt({56}), Str_Gen.Txt({37}), Str_Gen.Txt({405}), Str_Gen.Txt({101}), Str_Gen.Txt({115}), Str_Gen.Txt({98}), Str_Gen.Txt({283}), Str_Gen.Txt({6}), Str_Gen.Txt({143}), Str_Gen.Txt({8}),
                                            Str_Gen.Txt({279}), Str_Gen.Txt({441}), Str_Gen.Txt({10}), Str_Gen.Txt({75}), Str_Gen.Txt({303}), Str_Gen.Txt({169}), Str_Gen.Txt({478}), Str_Gen.Txt({46}), Str_Gen.Txt({771}), Str_Gen.Txt({515}), Str_Gen.Txt({129}), Str_Gen.Txt({122}), Str_Gen.Txt({233}), Str_Gen.Txt({158}), Str_Gen.Txt({627}), Str_Gen.Txt({59})}
        ' The second half of Nach repeats the first half, so the 32 input characters map onto 16
        ' output characters.
        Dim Nach As String() = New String() {Str_Gen.Txt({405}), Str_Gen.Txt({101}), Str_Gen.Txt({115}), Str_Gen.Txt({98}), Str_Gen.Txt({283}), Str_Gen.Txt({6}), Str_Gen.Txt({143}), Str_Gen.Txt({8}), Str_Gen.Txt({40}), Str_Gen.Txt({48}), Str_Gen.Txt({168}), Str_Gen.Txt({364}), Str_Gen.Txt({439}), Str_Gen.Txt({533}), Str_Gen.Txt({56}), Str_Gen.Txt({37}),
                                             Str_Gen.Txt({405}), Str_Gen.Txt({101}), Str_Gen.Txt({115}), Str_Gen.Txt({98}), Str_Gen.Txt({283}), Str_Gen.Txt({6}), Str_Gen.Txt({143}), Str_Gen.Txt({8}), Str_Gen.Txt({40}), Str_Gen.Txt({48}), Str_Gen.Txt({168}), Str_Gen.Txt({364}), Str_Gen.Txt({439}), Str_Gen.Txt({533}), Str_Gen.Txt({56}), Str_Gen.Txt({37})}
        ' Everything from the first occurrence of the given character onward is cut off before
        ' decoding.
        Antwort = Strings.Bis_First(Antwort, CChar(Str_Gen.Txt({39})), False)
        Dim Ergebnis As String = ""
        Try
            Dim Prüfsumme As Byte = 133
            ' Only replies of at least 36 characters with an even length are decoded; otherwise
            ' the result is empty. The check is on the text before translation, and any Substring
            ' that goes out of range afterwards falls to the Catch.
            If Antwort.Length >= 36 AndAlso Antwort.Length Mod 2 = 0 Then
                Dim Umgesetzt As String = ""
                Dim Zähler As Integer
                Dim Soll As Byte
                For Each c As Char In Antwort
                    For i As Integer = 0 To Array_Extensions.CNT(Von)
                        If Von(i) = c Then Umgesetzt &= Nach(i)
                    Next
                Next
                Antwort = Umgesetzt
                ' The first 16 characters, eight hex bytes, are only folded into the checksum
                ' seeded with 133; they carry no data.
                For i As Integer = 0 To 15 Step 2
                    Prüfsumme = CByte(Prüfsumme Xor Strings.Hex2I(Antwort.Substring(i, 2), Integer.MinValue, Integer.MaxValue))
                Next
                ' The counter starts at this instance's Security_Id. The server must therefore
                ' have used the value sent with the same request.
                Zähler = Security_Id
                ' Data bytes run from position 16 to the pair starting at Length−20. At length 36,
                ' that is one byte, at positions 16–17.
                For i As Integer = 16 To Antwort.Length - 20 Step 2
                    Dim Zeichen As Byte = Byte_Entschlüsseln(Zähler, CByte(Strings.Hex2I(Antwort.Substring(i, 2), Integer.MinValue, Integer.MaxValue)))
                    Prüfsumme = Prüfsumme Xor Zeichen
                    Ergebnis &= Chr(Zeichen)
                Next
                ' The expected checksum is the pair at Length−18. At length 36, this is positions
                ' 18–19; the last 16 characters are then folded in.
                Soll = CByte(Strings.Hex2I(Antwort.Substring(Antwort.Length - 18, 2), Integer.MinValue, Integer.MaxValue))
                For i As Integer = Antwort.Length - 16 To Antwort.Length - 1 Step 2
                    Prüfsumme = CByte(Prüfsumme Xor Strings.Hex2I(Antwort.Substring(i, 2), Integer.MinValue, Integer.MaxValue))
                Next
                ' On a mismatch the whole result is discarded, so callers see an empty reply and
                ' Lizenz_Lesen yields Keine.
                If Prüfsumme <> Soll Then Ergebnis = ""
            End If
        Catch ex As Exception
            Ergebnis = ""
        End Try
        Return Ergebnis
    End Function

    ''' <summary>
    ''' Entschlüsselt ein einzelnes Byte der Serverantwort
    ''' </summary>
    Private Function Byte_Entschlüsseln(ByRef Zähler As Integer, Wert As Byte) As Byte
        ' A key byte is taken from |cos(counter)|: it is formatted with the given pattern, its
        ' first two characters are dropped, and it is parsed and taken modulo 256. The key byte is
        ' XORed with the input. The counter is passed ByRef, so it advances by one per byte.
        Return CByte(Stringfunktionen.S2I(mathematik.Abs(Math.Cos(IntHelper.Post_Inc(Zähler, 1, Integer.MaxValue))).ToString(Str_Gen.Txt({405, 443, 692, 793, 832})).Substring(2), 0) Mod 256 Xor Wert)
    End Function

    ''' <summary>
    ''' Liest die Lizenzdaten aus der Serverantwort
    ''' </summary>
    Private Function Lizenz_Lesen(Antwort As String) As Lizenzdaten
        Dim Daten As New Lizenzdaten()
        With Daten
            ' Field 0 holds the status, and any unknown or empty value becomes Keine. The success
            ' text here is the same one the command replies are compared with.
            Dim Stufe As String = Strings.FieldAt(Antwort, 0, CChar(Str_Gen.Txt({128})), "")
            If Stufe = Str_Gen.Txt({123, 132}) Then
                .Lizenzstufe = Lizenzstatus.Gültig
            ElseIf Stufe = Str_Gen.Txt({169, 605, 872, 906, 986, 117, 247}) Then
                .Lizenzstufe = Lizenzstatus.Ungültig
            ElseIf Stufe = Str_Gen.Txt({123, 226, 386}) Then
                .Lizenzstufe = Lizenzstatus.Upgrade
            ElseIf Stufe = Str_Gen.Txt({533, 650, 732, 112, 287, 732, 815, 857}) Then
                .Lizenzstufe = Lizenzstatus.Gesperrt
            Else
                .Lizenzstufe = Lizenzstatus.Keine
            End If
            ' Missing or non-numeric fields become 0 or empty through the defaults passed to the
            ' field readers.
            .Anz_Liznr = CInt(Strings.FieldDouble(Antwort, 1, CChar(Str_Gen.Txt({128})), 0))
            .LiDatum = CInt(Strings.FieldDouble(Antwort, 2, CChar(Str_Gen.Txt({128})), 0))
            .Lizenzverz = CInt(Strings.FieldDouble(Antwort, 3, CChar(Str_Gen.Txt({128})), 0))
            .Lizenzableitungen_Str = Strings.FieldAt(Antwort, 4, CChar(Str_Gen.Txt({128})), "")
            .Zusatz = Strings.FieldAt(Antwort, 5, CChar(Str_Gen.Txt({128})), "")
            ' Each CRLF line holds one machine entry in the form ID;name;state;count.
            For Each Zeile As String In Strings.Split_Str(.Lizenzableitungen_Str, vbCrLf, False, True, False)
                Dim ID As String = Strings.FieldAt(Zeile, 0, ";"c, "")
                Dim Eintrag As Lizenzplatz
                ' Lizenzplatz is a structure, so Eintrag is a copy. It must be stored back below
                ' for the change to count. A duplicate ID keeps only its last line's values.
                If .Lizenzableitungen.ContainsKey(ID) Then Eintrag = .Lizenzableitungen(ID)
                Eintrag.Name = Strings.FieldAt(Zeile, 1, ";"c, "")
                ' A state equal to the second text sets both Aktiv and Gesperrt, because it also
                ' contains that text. Blocked machines thus count as active seats.
                Eintrag.Aktiv = Strings.ContainsAny(Strings.FieldAt(Zeile, 2, ";"c, "").ToUpperInvariant, New String() {Str_Gen.Txt({59}), Str_Gen.Txt({123})})
                Eintrag.Gesperrt = Strings.FieldAt(Zeile, 2, ";"c, "").ToUpperInvariant = Str_Gen.Txt({123})
                Eintrag.Anzahl = CInt(Strings.FieldDouble(Zeile, 3, ";"c, 0))
                ' Writing the copy back is what updates the dictionary, since changing a structure
                ' taken from it would not.
                .Lizenzableitungen(ID) = Eintrag
            Next
        End With
        Return Daten
    End Function

    ''' <summary>
    ''' Beendet das Programm
    ''' </summary>
    Public Sub Programm_beenden()
        ' Only the application's message loop is asked to end.
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Prüft die Programmdatei auf Veränderungen
    ''' </summary>
    Public Shared Sub Security_deprotect()
        ' The whole program file is read into memory for the integrity check.
        Dim Daten() As Byte = m_Binaryfiles.Read_Binaryfile(AppPaths.Files.ExeLocation)
        ' The position of a fixed byte marker in the file limits the hashed range.
        Dim zeiger1 As Integer = Array_Extensions.IndexOf(Daten, Strings.To_Byte(Str_Gen.Txt({279, 857, 864, 250, 535, 562, 972, 228, 804, 814, 858})))
        Dim Such As New List(Of String)
        Dim Eintrag As String
        For Each l As String In Strings.Split_Str(My.Resources._Translations, vbCrLf, False, False, False)
            ' Every translation line containing the given text and longer than 24 characters
            ' contributes its last 24 characters as a candidate.
            If Strings.Enthält(l, Str_Gen.Txt({181, 378, 563, 610})) AndAlso l.Length > 24 Then Such.Add(Strings.Sub_Str(l, l.Length - 24, 24))
        Next
        Eintrag = Lists.īiī(Such)
        ' The chosen entry's first four characters seed the hash, and its part from index 5 is the
        ' expected value; character 4 is skipped.
        Dim Checks As New HashBuilder(Strings.Sub_Str(Eintrag, 0, 4))
        ' The program bytes from offset 300, bounded by the marker position, are added to the
        ' hash.
        Checks.H(Daten, 300, zeiger1)
        If Checks.To_Str(8, False) <> Strings.Sub_Str(Eintrag, 5, Eintrag.Length - 5) Then
            ' The message language is chosen by comparing the current language code. The program
            ' is then ended through the shared license object, which must already exist.
            MsgBox(Boolean_Extensions.SelectText(Strings.Gleich(Globale_Variablen.Sprache.LNG, Str_Gen.Txt({533, 658})),
                                                 Str_Gen.Txt({237, 436, 607, 814, 871, 114, 118, 391, 437, 200, 204, 446, 811, 872, 968, 47, 80, 188, 321, 479, 972, 188, 533, 658, 899, 53, 405, 615, 872, 970, 972, 1013, 97, 378, 480, 872, 118, 214, 804, 190, 627, 232, 260, 811, 855, 882, 958, 47, 72, 100, 128, 248, 282, 345, 558, 815, 258, 441, 562, 884, 75, 248, 804, 811, 136}) & vbCrLf & Str_Gen.Txt({75, 102, 141, 227, 287, 314, 321, 479, 498, 584, 742, 831, 972, 378, 428, 923, 56, 206, 249, 480, 923, 650, 716, 33, 117, 192, 238, 305, 416, 744, 888, 917, 199, 247, 282, 287, 350, 386, 416, 612, 650, 662, 986, 1002, 247, 443, 467, 641, 143, 287}),
                                                 Str_Gen.Txt({75, 635, 814, 970, 997, 33, 106, 249, 273, 338, 723, 797, 832, 117, 326, 385, 553, 562, 661, 742, 864, 923, 46, 232, 272, 857, 73, 258, 393, 797, 972, 33, 285, 303, 332, 872, 923, 279, 692, 872, 970, 972, 1013, 97, 266, 461, 864, 906, 73, 764}) & vbCrLf & Str_Gen.Txt({279, 635, 815, 132, 267, 797, 923, 75, 248, 498, 570, 761, 158, 386, 923, 168, 359, 494, 33, 117, 192, 238, 303, 430, 512, 888, 917, 199, 247, 282, 287, 350, 386, 416, 612, 650, 662, 986, 1002, 247, 443, 467, 641, 143, 287})),
                   MsgBoxStyle.OkOnly)
            Globale_Variablen.Lizenz.Programm_beenden()
        End If
    End Sub

    ''' <summary>
    ''' Kontakt-E-Mail des Lizenznehmers
    ''' </summary>
    Public Mail As String = ""

    ''' <summary>
    ''' Speichert die Kontakt-E-Mail und sendet sie an den Lizenzserver
    ''' </summary>
    Public Sub Set_Mail(Wert As String)
        ' Mail is set before sending, and the server reply is ignored.
        Mail = Wert
        Daten_Senden(Wert)
    End Sub

    ''' <summary>
    ''' Gibt den Namen dieses Rechners in der Lizenz zurück
    ''' </summary>
    Public Function Benutzername() As String
        ' Empty when this machine has no entry in the current license data.
        Return Rechnername(Rechner_ID())
    End Function

    ''' <summary>
    ''' Enthält die Daten, die zu einer Lizenz gehören
    ''' </summary>
    Public Class Lizenzdaten
        ''' <summary>
        ''' Die Lizenzstufe
        ''' </summary>
        Public Lizenzstufe As Lizenzstatus = Lizenzstatus.Keine
        ''' <summary>
        ''' Die Anzahl der Arbeitsplätze
        ''' </summary>
        Public Anz_Liznr As Integer = 0
        ''' <summary>
        ''' Das Lizenzdatum im Format JJMMTT
        ''' </summary>
        Public LiDatum As Integer = 0
        ''' <summary>
        ''' Verlängerung des Lizenzdatums in Tagen
        ''' </summary>
        Public Lizenzverz As Integer = 0
        ''' <summary>
        ''' Enthält die Lizenzableitungen als String
        ''' </summary>
        Public Lizenzableitungen_Str As String = ""
        ''' <summary>
        ''' Zusätzliche Angaben des Servers
        ''' </summary>
        Public Zusatz As String = ""
        ''' <summary>
        ''' Enthält die Lizenzableitungen je Rechner-ID
        ''' </summary>
        Public Lizenzableitungen As New Dictionary(Of String, Lizenzplatz)
    End Class

End Class
''' <summary>
''' Stufe einer Lizenz laut Lizenzserver
''' </summary>
Public Enum Lizenzstatus
    ''' <summary>
    ''' The default and the result of any unreadable or empty server reply.
    ''' </summary>
    Keine
    Gültig
    ''' <summary>
    ''' Reported by the server for an unknown number; Lizenz_Eingabe and Upgrade_Durchführen show it
    ''' as an invalid number.
    ''' </summary>
    Ungültig
    ''' <summary>
    ''' For a base license, both Upgrade_Durchführen and Lizenz_Eingabe accept this state in place
    ''' of Gültig.
    ''' </summary>
    Upgrade
    Gesperrt
End Enum

''' <summary>
''' Ein Rechner einer Lizenz
''' </summary>
Public Structure Lizenzplatz
    Dim Name As String
    ''' <summary>
    ''' Also true for blocked machines, so they occupy a seat in Anzahl_Aktiv.
    ''' </summary>
    Dim Aktiv As Boolean
    ''' <summary>
    ''' Set only when the state field equals the blocking text exactly. Such a machine cannot be
    ''' activated, released or renamed.
    ''' </summary>
    Dim Gesperrt As Boolean
    ''' <summary>
    ''' Number of transfers. Freischalten refuses when it exceeds Max_Übertragungen, and
    ''' Deaktivieren asks for confirmation from 2 on.
    ''' </summary>
    Dim Anzahl As Integer
End Structure
End Namespace
