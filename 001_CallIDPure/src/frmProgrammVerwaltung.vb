''' <summary>
''' Edits the program list as a tree and saves it through Programme. On load it reloads that data
''' and fills the tree and the first context-menu item from it. The add, rename and delete handlers
''' change only the tree, and only XpButton8 writes the tree back.
''' </summary>
Public Class frmProgrammVerwaltung


    Private Sub frmProgrammVerwaltung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.NicePanel1.Style = Form1.NicePanel1.Style
        ' Reloading first makes the tree and the menu show the current data.
        Programme.ReLoad()
        Programme.FillTreeView(Me.tvBaum)
        Programme.FillMenu(Me.cmTest.MenuItems(0))
    End Sub

    Private Sub XpButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XpButton8.Click
        Programme.SaveTreeView(Me.tvBaum)
    End Sub

    Private Sub XpButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XpButton5.Click
        Dim MyNewProg As New frmAddProg
        MyNewProg.NicePanel1.Style = NicePanel1.Style
        MyNewProg.NicePanel1.Style.ContainerStyle.FocusItemBackColor = Color.White
        If MyNewProg.ShowDialog = DialogResult.OK Then
            Dim NewNode As TreeNode
            ' The new entry goes under the first root node, so the tree must not be empty. Its
            ' children are the name, the path and an "Attribute" node holding the three attribute
            ' texts.
            NewNode = Me.tvBaum.Nodes.Item(0).Nodes.Add(MyNewProg.tbName.Text)
            NewNode.Nodes.Add(MyNewProg.tbName.Text)
            NewNode.Nodes.Add(MyNewProg.tbPfad.Text)
            NewNode = NewNode.Nodes.Add("Attribute")
            NewNode.Nodes.Add(MyNewProg.cbAtr1.Text)
            NewNode.Nodes.Add(MyNewProg.cbAtr2.Text)
            NewNode.Nodes.Add(MyNewProg.cbAtr3.Text)
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        MyNewProg.Dispose()

    End Sub

    Private Sub XpButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XpButton6.Click
        If Me.tvBaum.SelectedNode IsNot Nothing Then Me.tvBaum.SelectedNode.BeginEdit()
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        If Me.tvBaum.SelectedNode Is Nothing Then Exit Sub
        If Me.tvBaum.SelectedNode.Parent IsNot Nothing Then
            ' Only direct children of a "Programme" node can be deleted, so the name, path and
            ' attribute sub-nodes stay.
            If Me.tvBaum.SelectedNode.Parent.Text = "Programme" Then
                If MsgBox("Soll der Menüpunkt wirklich entfernt werden?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Bitte bestätigen") = MsgBoxResult.Yes Then
                    Me.tvBaum.SelectedNode.Remove()
                End If
            End If
        End If
    End Sub

    Private Sub XpButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XpButton9.Click
        Me.Close()
    End Sub

    Private Sub NicePanel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NicePanel1.Click

    End Sub

End Class
