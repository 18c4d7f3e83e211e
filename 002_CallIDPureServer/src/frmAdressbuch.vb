Imports Call_ID_Pure_Server.Xmlerweiterung

''' <summary>
''' Address-book dialog: lists the archive paths in Adressbücher.xml next to the executable, adds and
''' removes paths and writes the list back.
''' </summary>
Public Class frmAdressbuch

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    Private Sub frmAdressbuch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The file is created with an empty root when missing, as Form1.Adressaktualisieren does.
        Dim XmlAdressbuch As New Adressbuchmanager(Application.StartupPath & "\Adressbücher.xml", "Adressbücher", True)
        Adressbuchmanager.Öffnen()
        Adressbuchmanager.GetNodeList_into_Listbox("Adressbuch", "Pfad", lbAdressbuecher, True)
    End Sub

    Private Sub btnHinzufuegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHinzufuegen.Click
        If tbPfad.Text <> "" Then
            lbAdressbuecher.Items.Add(tbPfad.Text)
            tbPfad.Text = ""
        End If
    End Sub

    Private Sub btnEntfernen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEntfernen.Click
        If lbAdressbuecher.SelectedIndex > -1 Then
            lbAdressbuecher.Items.RemoveAt(lbAdressbuecher.SelectedIndex)
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Adressbuchmanager.SpeicherAdressbücher(lbAdressbuecher)
    End Sub
End Class
