Imports System.IO
Imports DvApi32

''' <summary>
''' The main window: picks up the caller-info files that the server writes for this workplace, shows
''' the caller and opens the other windows from its context menu.
''' </summary>
Public Class Form1

    ' The Tapi folder below the groupware root, found as the server finds it, e.g. "…\Clients\Windows\Tapi\".
    Private Tapipfad As String = ""
    Friend Historie As New frmAnrufHistory

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NicePanel1.HeaderText = Version
        config.Open()
        ' The same keys that frmmsn saves: msncount, then msn<i> and name<i>.
        MsnTabelle.Columns.Add("MSN")
        MsnTabelle.Columns.Add("Name")
        For i As Integer = 0 To CInt(config.GetValue("msncount")) - 1
            MsnTabelle.Rows.Add(config.GetValue("msn" & i), config.GetValue("name" & i))
        Next
        Programme.Load(Application.StartupPath & "\Programme.xml")
        Programme.FillMenu(miProgramme)
        ' The call-back of frmAnrufHistory reads the number from column 1.
        Historie.anrufhistory.Columns.Add("Zeit")
        Historie.anrufhistory.Columns.Add("Nummer")
        Historie.anrufhistory.Columns.Add("Name")
        ' The list is read-only; without AllowNew, Mono's DataGrid edits no row of an empty table.
        Historie.anrufhistory.DefaultView.AllowNew = False
        Historie.DataGrid1.DataSource = Historie.anrufhistory
        Historie.ltapifax.Text = config.GetValue("tapifax")

        Try
            Dim DvApp As DavidAPI = CreateObject("DVOBJAPILib.DvISEAPI")
            DvApp.LoginOptions = DvLoginOptions.dvLoginNoGuiMode
            Dim userAccount As Account = DvApp.Logon()
            Dim DvArchive As Archive = userAccount.GetSpecialArchive(DvArchiveTypes.dvArcTypeDefault)
            Tapipfad = String.Format("{0}\Clients\Windows\Tapi\", My.Computer.FileSystem.GetParentPath(DvArchive.FullPath))
            userAccount.Logoff()
        Catch ex As Exception
            MsgBox("Diese Funktion wird von Ihren Computer nicht unterstützt wenn kein Infocenter installiert ist.", MsgBoxStyle.Critical, "Fehlermeldung")
        End Try

        ' The server keeps the licence key in the first line of this file.
        Try
            Dim infoReader As StreamReader = File.OpenText(Tapipfad & "Call-ID Pure\Call-ID Pure.data")
            lizenzstring = infoReader.ReadLine
            infoReader.Close()
        Catch ex As Exception
            lizenzstring = ""
        End Try
        If CType(Lizenz.checkLizenz(lizenzstring), Double) = 0 Then
            NicePanel1.FooterText = "Lizenz ist ungültig oder ihre Demoversion ist abgelaufen."
        Else
            tAnrufcheck.Enabled = True
        End If
    End Sub

    Private Sub tAnrufcheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tAnrufcheck.Tick
        AnrufeAbholen()
    End Sub

    ''' <summary>
    ''' Reads and deletes the files "&lt;msn&gt;_&lt;n&gt;.xml" of this workplace (setting "platz") for each MSN
    ''' in MsnTabelle, shows the caller and adds the call to the history.
    ''' </summary>
    Friend Sub AnrufeAbholen()
        config.Open()
        Dim Ordner As String = Tapipfad & "Call-ID Pure\" & config.GetValue("platz") & "\"
        If Not Directory.Exists(Ordner) Then Exit Sub
        For Each Msn As DataRow In MsnTabelle.Rows
            For Each Datei As String In Directory.GetFiles(Ordner, Msn(0) & "_*.xml")
                Adresskarte = New Tobit.Adresskarte1(Datei)
                File.Delete(Datei)
                lName.Text = Adresskarte.Angezeigtername
                lFirma.Text = Adresskarte.Firma
                lNummer.Text = Adresskarte.CallNumber
                lMsn.Text = Msn(1)
                Historie.anrufhistory.Rows.Add(Now, Adresskarte.CallNumber, Adresskarte.Angezeigtername)
                ' Mono's DataGrid does not take in the first row added to an empty table: it is bound again.
                If Historie.anrufhistory.Rows.Count = 1 Then
                    Historie.DataGrid1.DataSource = Nothing
                    Historie.DataGrid1.DataSource = Historie.anrufhistory
                End If
                WindowState = FormWindowState.Normal
                Activate()
            Next
        Next
    End Sub

    Private Sub miAdresskarte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAdresskarte.Click
        If Adresskarte Is Nothing Then Exit Sub
        config.Open()
        Adresskarte.ShowAdress(config.GetValue("dvwin"))
    End Sub

    Private Sub miNotiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miNotiz.Click
        Dim frmNotiz As New Notiz
        frmNotiz.ShowDialog()
    End Sub

    Private Sub miAnrufhistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAnrufhistory.Click
        Historie.ShowDialog()
    End Sub

    Private Sub miMsn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMsn.Click
        Dim frmMsnVerwaltung As New frmmsn
        frmMsnVerwaltung.ShowDialog()
    End Sub

    Private Sub miAnrufinfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAnrufinfo.Click
        Dim frmInfo As New frmAnrufinfo
        frmInfo.ShowDialog()
    End Sub

    Private Sub miProgrammverwaltung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miProgrammverwaltung.Click
        Dim frmVerwaltung As New frmProgrammVerwaltung
        frmVerwaltung.ShowDialog()
        Programme.FillMenu(miProgramme)
    End Sub

    Private Sub miVideo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miVideo.Click
        Dim frmVideoFenster As New frmVideo
        frmVideoFenster.Show()
    End Sub

    Private Sub miBeenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miBeenden.Click
        Me.Close()
    End Sub
End Class
