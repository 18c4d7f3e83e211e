Public Class frmmsn
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region
    Dim Tabelle As New DataTable
    Private Sub XpButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XpButton1.Click
        Dim Row As DataRow = Tabelle.NewRow()
        Row(0) = Me.tbMsn.Text
        Row(1) = Me.tbName.Text
        Tabelle.Rows.Add(Row)
        Me.DataGrid1.DataSource = Tabelle
    End Sub

    Private Sub frmmsn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Column order matters: index 0 holds the MSN and index 1 the name, here and when saving.
        Tabelle.Columns.Add("MSN")
        Tabelle.Columns.Add("Name")
        Me.NicePanel1.Style = Form1.NicePanel1.Style
        config.Open()
        If config.GetValue("msncount") > 0 Then
            For i As Integer = 0 To config.GetValue("msncount") - 1
                Dim Row As DataRow = Tabelle.NewRow()
                Row(0) = config.GetValue("msn" & i)
                Row(1) = config.GetValue("name" & i)
                Tabelle.Rows.Add(Row)
            Next
        End If
        ' The list is read-only; without AllowNew, Mono's DataGrid edits no row of an empty table.
        Tabelle.DefaultView.AllowNew = False
        Me.DataGrid1.DataSource = Tabelle

    End Sub

    Private Sub XpButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XpButton3.Click
        config.Open()
        For i As Integer = 0 To Tabelle.Rows.Count - 1
            config.SetValue("msn" & i, Tabelle.Rows(i)(0))
            config.SetValue("name" & i, Tabelle.Rows(i)(1))
        Next
        ' Loading reads only keys below msncount, so entries left from a longer earlier list are
        ' ignored, not deleted.
        config.SetValue("msncount", Tabelle.Rows.Count)
        config.Save()
        ' The active list becomes this same table object, and only after saving.
        MsnTabelle = Tabelle
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without writing anything, so the edits are dropped.
    ''' </summary>
    Private Sub XpButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XpButton4.Click
        Me.Close()
    End Sub

    Private Sub XpButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XpButton2.Click
        ' Only a current row of a filled list is removed: under Mono an empty list still reports
        ' CurrentRowIndex 0, so the table's rows are counted too.
        If Me.DataGrid1.CurrentRowIndex > -1 And Tabelle.Rows.Count > 0 Then
            ' The grid counts rows in the order it shows, which a click on a column header sorts.
            Tabelle.Rows.Remove(Tabelle.DefaultView(Me.DataGrid1.CurrentRowIndex).Row)
        End If
    End Sub

    Private Sub NicePanel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NicePanel1.Click

    End Sub
End Class
