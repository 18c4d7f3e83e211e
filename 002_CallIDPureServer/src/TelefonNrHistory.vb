''' <summary>
''' Suppresses repeated reports of the same caller. Each TelefonNrHistory remembers a number, an
''' extension and its creation time, and TelfonNrHistoryListe asks each entry whether an incoming
''' pair repeats within 10 seconds of that entry's creation, and replaces the entry once it is
''' older.
''' </summary>
Public Class TelefonNrHistory
    Private _Nummer As String
    Private _Zeit As Date
    Private _Nebenstelle As String
    Public Sub New(ByVal Nummer As String, ByVal Nebenstelle As String)
        _Nummer = Nummer
        _Nebenstelle = Nebenstelle
        _Zeit = Now

    End Sub
    Public Function IsNumber(ByVal Nummer As String, ByVal Nebenstelle As String) As Integer
        ' Returns -1 for a different pair, 0 for a repeat within 10 seconds, and 1 for a repeat
        ' after that.
        If Nummer = _Nummer And Nebenstelle = _Nebenstelle Then
            Dim Abstand As New TimeSpan(Now.Ticks - _Zeit.Ticks)
            If Abstand.TotalSeconds > 10 Then
                Return 1
            Else
                Return 0
            End If
        Else
            Return -1
        End If
    End Function
End Class

Public Class TelfonNrHistoryListe
    Private _Liste As New ArrayList

    ''' <summary>
    ''' The 10-second window counts from the first sighting, not the latest one. A pair seen at 0 s
    ''' gives True, at 8 s gives False, and at 11 s gives True and a recreated entry.
    ''' </summary>
    Public Function IsNeueNummer(ByVal Nummer As String, ByVal Nebenstelle As String) As Boolean
        For i = 0 To _Liste.Count - 1
            Select Case _Liste(i).IsNumber(Nummer, Nebenstelle)
                Case -1
                    'Nummer mit Nebenstelle stimmen nicht überein...
                Case 0
                    Return False
                Case 1
                    _Liste.RemoveAt(i)
                    _Liste.Add(New TelefonNrHistory(Nummer, Nebenstelle))
                    Return True

            End Select
        Next
        _Liste.Add(New TelefonNrHistory(Nummer, Nebenstelle))
        Return True
    End Function

End Class
