''' <summary>
''' Holds process-wide shared state: the version label, a DataTable, a config manager reading the
''' executable's .config file, the license text and an address card.
''' </summary>
Module mConstanten

    Public Const Version As String = "Call-ID Pure 4.0"

    Public MsnTabelle As New DataTable
    Public Programme As New Call_ID_Pure.FenneFen.Programme
    Public config As New configmanager(Application.ExecutablePath & ".config")
    Public lizenzstring As String
    Public Adresskarte As Tobit.Adresskarte1

End Module
