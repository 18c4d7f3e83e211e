Namespace My
    ' The start: My.MyApplication runs the application with Form1 as its main window.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Call_ID_Pure.Form1
        End Sub
    End Class
End Namespace
