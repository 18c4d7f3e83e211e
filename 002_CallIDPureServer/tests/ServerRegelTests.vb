Imports System.Xml.Linq

''' <summary>The rules the server's jobs rest on: number scoring, the choice of card, repeats, the call poll, settings, licence.</summary>
Public Class ServerRegelTests

    ''' <summary>
    ''' The test expects the following SuchKat values. A score of 1 is an exact match, or the card's
    ''' number without its leading area code ("123456"). A score of 2 means one number is the other
    ''' with one digit more or less: "0301234567" has an extra 7 after the stored "030123456", and
    ''' "03012345" lacks its last 6. A score of 20 means the same length with only the last digit
    ''' differing. A card with no numbers matches nothing.
    ''' </summary>
    <Fact> Sub Nummern_werden_gefiltert_und_bewertet()
        ' The setter is expected to store a cleaned number: "+49 (30) 123456" reads back as
        ' "030123456", so "+49" becomes a leading 0 and brackets and spaces go.
        Dim karte As New Tobit.Adresskarte1 With {.GeschäftlichTel = "+49 (30) 123456"}
        Assert.Equal("030123456", karte.GeschäftlichTel)
        ' NummerFiltern, unlike the setter, only drops the space here and keeps "0049" as plain
        ' digits.
        Assert.Equal("004930", karte.NummerFiltern("0049 30"))
        ' A missing number gives an empty string rather than an exception.
        Assert.Equal("", karte.NummerFiltern(Nothing))
        Assert.True(karte.sucheNummer("030123456"))
        Assert.Equal(1, CInt(karte.SuchKat))
        Assert.True(karte.sucheNummer("0301234567"))
        Assert.Equal(2, CInt(karte.SuchKat))
        Assert.True(karte.sucheNummer("03012345"))
        Assert.Equal(2, CInt(karte.SuchKat))
        Assert.True(karte.sucheNummer("123456"))
        Assert.Equal(1, CInt(karte.SuchKat))
        Assert.True(karte.sucheNummer("030123457"))
        Assert.Equal(20, CInt(karte.SuchKat))
        Assert.False(karte.sucheNummer("089777"))
        Assert.False(New Tobit.Adresskarte1().sucheNummer("030123456"))
    End Sub

    ''' <summary>
    ''' Loads the file written for one call, named "&lt;MSN&gt;_&lt;count&gt;.xml" below
    ''' Clients/Windows/Tapi/Call-ID Pure/1, and returns its Adresskarte element.
    ''' </summary>
    Private Shared Function Geschrieben(u As Umgebung, datei As String) As XElement
        Return XDocument.Load(u.Datei("Clients", "Windows", "Tapi", "Call-ID Pure", "1", datei)).Root.Element("Adresskarte")
    End Function

    ''' <summary>
    ''' Each call for MSN 5 is expected to write the next numbered file (5_1, 5_2, 5_3). Meier wins
    ''' because the mobile number matches exactly, while Zentrale's business number holds only the
    ''' first seven digits.
    ''' </summary>
    <Fact> Sub Adressbuch_waehlt_die_beste_Karte_und_schreibt_Unbekannte_und_leere_Nummern()
        Using u As New Umgebung()
            Dim ziel As String = u.Tapi & "Call-ID Pure"
            Dim buch As New Tobit.Adressbuch
            buch.AdressKarten.Add(New Tobit.Adresskarte1 With {.Angezeigtername = "Zentrale", .GeschäftlichTel = "0301234"})
            buch.AdressKarten.Add(New Tobit.Adresskarte1 With {.Angezeigtername = "Meier", .MobilTel = "030123456"})
            Assert.True(buch.sucheNummer("030123456", "5", ziel, 1, False))
            Assert.Equal("Meier", Geschrieben(u, "5_1.xml").Element("Angezeigtername").Value)

            ' With the last argument True, an unknown number returns False but still writes a card
            ' named "Unbekannt" that carries the caller's number.
            Assert.False(buch.sucheNummer("7777", "5", ziel, 1, True))
            Assert.Equal("Unbekannt", Geschrieben(u, "5_2.xml").Element("Angezeigtername").Value)
            Assert.Equal("7777", Geschrieben(u, "5_2.xml").Element("RufendeNr").Value)

            ' An empty number counts as found and is written as "ohne Nummer".
            Assert.True(buch.sucheNummer("", "5", ziel, 1, False))
            Assert.Equal("ohne Nummer", Geschrieben(u, "5_3.xml").Element("RufendeNr").Value)

            ' With 0 as the fourth argument, an unknown caller for MSN 6 gets no 6_1.xml in folder
            ' 1.
            Assert.False(buch.sucheNummer("7777", "6", ziel, 0, True))
            Assert.False(File.Exists(u.Datei("Clients", "Windows", "Tapi", "Call-ID Pure", "1", "6_1.xml")))
        End Using
    End Sub

    <Fact> Sub Adresskarte_wird_gelesen_wie_sie_geschrieben_wird()
        Dim datei As String = Path.GetTempFileName()
        ' GetTempFileName creates an empty file; deleting it lets SchreibeAdresse write to a path
        ' that doesn't exist yet.
        File.Delete(datei)
        Dim karte As New Tobit.AdressKarte With {.Vorname = "Max", .Vorname2 = "Maria", .Nachname = "Meier", .Straße = "Hauptstr. 1", .Geschäftlich = "030 123456", .VoIPNummer = "0301"}
        karte.SchreibeAdresse(datei)
        Dim doc As New Xml.XmlDocument
        doc.Load(datei)
        File.Delete(datei)
        Dim gelesen As New Tobit.AdressKarte(doc.DocumentElement.FirstChild)
        ' Geschäftlich comes back as "030123456", so the space in "030 123456" is dropped on the
        ' round trip.
        Assert.Equal({"Max", "Maria", "Meier", "Hauptstr. 1", "030123456", "0301"}, {gelesen.Vorname, gelesen.Vorname2, gelesen.Nachname, gelesen.Straße, gelesen.Geschäftlich, gelesen.VoIPNummer})
    End Sub

    ''' <summary>
    ''' A call counts as new unless both the number and the MSN equal an earlier entry; changing
    ''' either one is enough.
    ''' </summary>
    <Fact> Sub Wiederholte_Anrufe_werden_nur_fuer_dieselbe_Nummer_und_MSN_unterdrueckt()
        Dim liste As New TelfonNrHistoryListe
        Assert.True(liste.IsNeueNummer("0301", "10"))
        Assert.False(liste.IsNeueNummer("0301", "10"))
        Assert.True(liste.IsNeueNummer("0301", "11"))
        Assert.True(liste.IsNeueNummer("0302", "10"))
    End Sub

    ''' <summary>
    ''' Call files are named "&lt;MSN&gt;~a" in the Tapi folder and hold the caller's number and a
    ''' line feed; each tick is expected to handle a file and then delete it. With ZEntfernen=5, the
    ''' three-digit "123" is expected to stay whole rather than be cut.
    ''' </summary>
    <Fact> Sub Anrufabfrage_ohne_Nummer_mit_zu_vielen_zu_entfernenden_Ziffern_und_gesperrter_Datei()
        Using u As New Umgebung("ZEntfernen=5")
            Dim f As Form1 = ServerJobTests.Bereit(u, "1")
            Dim leer As String = u.Datei("Clients", "Windows", "Tapi", "77~a")
            File.WriteAllText(leer, vbLf)
            Rufe(f, "tDatencheck_Tick")
            Assert.False(File.Exists(leer))
            ' Items(0) is the newest line, so the history lists the latest call first.
            Assert.EndsWith(" Anruf von ""ohne Nummer"" für MSN 77", f.lbHistory.Items(0).ToString())
            Assert.Equal("ohne Nummer", Geschrieben(u, "77_1.xml").Element("RufendeNr").Value)

            Dim kurz As String = u.Datei("Clients", "Windows", "Tapi", "78~a")
            File.WriteAllText(kurz, "123" & vbLf)
            Rufe(f, "tDatencheck_Tick")
            Assert.False(File.Exists(kurz))
            Assert.EndsWith(" Anruf von 123 für MSN 78", f.lbHistory.Items(0).ToString())

            ' A file that can't be deleted yet stays for the next tick, with one line in the history.
            Dim gesperrt As String = u.Datei("Clients", "Windows", "Tapi", "79~a")
            File.WriteAllText(gesperrt, "0301234567" & vbLf)
            ' chattr +i makes the file immutable (on Linux, given the privilege), so it can't be
            ' deleted. WaitForExit makes sure the flag is set before the tick runs.
            Process.Start("chattr", "+i " & gesperrt).WaitForExit()
            Dim frei As New Threading.Thread(Sub()
                                                 Threading.Thread.Sleep(2000)
                                                 Process.Start("chattr", "-i " & gesperrt).WaitForExit()
                                             End Sub)
            frei.Start()
            ' This tick runs during the thread's two-second sleep, while the file is still
            ' immutable.
            Rufe(f, "tDatencheck_Tick")
            Assert.True(File.Exists(gesperrt))
            ' Join waits until the flag is lifted, so the second tick can delete the file.
            frei.Join()
            Rufe(f, "tDatencheck_Tick")
            Assert.False(File.Exists(gesperrt))
            Assert.EndsWith(" für MSN 79", f.lbHistory.Items(0).ToString())
            ' The newest-first order is: call for 79, then the line naming the file it failed to
            ' delete, then the earlier call for 78.
            Assert.Contains("79~a", f.lbHistory.Items(1).ToString())
            Assert.EndsWith(" für MSN 78", f.lbHistory.Items(2).ToString())
        End Using
    End Sub

    <Fact> Sub Einstellungen_Schluessel_und_Verschluesselung()
        Dim datei As String = Path.GetTempFileName()
        File.WriteAllText(datei, "<configuration><appSettings><add key=""a"" value=""1"" /></appSettings></configuration>")
        ' The constructor needs an existing file, as the last line of this test shows.
        Dim c As New configmanager(datei)
        Assert.True(c.Open())
        Assert.Equal("1", c.GetValue("a"))
        ' A key that isn't there gives Nothing, not an empty string.
        Assert.Null(c.GetValue("fehlt"))
        c.SetValue("b", "2")
        c.SetValue("a", "3")
        c.Save()
        c.Open()
        ' After Save and Open, the key "a" was overwritten in place rather than added twice, and
        ' "b" comes after it.
        Assert.Equal({"a", "b"}, c.ListKeys())
        Assert.Equal("3", c.GetValue("a"))
        Dim geheim As String = c.verschlüsseln("Grüße")
        ' Encrypting the same text twice gives different results, yet each result decrypts back to
        ' the original.
        Assert.NotEqual(geheim, c.verschlüsseln("Grüße"))
        Assert.Equal("Grüße", c.entschlüsseln(geheim))
        ' Input that isn't Base64 decrypts to an empty string instead of throwing.
        Assert.Equal("", c.entschlüsseln("kein Base64"))
        File.WriteAllText(datei, "<configuration />")
        ' A file without appSettings makes Open return False.
        Assert.False(c.Open())
        File.Delete(datei)
        Assert.Throws(Of FileNotFoundException)(Function() New configmanager(datei))
    End Sub

    ''' <summary>
    ''' Both threads share one configmanager instance and repeat Open and GetValue 2000 times each.
    ''' A False result, a wrong value or an exception each count as one failure, and the test
    ''' requires zero in total.
    ''' </summary>
    <Fact> Sub Einstellungen_werden_von_zwei_Threads_zugleich_geoeffnet_und_gelesen()
        Dim datei As String = Path.GetTempFileName()
        File.WriteAllText(datei, "<configuration><appSettings><add key=""a"" value=""1"" /></appSettings></configuration>")
        Dim c As New configmanager(datei)
        c.Open()
        Dim Lesen As Func(Of Integer) = Function()
                                             Dim fehler As Integer = 0
                                             For i As Integer = 1 To 2000
                                                 Try
                                                     If Not c.Open() OrElse c.GetValue("a") <> "1" Then fehler += 1
                                                 Catch
                                                     fehler += 1
                                                 End Try
                                             Next
                                             Return fehler
                                         End Function
        ' The pool thread runs Lesen while this thread runs it too; Result waits for the pool
        ' thread's count.
        Dim zweiter = System.Threading.Tasks.Task.Run(Lesen)
        Assert.Equal(0, Lesen() + zweiter.Result)
        File.Delete(datei)
    End Sub

    <Fact> Sub Lizenztexte_ohne_gueltigen_Schluessel_ergeben_null()
        Using u As New Umgebung()
            ' The test expects "0" for empty text, for text that isn't a key, and for "3-0-3".
            Assert.Equal("0", Lizenz.checkLizenz(""))
            Assert.Equal("0", Lizenz.checkLizenz("kein Schlüssel"))
            Assert.Equal("0", Lizenz.checkLizenz("3-0-3"))
        End Using
    End Sub
End Class
