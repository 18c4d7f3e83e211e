' Runs a caller-ID server window that polls a folder for call files, looks each caller number up
' in address books, and keeps a history list that is saved to and reloaded from a log file. On
' load the form finds the folder, checks the license, restores the history and starts the timer
' and a background thread that reloads the address books. Each tick reads and deletes the new call
' files, derives the number and MSN, and hands them to sucheNummer. sucheNummer uses the address
' book list that the thread swaps in. The start and stop buttons turn the timer and the thread off
' and on together.
Imports Call_ID_Pure_Server.Xmlerweiterung, System.IO, System.Threading
Imports DvApi32
Public Class Form1
    Inherits System.Windows.Forms.Form

    <STAThread()> Shared Sub Main()
        ' Form1 here is the form's default instance, so the same object handles every event below.
        Application.Run(Form1)
    End Sub
    Public Sub New()
        MyBase.New()

        Application.EnableVisualStyles()
        Application.DoEvents()
        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf InitializeComponent() hinzu.

    End Sub

    ''' <summary>
    ''' Holds the address books that sucheNummer searches. Adressaktualisieren replaces the whole
    ''' list with a filled copy, so a lookup during a reload still sees the previous complete set.
    ''' </summary>
    Private AdressbuchListe As New ArrayList
    Private Adressenaktuallisieren As Thread
    Private config As configmanager
    Private TelefonNummernListe As New TelfonNrHistoryListe
    Private Fehler As Boolean
    ' Held for the whole run: once collected, the mutex would let another instance start.
    Private neueMutex As Mutex
#Region "Überprüft in definierten Abständen neuen Anrufe."
    ''' <summary>
    ''' Handles each timer tick by processing every pending call file once. The timer stays disabled
    ''' while the tick runs, so a slow pass is never re-entered.
    ''' </summary>
    Private Sub tDatencheck_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tDatencheck.Tick
        config.Open()
        ' The first tick comes after 5000 ms; from then on the folder is polled every 500 ms.
        If tDatencheck.Interval = 5000 Then
            tDatencheck.Interval = 500
        End If
        tDatencheck.Enabled = False
        Try
            ' The "*." pattern matches files with no extension, which are taken as call files. If
            ' the folder cannot be listed, the outer Catch ends the program.
            Dim strFiles As String() = Directory.GetFiles(tbTapiPfad.Text, "*.")
            For Counter As Integer = 0 To strFiles.Length - 1
                Try
                    Dim infoReader As System.IO.StreamReader
                    Dim Text As String
                    infoReader = File.OpenText(strFiles(Counter))
                    Text = infoReader.ReadLine
                    infoReader.Close()
                    ' An empty first line skips the prefix handling, and the call is logged as
                    ' "ohne Nummer". A line shorter than ZEntfernen is taken as it is.
                    If Text <> "" AndAlso Text.Length >= CType(config.GetValue("ZEntfernen"), Integer) Then
                        ' For example, with ZEntfernen = 1, ZHinzufügen = True and Zeichen = "0",
                        ' the line "4930123" becomes "930123" and then "0930123".
                        Text = Text.Remove(0, CType(config.GetValue("ZEntfernen"), Integer))
                        If CType(config.GetValue("ZHinzufügen"), Boolean) Then
                            Text = config.GetValue("Zeichen") & Text
                        End If
                    End If
                    ' The file is deleted before the lookup. A failed attempt adds a history line
                    ' and leaves the file for the next tick.
                    Do
                        Try
                            File.Delete(strFiles(Counter))
                        Catch ex As Exception
                            lbHistory.Items.Insert(0, Now & " " & ex.Message)
                            Continue For
                        End Try
                    Loop Until Not File.Exists(strFiles(Counter))
                    ' The MSN is the file name up to the first "~". For example,
                    ' "...\Tapi\123~abc" gives "123"; under Mono the name follows a "/".
                    Dim Namensteile() As String = strFiles(Counter).Split("\"c, "/"c)
                    Namensteile = Namensteile(Namensteile.Length - 1).Split("~"c)
                    ' Only when IsNeueNummer returns True is the lookup run and the call added to
                    ' the history; otherwise the file is just removed.
                    If TelefonNummernListe.IsNeueNummer(Text, Namensteile(0)) Then
                        sucheNummer(Text, Namensteile(0))
                        If Text <> "" Then
                            Me.lbHistory.Items.Insert(0, Now & " Anruf von " & Text & " für MSN " & Namensteile(0))
                        Else
                            Me.lbHistory.Items.Insert(0, Now & " Anruf von ""ohne Nummer"" für MSN " & Namensteile(0))
                        End If
                    End If
                Catch ex As Exception
                    ' An error on one file is logged and the loop moves on to the next file.
                    Me.lbHistory.Items.Insert(0, "tDatentecheck Error: " & ex.Message)
                End Try
            Next
        Catch ex As Exception
            MsgBox("Call-ID Pure Server hat einen Fehler festgestellt und beendet sich." & vbNewLine & _
                   "Fehlermeldung: " & ex.Message, MsgBoxStyle.Critical, "Call-ID Pure - Fehler")
            End
        End Try

        tDatencheck.Enabled = True
    End Sub
#End Region
    ''' <summary>
    ''' Runs the start-up in order. It checks for a single instance, finds the folder through the
    ''' archive logon, and checks the license. Then it restores the log and starts the background
    ''' thread and the timer.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono raises Load again when ShowInTaskbar recreates the window; the start runs once.
        If config IsNot Nothing Then Return
        Fehler = False
        Try
            Dim ErzeugtesNEU As Boolean
            ' The named mutex exists only while an instance holds it, so ErzeugtesNEU is False
            ' when another process is already running.
            neueMutex = New Mutex(False, "{FB2CCDE1-042D-4E60-A387-D3D66BA54977}", ErzeugtesNEU)
            If Not ErzeugtesNEU Then
                MsgBox("Anwendung ist bereits gestartet")
                Me.Close()
                Return
            End If

            Dim userAccount As Account
            Dim DvApp As DavidAPI
            Dim DvArchive As Archive
            Dim DvUser As User

            Dim Wurzelpfad As String = String.Empty

            config = New configmanager(System.Windows.Forms.Application.ExecutablePath & ".config")
            ' The API object is created late-bound and logged on without a window, only to read
            ' the default archive path. The account is logged off again once the path is known.
            DvApp = CreateObject("DVOBJAPILib.DvISEAPI")
            DvApp.LoginOptions = DvLoginOptions.dvLoginNoGuiMode
            userAccount = DvApp.Logon()
            DvUser = userAccount.User
            DvArchive = userAccount.GetSpecialArchive(DvArchiveTypes.dvArcTypeDefault)
            ' The root is the parent folder of the default archive. For example,
            ' "\\srv1\David\archive" gives "\\srv1\David" and the call folder
            ' "\\srv1\David\Clients\Windows\Tapi\".
            Wurzelpfad = My.Computer.FileSystem.GetParentPath(DvArchive.FullPath)
            tbTapiPfad.Text = String.Format("{0}\Clients\Windows\Tapi\", Wurzelpfad)
            lDavidRoot.Text = Wurzelpfad
            userAccount.Logoff()

        Catch ex As Exception
            ' On failure the message is shown and loading continues with the path box's existing
            ' text.
            MsgBox("Diese Funktion wird von Ihren Computer nicht unterstützt wenn kein Infocenter installiert ist.", MsgBoxStyle.Critical, "Fehlermeldung")
        End Try

        Try
            Dim infoReader As System.IO.StreamReader
            ' The license text is stored in the first line of Call-ID Pure.data inside the call
            ' folder; a missing file leaves it empty.
            infoReader = File.OpenText(tbTapiPfad.Text & "Call-ID Pure\Call-ID Pure.data")
            TextBox1.Text = infoReader.ReadLine
            infoReader.Close()
        Catch ex As Exception
            TextBox1.Text = ""
        End Try

        lUser.Text = Lizenz.checkLizenz(TextBox1.Text)
        ' checkLizenz returns a number as text; 0 marks an invalid or expired license, and the
        ' same value later limits the numbered folders.
        If CType(lUser.Text, Double) = 0 Then
            ErrorProvider1.SetError(lUser, "Lizenz ist ungültig oder ihre Demoversion ist abgelaufen.")
        Else
            ErrorProvider1.SetError(lUser, "")
        End If
        Try
            ' Subfolders of "Call-ID Pure" are named by number, and any number above the licensed
            ' value is removed. For example, with lUser "3" the folder "5" is deleted. A folder
            ' name that is not a number ends the pass without a message.
            Dim Verzeichnisse As String() = Directory.GetDirectories(tbTapiPfad.Text & "Call-ID Pure\")
            Dim Pfadteile As String()
            Dim DirectoryString As String
            For Each DirectoryString In Verzeichnisse
                Pfadteile = DirectoryString.Split("\"c, "/"c)
                If CType(Pfadteile(Pfadteile.Length - 1), Integer) > CType(lUser.Text, Integer) Then
                    Directory.Delete(DirectoryString, True)
                End If
            Next
        Catch ex As Exception
        End Try

        config.Open()
        Dim infoReader1 As System.IO.StreamReader
        If config.GetValue("log") <> "" Then
            Try
                infoReader1 = File.OpenText(config.GetValue("log"))
                ' Log lines are added in file order, so the newest-first order written on closing
                ' is kept.
                While infoReader1.Peek > -1
                    lbHistory.Items.Add(infoReader1.ReadLine)
                End While
            Catch ex As Exception
                lbHistory.Items.Insert(0, Now & "Fehler beim einlesen der Log-Datei, es wird eine neue Log-Datei erstellt.")
            Finally
                If infoReader1 IsNot Nothing Then
                    infoReader1.Close()
                End If
            End Try
        End If
        ' With "mini" set, the window starts invisible and out of the taskbar; a double-click on
        ' the tray icon restores it.
        If CType(config.GetValue("mini"), Boolean) = True Then
            Opacity = 0
            ShowInTaskbar = False
        End If

        Adressenaktuallisieren = New Thread(AddressOf Adressaktualisieren)
        Adressenaktuallisieren.Start()

        tDatencheck.Enabled = True
        Dim path As String()
        ' A UNC root starts with two empty parts, so part 2 is the server. For example,
        ' "\\srv1\David" gives "srv1", and "C:\David" gives "Lokal".
        path = lDavidRoot.Text.Split("\"c)
        If path(0) = "" Then
            NicePanel1.FooterText = "David-Server: " & path(2)
        Else
            NicePanel1.FooterText = "David-Server: Lokal"
        End If
    End Sub


#Region "Minimieren Button"
    Private Sub XpButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles XpButton1.Click
        Me.Visible = False
    End Sub
#End Region
#Region "Tray-Symbol"
    ''' <summary>
    ''' Shows the window again and undoes both ways of hiding it, the Visible flag and the zero
    ''' opacity from start-up.
    ''' </summary>
    Private Sub niICO_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles niICO.DoubleClick
        Me.Visible = True
        Opacity = 1
        ShowInTaskbar = True
        Me.WindowState = FormWindowState.Normal
    End Sub
#End Region
    ''' <summary>
    ''' Runs on its own thread. It waits 5 s, then loads every address book path from
    ''' Adressbücher.xml beside the program. It reads each book with the stored user and password,
    ''' decrypted, and publishes the set. Then it sleeps for "interval" hours and repeats.
    ''' </summary>
    Public Sub Adressaktualisieren()
        Dim DirectoryList As New ArrayList
        Dim AdressbuchpfadeListe As New ArrayList
        Thread.Sleep(5000)
        Do
            DirectoryList.Clear()
            AdressbuchpfadeListe.Clear()
            Dim XmlAdressbuch As New Xmlerweiterung.Adressbuchmanager(Application.StartupPath & "\Adressbücher.xml", "Adressbücher", True)
            Xmlerweiterung.Adressbuchmanager.Öffnen()
            DirectoryList = Xmlerweiterung.Adressbuchmanager.GetNodeList("Adressbuch", "Pfad")
            For i As Integer = 0 To DirectoryList.Count - 1
                AdressbuchpfadeListe.Add(New Tobit.Adressbuch(DirectoryList(i)))
                AdressbuchpfadeListe(i).AdressenAuslesen(lDavidRoot.Text, config.entschlüsseln(config.GetValue("User")), config.entschlüsseln(config.GetValue("Pw")))
                GC.Collect()
            Next
            ' The filled list is cloned into AdressbuchListe in one assignment, so readers never
            ' see it half built.
            AdressbuchListe = AdressbuchpfadeListe.Clone
            AdressbuchpfadeListe.Clear()
            GC.Collect()
            config.Open()
            ' An interval of 0 makes a single pass. A value such as 0.5 reloads every 30 minutes.
            If CType(config.GetValue("interval"), Double) <> 0 Then
                Thread.Sleep(TimeSpan.FromHours(CType(config.GetValue("interval"), Double)))
            Else
                Exit Do
            End If
        Loop
    End Sub
    
#Region "Beim Schließen der Anwendung"
    ''' <summary>
    ''' Stops the background thread and writes the whole history to the "log" file, newest first,
    ''' replacing its contents.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' A second instance closes before its start has run, with nothing to stop or write.
        If config Is Nothing Then Return
        Adressenaktuallisieren.Abort()
        config.Open()
        Dim historySchreiber As System.IO.StreamWriter
        If config.GetValue("log") <> "" Then
            Try
                historySchreiber = System.IO.File.CreateText(config.GetValue("log"))
                For i As Integer = 0 To lbHistory.Items.Count - 1
                    historySchreiber.WriteLine(lbHistory.Items(i))
                Next
            Catch ex As Exception
                MsgBox("Fehler beim Speichern der History.", MsgBoxStyle.Information, "Info")
            Finally
                If historySchreiber IsNot Nothing Then
                    historySchreiber.Close()
                End If
            End Try
        End If
    End Sub
#End Region
#Region "Adressbuch Button"
    ''' <summary>
    ''' The reload thread is aborted while the address book dialog is open. A new thread is started
    ''' afterwards, so edited books are read again after the 5 s wait.
    ''' </summary>
    Private Sub btnAdressbuch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdressbuch.Click
        Dim frmAdressbuch As New frmAdressbuch
        Adressenaktuallisieren.Abort()
        frmAdressbuch.ShowDialog()
        Adressenaktuallisieren = New Thread(AddressOf Adressaktualisieren)
        Adressenaktuallisieren.Start()
    End Sub
#End Region
#Region "Server Stoppen Button"
    ''' <summary>
    ''' Stopping disables both the polling timer and the address reload. The start button then
    ''' creates a fresh thread, because an aborted thread cannot be restarted.
    ''' </summary>
    Private Sub btnDienstStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDienstStop.Click
        tDatencheck.Enabled = False
        Adressenaktuallisieren.Abort()
        lbHistory.Items.Insert(0, Now & " ----- Server wurde gestoppt -----")
        btnDienstStart.Enabled = True
        btnDienstStop.Enabled = False
    End Sub
#End Region
#Region "Server Starten Button"
    Private Sub btnDienstStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDienstStart.Click
        tDatencheck.Enabled = True
        Adressenaktuallisieren = New Thread(AddressOf Adressaktualisieren)
        lbHistory.Items.Insert(0, Now & " ----- Server wurde gestartet -----")
        Adressenaktuallisieren.Start()
        btnDienstStart.Enabled = False
        btnDienstStop.Enabled = True
    End Sub
#End Region
#Region "Sucheadressen"
    ''' <summary>
    ''' Tries each loaded address book in list order and stops at the first whose sucheNummer
    ''' returns True. When none does, an empty Adressbuch is called with True as the last argument.
    ''' Each call gets the output folder and the licensed value.
    ''' </summary>
    Sub sucheNummer(ByVal Nummer As String, ByVal Nebenstelle As String)
        ' Creates the output folder first, so each address book can write into it.
        Directory.CreateDirectory(tbTapiPfad.Text & "Call-ID Pure")
        For i As Integer = 0 To AdressbuchListe.Count - 1
            If AdressbuchListe(i).sucheNummer(Nummer, Nebenstelle, tbTapiPfad.Text & "Call-ID Pure", lUser.Text, False) Then
                GC.Collect()
                Exit Sub
            End If
        Next
        Dim leeresAdressbuch As New Tobit.Adressbuch
        leeresAdressbuch.sucheNummer(Nummer, Nebenstelle, tbTapiPfad.Text & "Call-ID Pure", CType(lUser.Text, Integer), True)
    End Sub
#End Region
#Region "Lizenz Checker"
    ''' <summary>
    ''' Rewrites the license text to Call-ID Pure.data on each tick and then prunes the numbered
    ''' folders the same way as at start-up.
    ''' </summary>
    Private Sub tLizenzchecker_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tLizenzchecker.Tick
        Try
            If Directory.Exists(tbTapiPfad.Text & "Call-ID Pure") = False Then
                Directory.CreateDirectory(tbTapiPfad.Text & "Call-ID Pure")
            End If
            Dim LizenzSchreiber As System.IO.StreamWriter
            LizenzSchreiber = File.CreateText(tbTapiPfad.Text & "Call-ID Pure\Call-ID Pure.data")
            LizenzSchreiber.WriteLine(TextBox1.Text)
            LizenzSchreiber.Close()
            tDatencheck.Enabled = True
        Catch ex As Exception
            ' While the file cannot be written, call polling stays off. Only the first such
            ' failure is logged, because Fehler stays True until the next start.
            tDatencheck.Enabled = False
            If Fehler = False Then
                lbHistory.Items.Insert(0, Now & " " & ex.Message)
                Fehler = True
            End If
        End Try
        Try
            Dim Verzeichnisse As String() = Directory.GetDirectories(tbTapiPfad.Text & "Call-ID Pure\")
            Dim Pfadteile As String()
            Dim DirectoryString As String
            For Each DirectoryString In Verzeichnisse
                Pfadteile = DirectoryString.Split("\"c, "/"c)
                If CType(Pfadteile(Pfadteile.Length - 1), Integer) > CType(lUser.Text, Integer) Then
                    Directory.Delete(DirectoryString, True)
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub
#End Region
#Region "Einstellungen Button"
    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnSettings.Click
        Dim frmSettings As New frmSettings
        frmSettings.ShowDialog()
    End Sub
#End Region
#Region "Übernehmen Lizenz Button"
    ''' <summary>
    ''' Rechecks the typed license at once. The text reaches the data file on the next license-timer
    ''' tick.
    ''' </summary>
    Private Sub btnÜbernehmen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnÜbernehmen.Click
        lUser.Text = Lizenz.checkLizenz(TextBox1.Text)
        If CType(lUser.Text, Double) = 0 Then
            ErrorProvider1.SetError(lUser, "Lizenz ist ungültig oder ihre Demoversion ist abgelaufen.")
        Else
            ErrorProvider1.SetError(lUser, "")
        End If
    End Sub
#End Region
#Region "Löschen History Button"
    Private Sub btnHistorydel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnHistorydel.Click
        lbHistory.Items.Clear()
    End Sub
#End Region
#Region "Speichern History Button"
    Private Sub btnHistorySave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHistorySave.Click
        Dim historySchreiber As System.IO.StreamWriter
        ' Saves a copy of the current history, newest first, to a file the user chooses; it does
        ' not change the "log" file.
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK And SaveFileDialog1.FileName <> "" Then
            config.Open()
            Try
                historySchreiber = System.IO.File.CreateText(SaveFileDialog1.FileName)
                For i As Integer = 0 To lbHistory.Items.Count - 1
                    historySchreiber.WriteLine(lbHistory.Items(i))
                Next
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                If historySchreiber IsNot Nothing Then
                    historySchreiber.Close()
                End If
            End Try
        End If
    End Sub
#End Region
#Region "Button Beenden"
    Private Sub btnEnde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnde.Click
        Me.Close()
    End Sub
#End Region
#Region "Minimieren Button des Program Controls"
    ''' <summary>
    ''' Minimizing through the panel hides the window like the minimize button. It also zeroes the
    ''' opacity, which the tray double-click restores.
    ''' </summary>
    Private Sub NicePanel1_Minimizing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles NicePanel1.Minimizing
        Me.Visible = False
        Me.Opacity = 0
    End Sub
#End Region
    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
    End Sub

    ''' <summary>
    ''' A double-click on the panel shows or hides the call folder path box.
    ''' </summary>
    Private Sub Panel1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.DoubleClick
        tbTapiPfad.Visible = Not tbTapiPfad.Visible
    End Sub
End Class
