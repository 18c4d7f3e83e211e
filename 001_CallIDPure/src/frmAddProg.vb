' Lets the user choose a program file path and blanks attribute boxes still showing their
' placeholder text, and takes its panel style from Form1.
Imports PureComponents.NicePanel

Public Class frmAddProg

    Private Sub XpButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles XpButton1.Click
        ' Cancelling the dialog leaves the path box unchanged.
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            tbPfad.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub XpButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles XpButton2.Click
        ' Boxes the user never touched end up empty rather than holding their hint text.
        If cbAtr1.Text = "Attribut 1" Then cbAtr1.Text = ""
        If cbAtr2.Text = "Attribut 2" Then cbAtr2.Text = ""
        If cbAtr3.Text = "Attribut 3" Then cbAtr3.Text = ""
    End Sub

    Private Sub NicePanel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NicePanel1.Click

    End Sub

    Private Sub frmAddProg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reads the style through Form1's default instance, so both panels look alike.
        Me.NicePanel1.Style = My.Forms.Form1.NicePanel1.Style
    End Sub
End Class
