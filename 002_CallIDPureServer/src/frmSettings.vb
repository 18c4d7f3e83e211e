''' <summary>
''' Edits the application's settings, which are kept in a config file beside the executable, and
''' runs two actions against the COM API created from "DVOBJAPILib.DvISEAPI". The Load handler
''' creates the configmanager and copies each key into a control, and the checkbox handlers enable
''' the inputs that belong to each option. The Save button reopens the same manager, writes every
''' control back and saves. Credentials are read through config.entschlüsseln and written through
''' config.verschlüsseln. The test button logs on with the typed, unsaved credentials, and the info
''' button writes a form entry into an archive and then clears the InfoDatei flag so the button
''' stays disabled across restarts.
''' </summary>
Public Class frmSettings

    ''' <summary>
    ''' Created only in the Load handler and shared by the save and create-info handlers, so those
    ''' handlers depend on Load having run first.
    ''' </summary>
    Dim config As configmanager

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    'Speicherort für Logfile festlegen
    Private Sub btnDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDir.Click
        ' Only an OK result copies the chosen full path into the text box; Cancel leaves the old
        ' path. Nothing is written to the config until Save is clicked.
        If sfdDialog.ShowDialog = DialogResult.OK Then
            tbLogPfad.Text = sfdDialog.FileName
        End If
    End Sub

    ' Einstellungen laden
    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The path is the executable path with ".config" appended, so for C:\App\Server.exe the
        ' file is C:\App\Server.exe.config.
        config = New configmanager(Application.ExecutablePath & ".config")
        config.Open()
        ' An interval of 0 stands for "address refresh off", because Save writes 0 whenever the
        ' checkbox is cleared. Any other value, e.g. 15, turns the checkbox on and puts 15 into
        ' nudTime.
        If Me.config.GetValue("interval") = 0 Then
            Me.chbAdressakt.Checked = False
            Me.nudTime.Value = 0
        Else
            Me.chbAdressakt.Checked = True
            Me.nudTime.Value = Me.config.GetValue("interval")
        End If
        Me.tbLogPfad.Text = Me.config.GetValue("log")
        ' The config values are assigned straight to Boolean and numeric properties, so they rely
        ' on implicit conversion of whatever GetValue returns.
        Me.cbMiniStart.Checked = Me.config.GetValue("mini")
        ' When login is off, the user and password boxes are not filled and keep their designer
        ' contents.
        If Not CBool(Me.config.GetValue("UserLogin")) Then
            Me.chbBenutzer.Checked = False
        Else
            Me.chbBenutzer.Checked = True
            ' Stored values go through config.entschlüsseln, mirroring the config.verschlüsseln
            ' call in Save. Changing either method means changing both, or existing entries will
            ' no longer read back.
            Me.tbUserName.Text = Me.config.entschlüsseln(Me.config.GetValue("User"))
            Me.tbUserPW.Text = Me.config.entschlüsseln(Me.config.GetValue("Pw"))
        End If
        Me.chbZHinzufügen.Checked = Me.config.GetValue("ZHinzufügen")
        Me.nudZEntfernen.Value = Me.config.GetValue("ZEntfernen")
        Me.tbZeichenkette.Text = Me.config.GetValue("Zeichen")
        ' The button is enabled only while the InfoDatei flag is still true. btnCreateInfo_Click
        ' sets the flag to false after it succeeds.
        Me.btnCreateInfo.Enabled = Me.config.GetValue("InfoDatei")

    End Sub

    'Einstellungen speichern
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Open is called again before the writes, and Save after them. This uses the instance
        ' created in Load, which must already exist.
        Me.config.Open()
        If Me.chbAdressakt.Checked Then
            ' nudTime is stored only when the checkbox is on. Otherwise 0 is written, whatever the
            ' spinner shows, which keeps the 0-means-off rule that Load relies on.
            Me.config.SetValue("interval", Me.nudTime.Value)
        Else
            Me.config.SetValue("interval", 0)
        End If
        Me.config.SetValue("log", Me.tbLogPfad.Text)
        Me.config.SetValue("mini", Me.cbMiniStart.Checked)
        Me.config.SetValue("UserLogin", Me.chbBenutzer.Checked)
        Me.config.SetValue("ZEntfernen", Me.nudZEntfernen.Value)
        Me.config.SetValue("ZHinzufügen", Me.chbZHinzufügen.Checked)
        Me.config.SetValue("Zeichen", Me.tbZeichenkette.Text)
        ' The username and password are stored only while user login is checked. When it is
        ' unchecked, both keys are overwritten with empty strings instead of keeping the old
        ' values.
        If Me.chbBenutzer.Checked Then
            Me.config.SetValue("User", Me.config.verschlüsseln(Me.tbUserName.Text))
            Me.config.SetValue("Pw", Me.config.verschlüsseln(Me.tbUserPW.Text))
        Else
            Me.config.SetValue("User", "")
            Me.config.SetValue("Pw", "")
        End If
        ' The button's current Enabled state is written back, so saving settings never re-enables
        ' the info button once it has been disabled.
        Me.config.SetValue("InfoDatei", Me.btnCreateInfo.Enabled)
        Me.config.Save()

    End Sub

    'Enablen fürs Adressinterval aktivieren 
    Private Sub chbAdressakt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbAdressakt.CheckedChanged
        ' Panel1 holds the interval input, so the interval can only be edited while address
        ' refresh is checked.
        Me.Panel1.Enabled = chbAdressakt.Checked
    End Sub

    'Enablen für die Tobit Accountdaten
    Private Sub chbBenutzer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbBenutzer.CheckedChanged
        ' Panel2 holds the account inputs, which can only be edited while user login is checked.
        Me.Panel2.Enabled = chbBenutzer.Checked
    End Sub

    'TestLogin durchführen
    Private Sub btnAccTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccTest.Click
        ' Works directly on the text box contents, so credentials can be checked before they are
        ' saved.
        Dim account As DvApi32.Account
        Dim Api As DvApi32.DavidAPI
        Try
            ' The object is created late-bound by its ProgID, so the component must be registered
            ' on the machine. A failure here also lands in the Catch below.
            Api = CreateObject("DVOBJAPILib.DvISEAPI")
            ' The option is set before Logon so that the logon runs with dvLoginNoProfile.
            Api.LoginOptions = DvApi32.DvLoginOptions.dvLoginNoProfile
            ' Logon is called with the typed name and password and the "AUTH" argument. The
            ' account is logged off at once, because the logon only serves as a test.
            account = Api.Logon("", Me.tbUserName.Text, Me.tbUserPW.Text, "", "", "AUTH")
            account.Logoff()
        Catch ex As Exception
            ' Every exception, including a failure to create the COM object, is reported with the
            ' same wrong-credentials message, and the success message is skipped.
            MsgBox("Login fehlgeschlagen, Benutzername oder Passwort fehlerhaft.")
            Exit Sub
        End Try
        MsgBox("Login erfolgreich.")

    End Sub

    ''' <summary>
    ''' The string field is editable only while adding characters is enabled.
    ''' </summary>
    Private Sub chbZHinzufügen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbZHinzufügen.CheckedChanged
        If Me.chbZHinzufügen.Checked = False Then
            Me.Label6.Enabled = False
            Me.tbZeichenkette.Enabled = False
        Else
            Me.Label6.Enabled = True
            Me.tbZeichenkette.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Logs on with empty name and password, not the stored credentials. It creates an entry in the
    ''' "Ressourcen/Formulare/Applikationen" archive whose content is an HTML form, attaches V.jpg,
    ''' saves it, and only then marks the job as done in the config.
    ''' </summary>
    Private Sub btnCreateInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateInfo.Click

        ' The account starts as Nothing so the Catch block can tell whether Logon returned before
        ' the failure.
        Dim mAccount As DvApi32.Account = Nothing
        Dim Api As DvApi32.IApplication
        Dim Archive As DvApi32.Archive = Nothing
        Dim MessageItem As DvApi32.IMessageItem2 = Nothing
        Dim felder(3, 1) As String

        Try
            'Object erzeugen
            Api = CreateObject("DVOBJAPILib.DvISEAPI")
            'Einloggen
            mAccount = Api.Logon("", "", "", "", "", "AUTH")

            Archive = mAccount.GetArchive("Ressourcen/Formulare/Applikationen")
            ' The entry is created as a received mail, and the fields below set it as received and
            ' give it a fixed sender name and display name.
            MessageItem = Archive.CreateArchiveEntry(DvApi32.DvItemTypes.dvitReceivedMail)
            MessageItem.Subject = "Info"
            MessageItem.Fields("Received").Value = True
            MessageItem.Fields("SRFrom").Value = "Call-ID Pure"
            MessageItem.Fields("SRFromDisplay").Value = "Call-ID Pure"

            ' The content starts with a ##windowsize…## directive line, followed by an HTML form.
            ' The input names (first, Name, firma, Strasse, PLZ, ORT, no1, ziel, komentar) are
            ' reused as ##name## placeholders in the textarea and the DFML blocks. Each DFML
            ' block's name attribute (call, adresse, mitarbeiter, ksenden, attach) matches a
            ' button name in the form, so renaming a field or button means changing both places.
            MessageItem.Fields("Content").Value = "##windowsize=680,370 nomenu nobuttons noscroll fixed##" & vbCrLf & _
                "<html>" & vbCrLf & _
                "<head>" & vbCrLf & _
                "<title>Anruferinfo</title>" & vbCrLf & _
                "<meta http-equiv=""Content-Type"" content=""text/html; charset=iso-8859-1"">" & vbCrLf & _
                "</head>" & vbCrLf & _
                "<form>" & vbCrLf & _
                "" & vbCrLf & _
                "" & vbCrLf & _
                "<style type=""text/css"">" & vbCrLf & _
                "" & vbCrLf & _
                "<!--" & vbCrLf & _
                "textarea { " & vbCrLf & _
                "background-color : #FFFFFF; color : #000000; " & vbCrLf & _
                "font-family : Verdana, Arial, Helvetica, sans-serif; " & vbCrLf & _
                "font-size : 9px; " & vbCrLf & _
                "font-weight : normal; " & vbCrLf & _
                "border-color : #000000; " & vbCrLf & _
                "border-top-width : 1px; " & vbCrLf & _
                "border-right-width : 1px; " & vbCrLf & _
                "border-bottom-width : 1px; " & vbCrLf & _
                "border-left-width : 1px; " & vbCrLf & _
                "text-indent : 0px;" & vbCrLf & _
                "}" & vbCrLf & _
                "a:link {" & vbCrLf & _
                "font-family : Verdana, Arial, Helvetica, sans-serif;" & vbCrLf & _
                "font-size : 9px;" & vbCrLf & _
                "font-weight : bold;" & vbCrLf & _
                "color : black;" & vbCrLf & _
                "text-decoration : none;" & vbCrLf & _
                "}" & vbCrLf & "SELECT {" & vbCrLf & _
                "background-color : #FFFFFF;" & vbCrLf & _
                "color : ;" & vbCrLf & _
                "font-family : Verdana, Arial, Helvetica, sans-serif;" & vbCrLf & _
                "font-size : 9px;" & vbCrLf & _
                "font-weight : normal;" & vbCrLf & _
                "border-color : #000000;" & vbCrLf & _
                "border-top-width : 1px;" & vbCrLf & _
                "border-right-width : 1px;" & vbCrLf & _
                "border-bottom-width : 1px;" & vbCrLf & _
                "border-left-width : 1px;" & vbCrLf & _
                "}" & vbCrLf & _
                "INPUT {" & vbCrLf & _
                "background-color : #white;" & vbCrLf & _
                "color : #000000;" & vbCrLf & _
                "font-family : Verdana, Arial, Helvetica, sans-serif;" & vbCrLf & _
                "font-size : 9px;" & vbCrLf & _
                "font-weight : normal;" & vbCrLf & _
                "border-color : #000000;" & vbCrLf & _
                "border-top-width : 1px;" & vbCrLf & _
                "border-right-width : 1px;" & vbCrLf & _
                "border-bottom-width : 1px;" & vbCrLf & _
                "border-left-width : 1px;" & vbCrLf & _
                "text-indent : 2px;" & vbCrLf & _
                "}" & vbCrLf & _
                "-->" & vbCrLf & _
                "</style>" & vbCrLf & _
                "<style type=""text/css""></style>" & vbCrLf & _
                "<body bgcolor=""#333366"" text=""#000000"">" & vbCrLf & _
                "<table width=""650"" border=""0"" align=""center"" bgcolor=""#FFFFFF"">" & vbCrLf & _
                "<tr><td>&nbsp;&nbsp;&nbsp;##graphic=V.jpg##</td></tr>" & vbCrLf & _
                "<tr>" & vbCrLf & _
                "<td>" & vbCrLf & _
                "<table width=""619"" border=""0"" align=""center"" bgcolor=""#E8E8E8"">" & vbCrLf & _
                "<tr>" & vbCrLf & _
                "<td>" & vbCrLf & _
                "<table width=""380"" border=""0"">" & vbCrLf & _
                "<tr>" & vbCrLf & _
                "<td width=""80"" valign=""top""><font face=""Verdana, Arial, Helvetica, sans-serif"" size=""2""><b><font color=""#000000"">Anrufinfo</font></b></font></td>" & vbCrLf & _
                "<td width=""51"" valign=""top"">&nbsp;</td>" & vbCrLf & _
                "<td width=""74""> " & vbCrLf & _
                "<div align=""right""></div>" & vbCrLf & _
                "</td>" & vbCrLf & _
                "</tr>" & vbCrLf & _
                "</table>" & vbCrLf & _
                "<hr>" & vbCrLf & _
                "<table width=""601"" border=""0"">" & vbCrLf & _
                "<tr> " & vbCrLf & _
                "<td width=""51""><b><font face=""Verdana, Arial, Helvetica, sans-serif"" size=""1"" color=""#000000"">Vorname:</font></b></td>" & vbCrLf & _
                "<td width=""239""><b> " & vbCrLf & _
                "<input type=""text"" name=""first"" size=""44"" value="""">" & vbCrLf & _
                "</b></td>" & vbCrLf & _
                "<td width=""130""><b><font face=""Verdana, Arial, Helvetica, sans-serif"" size=""1"" color=""#000000"">Angerufene " & vbCrLf & _
                "Nummer :</font></b></td>" & vbCrLf & _
                "<td width=""163"">" & vbCrLf & _
                "<input type=""text"" name=""msn"">" & vbCrLf & _
                "</td>" & vbCrLf & _
                "</tr>" & vbCrLf & _
                "<tr> " & vbCrLf & _
                "<td width=""51""><b><font face=""Verdana, Arial, Helvetica, sans-serif"" size=""1"" color=""#000000"">Name:</font></b></td>" & vbCrLf & _
                "<td width=""239""><b> " & vbCrLf & _
                "<input type=""text"" name=""Name"" size=""44"" value="""">" & vbCrLf & _
                "</b></td>" & vbCrLf & _
                "<td rowspan=""5"" valign=""top"" colspan=""2""> " & vbCrLf & _
                "<p> " & vbCrLf & _
                "<textarea name=""komentar"" wrap=""VIRTUAL"" cols=""50"" rows=""6"">" & vbCrLf & _
                "Anruf von Nr.: ##no1##" & vbCrLf & _
                "Name: ##first## ##Name##" & vbCrLf & _
                "Strasse: ##Strasse## " & vbCrLf & _
                "Ort: ##PLZ## ##ORT##" & vbCrLf & _
                "</textarea>" & vbCrLf & _
                "</p>" & vbCrLf & _
                "<p><font face=""Verdana, Arial, Helvetica, sans-serif"" size=""1""><b>An:</b></font> " & vbCrLf & _
                "<input type=""button""  value=""Adresse"" name=""mitarbeiter"">" & vbCrLf & _
                "<input type=input name=""ziel"" value="""" alt=""Hier bitte die eMailadresse eintragen oder mit einem Klick auf das Symbol eine Adresse ausw&auml;hlen."" style=width:160 id=input>" & vbCrLf & _
                "</p>" & vbCrLf & _
                "</td>" & vbCrLf & _
                "</tr>" & vbCrLf & _
                "<tr> " & vbCrLf & _
                "<td width=""51""><b><font face=""Verdana, Arial, Helvetica, sans-serif"" size=""1"" color=""#000000"">Firma:</font></b></td>" & vbCrLf & _
                "<td width=""239""><b> " & vbCrLf & _
                "<input type=""text"" name=""firma"" size=""44"" value="""">" & vbCrLf & _
                "</b></td>" & vbCrLf & _
                "</tr>" & vbCrLf & _
                "<tr> " & vbCrLf & _
                "<td width=""51""><b><font size=""1"" face=""Verdana, Arial, Helvetica, sans-serif"" color=""#000000"">Stra&szlig;e: " & vbCrLf & _
                "</font></b></td>" & vbCrLf & _
                "<td width=""239""><b> " & vbCrLf & _
                "<input type=""text"" name=""Strasse"" size=""44"">" & vbCrLf & _
                "</b></td>" & vbCrLf & _
                "</tr>" & vbCrLf & _
                "<tr> " & vbCrLf & _
                "<td width=""51""><b><font size=""1"" face=""Verdana, Arial, Helvetica, sans-serif"" color=""#000000"">PLZ/Ort:" & vbCrLf & _
                "</font></b></td>" & vbCrLf & _
                "<td width=""239""><b> " & vbCrLf & _
                "<input type=""text"" name=""PLZ"" size=""8"">" & vbCrLf & _
                "<input type=""text"" name=""ORT"" size=""33"">" & vbCrLf & _
                "</b></td>" & vbCrLf & _
                "</tr>" & vbCrLf & _
                "<tr> " & vbCrLf & _
                "<td width=""51""><b><font size=""1"" face=""Verdana, Arial, Helvetica, sans-serif"" color=""#000000"">Telefon:</font></b></td>" & vbCrLf & _
                "<td width=""239""><b> " & vbCrLf & _
                "<input type=""text"" name=""no1"" size=""32"">" & vbCrLf & _
                "<input type=""button"" name=""call"" value=""Anrufen"">" & vbCrLf & _
                "</b></td>" & vbCrLf & _
                "</tr>" & vbCrLf & _
                "<tr> " & vbCrLf & _
                "<td width=""51"">&nbsp;</td>" & vbCrLf & _
                "<td width=""239""> " & vbCrLf & _
                "<input type=""button"" name=""adresse"" value=""Adresse erzeugen"">" & vbCrLf & _
                "</td>" & vbCrLf & _
                "<td colspan=""2""> " & vbCrLf & _
                "<input type=button name=""ksenden"" value=""Senden"" id=button style=width:100>" & vbCrLf & _
                "&nbsp;&nbsp;&nbsp;" & vbCrLf & _
                "<input type=button name=""attach"" value=""Dateianhang"" style=width:100>" & vbCrLf & _
                "</td>" & vbCrLf & _
                "</tr>" & vbCrLf & _
                "</table>" & vbCrLf & _
                "<hr>" & vbCrLf & _
                "</td>" & vbCrLf & _
                "</tr>" & vbCrLf & _
                "</table>" & vbCrLf & _
                "</td>" & vbCrLf & _
                "</tr>" & vbCrLf & _
                "<tr>" & vbCrLf & _
                "<td><font face=""Verdana, Arial, Helvetica, sans-serif"" size=""1"" color=""#333333""><br>" & vbCrLf & _
                "Copyright &copy; 2003 Example Software " & vbCrLf & _
                "Ltd.</font></td>" & vbCrLf & _
                "</tr>" & vbCrLf & _
                "</table>" & vbCrLf & _
                "<div align=""center""></div>" & vbCrLf & _
                "<div id=""navtxt"" class=""navtext"" style=""position:absolute; top:100px; left:20px; visibility:hidden""></div>" & vbCrLf & _
                "</body>" & vbCrLf & _
                "</html>" & vbCrLf & _
                "</form>" & vbCrLf & _
                "<DFML name=call option=noclose>" & vbCrLf & _
                "@@dataformat tmail" & vbCrLf & _
                "@@number ##no1##" & vbCrLf & _
                "@@connect" & vbCrLf & _
                "@@userhold no" & vbCrLf & _
                "@@from ##ectfrom##" & vbCrLf & _
                "</DFML>" & vbCrLf & _
                "<dfml name=adresse option=buildaddress> " & vbCrLf & _
                "[ADR_Angezeigter_name,ADR_Vorname,ADR_Nachname,ADR_Firma,ADR_strasse,ADR_ORT,ADR_PLZ,ADR_Tel_geschaeftlich,]" & vbCrLf & _
                "##Name##, ##first##;##first##;##Name##;##firma##;##Strasse##;##ORT##;##PLZ##;##no1##" & vbCrLf & _
                "</DFML>" & vbCrLf & _
                "<dfml name=mitarbeiter option=nosend option=noclose>" & vbCrLf & _
                "##dialog type=address destination=ziel##</dfml>" & vbCrLf & _
                "<dfml name=ksenden>" & vbCrLf & _
                "@@dataformat EMAIL" & vbCrLf & _
                "@@to ##ziel##" & vbCrLf & _
                "@@betreff Anrufinfo von ##first## ##name##" & vbCrLf & _
                "Gesprächsnotiz:" & vbCrLf & _
                "" & vbCrLf & _
                "##komentar##" & vbCrLf & _
                "</dfml>" & vbCrLf & _
                "<DFML name=attach option=nosend option=noclose>" & vbCrLf & _
                "##DIALOG type=attachment destination=ksenden##" & vbCrLf & _
                "</DFML>"

            ' The file is taken from the application's startup folder and attached under the name
            ' "V.jpg", which the ##graphic=V.jpg## placeholder in the content refers to. Both
            ' names must stay the same.
            MessageItem.Attachments.Add(Application.StartupPath & "\V.jpg", "V.jpg")
            MessageItem.Save()

            mAccount.Logoff()

            ' The flag is cleared and saved only after the entry is saved and the account is
            ' logged off. A failure at any earlier step leaves InfoDatei true, so the button stays
            ' available to try again.
            Me.btnCreateInfo.Enabled = False
            Me.config.Open()
            Me.config.SetValue("InfoDatei", Me.btnCreateInfo.Enabled)
            Me.config.Save()

        Catch ex As Exception
            ' The exception text is shown as is, and the account is logged off only if Logon had
            ' already returned one.
            MsgBox(ex.Message)
            If Not mAccount Is Nothing Then
                mAccount.Logoff()
            End If
        End Try

    End Sub
End Class
