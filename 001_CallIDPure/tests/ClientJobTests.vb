Imports System.Xml.Linq
Imports Server = Call_ID_Pure_Server.Tobit

''' <summary>One test a job of the client, through Form1, its dialogs and the classes they call.</summary>
Public Class ClientJobTests

    ''' <summary>The client's settings in a file of the test, as mConstanten.config.</summary>
    Private Shared Sub Einstellungen(u As Umgebung, ParamArray werte() As String)
        ' Every key the client reads gets a default first, so a test names only the keys it
        ' changes. A pair given later overwrites that default.
        Dim datei As String = u.Datei("client.config")
        Dim alle As New Dictionary(Of String, String) From {{"nebenstelle", ""}, {"msncount", "0"}, {"AnrufinfoVerzeichniss", ""}, {"platz", "1"}, {"tapifax", ""}, {"dvwin", ""}}
        For Each paar As String In werte
            ' The key is the text before the first '=' and the value is everything after it, so a
            ' value may itself contain '='. For example, "msn0=123" sets msn0 to 123.
            alle(paar.Split("="c)(0)) = paar.Substring(paar.IndexOf("="c) + 1)
        Next
        ' Values go into the attributes exactly as given, so a value must hold no quote, '<' or
        ' '&'.
        File.WriteAllText(datei, "<configuration><appSettings>" & String.Concat(alle.Select(Function(w) "<add key=""" & w.Key & """ value=""" & w.Value & """ />")) & "</appSettings></configuration>")
        ' The shared config is replaced and opened here. From now on, every form that calls
        ' config.Open reads this file.
        config = New configmanager(datei)
        config.Open()
    End Sub

    ''' <summary>The caller-info file that the server's address book writes for workplace 1 and MSN 123.</summary>
    Private Shared Function VomServer(u As Umgebung) As String
        ' The server's own address book reads archive/Adressen below the root and writes the
        ' caller file. The client steps that follow therefore read exactly what the server
        ' produces.
        Dim buch As New Server.Adressbuch("archive/Adressen")
        buch.AdressenAuslesen(u.Wurzel)
        buch.sucheNummer("030123456", "123", u.Tapi & "Call-ID Pure", 1, False)
        ' The name follows the pattern <msn>_<n>.xml inside the workplace folder that
        ' AnrufeAbholen searches: MSN 123, workplace 1, first file.
        Return u.Datei("Clients", "Windows", "Tapi", "Call-ID Pure", "1", "123_1.xml")
    End Function

    ''' <summary>A program that writes its arguments, one a line, into a file.</summary>
    Private Shared Function Skript(u As Umgebung, ausgabe As String) As String
        ' printf with '%s\n' writes each argument on its own line, even one that holds spaces or
        ' quotes. This shows the exact argument list the started program receives.
        Dim datei As String = u.Datei("args.sh")
        File.WriteAllText(datei, "#!/bin/sh" & vbLf & "printf '%s\n' ""$@"" > """ & ausgabe & """" & vbLf)
        ' Without the execute bit, Process.Start could not run the script. WaitForExit makes sure
        ' the bit is set before the script is used.
        Process.Start("chmod", "+x " & datei).WaitForExit()
        Return datei
    End Function

    ''' <summary>
    ''' Waits up to about ten seconds (100 tries of 100 ms) because the started process writes the
    ''' file on its own schedule. A file without its final newline counts as not yet complete; if
    ''' the file never appears, ReadAllLines throws.
    ''' </summary>
    Private Shared Function Warten(datei As String) As String()
        For i As Integer = 1 To 100
            If File.Exists(datei) AndAlso File.ReadAllText(datei).EndsWith(vbLf) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return File.ReadAllLines(datei)
    End Function

    ''' <summary>
    ''' MsnTabelle is shared, so it is replaced before Form1_Load adds its MSN and Name columns.
    ''' Adding a column name that already exists, from an earlier run, would throw.
    ''' </summary>
    Private Shared Function Hauptfenster(u As Umgebung) As Form1
        MsnTabelle = New DataTable
        Dim f As New Form1
        u.Fenster.Add(f)
        ' Form1 creates the history form itself, so it has to be registered separately.
        u.Fenster.Add(f.Historie)
        f.Show()
        Return f
    End Function

    <Fact> Sub Start_Lizenz_und_Anzeige_des_Anrufers_vom_Server()
        Using u As New Umgebung()
            u.Eintrag("Meier", "ShowName=Max Meier;MiddleInitial=Maria;Company=Meier GmbH;PhoneOffice=030 123456")
            ' One MSN, 123, named Zentrale; AnrufeAbholen looks for its files.
            Einstellungen(u, "msncount=1", "msn0=123", "name0=Zentrale")
            ' The caller file exists before Form1 loads. The default platz=1 points the client at
            ' the same workplace folder.
            Dim datei As String = VomServer(u)
            Dim f As Form1 = Hauptfenster(u)
            ' No Call-ID Pure.data is written, so Load reads an empty licence string, the check
            ' fails and the timer stays off. The call is therefore fetched by calling
            ' AnrufeAbholen directly.
            Assert.Equal("Lizenz ist ungültig oder ihre Demoversion ist abgelaufen.", f.NicePanel1.FooterText)
            Assert.False(f.tAnrufcheck.Enabled)
            Assert.Equal("Zentrale", MsnTabelle.Rows(0)("Name"))

            ' AnrufeAbholen reads the card, deletes the file and fills the labels. The MSN label
            ' shows the name from MsnTabelle, not the number.
            f.AnrufeAbholen()
            Assert.False(File.Exists(datei))
            Assert.Equal("Max Meier", f.lName.Text)
            Assert.Equal("Meier GmbH", f.lFirma.Text)
            ' The number is the one passed to sucheNummer, not the entry's spelling "030 123456".
            Assert.Equal("030123456", f.lNummer.Text)
            Assert.Equal("Zentrale", f.lMsn.Text)
            ' This is the first row of an empty table, the case in which AnrufeAbholen binds the
            ' grid again.
            Assert.Equal("030123456", f.Historie.anrufhistory.Rows(0)("Nummer"))
            ' The history's timer ticks on the first call in the empty list and selects the row, which the grid holds.
            Dim bis As Date = Now.AddMilliseconds(500)
            ' Pumping messages lets the form timer tick; a plain sleep would run no timer events.
            Do While Now < bis
                Application.DoEvents()
            Loop
            Assert.True(f.Historie.DataGrid1.IsSelected(0))
            Assert.Equal("Max Meier", Adresskarte.Angezeigtername)
            ' A card made from the address book entry itself has the alternate first name too.
            Dim eintrag As DvApi32.MessageItem2 = New DvApi32.DavidAPIClass().Logon().GetArchive("archive/Adressen").GetArchiveEntryByID(0)
            ' The entry's MiddleInitial field is expected to come back as Vorname2.
            Assert.Equal("Maria", New Tobit.Adresskarte1(eintrag).Vorname2)
        End Using
    End Sub

    <Fact> Sub Anrufhistory_Rueckruf_und_Loeschen()
        Using u As New Umgebung()
            Einstellungen(u, "nebenstelle=22")
            Dim h As New frmAnrufHistory
            u.Fenster.Add(h)
            ' The table is built as Form1_Load builds it, with the number in column 1.
            h.anrufhistory.Columns.Add("Zeit")
            h.anrufhistory.Columns.Add("Nummer")
            h.anrufhistory.Columns.Add("Name")
            h.anrufhistory.Rows.Add(Now, "030123456", "Max Meier")
            h.DataGrid1.DataSource = h.anrufhistory
            ' ltapifax names the folder the call-back job is written to. Here it is a folder of
            ' the root, so the single job file can be found.
            h.ltapifax.Text = u.Datei("Clients")
            h.Show()
            ' The call-back reads the current row, so row 0 must be current.
            h.DataGrid1.CurrentRowIndex = 0
            Assert.StartsWith("Rückruf wurde erfolgreich", Meldung(Sub() Rufe(h, "XpButton1_Click")))
            Dim auftrag As String = Directory.GetFiles(u.Datei("Clients")).Single()
            ' The job carries the row's number and, after @@FROM, the extension 22 from
            ' nebenstelle.
            Assert.Equal({"@@DATAFORMAT TMAIL", "@@NUMMER 030123456", "@@CONNECT", "@@FROM 22", "@@USERHOLD no"}, File.ReadAllLines(auftrag))

            ' Called without pairs, Einstellungen rewrites all keys with their defaults, so
            ' nebenstelle is empty again.
            Einstellungen(u)
            ' The first job is deleted so the check below shows that no second job is written.
            File.Delete(auftrag)
            Assert.Equal("Es wurde in den Call-ID Pure Einstellungen keine Nebenstelle angegeben.", Meldung(Sub() Rufe(h, "XpButton1_Click")))
            Assert.Empty(Directory.GetFiles(u.Datei("Clients")))

            ' XpButton2 empties the history table.
            Rufe(h, "XpButton2_Click")
            Assert.Equal(0, h.anrufhistory.Rows.Count)
            ' A click into the empty list selects nothing.
            Rufe(h, "DataGrid1_Click")
        End Using
    End Sub

    <Fact> Sub MSN_Liste_hinzufuegen_entfernen_speichern()
        Using u As New Umgebung()
            Einstellungen(u)
            Dim m As New frmmsn
            u.Fenster.Add(m)
            m.Show()
            ' The focus moves into the empty list, as on a click.
            Assert.True(m.DataGrid1.Focus())
            ' Nothing to remove: under Mono the empty grid still reports row 0.
            Rufe(m, "XpButton2_Click")
            m.tbMsn.Text = "123"
            m.tbName.Text = "Zentrale"
            ' XpButton1 adds the two text boxes as a row. XpButton3 saves the list as msncount,
            ' msn<i> and name<i>.
            Rufe(m, "XpButton1_Click")
            Rufe(m, "XpButton3_Click")
            ' Opened again, the list is read from the settings.
            m = New frmmsn
            u.Fenster.Add(m)
            m.Show()
            m.tbMsn.Text = "456"
            m.tbName.Text = "Vertrieb"
            ' The list now holds 123 and 456.
            Rufe(m, "XpButton1_Click")
            ' Sorted as by a click on the column header, the list shows 456 first; the row removed is the one shown.
            CType(Feld(m, "Tabelle"), DataTable).DefaultView.Sort = "MSN DESC"
            ' Under the descending sort, row 1 of the grid is 123, so removing it leaves only 456.
            m.DataGrid1.CurrentRowIndex = 1
            Rufe(m, "XpButton2_Click")
            Rufe(m, "XpButton3_Click")
            ' Opened again to read what XpButton3 saved.
            config.Open()
            Assert.Equal("1", config.GetValue("msncount"))
            Assert.Equal("456", config.GetValue("msn0"))
            Assert.Equal("Vertrieb", config.GetValue("name0"))
            ' The saved list also appears in the shared MsnTabelle that Form1 reads.
            Assert.Equal("456", MsnTabelle.Rows(0)("MSN"))
        End Using
    End Sub

    <Fact> Sub Anrufinfo_Archiv_waehlen_und_speichern()
        Using u As New Umgebung()
            ' The archive folder must exist to appear as the first child of the tree's root node.
            Directory.CreateDirectory(u.Datei("archive", "Adressen"))
            Einstellungen(u)
            Dim a As New frmAnrufinfo
            u.Fenster.Add(a)
            a.Show()
            ' The search dialog is modal, so its node is chosen in the handler while
            ' XpButton1_Click waits.
            MitDialog(Sub() Rufe(a, "XpButton1_Click"),
                      Sub(dialog)
                          Dim suche As frmArchivSearch = CType(dialog, frmArchivSearch)
                          ' The top node is the groupware root, and its first child is the folder
                          ' made above. Choosing that child gives the path archive/Adressen.
                          Assert.Equal(u.Wurzel, suche.TreeView1.Nodes(0).Text)
                          suche.TreeView1.SelectedNode = suche.TreeView1.Nodes(0).Nodes(0)
                          Rufe(suche, "XpButton1_Click")
                      End Sub)
            Assert.Equal("archive/Adressen", a.tbAdressbuch.Text)
            ' XpButton2 saves the path under the key AnrufinfoVerzeichniss.
            Rufe(a, "XpButton2_Click")
            config.Open()
            Assert.Equal("archive/Adressen", config.GetValue("AnrufinfoVerzeichniss"))

            ' Without a connection the search says so and closes without being shown.
            Environment.SetEnvironmentVariable("DVAPI_ROOT", Nothing)
            ' gezeigt records whether a search window ever came up. Every window that opens is
            ' closed so the action can return.
            Dim gezeigt As Boolean = False
            Assert.Equal("Es konnte keine Verbindung zum David-Server aufgebaut werden.",
                         MitDialog(Sub() Rufe(a, "XpButton1_Click"),
                                   Sub(fenster)
                                       gezeigt = gezeigt Or TypeOf fenster Is frmArchivSearch
                                       fenster.Close()
                                   End Sub))
            ' The root is named again for the rest of the test.
            Environment.SetEnvironmentVariable("DVAPI_ROOT", u.Wurzel)
            Assert.False(gezeigt)
        End Using
    End Sub

    <Fact> Sub Programmverwaltung_hinzufuegen_editieren_entfernen_speichern()
        Using u As New Umgebung()
            Einstellungen(u)
            Dim datei As String = u.Datei("Programme.xml")
            ' Programme starts with a single program, Editor, whose first attribute is [Firma].
            File.WriteAllText(datei, "<Programme><Programm ProgrammName=""Editor"" ProgrammPfad=""/bin/true"" Attribut1=""[Firma]"" Attribut2="""" Attribut3="""" /></Programme>")
            Programme.Load(datei)
            Dim p As New frmProgrammVerwaltung
            u.Fenster.Add(p)
            p.Show()
            ' The tree and the test menu both list the loaded program under their first node.
            Assert.Equal("Editor", p.tvBaum.Nodes(0).Nodes(0).Text)
            Assert.Equal("Editor", CType(p.cmTest.MenuItems(0), MenuItem).MenuItems(0).Text)

            ' frmAddProg is modal, and setting DialogResult to OK closes it with the values filled
            ' in.
            MitDialog(Sub() Rufe(p, "XpButton5_Click"),
                      Sub(dialog)
                          Dim neu As frmAddProg = CType(dialog, frmAddProg)
                          neu.tbName.Text = "Rechner"
                          neu.tbPfad.Text = "/bin/echo"
                          neu.cbAtr1.Text = "[Ort]"
                          neu.DialogResult = DialogResult.OK
                      End Sub)
            p.tvBaum.SelectedNode = p.tvBaum.Nodes(0).Nodes(1).Nodes(0)
            Rufe(p, "XpButton6_Click")
            Assert.True(p.tvBaum.SelectedNode.IsEditing)
            ' XpButton6 puts the selected node into label editing. EndEdit(True) cancels that
            ' edit, so nothing is renamed.
            p.tvBaum.SelectedNode.EndEdit(True)

            p.tvBaum.SelectedNode = p.tvBaum.Nodes(0).Nodes(0)
            ' Deleting asks for confirmation; the answer Yes removes Editor.
            MitDialog(Sub() Rufe(p, "btnDel_Click"), Sub(frage) frage.DialogResult = DialogResult.Yes)
            ' XpButton8 writes the list back, leaving only Rechner in the file.
            Rufe(p, "XpButton8_Click")
            Dim programm As XElement = XDocument.Load(datei).Root.Elements("Programm").Single()
            Assert.Equal("Rechner", programm.Attribute("ProgrammName").Value)
            Assert.Equal("/bin/echo", programm.Attribute("ProgrammPfad").Value)
            Assert.Equal("[Ort]", programm.Attribute("Attribut1").Value)
        End Using
    End Sub

    <Fact> Sub Programm_startet_mit_den_Daten_des_Anrufers()
        Using u As New Umgebung()
            ' The company name holds quotes, to show that each argument reaches the program
            ' unchanged.
            u.Eintrag("Meier", "ShowName=Max Meier;Company=Meier ""GmbH"";PhoneOffice=030 123456")
            Dim ausgabe As String = u.Datei("args.txt")
            Dim datei As String = u.Datei("Programme.xml")
            Dim skriptdatei As String = Skript(u, ausgabe)
            ' Vorher mixes caller fields with one fixed argument. Start uses three caller fields,
            ' and [Ort] is empty in this entry.
            File.WriteAllText(datei, "<Programme><Programm ProgrammName=""Vorher"" ProgrammPfad=""" & skriptdatei & """ Attribut1=""[Angezeigter Name]"" Attribut2=""[Firma]"" Attribut3=""fest"" />" &
                              "<Programm ProgrammName=""Start"" ProgrammPfad=""" & skriptdatei & """ Attribut1=""[Firma]"" Attribut2=""[Ort]"" Attribut3=""[Eingehende Rufnummer]"" /></Programme>")
            Programme.Load(datei)
            Dim menue As New MenuItem
            Programme.FillMenu(menue)
            ' Before the first call there is no card: the caller fields are empty and left out.
            Adresskarte = Nothing
            ' Only the fixed argument arrives: the empty caller fields are left out, not passed as
            ' empty arguments.
            menue.MenuItems(0).PerformClick()
            Assert.Equal({"fest"}, Warten(ausgabe))
            ' Deleted so that Warten waits for the next run's file.
            File.Delete(ausgabe)
            ' The card is made from the server's caller file, as AnrufeAbholen makes it.
            Adresskarte = New Tobit.Adresskarte1(VomServer(u))
            menue.MenuItems(1).PerformClick()
            ' Firma and the incoming number arrive with the quotes intact, while the empty [Ort]
            ' is left out.
            Assert.Equal({"Meier ""GmbH""", "030123456"}, Warten(ausgabe))
        End Using
    End Sub

    <Fact> Sub Notiz_wird_im_Benutzerarchiv_gespeichert()
        Using u As New Umgebung()
            Dim n As New Notiz
            u.Fenster.Add(n)
            n.tbSubject.Text = "Rückruf"
            n.tbNotiz.Text = "bitte zurückrufen"
            ' OK_Button stores the note as a single .001 entry below user/<login name> in the
            ' root.
            Rufe(n, "OK_Button_Click")
            Dim eintrag As XDocument = XDocument.Load(Directory.GetFiles(u.Datei("user", Environment.UserName), "*.001").Single())
            Dim felder As Dictionary(Of String, String) = eintrag.Root.Elements("Field").ToDictionary(Function(e) e.Attribute("Name").Value, Function(e) e.Value)
            Assert.Equal("Rückruf", felder("Subject"))
            ' The text is stored as HTML, with ü as a character reference and a line break after
            ' it.
            Assert.Contains("bitte zur&#252;ckrufen<br />", felder("HTML"))
        End Using
    End Sub

    <Fact> Sub Adresskarte_oeffnet_das_Programm_mit_Archiv_und_Position()
        Using u As New Umgebung()
            ' With Adam in the archive as well, Meier's card carries position 2, which ShowAdress
            ' passes on.
            u.Eintrag("Adam", "ShowName=Adam")
            u.Eintrag("Meier", "ShowName=Max Meier;PhoneOffice=030 123456")
            Adresskarte = New Tobit.Adresskarte1(VomServer(u))
            Dim ausgabe As String = u.Datei("args.txt")
            ' ShowAdress starts the given program with the archive folder and the card's position,
            ' and the script records the arguments.
            Adresskarte.ShowAdress(Skript(u, ausgabe))
            Assert.Equal({u.Datei("archive", "Adressen"), "/POS=2", "/SA=34"}, Warten(ausgabe))
        End Using
    End Sub

    <Fact> Sub Video_oeffnet_sein_Fenster()
        Using u As New Umgebung()
            Einstellungen(u)
            Dim f As Form1 = Hauptfenster(u)
            Rufe(f, "miVideo_Click")
            ' frmVideo is opened with Show rather than as a dialog, so the click returns and the
            ' window is found among the open forms.
            Dim video As Form = Application.OpenForms.OfType(Of frmVideo)().Single()
            Assert.True(video.Visible)
            ' It is closed here because it is not in u.Fenster.
            video.Close()
        End Using
    End Sub
End Class
