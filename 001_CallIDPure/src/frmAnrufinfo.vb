' Lets the user pick a David archive folder and keep its ID in the configuration. The first button
' builds a path from the search dialog's chosen tree node, logs on to turn that path into an
' archive ID, and puts the ID into tbAdressbuch. The second button saves that text under
' AnrufinfoVerzeichniss, which Load reads back.
Imports DvApi32
Public Class frmAnrufinfo

    Private Sub XpButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XpButton1.Click
        Dim x As New frmArchivSearch
        Dim sPath As String
        Dim oNow As TreeNode

        x.NicePanel1.Style = NicePanel1.Style

        If x.ShowDialog = DialogResult.OK Then
            sPath = ""
            ' The chosen node arrives in the tree's Tag. Walking up its parents leaves out the
            ' root, so Root > Inbox > Calls gives "Inbox/Calls/".
            oNow = x.TreeView1.Tag
            Do
                sPath = oNow.Text & "/" & sPath
                oNow = oNow.Parent
            Loop Until oNow Is Nothing OrElse oNow.Parent Is Nothing
            tbAdressbuch.Text = sPath
        End If
        x.Dispose()

        ' This lookup also runs when the dialog was cancelled, using the text already in the box.
        Dim oLogin As DvApi32.Account = Nothing
        Try
            Dim objDvApi32 As DvApi32.DavidAPI = CreateObject("DVOBJAPILib.DvISEAPI")

            ' Set the login option to EXCLUSIVE MODE before connecting
            objDvApi32.LoginOptions = DvApi32.DvLoginOptions.dvLoginOptionsExclusiveModeOnline

            ' we've now logged in to David with some account name and Exclusive mode feature 
            oLogin = objDvApi32.Logon()

            Dim oArchive As DvApi32.Archive = oLogin.GetArchive(tbAdressbuch.Text)
            ' The path is replaced by the archive ID, so the ID is what gets saved.
            tbAdressbuch.Text = oArchive.ID
            oLogin.Logoff()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Log off only if Logon succeeded before the failure.
            If oLogin IsNot Nothing Then
                oLogin.Logoff()
            End If
        End Try

    End Sub

    Private Sub XpButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XpButton2.Click
        config.Open()
        config.SetValue("AnrufinfoVerzeichniss", tbAdressbuch.Text)
        config.Save()
    End Sub

    Private Sub frmAnrufinfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NicePanel1.Style = Form1.NicePanel1.Style
        config.Open()
        tbAdressbuch.Text = config.GetValue("AnrufinfoVerzeichniss")
    End Sub

    Private Sub NicePanel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NicePanel1.Click

    End Sub
End Class
