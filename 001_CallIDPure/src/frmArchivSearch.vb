' A dialog that shows the server's archives as a tree and loads each level only when it is needed.
' On load it logs on, adds one root node holding the child archives' full paths, and logs off.
' Selecting a node that has no children rebuilds that node's path from the tree, logs on again,
' and adds the matching archive's children under it. Each server access opens and closes its own
' session. On close, the selected node is kept in the tree's Tag.
Imports DvApi32

Partial Public Class frmArchivSearch
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

    ''' <summary>
    ''' Raises Button1's Click, so this button behaves exactly like Button1.
    ''' </summary>
    Private Sub XpButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles XpButton1.Click
        Me.Button1.PerformClick()
    End Sub

    Private Sub XpButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles XpButton2.Click
        Me.Button2.PerformClick()
    End Sub

    Private Sub frmArchivSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Copies the look of the main form's panel so the dialog matches it.
        Me.NicePanel1.Style = Form1.NicePanel1.Style
        ' The form stays hidden while the server is queried. If logon fails, the dialog closes.
        Me.Visible = False
        Dim objDvApi As DvApi32.DavidAPI
        Dim objDvAccount As DvApi32.Account
        Dim testArchive As DvApi32.Archive
        Dim adbook As DvApi32.AddressBook
        Dim adcat As DvApi32.AddressCategories

        Try
            objDvApi = CreateObject("DVOBJAPILib.DvISEAPI")
            objDvApi.LoginOptions = DvLoginOptions.DvAutoLogon
            objDvAccount = objDvApi.Logon()
        Catch ex As Exception
            MsgBox("Es konnte keine Verbindung zum David-Server aufgebaut werden.", vbOKOnly + vbCritical, "Fehlermeldung")
            ' Closing here ends the dialog before any tree is built.
            Me.Close()
            Exit Sub
        End Try
        testArchive = objDvAccount.GetSpecialArchive(DvApi32.DvArchiveTypes.DvArchive)
        adbook = objDvAccount.GlobalAddressBook
        adcat = adbook.AddressCategories()
        Me.TreeView1.Nodes.Clear()
        Dim nodeArch As TreeNode
        ' The root node's text is the account's root, not an archive path. The selection handler
        ' leaves it out of the paths it builds.
        nodeArch = TreeView1.Nodes.Add(objDvAccount.DavidRoot)
        Dim i As Integer
        For i = 0 To testArchive.Archives.Count - 1
            nodeArch.Nodes.Add(testArchive.Archives.Item(i).FullPath)
        Next
        objDvAccount.Logoff()
        Me.Visible = True
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim objDvApi As DvApi32.DavidAPI
        Dim objDvAccount As DvApi32.Account
        Dim testArchive As DvApi32.Archive
        Dim adbook As DvApi32.AddressBook
        Dim adcat As DvApi32.AddressCategories
        Dim i As Integer
        Dim strpath As String = ""
        Dim nodeArch As TreeNode
        nodeArch = e.Node
        'Überprüfen ob Eintrag zusätzliche Nodes hat
        If nodeArch.GetNodeCount(False) = 0 Then
            'Infos zusammensammeln um Archivdaten von Server holen zu können
            Do
                ' Example: root R, child X, selected grandchild Y. The loop yields "Y/" and then
                ' "X/Y/", and stops at R without adding it. Only a selected root gives "R/".
                strpath = nodeArch.Text & "/" & strpath
                If Not (nodeArch.Parent Is Nothing) Then
                    nodeArch = nodeArch.Parent
                End If
            Loop While Not (nodeArch.Parent Is Nothing)

            'Verbindung zum David-Server herstellen
            Try
                objDvApi = CreateObject("DVOBJAPILib.DvISEAPI")
                objDvApi.LoginOptions = DvLoginOptions.DvAutoLogon
                objDvAccount = objDvApi.Logon()
            Catch ex As Exception
                MsgBox("Es konnte keine Verbindung zum David-Server aufgebaut werden.", vbOKOnly + vbCritical, "Fehlermeldung")
                ' No session exists yet, so there is nothing to log off.
                Exit Sub
            End Try
            'Archiv anhand des Pfades erstellen
            Try
                testArchive = objDvAccount.GetArchive(strpath)
            Catch ex2 As Exception
                MsgBox(ex2.Message)
                ' The session is already open, so it is closed before leaving.
                objDvAccount.Logoff()
                Exit Sub
            End Try

            adbook = objDvAccount.GlobalAddressBook
            adcat = adbook.AddressCategories()
            Dim nodeArch2 As TreeNode
            nodeArch2 = e.Node
            For i = 0 To testArchive.Archives.Count - 1
                ' Levels below the first are added by display name, while the first level uses
                ' full paths.
                nodeArch2.Nodes.Add(testArchive.Archives.Item(i).DisplayName)
            Next
            objDvAccount.Logoff()
        End If


    End Sub

    Private Sub frmArchivSearch_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Under Mono the tree forgets its selection when the closed dialog's window is destroyed, so
        ' the Tag keeps the selected node for the caller.
        TreeView1.Tag = TreeView1.SelectedNode
    End Sub

    Private Sub NicePanel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NicePanel1.Click

    End Sub
End Class
