Imports System.IO
Public Class frmAnrufHistory
    Inherits System.Windows.Forms.Form
    Public anrufhistory As New DataTable

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

#End Region
    Private Sub XpButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XpButton1.Click
        Dim oemcp As Integer

        ' The job file is encoded with the OEM code page of the current culture rather than the
        ' default UTF-8.
        oemcp = System.Threading.Thread.CurrentThread.CurrentCulture.TextInfo.OEMCodePage

        Dim nummer As String

        ' config.Open is called before each GetValue read, as in the Load handler.
        config.Open()
        ' VB's And does not short-circuit, so both conditions are always evaluated.
        If config.GetValue("nebenstelle") <> "" And DataGrid1.CurrentRowIndex >= 0 Then
            Try
                'Nummer abfragen
                nummer = DataGrid1.Item(DataGrid1.CurrentRowIndex, 1)
                If nummer <> "" And IsNumeric(nummer) = True Then
                    Dim sw As StreamWriter
                    Dim rzufall As New Random
                    Dim rzufall2 As Long
                    ' Next's upper bound is exclusive, so names run from 1000000 to 9999998. They
                    ' are always seven digits and have no extension.
                    rzufall2 = rzufall.Next(1000000, 9999999)

                    ' Append is False, so a file that already has the same random name is
                    ' overwritten.
                    sw = New StreamWriter(ltapifax.Text & "\" & rzufall2, False, System.Text.Encoding.GetEncoding(oemcp))
                    sw.WriteLine("@@DATAFORMAT TMAIL")
                    sw.WriteLine("@@NUMMER " & nummer)
                    sw.WriteLine("@@CONNECT")
                    sw.WriteLine("@@FROM " & config.GetValue("nebenstelle"))
                    sw.WriteLine("@@USERHOLD no")
                    sw.Close()
                    MsgBox("Rückruf wurde erfolgreich an David weitergeleitet, dieser wird Sie in kürze verbinden.", _
                           MsgBoxStyle.Information, "Rückruf")
                Else
                    MsgBox("Die Nummer konnte nicht gewählt werden.", MsgBoxStyle.Information, "Fehler")
                End If


            Catch ex As Exception
                ' Any exception raised by reading the cell or creating and writing the file ends
                ' up here.
                MsgBox("Es trat ein Fehler auf, die Anfrage konnte nicht bearbeitet werden.", MsgBoxStyle.Critical, "Fehler")
            End Try
        Else
            MsgBox("Es wurde in den Call-ID Pure Einstellungen keine Nebenstelle angegeben.", MsgBoxStyle.Information, "Info")
        End If
    End Sub

    Private Sub XpButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XpButton2.Click
        ' Empties the history table. The timer then updates the call button's state.
        anrufhistory.Clear()
    End Sub

    Private Sub DataGrid1_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles DataGrid1.Navigate

    End Sub

    Private Sub DataGrid1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.Click
        If DataGrid1.CurrentRowIndex >= 0 And anrufhistory.Rows.Count > 0 Then
            ' Selecting the current row highlights the whole row the user clicked.
            DataGrid1.Select(DataGrid1.CurrentRowIndex)
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Under Mono an empty table still reports row 0 as current, and selecting it throws.
        If DataGrid1.CurrentRowIndex >= 0 And anrufhistory.Rows.Count > 0 Then
            DataGrid1.Select(DataGrid1.CurrentRowIndex)
        End If

        ' The timer re-checks this on every tick. The call button stays enabled only while the
        ' grid shows a row and an extension is configured.
        If DataGrid1.VisibleRowCount < 1 Or config.GetValue("nebenstelle") = "" Then
            XpButton1.Enabled = False
        Else
            XpButton1.Enabled = True
        End If
    End Sub

    Private Sub frmAnrufHistory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Copies the panel style from Form1's panel so both forms look alike.
        NicePanel1.Style = Form1.NicePanel1.Style
        config.Open()

        ' Sets the button's initial state, which Timer1_Tick later keeps current.
        If config.GetValue("nebenstelle") = "" Or DataGrid1.CurrentRowIndex < 0 Then
            XpButton1.Enabled = False
        End If

    End Sub

    Private Sub NicePanel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NicePanel1.Click

    End Sub
End Class
