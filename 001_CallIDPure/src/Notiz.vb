' Stores a subject and note typed into this dialog as a message entry in the user's archive
' through the DvApi32 COM interface. The OK handler copies the text boxes into an Eingaben value
' and passes it to Send, which logs on, has CreateMessage and CreateHTMLBody build the entry,
' saves it, then logs off.
Imports DvApi32

Public Class Notiz
    Public Structure Eingaben
        Public Subject As String
        Public Notiz As String
    End Structure

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim msgNotiz As Eingaben
        msgNotiz = New Eingaben
        msgNotiz.Subject = tbSubject.Text
        msgNotiz.Notiz = tbNotiz.Text

        Try
            Me.Send(msgNotiz)

        Catch ex As Exception
            ' Any failure in Send lands here, and Exit Sub keeps the dialog open so the user can
            ' retry or cancel.
            MsgBox("Notiz konnte nicht erstellt werden.")
            Exit Sub
        End Try
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub Send(ByVal Daten As Eingaben)
        Dim oApp As DvApi32.IApplication
        Dim oAcc As DvApi32.Account
        Dim oMsg As DvApi32.MessageItem2

        oApp = CreateObject("DVOBJAPILib.DvISEApi")
        oAcc = oApp.Logon("", "", "", "", "", "AUTH")
        Try
            oMsg = CreateMessage(Daten, oAcc)

            oMsg.Save()
        Finally
            ' Runs only if Logon returned; a logon failure propagates with no session to release.
            oAcc.Logoff()
        End Try

    End Sub

    Public Function CreateMessage(ByVal Daten As Eingaben, ByVal oAcc As DvApi32.Account) As MessageItem2
        Dim oArchive As DvApi32.Archive

        oArchive = oAcc.GetSpecialArchive(DvArchiveTypes.dvUserArchive)
        CreateMessage = oArchive.CreateArchiveEntry(DvItemTypes.dvMessage)

        With CreateMessage
            .Subject = Daten.Subject
            .Fields("HTML").Value = CreateHTMLBody(Daten)

        End With

    End Function

    Public Function CreateHTMLBody(ByVal Daten As Eingaben) As String
        Return "<html>" & Microsoft.VisualBasic.ControlChars.CrLf & _
                "<body>" & Microsoft.VisualBasic.ControlChars.CrLf & _
                "<b>Notiz:</b> <br />" & Microsoft.VisualBasic.ControlChars.CrLf & _
                System.Net.WebUtility.HtmlEncode(Daten.Notiz) & "<br /><br />" & Microsoft.VisualBasic.ControlChars.CrLf & _
                "</body>" & Microsoft.VisualBasic.ControlChars.CrLf & _
                "</html>"
    End Function

End Class
