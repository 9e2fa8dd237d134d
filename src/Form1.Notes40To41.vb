' Saves the note typed into two day boxes of the calendar form to the AXEND table when a box loses
' focus. Each handler opens its own Connessione and looks up rows by three values: a day read from
' a companion control (g41 or g42), the month in Label1 and the year in Label2. Depending on
' whether a row exists and whether the trimmed box text is blank, it then updates, deletes or
' inserts. The two handlers share no state beyond the form's controls and the table, and each
' closes its connection at the end.
Imports System.Data.OleDb
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The day used as the key comes from g41's trimmed text, not from this box, so the note is
    ''' tied to whatever day g41 shows when focus leaves.
    ''' </summary>
    Private Sub _txtDay_40_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_40.LostFocus
        Dim CN As New Connessione
        Dim CMD As OleDbCommand
        Dim RSET As OleDbDataReader
        Dim SQL As String
        CN.Apri()
        Try
            ' OleDb binds the ? placeholders by position and ignores the @ names, so the
            ' AddWithValue calls must follow the order of the placeholders.
            SQL = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            CMD = New OleDbCommand(SQL, CN.connessione)
            CMD.Parameters.AddWithValue("@giorno", g41.Text.Trim)
            CMD.Parameters.AddWithValue("@mese", Label1.Text)
            CMD.Parameters.AddWithValue("@anno", Label2.Text)
            RSET = CMD.ExecuteReader
            ' The result of Read is ignored; the branch rests on HasRows, which is true when any
            ' row matched. The lookup does not filter on casella, so a row saved from another box
            ' for the same date also counts.
            RSET.Read()
            If RSET.HasRows = True Then
                ' The test is on the trimmed text, as stored. A box holding only spaces therefore
                ' deletes the row.
                If _txtDay_40.Text.Trim <> "" Then
                    ' This changes the note of every row with this day, month and year, not only
                    ' the row this box inserted; @note is added first because its ? comes first.
                    Dim sqlupdate As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim MyCommand As OleDbCommand = New OleDbCommand(sqlupdate, CN.connessione)
                    MyCommand.Parameters.AddWithValue("@note", _txtDay_40.Text.Trim)
                    MyCommand.Parameters.AddWithValue("@giorno", g41.Text.Trim)
                    MyCommand.Parameters.AddWithValue("@mese", Label1.Text)
                    MyCommand.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim quantità As Integer = MyCommand.ExecuteNonQuery
                    RSET.Close()
                    ' Exit Try skips the insert below and goes straight to CN.Chiudi.
                    Exit Try
                Else
                    ' Example: the box is cleared to three spaces and a row exists for day 12, so
                    ' the trimmed text is empty and every row for day 12 of that month and year is
                    ' removed.
                    Dim sqldelete As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim MyCommand As OleDbCommand = New OleDbCommand(sqldelete, CN.connessione)
                    MyCommand.Parameters.AddWithValue("@giorno", g41.Text.Trim)
                    MyCommand.Parameters.AddWithValue("@mese", Label1.Text)
                    MyCommand.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim quantità As Integer = MyCommand.ExecuteNonQuery
                    RSET.Close()
                    Exit Try
                End If
            End If
            ' This is reached only when no row matched, so a blank box has nothing to save and
            ' nothing is written.
            If _txtDay_40.Text.Trim = "" Then
                RSET.Close()
                Exit Try
            End If
            ' casella is stored as a fixed literal naming this box; neither lookup reads it back.
            Dim comandoa As String = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_40')"
            Dim MyCommand1 As OleDbCommand = New OleDbCommand(comandoa, CN.connessione)
            MyCommand1.Parameters.AddWithValue("@giorno", g41.Text.Trim)
            MyCommand1.Parameters.AddWithValue("@mese", Label1.Text)
            MyCommand1.Parameters.AddWithValue("@anno", Label2.Text)
            MyCommand1.Parameters.AddWithValue("@note", _txtDay_40.Text.Trim)
            Dim quantità1 As Integer = MyCommand1.ExecuteNonQuery
            RSET.Close()
        Catch ex As Exception
            ' Any database error is shown to the user and then swallowed; CN.Chiudi after End Try
            ' still runs.
            MessageBox.Show(ex.Message)

        End Try
        CN.Chiudi()
    End Sub

    ''' <summary>
    ''' Same flow as the handler above, but the day key is read from g42.
    ''' </summary>
    Private Sub _txtDay_41_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_41.LostFocus
        Dim CN As New Connessione
        Dim CMD As OleDbCommand
        Dim RSET As OleDbDataReader
        Dim SQL As String
        CN.Apri()
        Try
            SQL = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            CMD = New OleDbCommand(SQL, CN.connessione)
            CMD.Parameters.AddWithValue("@giorno", g42.Text.Trim)
            CMD.Parameters.AddWithValue("@mese", Label1.Text)
            CMD.Parameters.AddWithValue("@anno", Label2.Text)
            RSET = CMD.ExecuteReader
            RSET.Read()

            If RSET.HasRows = True Then
                If _txtDay_41.Text.Trim <> "" Then
                    Dim sqlupdate As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim MyCommand As OleDbCommand = New OleDbCommand(sqlupdate, CN.connessione)
                    MyCommand.Parameters.AddWithValue("@note", _txtDay_41.Text.Trim)
                    MyCommand.Parameters.AddWithValue("@giorno", g42.Text.Trim)
                    MyCommand.Parameters.AddWithValue("@mese", Label1.Text)
                    MyCommand.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim quantità As Integer = MyCommand.ExecuteNonQuery
                    RSET.Close()
                    Exit Try
                Else
                    Dim sqldelete As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim MyCommand As OleDbCommand = New OleDbCommand(sqldelete, CN.connessione)
                    MyCommand.Parameters.AddWithValue("@giorno", g42.Text.Trim)
                    MyCommand.Parameters.AddWithValue("@mese", Label1.Text)
                    MyCommand.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim quantità As Integer = MyCommand.ExecuteNonQuery
                    RSET.Close()
                    Exit Try
                End If
            End If
            If _txtDay_41.Text.Trim = "" Then
                RSET.Close()
                Exit Try
            End If
            ' The row is tagged with '_txtDay_41' in casella.
            Dim comandoa As String = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_41')"
            Dim MyCommand1 As OleDbCommand = New OleDbCommand(comandoa, CN.connessione)
            MyCommand1.Parameters.AddWithValue("@giorno", g42.Text.Trim)
            MyCommand1.Parameters.AddWithValue("@mese", Label1.Text)
            MyCommand1.Parameters.AddWithValue("@anno", Label2.Text)
            MyCommand1.Parameters.AddWithValue("@note", _txtDay_41.Text.Trim)
            Dim quantità1 As Integer = MyCommand1.ExecuteNonQuery
            RSET.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
        ' Runs after every path through the Try, including Exit Try and a caught error.
        CN.Chiudi()
    End Sub


End Class
