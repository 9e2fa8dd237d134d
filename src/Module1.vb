''' <summary>
''' Shared Jet provider text and the DATI.mdb path in the startup folder.
''' </summary>
Module Module1
    Public Leggi As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source"
    Public DATAB As String = Application.StartupPath & "\DATI.mdb"
End Module
