Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the note in _txtDay_3 for the day shown in g04 each time the box loses focus, even if
    ''' the text has not changed. An existing row is updated, a cleared box deletes the row, and a
    ''' new non-empty note is inserted.
    ''' </summary>
    Private Sub _txtDay_3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_3.LostFocus
        ' Every focus loss creates a new Connessione. Its connessione member is passed to each
        ' OleDbCommand below, so all commands in one call use that one connection. The form keeps
        ' nothing between calls, and the other handlers in this class each build their own
        ' connection the same way.
        Dim bridge As New Connessione
        ' Apri is called outside the Try, so a failure while opening the connection is not caught
        ' by this handler.
        bridge.Apri()
        Try
            ' A row is keyed by the day from g04 plus the month and year labels. The SELECT,
            ' UPDATE and DELETE all match on these three values, so every row for that day is
            ' updated or deleted together.
            Dim Sql As String = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            ' The three ? placeholders are bound by position. The parameters below must be added
            ' in the same order as the WHERE clause lists them: Giorno, then mese, then anno.
            Dim comando1 As OleDbCommand = New OleDbCommand(Sql, bridge.connessione)
            ' Only the day text is trimmed; the month and year labels are passed as they stand.
            ' All three values are sent as strings.
            comando1.Parameters.AddWithValue("@giorno", g04.Text.Trim)
            comando1.Parameters.AddWithValue("@mese", Label1.Text)
            comando1.Parameters.AddWithValue("@anno", Label2.Text)
            ' SELECT * returns every column, but no column value is ever read. The reader only
            ' serves to find out whether this day already has a stored note.
            Dim rdr1 As OleDbDataReader = comando1.ExecuteReader()
            ' Four outcomes follow from two tests. With a row and text, the note is updated. With
            ' a row and a blank box, the row is deleted. With no row and text, a row is inserted.
            ' With no row and a blank box, nothing is written.
            rdr1.Read()
            ' HasRows reports whether the SELECT matched any row, whatever the Read call above
            ' returned. It alone decides between update or delete and insert.
            If rdr1.HasRows Then
                ' A box holding only spaces counts as cleared, like an empty one.
                If Not _txtDay_3.Text.Trim = "" Then
                    Dim sqlUp As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando2Up As OleDbCommand = New OleDbCommand(sqlUp, bridge.connessione)
                    ' OLE DB binds ? placeholders by position, not by name, and the @ names are
                    ' only labels. The note must be added first to match SET [note] = ?, which
                    ' comes before the three WHERE placeholders.
                    comando2Up.Parameters.AddWithValue("@note", _txtDay_3.Text.Trim)
                    comando2Up.Parameters.AddWithValue("@giorno", g04.Text.Trim)
                    comando2Up.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2Up.Parameters.AddWithValue("@anno", Label2.Text)
                    ' casella is not part of the WHERE clause, so any row with the same day, month
                    ' and year is overwritten, whichever box first wrote it. For example, if g04
                    ' and another day label both showed 12 under the same month and year labels,
                    ' both boxes would read and write the same row.
                    Dim rowUp As Integer = comando2Up.ExecuteNonQuery()
                    ' Each branch closes rdr1 itself, after its own write has run. Nothing after
                    ' the If closes it, so any new branch added here must close it too.
                    rdr1.Close()
                Else
                    ' Clearing the box removes the day's row instead of storing an empty note.
                    Dim sqlDel As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando2Del As OleDbCommand = New OleDbCommand(sqlDel, bridge.connessione)
                    comando2Del.Parameters.AddWithValue("@giorno", g04.Text.Trim)
                    comando2Del.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2Del.Parameters.AddWithValue("@anno", Label2.Text)
                    ' The DELETE takes no note parameter, only the three key values, in the same
                    ' order as the SELECT uses them.
                    Dim rowDel As Integer = comando2Del.ExecuteNonQuery()
                    rdr1.Close()
                End If
            Else
                ' As above, a box holding only spaces inserts nothing.
                If Not _txtDay_3.Text.Trim = "" Then
                    ' casella is written as a literal control name inside the SQL, not as a
                    ' parameter, so renaming the box leaves older rows with the former name. It is
                    ' set only on insert, and the lookup and update never read it.
                    Dim sqlIns As String = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_3')"
                    ' The stored note is the trimmed text, but the box itself is not rewritten.
                    ' For example, '  pay rent ' is saved as 'pay rent' while the box still shows
                    ' the spaces.
                    Dim comando2 As OleDbCommand = New OleDbCommand(sqlIns, bridge.connessione)
                    ' Parameters follow the column list order giorno, mese, anno, note. Moving
                    ' @note earlier would store the note text in giorno.
                    comando2.Parameters.AddWithValue("@giorno", g04.Text.Trim)
                    comando2.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2.Parameters.AddWithValue("@anno", Label2.Text)
                    comando2.Parameters.AddWithValue("@note", _txtDay_3.Text.Trim)
                    ' This is reached only when the SELECT found no row and the trimmed note is
                    ' not empty. One focus loss therefore inserts at most one row for this day.
                    Dim rowsAffected2 As Integer = comando2.ExecuteNonQuery()
                    rdr1.Close()
                Else
                    ' The box is empty and there is no stored row, so nothing is written.
                    rdr1.Close()
                End If
            End If
        Catch ex As Exception
            ' Any database error is shown and swallowed, so execution still reaches the Chiudi
            ' call below.
            MessageBox.Show(ex.Message)
        End Try
        ' Chiudi is the counterpart of the Apri call above. It runs once per focus loss, after the
        ' Try, whether the write finished or the Catch reported an error.
        bridge.Chiudi()
    End Sub


    ''' <summary>
    ''' Same steps as _txtDay_3_LostFocus, with the day taken from g05 and casella written as
    ''' '_txtDay_4'.
    ''' </summary>
    Private Sub _txtDay_4_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_4.LostFocus
        ' Each focus loss from _txtDay_4 builds and opens its own connection here and hands it to
        ' Chiudi at the end. No command or reader is shared with the other boxes.
        Dim bridge As New Connessione
        bridge.Apri()
        Try
            Dim Sql As String = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            Dim comando1 As OleDbCommand = New OleDbCommand(Sql, bridge.connessione)
            ' g05 supplies the day for _txtDay_4. Every handler here reads the day label numbered
            ' one above its box: box 3 uses g04, box 4 uses g05, and so on up to box 12 with g13.
            ' A day label showing ' 9 ' is sent as '9'.
            comando1.Parameters.AddWithValue("@giorno", g05.Text.Trim)
            comando1.Parameters.AddWithValue("@mese", Label1.Text)
            comando1.Parameters.AddWithValue("@anno", Label2.Text)
            Dim rdr1 As OleDbDataReader = comando1.ExecuteReader()
            rdr1.Read()
            ' Worked cases for this box: a stored row and the text 'dentist' give an UPDATE. A
            ' stored row and a blank box give a DELETE. No row and some text give an INSERT tagged
            ' '_txtDay_4'. No row and a blank box write nothing.
            If rdr1.HasRows Then
                If Not _txtDay_4.Text.Trim = "" Then
                    Dim sqlUp As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando2Up As OleDbCommand = New OleDbCommand(sqlUp, bridge.connessione)
                    ' The note goes first here as well, to match the positional UPDATE
                    ' placeholders.
                    comando2Up.Parameters.AddWithValue("@note", _txtDay_4.Text.Trim)
                    comando2Up.Parameters.AddWithValue("@giorno", g05.Text.Trim)
                    comando2Up.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2Up.Parameters.AddWithValue("@anno", Label2.Text)
                    ' ExecuteNonQuery returns the number of rows changed. If several rows share
                    ' this day, month and year, all of them receive the same note.
                    Dim rowUp As Integer = comando2Up.ExecuteNonQuery()
                    rdr1.Close()
                Else
                    ' Once the row is removed, the next focus loss on this box, if it is still
                    ' blank, finds no row and takes the branch that writes nothing.
                    Dim sqlDel As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando2Del As OleDbCommand = New OleDbCommand(sqlDel, bridge.connessione)
                    comando2Del.Parameters.AddWithValue("@giorno", g05.Text.Trim)
                    comando2Del.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2Del.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rowDel As Integer = comando2Del.ExecuteNonQuery()
                    rdr1.Close()
                End If
            Else
                If Not _txtDay_4.Text.Trim = "" Then
                    ' The literal '_txtDay_4' must match this handler's box. Copying the handler
                    ' for another box means changing the day label, the text box and this literal
                    ' together.
                    Dim sqlIns As String = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_4')"
                    Dim comando2 As OleDbCommand = New OleDbCommand(sqlIns, bridge.connessione)
                    comando2.Parameters.AddWithValue("@giorno", g05.Text.Trim)
                    comando2.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2.Parameters.AddWithValue("@anno", Label2.Text)
                    comando2.Parameters.AddWithValue("@note", _txtDay_4.Text.Trim)
                    Dim rowsAffected2 As Integer = comando2.ExecuteNonQuery()
                    rdr1.Close()
                Else
                    rdr1.Close()
                End If
            End If
        Catch ex As Exception
            ' The message box shows the exception's own text. The handler then returns normally,
            ' so the focus change that raised LostFocus goes ahead.
            MessageBox.Show(ex.Message)
        End Try
        bridge.Chiudi()
    End Sub

    ''' <summary>
    ''' Same steps as _txtDay_3_LostFocus, with the day taken from g06 and casella written as
    ''' '_txtDay_5'.
    ''' </summary>
    Private Sub _txtDay_5_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_5.LostFocus
        ' _txtDay_5 gets its own Connessione for each focus loss. The connection is opened before
        ' the Try, and every statement below runs on it.
        Dim bridge As New Connessione
        bridge.Apri()
        Try
            Dim Sql As String = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            Dim comando1 As OleDbCommand = New OleDbCommand(Sql, bridge.connessione)
            ' g06 is the day label paired with _txtDay_5. The rest of the key comes from Label1
            ' and Label2, the same month and year labels that every handler in this class reads.
            comando1.Parameters.AddWithValue("@giorno", g06.Text.Trim)
            comando1.Parameters.AddWithValue("@mese", Label1.Text)
            comando1.Parameters.AddWithValue("@anno", Label2.Text)
            Dim rdr1 As OleDbDataReader = comando1.ExecuteReader()
            rdr1.Read()
            ' The choice rests only on whether a row exists and whether the trimmed box is empty.
            ' The stored note is never compared with the box, so an unchanged note is still
            ' written again by the UPDATE.
            If rdr1.HasRows Then
                If Not _txtDay_5.Text.Trim = "" Then
                    Dim sqlUp As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando2Up As OleDbCommand = New OleDbCommand(sqlUp, bridge.connessione)
                    ' The note goes first here as well, to match the positional UPDATE
                    ' placeholders.
                    comando2Up.Parameters.AddWithValue("@note", _txtDay_5.Text.Trim)
                    comando2Up.Parameters.AddWithValue("@giorno", g06.Text.Trim)
                    comando2Up.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2Up.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rowUp As Integer = comando2Up.ExecuteNonQuery()
                    rdr1.Close()
                Else
                    Dim sqlDel As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    ' The DELETE key is built from g06 again, the same label the lookup read, so
                    ' it removes exactly the rows that made HasRows true.
                    Dim comando2Del As OleDbCommand = New OleDbCommand(sqlDel, bridge.connessione)
                    comando2Del.Parameters.AddWithValue("@giorno", g06.Text.Trim)
                    comando2Del.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2Del.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rowDel As Integer = comando2Del.ExecuteNonQuery()
                    rdr1.Close()
                End If
            Else
                If Not _txtDay_5.Text.Trim = "" Then
                    ' The insert columns are giorno, mese, anno, note, then casella. The four ?
                    ' take the parameters in the order they are added below. casella is written as
                    ' text in the SQL rather than as a placeholder, so it needs no parameter.
                    Dim sqlIns As String = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_5')"
                    Dim comando2 As OleDbCommand = New OleDbCommand(sqlIns, bridge.connessione)
                    comando2.Parameters.AddWithValue("@giorno", g06.Text.Trim)
                    comando2.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2.Parameters.AddWithValue("@anno", Label2.Text)
                    comando2.Parameters.AddWithValue("@note", _txtDay_5.Text.Trim)
                    Dim rowsAffected2 As Integer = comando2.ExecuteNonQuery()
                    rdr1.Close()
                Else
                    ' With no row and a blank box, the SELECT is the only statement this call
                    ' runs.
                    rdr1.Close()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' This runs after both the normal path and the Catch, so each Apri in this handler is
        ' followed by exactly one Chiudi unless Apri itself throws.
        bridge.Chiudi()
    End Sub

    ''' <summary>
    ''' Same steps as _txtDay_3_LostFocus, with the day taken from g08 and casella written as
    ''' '_txtDay_7'.
    ''' </summary>
    Private Sub _txtDay_7_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_7.LostFocus
        ' As in the handlers above, the connection exists only for this call. _txtDay_7 shares no
        ' reader or command with any other box.
        Dim bridge As New Connessione
        bridge.Apri()
        Try
            Dim Sql As String = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            Dim comando1 As OleDbCommand = New OleDbCommand(Sql, bridge.connessione)
            ' _txtDay_7 pairs with g08. If a different label is ever placed above this box, the
            ' change must be made in the lookup, the UPDATE, the DELETE and the INSERT: four
            ' places in all.
            comando1.Parameters.AddWithValue("@giorno", g08.Text.Trim)
            comando1.Parameters.AddWithValue("@mese", Label1.Text)
            comando1.Parameters.AddWithValue("@anno", Label2.Text)
            Dim rdr1 As OleDbDataReader = comando1.ExecuteReader()
            rdr1.Read()
            ' HasRows is read after Read has already moved to the first row, and it still reports
            ' true when the SELECT matched.
            If rdr1.HasRows Then
                ' Input made only of spaces, such as '   ', trims to an empty string. When a row
                ' exists, it takes the delete branch.
                If Not _txtDay_7.Text.Trim = "" Then
                    Dim sqlUp As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando2Up As OleDbCommand = New OleDbCommand(sqlUp, bridge.connessione)
                    ' The note goes first here as well, to match the positional UPDATE
                    ' placeholders.
                    comando2Up.Parameters.AddWithValue("@note", _txtDay_7.Text.Trim)
                    comando2Up.Parameters.AddWithValue("@giorno", g08.Text.Trim)
                    comando2Up.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2Up.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rowUp As Integer = comando2Up.ExecuteNonQuery()
                    rdr1.Close()
                Else
                    ' When the stored row was written by a different box with the same day label,
                    ' this DELETE removes it as well, because casella plays no part in the match.
                    Dim sqlDel As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando2Del As OleDbCommand = New OleDbCommand(sqlDel, bridge.connessione)
                    comando2Del.Parameters.AddWithValue("@giorno", g08.Text.Trim)
                    comando2Del.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2Del.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rowDel As Integer = comando2Del.ExecuteNonQuery()
                    rdr1.Close()
                End If
            Else
                If Not _txtDay_7.Text.Trim = "" Then
                    ' Rows inserted from this box carry '_txtDay_7' in casella. None of the
                    ' statements in this class filter on that value.
                    Dim sqlIns As String = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_7')"
                    Dim comando2 As OleDbCommand = New OleDbCommand(sqlIns, bridge.connessione)
                    comando2.Parameters.AddWithValue("@giorno", g08.Text.Trim)
                    comando2.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2.Parameters.AddWithValue("@anno", Label2.Text)
                    comando2.Parameters.AddWithValue("@note", _txtDay_7.Text.Trim)
                    Dim rowsAffected2 As Integer = comando2.ExecuteNonQuery()
                    rdr1.Close()
                Else
                    rdr1.Close()
                End If
            End If
        Catch ex As Exception
            ' If the SELECT fails, every write is skipped, because all the branching happens only
            ' after ExecuteReader returns.
            MessageBox.Show(ex.Message)
        End Try
        bridge.Chiudi()
    End Sub

    ''' <summary>
    ''' Same steps as _txtDay_3_LostFocus, with the day taken from g09 and casella written as
    ''' '_txtDay_8'.
    ''' </summary>
    Private Sub _txtDay_8_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_8.LostFocus
        ' _txtDay_8 follows the same lifetime as the other boxes: one Connessione per focus loss,
        ' opened first and closed last.
        Dim bridge As New Connessione
        bridge.Apri()
        Try
            Dim Sql As String = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            Dim comando1 As OleDbCommand = New OleDbCommand(Sql, bridge.connessione)
            ' g09 gives the day for _txtDay_8. To match a stored row, mese and anno must equal
            ' Label1 and Label2 exactly as displayed, including any spaces.
            comando1.Parameters.AddWithValue("@giorno", g09.Text.Trim)
            comando1.Parameters.AddWithValue("@mese", Label1.Text)
            comando1.Parameters.AddWithValue("@anno", Label2.Text)
            Dim rdr1 As OleDbDataReader = comando1.ExecuteReader()
            rdr1.Read()
            ' Example: the day label shows 15, the note box shows 'gym', and no row exists for 15
            ' under the current month and year labels. The insert branch runs and creates one row.
            If rdr1.HasRows Then
                If Not _txtDay_8.Text.Trim = "" Then
                    Dim sqlUp As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando2Up As OleDbCommand = New OleDbCommand(sqlUp, bridge.connessione)
                    ' The note goes first here as well, to match the positional UPDATE
                    ' placeholders.
                    comando2Up.Parameters.AddWithValue("@note", _txtDay_8.Text.Trim)
                    ' The key parameters come after the note here, in Giorno, mese, anno order,
                    ' the same three values the lookup bound.
                    comando2Up.Parameters.AddWithValue("@giorno", g09.Text.Trim)
                    comando2Up.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2Up.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rowUp As Integer = comando2Up.ExecuteNonQuery()
                    rdr1.Close()
                Else
                    Dim sqlDel As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    ' The DELETE statement repeats the SELECT's WHERE clause, so it removes every
                    ' row the lookup could have found for this day.
                    Dim comando2Del As OleDbCommand = New OleDbCommand(sqlDel, bridge.connessione)
                    comando2Del.Parameters.AddWithValue("@giorno", g09.Text.Trim)
                    comando2Del.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2Del.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rowDel As Integer = comando2Del.ExecuteNonQuery()
                    rdr1.Close()
                End If
            Else
                If Not _txtDay_8.Text.Trim = "" Then
                    ' The tag '_txtDay_8' is written only by this statement. A note that already
                    ' exists is updated without touching casella.
                    Dim sqlIns As String = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_8')"
                    Dim comando2 As OleDbCommand = New OleDbCommand(sqlIns, bridge.connessione)
                    comando2.Parameters.AddWithValue("@giorno", g09.Text.Trim)
                    comando2.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2.Parameters.AddWithValue("@anno", Label2.Text)
                    comando2.Parameters.AddWithValue("@note", _txtDay_8.Text.Trim)
                    Dim rowsAffected2 As Integer = comando2.ExecuteNonQuery()
                    rdr1.Close()
                Else
                    rdr1.Close()
                End If
            End If
        Catch ex As Exception
            ' Both a database error and any other exception raised inside the Try end up here, and
            ' the user sees the message text alone.
            MessageBox.Show(ex.Message)
        End Try
        bridge.Chiudi()
    End Sub

    ''' <summary>
    ''' Same steps as _txtDay_3_LostFocus, with the day taken from g10 and casella written as
    ''' '_txtDay_9'.
    ''' </summary>
    Private Sub _txtDay_9_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_9.LostFocus
        ' Tabbing through the day boxes raises LostFocus on each one in turn. For _txtDay_9 that
        ' means a fresh connection and at least one SELECT every time focus leaves it.
        Dim bridge As New Connessione
        bridge.Apri()
        Try
            Dim Sql As String = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            Dim comando1 As OleDbCommand = New OleDbCommand(Sql, bridge.connessione)
            ' g10 supplies the day for _txtDay_9: box 9 reads the label numbered 10.
            comando1.Parameters.AddWithValue("@giorno", g10.Text.Trim)
            comando1.Parameters.AddWithValue("@mese", Label1.Text)
            comando1.Parameters.AddWithValue("@anno", Label2.Text)
            Dim rdr1 As OleDbDataReader = comando1.ExecuteReader()
            rdr1.Read()
            ' Example: a row exists for this day, and the user replaces 'call' with 'call back'.
            ' The UPDATE branch runs, and the row keeps its original casella value.
            If rdr1.HasRows Then
                If Not _txtDay_9.Text.Trim = "" Then
                    Dim sqlUp As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando2Up As OleDbCommand = New OleDbCommand(sqlUp, bridge.connessione)
                    ' The note goes first here as well, to match the positional UPDATE
                    ' placeholders.
                    comando2Up.Parameters.AddWithValue("@note", _txtDay_9.Text.Trim)
                    ' The positions are note, day, month, year. Swapping g10 with the note would
                    ' search for a day equal to the note text and change nothing.
                    comando2Up.Parameters.AddWithValue("@giorno", g10.Text.Trim)
                    comando2Up.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2Up.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rowUp As Integer = comando2Up.ExecuteNonQuery()
                    rdr1.Close()
                Else
                    ' DELETE runs only when a row was found, so clearing a box that never had a
                    ' stored note sends no DELETE.
                    Dim sqlDel As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando2Del As OleDbCommand = New OleDbCommand(sqlDel, bridge.connessione)
                    comando2Del.Parameters.AddWithValue("@giorno", g10.Text.Trim)
                    comando2Del.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2Del.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rowDel As Integer = comando2Del.ExecuteNonQuery()
                    rdr1.Close()
                End If
            Else
                If Not _txtDay_9.Text.Trim = "" Then
                    ' A new row gets giorno from g10, mese and anno from the labels, the trimmed
                    ' note, and the fixed tag '_txtDay_9'.
                    Dim sqlIns As String = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_9')"
                    Dim comando2 As OleDbCommand = New OleDbCommand(sqlIns, bridge.connessione)
                    comando2.Parameters.AddWithValue("@giorno", g10.Text.Trim)
                    comando2.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2.Parameters.AddWithValue("@anno", Label2.Text)
                    comando2.Parameters.AddWithValue("@note", _txtDay_9.Text.Trim)
                    Dim rowsAffected2 As Integer = comando2.ExecuteNonQuery()
                    rdr1.Close()
                Else
                    rdr1.Close()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' The call ends here on every path that gets past Apri, including one where the Catch has
        ' just shown a message.
        bridge.Chiudi()
    End Sub

    ''' <summary>
    ''' Same steps as _txtDay_3_LostFocus, with the day taken from g11 and casella written as
    ''' '_txtDay_10'.
    ''' </summary>
    Private Sub _txtDay_10_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_10.LostFocus
        ' _txtDay_10 gets a connection of its own for this single save. Nothing opened here
        ' outlives the call.
        Dim bridge As New Connessione
        bridge.Apri()
        Try
            Dim Sql As String = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            Dim comando1 As OleDbCommand = New OleDbCommand(Sql, bridge.connessione)
            ' g11 is the day label for _txtDay_10. Only this value is trimmed, so a label reading
            ' '20 ' still matches a row stored with giorno '20'.
            comando1.Parameters.AddWithValue("@giorno", g11.Text.Trim)
            comando1.Parameters.AddWithValue("@mese", Label1.Text)
            comando1.Parameters.AddWithValue("@anno", Label2.Text)
            Dim rdr1 As OleDbDataReader = comando1.ExecuteReader()
            rdr1.Read()
            ' The trimmed box text decides the branch. For example, '\t' typed alone is
            ' whitespace, trims to empty, and counts as a cleared box.
            If rdr1.HasRows Then
                If Not _txtDay_10.Text.Trim = "" Then
                    Dim sqlUp As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando2Up As OleDbCommand = New OleDbCommand(sqlUp, bridge.connessione)
                    ' The note goes first here as well, to match the positional UPDATE
                    ' placeholders.
                    comando2Up.Parameters.AddWithValue("@note", _txtDay_10.Text.Trim)
                    ' The same g11 text used in the lookup is bound again, so the UPDATE changes
                    ' the rows whose presence HasRows reported.
                    comando2Up.Parameters.AddWithValue("@giorno", g11.Text.Trim)
                    comando2Up.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2Up.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rowUp As Integer = comando2Up.ExecuteNonQuery()
                    rdr1.Close()
                Else
                    Dim sqlDel As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando2Del As OleDbCommand = New OleDbCommand(sqlDel, bridge.connessione)
                    comando2Del.Parameters.AddWithValue("@giorno", g11.Text.Trim)
                    comando2Del.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2Del.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rowDel As Integer = comando2Del.ExecuteNonQuery()
                    rdr1.Close()
                End If
            Else
                If Not _txtDay_10.Text.Trim = "" Then
                    ' The casella tag here is '_txtDay_10', the full box name including both
                    ' digits.
                    Dim sqlIns As String = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_10')"
                    Dim comando2 As OleDbCommand = New OleDbCommand(sqlIns, bridge.connessione)
                    comando2.Parameters.AddWithValue("@giorno", g11.Text.Trim)
                    comando2.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2.Parameters.AddWithValue("@anno", Label2.Text)
                    comando2.Parameters.AddWithValue("@note", _txtDay_10.Text.Trim)
                    Dim rowsAffected2 As Integer = comando2.ExecuteNonQuery()
                    rdr1.Close()
                Else
                    ' The reader is still closed when nothing is written, so this path leaves no
                    ' reader open on the connection before Chiudi.
                    rdr1.Close()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        bridge.Chiudi()
    End Sub

    ''' <summary>
    ''' Same steps as _txtDay_3_LostFocus, with the day taken from g12 and casella written as
    ''' '_txtDay_11'.
    ''' </summary>
    Private Sub _txtDay_11_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_11.LostFocus
        ' _txtDay_11 repeats the per-call pattern: a new bridge, Apri, the work inside Try, then
        ' Chiudi.
        Dim bridge As New Connessione
        bridge.Apri()
        Try
            Dim Sql As String = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            Dim comando1 As OleDbCommand = New OleDbCommand(Sql, bridge.connessione)
            ' g12 supplies the day for _txtDay_11, and Label1 and Label2 complete the three-part
            ' key.
            comando1.Parameters.AddWithValue("@giorno", g12.Text.Trim)
            comando1.Parameters.AddWithValue("@mese", Label1.Text)
            comando1.Parameters.AddWithValue("@anno", Label2.Text)
            Dim rdr1 As OleDbDataReader = comando1.ExecuteReader()
            rdr1.Read()
            ' Example: a row exists and the user deletes all the text in the box. The trimmed text
            ' is empty, so the Else branch below issues a DELETE instead of storing an empty note.
            If rdr1.HasRows Then
                If Not _txtDay_11.Text.Trim = "" Then
                    Dim sqlUp As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando2Up As OleDbCommand = New OleDbCommand(sqlUp, bridge.connessione)
                    ' The note goes first here as well, to match the positional UPDATE
                    ' placeholders.
                    comando2Up.Parameters.AddWithValue("@note", _txtDay_11.Text.Trim)
                    comando2Up.Parameters.AddWithValue("@giorno", g12.Text.Trim)
                    comando2Up.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2Up.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rowUp As Integer = comando2Up.ExecuteNonQuery()
                    rdr1.Close()
                Else
                    Dim sqlDel As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando2Del As OleDbCommand = New OleDbCommand(sqlDel, bridge.connessione)
                    comando2Del.Parameters.AddWithValue("@giorno", g12.Text.Trim)
                    comando2Del.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2Del.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rowDel As Integer = comando2Del.ExecuteNonQuery()
                    rdr1.Close()
                End If
            Else
                If Not _txtDay_11.Text.Trim = "" Then
                    ' The key columns are filled in the same order as the lookup bound them,
                    ' followed by the note and the literal '_txtDay_11'.
                    Dim sqlIns As String = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_11')"
                    Dim comando2 As OleDbCommand = New OleDbCommand(sqlIns, bridge.connessione)
                    comando2.Parameters.AddWithValue("@giorno", g12.Text.Trim)
                    comando2.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2.Parameters.AddWithValue("@anno", Label2.Text)
                    comando2.Parameters.AddWithValue("@note", _txtDay_11.Text.Trim)
                    Dim rowsAffected2 As Integer = comando2.ExecuteNonQuery()
                    rdr1.Close()
                Else
                    rdr1.Close()
                End If
            End If
        Catch ex As Exception
            ' After the message the handler still reaches Chiudi, so an error leaves no connection
            ' from this call open past its end.
            MessageBox.Show(ex.Message)
        End Try
        bridge.Chiudi()
    End Sub

    ''' <summary>
    ''' Same steps as _txtDay_3_LostFocus, with the day taken from g13 and casella written as
    ''' '_txtDay_12'.
    ''' </summary>
    Private Sub _txtDay_12_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_12.LostFocus
        ' _txtDay_12 is the highest-numbered box handled in this class, and it follows the same
        ' per-call connection pattern.
        Dim bridge As New Connessione
        bridge.Apri()
        Try
            Dim Sql As String = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            Dim comando1 As OleDbCommand = New OleDbCommand(Sql, bridge.connessione)
            ' g13 gives the day for _txtDay_12, the last pairing in the sequence that runs from
            ' g04 through g13.
            comando1.Parameters.AddWithValue("@giorno", g13.Text.Trim)
            comando1.Parameters.AddWithValue("@mese", Label1.Text)
            comando1.Parameters.AddWithValue("@anno", Label2.Text)
            Dim rdr1 As OleDbDataReader = comando1.ExecuteReader()
            rdr1.Read()
            ' Every note box in this class takes the same four paths. The only differences are the
            ' day label, the text box and the casella literal.
            If rdr1.HasRows Then
                If Not _txtDay_12.Text.Trim = "" Then
                    Dim sqlUp As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando2Up As OleDbCommand = New OleDbCommand(sqlUp, bridge.connessione)
                    ' The note goes first here as well, to match the positional UPDATE
                    ' placeholders.
                    comando2Up.Parameters.AddWithValue("@note", _txtDay_12.Text.Trim)
                    comando2Up.Parameters.AddWithValue("@giorno", g13.Text.Trim)
                    comando2Up.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2Up.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rowUp As Integer = comando2Up.ExecuteNonQuery()
                    rdr1.Close()
                Else
                    ' The rows deleted here are exactly the ones that have this day, month and
                    ' year. Rows for other days in the same month are left alone.
                    Dim sqlDel As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando2Del As OleDbCommand = New OleDbCommand(sqlDel, bridge.connessione)
                    comando2Del.Parameters.AddWithValue("@giorno", g13.Text.Trim)
                    comando2Del.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2Del.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rowDel As Integer = comando2Del.ExecuteNonQuery()
                    rdr1.Close()
                End If
            Else
                If Not _txtDay_12.Text.Trim = "" Then
                    ' The INSERT stores '_txtDay_12' in casella, so the box that first saved a row
                    ' can be told from the stored data.
                    Dim sqlIns As String = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_12')"
                    Dim comando2 As OleDbCommand = New OleDbCommand(sqlIns, bridge.connessione)
                    comando2.Parameters.AddWithValue("@giorno", g13.Text.Trim)
                    comando2.Parameters.AddWithValue("@mese", Label1.Text)
                    comando2.Parameters.AddWithValue("@anno", Label2.Text)
                    comando2.Parameters.AddWithValue("@note", _txtDay_12.Text.Trim)
                    Dim rowsAffected2 As Integer = comando2.ExecuteNonQuery()
                    rdr1.Close()
                Else
                    rdr1.Close()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' The connection closes here after the single write, or after the message when a statement
        ' failed.
        bridge.Chiudi()
    End Sub

End Class
