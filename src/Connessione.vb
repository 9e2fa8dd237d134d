''' <summary>
''' The connection to the notes database: Apri opens DATI.mdb through Module1's Leggi and DATAB,
''' Chiudi closes it.
''' </summary>
Public Class Connessione
    Public connessione As OleDb.OleDbConnection

    Public Sub Apri()
        connessione = New OleDb.OleDbConnection(Leggi & "=" & DATAB)
        connessione.Open()
    End Sub

    Public Sub Chiudi()
        connessione.Close()
    End Sub
End Class
