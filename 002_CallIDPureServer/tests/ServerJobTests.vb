Imports System.Threading
Imports System.Xml.Linq

''' <summary>One test a job of the server, through Form1, its dialogs and the classes they call.</summary>
Public Class ServerJobTests

    ''' <summary>Form1 as the tests use it without its Load: settings, folders and licensed count set.</summary>
    Friend Shared Function Bereit(u As Umgebung, nutzer As String) As Form1
        ' The form is never shown, so Load does not run, and the fields Load would set are set by
        ' hand instead.
        Dim f As New Form1
        u.Fenster.Add(f)
        Dim config As New configmanager(Application.ExecutablePath & ".config")
        config.Open()
        ' config is a private field, filled here with a manager over the settings that Umgebung
        ' wrote beside the executable.
        Setze(f, "config", config)
        f.tbTapiPfad.Text = u.Tapi
        f.lDavidRoot.Text = u.Wurzel
        f.lUser.Text = nutzer
        Return f
    End Function

    ''' <summary>
    ''' One address book of archive/Adressen, read from the root and wrapped in the ArrayList form
    ''' that the field AdressbuchListe holds.
    ''' </summary>
    Friend Shared Function Buecher(u As Umgebung) As ArrayList
        Dim buch As New Tobit.Adressbuch("archive/Adressen")
        buch.AdressenAuslesen(u.Wurzel)
        Return New ArrayList From {buch}
    End Function

    <Fact> Sub Start_mit_Lizenz_Log_Minimieren_und_Beenden()
        ' The log lies outside the root, so Dispose leaves it and it is deleted after the Using
        ' block.
        Dim log As String = Path.GetTempFileName()
        Using u As New Umgebung("log=" & log, "mini=True")
            ' An older log line, which Load is expected to show in the history list.
            File.WriteAllText(log, "alter Eintrag" & vbLf)
            ' A workplace folder and a licence file. With the licence found invalid, Load removes
            ' the folder.
            Directory.CreateDirectory(u.Datei("Clients", "Windows", "Tapi", "Call-ID Pure", "1"))
            File.WriteAllText(u.Datei("Clients", "Windows", "Tapi", "Call-ID Pure", "Call-ID Pure.data"), "123456789" & vbLf)
            Dim f As New Form1
            ' Started minimized, the window stays open out of the taskbar; the tray icon brings it back.
            Assert.Null(Meldung(Sub() f.Show()))
            ' Or is false only when the form is neither disposed nor in the taskbar.
            Assert.False(f.IsDisposed Or f.ShowInTaskbar)
            Assert.Equal(u.Wurzel, f.lDavidRoot.Text)
            Assert.Equal(u.Tapi, f.tbTapiPfad.Text)
            Assert.Equal("123456789", f.TextBox1.Text)
            ' With an invalid licence, lUser shows 0 and carries the error.
            Assert.Equal("0", f.lUser.Text)
            Assert.Equal("Lizenz ist ungültig oder ihre Demoversion ist abgelaufen.", f.ErrorProvider1.GetError(f.lUser))
            Assert.False(Directory.Exists(u.Datei("Clients", "Windows", "Tapi", "Call-ID Pure", "1")))
            Assert.Equal({"alter Eintrag"}, f.lbHistory.Items.Cast(Of String))
            Assert.True(f.tDatencheck.Enabled)
            ' Load starts the address-reading thread, and it is still running.
            Assert.True(CType(Feld(f, "Adressenaktuallisieren"), Thread).IsAlive)
            Assert.Equal("David-Server: Lokal", f.NicePanel1.FooterText)
            ' A second start meets the first one's mutex, also after a garbage collection, and closes.
            GC.Collect()
            GC.WaitForPendingFinalizers()
            Dim zweite As New Form1
            Assert.Equal("Anwendung ist bereits gestartet", Meldung(Sub() zweite.Show()))
            Assert.True(zweite.IsDisposed)
            ' The second form closes before it starts its own thread, so that field stays Nothing.
            Assert.Null(Feld(zweite, "Adressenaktuallisieren"))

            Rufe(f, "XpButton1_Click")
            Assert.False(f.Visible)
            f.Visible = True
            ' Minimizing through the panel hides the window and sets its opacity to 0.
            Rufe(f, "NicePanel1_Minimizing", f.NicePanel1, New ComponentModel.CancelEventArgs)
            Assert.False(f.Visible)
            Assert.Equal(0.0, f.Opacity)
            ' The message loop runs between the two clicks and creates the window anew.
            Assert.Null(Meldung(Sub()
                                    ' The tray icon's double-click must bring the window back
                                    ' without any message box.
                                    Rufe(f, "niICO_DoubleClick")
                                    Application.DoEvents()
                                End Sub))
            Assert.True(f.ShowInTaskbar And f.Visible And Not f.IsDisposed)

            f.lbHistory.Items.Insert(0, "neu")
            Rufe(f, "btnEnde_Click")
            ' btnEnde writes the history list into the log in list order, so the new top entry
            ' comes first.
            Assert.Equal({"neu", "alter Eintrag"}, File.ReadAllLines(log))
            ' Mono keeps the window that the hidden start replaced. Its mouse events reach the disposed form,
            ' and the error would end every later modal loop of the test host.
            AddHandler Application.ThreadException, Sub(sender, e)
                                                        ' Only ObjectDisposedException is swallowed; any
                                                        ' other error is thrown again.
                                                        If Not TypeOf e.Exception Is ObjectDisposedException Then Throw e.Exception
                                                    End Sub
        End Using
        File.Delete(log)
    End Sub

    <Fact> Sub Anruf_wird_erkannt_gesucht_und_fuer_den_Arbeitsplatz_geschrieben()
        ' With these settings, the raw 0030123456 is expected to become 030123456: two leading
        ' characters removed, then one 0 put in front.
        Using u As New Umgebung("ZEntfernen=2", "ZHinzufügen=True", "Zeichen=0")
            u.Eintrag("Meier", "ShowName=Max Meier;Company=Meier GmbH;PhoneOffice=+49 (30) 123456")
            Dim f As Form1 = Bereit(u, "1")
            Setze(f, "AdressbuchListe", Buecher(u))
            ' The part of the file name before '~' is taken as the MSN, here 123.
            Dim anruf As String = u.Datei("Clients", "Windows", "Tapi", "123~abc")
            File.WriteAllText(anruf, "0030123456" & vbLf)
            ' One tick reads and deletes the call file, logs the call and writes the card for
            ' workplace 1.
            Rufe(f, "tDatencheck_Tick")

            Assert.False(File.Exists(anruf))
            Assert.EndsWith(" Anruf von 030123456 für MSN 123", f.lbHistory.Items(0).ToString())
            Dim karte As XElement = XDocument.Load(u.Datei("Clients", "Windows", "Tapi", "Call-ID Pure", "1", "123_1.xml")).Root.Element("Adresskarte")
            ' The entry's "+49 (30) 123456" is expected to match the dialled 030123456.
            Assert.Equal("Max Meier", karte.Element("Angezeigtername").Value)
            Assert.Equal("030123456", karte.Element("RufendeNr").Value)

            ' The same call again within ten seconds is dropped.
            File.WriteAllText(anruf, "0030123456" & vbLf)
            Rufe(f, "tDatencheck_Tick")
            Assert.False(File.Exists(anruf))
            ' A dropped call still has its file deleted, but it adds no history line and no
            ' 123_2.xml.
            Assert.Equal(1, f.lbHistory.Items.Count)
            Assert.False(File.Exists(u.Datei("Clients", "Windows", "Tapi", "Call-ID Pure", "1", "123_2.xml")))
        End Using
    End Sub

    <Fact> Sub Adressbuecher_werden_ueber_die_API_gelesen()
        Using u As New Umgebung()
            ' The entry has a picture file beside it, which becomes the card's Bild path.
            u.Eintrag("Meier", "ShowName=Max Meier;FirstName=Max;MiddleInitial=Maria;LastName=Meier;PhoneMobile=0170 1234", "meier.jpg")
            Dim f As Form1 = Bereit(u, "0")
            ' Adressaktualisieren reads the books listed in Adressbücher.xml, here
            ' archive/Adressen, into AdressbuchListe.
            Rufe(f, "Adressaktualisieren")
            Dim liste As ArrayList = CType(Feld(f, "AdressbuchListe"), ArrayList)
            Dim karte As Tobit.Adresskarte1 = CType(liste(0), Tobit.Adressbuch).AdressKarten(0)
            Assert.Equal("Adressen", CType(liste(0), Tobit.Adressbuch).Name)
            Assert.Equal("Max Meier", karte.Angezeigtername)
            Assert.Equal("Maria", karte.Vorname2)
            ' The mobile number "0170 1234" is stored without its space.
            Assert.Equal("01701234", karte.MobilTel)
            ' ID is the archive folder plus the entry's file name without .001; Pos is 1 for the
            ' only entry.
            Assert.Equal(u.Datei("archive", "Adressen") & "\Meier", karte.ID)
            Assert.Equal("1", karte.Pos)
            Assert.Equal(u.Wurzel & "\archive\Adressen\meier.jpg", karte.Bild)
        End Using
    End Sub

    <Fact> Sub Adressbuchdialog_listet_fuegt_hinzu_entfernt_und_speichert()
        Using u As New Umgebung()
            Dim d As New frmAdressbuch
            d.Show()
            ' Umgebung wrote Adressbücher.xml with the single path archive/Adressen.
            Assert.Equal({"archive/Adressen"}, d.lbAdressbuecher.Items.Cast(Of String)())
            d.tbPfad.Text = "archive/Kunden"
            Rufe(d, "btnHinzufuegen_Click")
            d.lbAdressbuecher.SelectedIndex = 0
            ' Removing index 0 drops archive/Adressen, leaving only the added path.
            Rufe(d, "btnEntfernen_Click")
            Rufe(d, "btnSave_Click")
            d.Close()
            ' btnSave rewrote the file beside the executable, and Umgebung restores it on Dispose.
            Dim doc As XDocument = XDocument.Load(Path.Combine(Application.StartupPath, "Adressbücher.xml"))
            Assert.Equal({"archive/Kunden"}, doc.Root.Elements("Adressbuch").Select(Function(e) e.Attribute("Pfad").Value))
        End Using
    End Sub

    <Fact> Sub Einstellungen_laden_speichern_Logintest_und_Anruferinfo()
        Using u As New Umgebung("interval=2", "ZEntfernen=1")
            Directory.CreateDirectory(u.Datei("Ressourcen", "Formulare", "Applikationen"))
            ' Put beside the executable through Ablegen so that Dispose removes it again.
            u.Ablegen(Path.Combine(Application.StartupPath, "V.jpg"), "jpg")
            ' The login test is expected to accept anna with geheim from this file.
            File.WriteAllText(u.Datei("accounts.txt"), "anna=geheim")
            Dim s As New frmSettings
            s.Show()
            Assert.True(s.chbAdressakt.Checked)
            Assert.Equal(2D, s.nudTime.Value)
            Assert.Equal(1D, s.nudZEntfernen.Value)
            ' Because InfoDatei is True, the button that creates the info entry starts enabled.
            Assert.True(s.btnCreateInfo.Enabled)

            s.chbBenutzer.Checked = True
            s.tbUserName.Text = "anna"
            s.tbUserPW.Text = "geheim"
            s.chbZHinzufügen.Checked = True
            s.tbZeichenkette.Text = "0"
            Rufe(s, "btnSave_Click")
            Dim c As New configmanager(Application.ExecutablePath & ".config")
            c.Open()
            Assert.Equal("True", c.GetValue("UserLogin"))
            Assert.Equal("0", c.GetValue("Zeichen"))
            ' User and Pw are stored encrypted, and entschlüsseln gives back the plain values.
            Assert.NotEqual("anna", c.GetValue("User"))
            Assert.Equal("anna", c.entschlüsseln(c.GetValue("User")))
            Assert.Equal("geheim", c.entschlüsseln(c.GetValue("Pw")))

            Assert.Equal("Login erfolgreich.", Meldung(Sub() Rufe(s, "btnAccTest_Click")))
            s.tbUserPW.Text = "falsch"
            Assert.Equal("Login fehlgeschlagen, Benutzername oder Passwort fehlerhaft.", Meldung(Sub() Rufe(s, "btnAccTest_Click")))

            ' btnCreateInfo writes one .001 entry that refers to V.jpg and attaches a copy. It
            ' then disables itself and saves InfoDatei=False.
            Rufe(s, "btnCreateInfo_Click")
            Dim eintrag As String = Directory.GetFiles(u.Datei("Ressourcen", "Formulare", "Applikationen"), "*.001").Single()
            Dim felder As XDocument = XDocument.Load(eintrag)
            Assert.Contains(felder.Root.Elements("Field"), Function(e) e.Attribute("Name").Value = "Subject" AndAlso e.Value = "Info")
            Assert.Contains("##graphic=V.jpg##", felder.ToString())
            Assert.True(File.Exists(Path.Combine(Path.GetDirectoryName(eintrag), felder.Root.Element("Attachment").Value)))
            Assert.False(s.btnCreateInfo.Enabled)
            ' Opened again to read the value the button saved.
            c.Open()
            Assert.Equal("False", c.GetValue("InfoDatei"))
            s.Close()
        End Using
    End Sub

    <Fact> Sub Lizenz_wird_geprueft_geschrieben_und_Arbeitsplaetze_darueber_entfernt()
        Using u As New Umgebung()
            Dim platz As String = u.Datei("Clients", "Windows", "Tapi", "Call-ID Pure", "1")
            Directory.CreateDirectory(platz)
            Dim f As Form1 = Bereit(u, "1")
            f.TextBox1.Text = "123456789"
            ' btnÜbernehmen checks the key at once, and lUser falls to 0.
            Rufe(f, "btnÜbernehmen_Click")
            Assert.Equal("0", f.lUser.Text)
            Assert.Equal("Lizenz ist ungültig oder ihre Demoversion ist abgelaufen.", f.ErrorProvider1.GetError(f.lUser))
            ' The licence timer writes the key into Call-ID Pure.data and, with the licence
            ' invalid, deletes the workplace folder.
            Rufe(f, "tLizenzchecker_Tick")
            Assert.Equal("123456789", File.ReadAllLines(u.Datei("Clients", "Windows", "Tapi", "Call-ID Pure", "Call-ID Pure.data"))(0))
            Assert.False(Directory.Exists(platz))
        End Using
    End Sub

    <Fact> Sub Server_stoppen_starten_und_History_loeschen()
        Using u As New Umgebung()
            Dim f As Form1 = Bereit(u, "0")
            ' Starting logs a line at the top of the history, disables the start button and turns
            ' the call timer on. Stopping reverses each of these.
            Rufe(f, "btnDienstStart_Click")
            Assert.EndsWith("----- Server wurde gestartet -----", f.lbHistory.Items(0).ToString())
            Assert.False(f.btnDienstStart.Enabled)
            Assert.True(f.tDatencheck.Enabled)
            Rufe(f, "btnDienstStop_Click")
            Assert.EndsWith("----- Server wurde gestoppt -----", f.lbHistory.Items(0).ToString())
            Assert.True(f.btnDienstStart.Enabled)
            Assert.False(f.tDatencheck.Enabled)
            ' btnHistorydel empties the history list.
            Rufe(f, "btnHistorydel_Click")
            Assert.Equal(0, f.lbHistory.Items.Count)
        End Using
    End Sub
End Class
