' Saves free-text notes from the text boxes _txtDay_31 through _txtDay_39 into the AXEND table
' whenever one of them loses focus. Every handler follows the same sequence. It calls Apri on a
' new Connessione and looks up AXEND rows by a key: the day from the g field numbered one higher
' than the box, the month from Label1 and the year from Label2. It then updates, deletes or
' inserts, depending on whether a row exists and whether the trimmed box text is empty. Errors are
' shown in a message box, and Chiudi is called afterwards. The handlers share no state beyond the
' form's controls, so each save stands alone.
Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs whenever focus leaves _txtDay_31, even if the text did not change, so an unchanged
    ''' non-empty note is simply written again. The outcome depends on two things: whether a row
    ''' exists for the key (g32, Label1, Label2) and whether the trimmed box text is empty. A row
    ''' with text gives UPDATE, a row with a blank box gives DELETE, no row with text gives INSERT,
    ''' and no row with a blank box writes nothing. Example: g32 shows ' 5 ', the box holds ' call
    ''' back ' and no row is stored, so the INSERT stores giorno '5', note 'call back' and casella
    ''' '_txtDay_31'.
    ''' </summary>
    Private Sub _txtDay_31_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDay_31.LostFocus
        ' A new Connessione is created for each focus change. Apri is called before any
        ' OleDbCommand is built on obj.connessione, and Chiudi is called once after the Try block.
        Dim obj As New Connessione
        obj.Apri()
        Try
            Dim cm As OleDbCommand
            Dim dr As OleDbDataReader
            Dim sql As String
            ' SELECT * serves only as an existence test for the day/month/year key; no column of
            ' the returned row is read.
            sql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            cm = New OleDbCommand(sql, obj.connessione)
            ' OleDb binds ? placeholders by position, not by name, so these three values must be
            ' added in the order Giorno, mese and anno appear in the SQL. Trim lets a padded day
            ' such as ' 5 ' match the trimmed value the INSERT below stores.
            cm.Parameters.AddWithValue("@Giorno", g32.Text.Trim)
            cm.Parameters.AddWithValue("@mese", Me.Label1.Text)
            cm.Parameters.AddWithValue("@anno", Me.Label2.Text)
            dr = cm.ExecuteReader
            ' The Boolean returned by Read is ignored; the branch below uses HasRows, which is
            ' True when at least one row matched.
            dr.Read()
            If dr.HasRows = True Then
                'Update note on record is not empty
                If Me._txtDay_31.Text.Trim <> "" Then
                    Dim sql1 As String
                    ' The WHERE clause repeats the SELECT key, so if several rows share the same
                    ' day, month and year, all of them get the new note.
                    sql1 = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cm1 As OleDbCommand
                    Dim intUp As Integer
                    cm1 = New OleDbCommand(sql1, obj.connessione)
                    ' The note is added first because its ? comes first in the SQL; the key values
                    ' follow in WHERE-clause order.
                    cm1.Parameters.AddWithValue("@note", Me._txtDay_31.Text.Trim)
                    cm1.Parameters.AddWithValue("@Giorno", Me.g32.Text.Trim)
                    cm1.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm1.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    intUp = cm1.ExecuteNonQuery
                    ' Each of the four branches ends with its own dr.Close, so the reader is
                    ' released whichever path runs, and only after the write.
                    dr.Close()
                Else
                    'Record Delete when note on Form is empty
                    Dim sql2 As String
                    ' DELETE * FROM is Access SQL syntax. It removes every row that matches the
                    ' key, so a note of only spaces, which Trim reduces to '', also erases the
                    ' stored entry.
                    sql2 = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cm2 As OleDbCommand
                    Dim intdel As Integer
                    cm2 = New OleDbCommand(sql2, obj.connessione)
                    cm2.Parameters.AddWithValue("@Giorno", Me.g32.Text.Trim)
                    cm2.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm2.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    intdel = cm2.ExecuteNonQuery
                    dr.Close()
                End If
            Else
                'Insert a record into database when note on Form is not empty
                If Me._txtDay_31.Text.Trim <> "" Then
                    Dim sql3 As String
                    ' casella is a literal in the SQL text, not a parameter, and records which
                    ' text box wrote the row. Each handler hard-codes its own box name here, so a
                    ' copied handler needs this literal changed to match. The four ? values are
                    ' giorno, mese, anno and note, in that order.
                    sql3 = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_31')"
                    Dim cm3 As OleDbCommand
                    Dim intIns As Integer
                    cm3 = New OleDbCommand(sql3, obj.connessione)
                    ' The parameter order differs from the UPDATE: the key comes first and the
                    ' note last, following the INSERT column list.
                    cm3.Parameters.AddWithValue("@giorno", Me.g32.Text.Trim)
                    cm3.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm3.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    cm3.Parameters.AddWithValue("@note", Me._txtDay_31.Text.Trim)
                    intIns = cm3.ExecuteNonQuery
                    dr.Close()
                Else
                    ' No row and a blank box: the reader is closed and nothing is written, so
                    ' leaving an empty, never-saved box has no effect on the database.
                    dr.Close()
                End If
            End If
        Catch ex As Exception
            ' Any failure while querying or writing is caught here and shown as a message. Nothing
            ' is rethrown, so execution continues to Chiudi.
            MessageBox.Show(ex.Message)
        End Try
        ' Placed after End Try so it is reached on both the normal path and the caught-error path.
        obj.Chiudi()
    End Sub

    ''' <summary>
    ''' Same save rules as the _txtDay_31 handler, applied to _txtDay_32. The day key comes from
    ''' g33, the month and year from Label1 and Label2, and inserted rows are tagged with casella
    ''' '_txtDay_32'.
    ''' </summary>
    Private Sub _txtDay_32_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDay_32.LostFocus
        Dim obj As New Connessione
        obj.Apri()
        Try
            Dim cm As OleDbCommand
            Dim dr As OleDbDataReader
            Dim sql As String
            sql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            cm = New OleDbCommand(sql, obj.connessione)
            ' g33 supplies the day here, so _txtDay_32 and g33 must stay paired; changing one
            ' without the other saves the note against a different key.
            cm.Parameters.AddWithValue("@Giorno", g33.Text.Trim)
            cm.Parameters.AddWithValue("@mese", Me.Label1.Text)
            cm.Parameters.AddWithValue("@anno", Me.Label2.Text)
            dr = cm.ExecuteReader
            dr.Read()
            ' HasRows reflects the SELECT result for the (g33, Label1, Label2) key and decides
            ' between changing an existing row and creating a new one.
            If dr.HasRows = True Then
                'Update note on record is not empty
                If Me._txtDay_32.Text.Trim <> "" Then
                    Dim sql1 As String
                    sql1 = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cm1 As OleDbCommand
                    Dim intUp As Integer
                    cm1 = New OleDbCommand(sql1, obj.connessione)
                    cm1.Parameters.AddWithValue("@note", Me._txtDay_32.Text.Trim)
                    cm1.Parameters.AddWithValue("@Giorno", Me.g33.Text.Trim)
                    cm1.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm1.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    intUp = cm1.ExecuteNonQuery
                    dr.Close()
                Else
                    'Record Delete when note on Form is empty
                    Dim sql2 As String
                    ' Example: a row is stored and the user clears _txtDay_32 or leaves only
                    ' spaces. Trim gives '', the check above falls through to here, and the row
                    ' for that day, month and year is removed.
                    sql2 = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cm2 As OleDbCommand
                    Dim intdel As Integer
                    cm2 = New OleDbCommand(sql2, obj.connessione)
                    cm2.Parameters.AddWithValue("@Giorno", Me.g33.Text.Trim)
                    cm2.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm2.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    intdel = cm2.ExecuteNonQuery
                    dr.Close()
                End If
            Else
                'Insert a record into database when note on Form is not empty
                If Me._txtDay_32.Text.Trim <> "" Then
                    Dim sql3 As String
                    ' The literal '_txtDay_32' differs from the one in every other handler and is
                    ' the only place this box's name is written to the table.
                    sql3 = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_32')"
                    Dim cm3 As OleDbCommand
                    Dim intIns As Integer
                    cm3 = New OleDbCommand(sql3, obj.connessione)
                    cm3.Parameters.AddWithValue("@giorno", Me.g33.Text.Trim)
                    cm3.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm3.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    cm3.Parameters.AddWithValue("@note", Me._txtDay_32.Text.Trim)
                    intIns = cm3.ExecuteNonQuery
                    dr.Close()
                Else
                    dr.Close()
                End If
            End If
        Catch ex As Exception
            ' The control reads, Trim calls and database calls all happen inside the Try, so their
            ' failures are reported the same way.
            MessageBox.Show(ex.Message)
        End Try
        obj.Chiudi()
    End Sub

    ''' <summary>
    ''' Handles _txtDay_33, taking the day key from g34; the flow matches the handlers above,
    ''' including the casella tag '_txtDay_33' on insert.
    ''' </summary>
    Private Sub _txtDay_33_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDay_33.LostFocus
        Dim obj As New Connessione
        obj.Apri()
        Try
            Dim cm As OleDbCommand
            Dim dr As OleDbDataReader
            Dim sql As String
            sql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            cm = New OleDbCommand(sql, obj.connessione)
            ' Label1 and Label2 are used as plain text without Trim, unlike the day and the note,
            ' so their exact text is what is compared with and stored in mese and anno.
            cm.Parameters.AddWithValue("@Giorno", g34.Text.Trim)
            cm.Parameters.AddWithValue("@mese", Me.Label1.Text)
            cm.Parameters.AddWithValue("@anno", Me.Label2.Text)
            dr = cm.ExecuteReader
            dr.Read()
            If dr.HasRows = True Then
                'Update note on record is not empty
                If Me._txtDay_33.Text.Trim <> "" Then
                    Dim sql1 As String
                    sql1 = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cm1 As OleDbCommand
                    Dim intUp As Integer
                    cm1 = New OleDbCommand(sql1, obj.connessione)
                    ' Example: a row exists for the key and the box now holds 'new text ' with a
                    ' trailing space; the UPDATE stores 'new text'.
                    cm1.Parameters.AddWithValue("@note", Me._txtDay_33.Text.Trim)
                    cm1.Parameters.AddWithValue("@Giorno", Me.g34.Text.Trim)
                    cm1.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm1.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    intUp = cm1.ExecuteNonQuery
                    dr.Close()
                Else
                    'Record Delete when note on Form is empty
                    Dim sql2 As String
                    sql2 = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cm2 As OleDbCommand
                    Dim intdel As Integer
                    cm2 = New OleDbCommand(sql2, obj.connessione)
                    cm2.Parameters.AddWithValue("@Giorno", Me.g34.Text.Trim)
                    cm2.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm2.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    intdel = cm2.ExecuteNonQuery
                    dr.Close()
                End If
            Else
                'Insert a record into database when note on Form is not empty
                If Me._txtDay_33.Text.Trim <> "" Then
                    Dim sql3 As String
                    sql3 = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_33')"
                    Dim cm3 As OleDbCommand
                    Dim intIns As Integer
                    cm3 = New OleDbCommand(sql3, obj.connessione)
                    cm3.Parameters.AddWithValue("@giorno", Me.g34.Text.Trim)
                    cm3.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm3.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    cm3.Parameters.AddWithValue("@note", Me._txtDay_33.Text.Trim)
                    intIns = cm3.ExecuteNonQuery
                    dr.Close()
                Else
                    dr.Close()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' Reached whichever branch ran, including the case where no row existed and the box was
        ' blank.
        obj.Chiudi()
    End Sub

    ''' <summary>
    ''' _txtDay_34 is paired with g35 for the day key and tags inserted rows '_txtDay_34'; it makes
    ''' the same four-way decision.
    ''' </summary>
    Private Sub _txtDay_34_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDay_34.LostFocus
        Dim obj As New Connessione
        obj.Apri()
        Try
            Dim cm As OleDbCommand
            Dim dr As OleDbDataReader
            Dim sql As String
            sql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            cm = New OleDbCommand(sql, obj.connessione)
            cm.Parameters.AddWithValue("@Giorno", g35.Text.Trim)
            cm.Parameters.AddWithValue("@mese", Me.Label1.Text)
            cm.Parameters.AddWithValue("@anno", Me.Label2.Text)
            dr = cm.ExecuteReader
            dr.Read()
            ' Only the presence of a match matters. The stored note is never compared with the box
            ' text, so an unchanged note still triggers an UPDATE.
            If dr.HasRows = True Then
                'Update note on record is not empty
                If Me._txtDay_34.Text.Trim <> "" Then
                    Dim sql1 As String
                    sql1 = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cm1 As OleDbCommand
                    Dim intUp As Integer
                    cm1 = New OleDbCommand(sql1, obj.connessione)
                    cm1.Parameters.AddWithValue("@note", Me._txtDay_34.Text.Trim)
                    cm1.Parameters.AddWithValue("@Giorno", Me.g35.Text.Trim)
                    cm1.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm1.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    intUp = cm1.ExecuteNonQuery
                    dr.Close()
                Else
                    'Record Delete when note on Form is empty
                    Dim sql2 As String
                    sql2 = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cm2 As OleDbCommand
                    Dim intdel As Integer
                    cm2 = New OleDbCommand(sql2, obj.connessione)
                    cm2.Parameters.AddWithValue("@Giorno", Me.g35.Text.Trim)
                    cm2.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm2.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    intdel = cm2.ExecuteNonQuery
                    dr.Close()
                End If
            Else
                'Insert a record into database when note on Form is not empty
                If Me._txtDay_34.Text.Trim <> "" Then
                    Dim sql3 As String
                    ' Inserted rows carry casella '_txtDay_34'. The UPDATE and DELETE paths never
                    ' touch casella, so a row keeps the tag it was created with.
                    sql3 = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_34')"
                    Dim cm3 As OleDbCommand
                    Dim intIns As Integer
                    cm3 = New OleDbCommand(sql3, obj.connessione)
                    cm3.Parameters.AddWithValue("@giorno", Me.g35.Text.Trim)
                    cm3.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm3.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    cm3.Parameters.AddWithValue("@note", Me._txtDay_34.Text.Trim)
                    intIns = cm3.ExecuteNonQuery
                    dr.Close()
                Else
                    dr.Close()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        obj.Chiudi()
    End Sub

    ''' <summary>
    ''' _txtDay_35 saves against the day in g36; inserted rows are tagged '_txtDay_35'.
    ''' </summary>
    Private Sub _txtDay_35_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDay_35.LostFocus
        Dim obj As New Connessione
        obj.Apri()
        Try
            Dim cm As OleDbCommand
            Dim dr As OleDbDataReader
            Dim sql As String
            sql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            cm = New OleDbCommand(sql, obj.connessione)
            ' The day is trimmed here and in every later statement of this handler, so the lookup
            ' key and the written key stay identical.
            cm.Parameters.AddWithValue("@Giorno", g36.Text.Trim)
            cm.Parameters.AddWithValue("@mese", Me.Label1.Text)
            cm.Parameters.AddWithValue("@anno", Me.Label2.Text)
            dr = cm.ExecuteReader
            dr.Read()
            If dr.HasRows = True Then
                'Update note on record is not empty
                If Me._txtDay_35.Text.Trim <> "" Then
                    Dim sql1 As String
                    sql1 = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cm1 As OleDbCommand
                    Dim intUp As Integer
                    cm1 = New OleDbCommand(sql1, obj.connessione)
                    cm1.Parameters.AddWithValue("@note", Me._txtDay_35.Text.Trim)
                    cm1.Parameters.AddWithValue("@Giorno", Me.g36.Text.Trim)
                    cm1.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm1.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    intUp = cm1.ExecuteNonQuery
                    dr.Close()
                Else
                    'Record Delete when note on Form is empty
                    Dim sql2 As String
                    ' The DELETE key equals the SELECT key, so the row found above is the one
                    ' removed, together with any other rows for the same day, month and year.
                    sql2 = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cm2 As OleDbCommand
                    Dim intdel As Integer
                    cm2 = New OleDbCommand(sql2, obj.connessione)
                    cm2.Parameters.AddWithValue("@Giorno", Me.g36.Text.Trim)
                    cm2.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm2.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    intdel = cm2.ExecuteNonQuery
                    dr.Close()
                End If
            Else
                'Insert a record into database when note on Form is not empty
                If Me._txtDay_35.Text.Trim <> "" Then
                    Dim sql3 As String
                    sql3 = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_35')"
                    Dim cm3 As OleDbCommand
                    Dim intIns As Integer
                    cm3 = New OleDbCommand(sql3, obj.connessione)
                    cm3.Parameters.AddWithValue("@giorno", Me.g36.Text.Trim)
                    cm3.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm3.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    cm3.Parameters.AddWithValue("@note", Me._txtDay_35.Text.Trim)
                    intIns = cm3.ExecuteNonQuery
                    dr.Close()
                Else
                    dr.Close()
                End If
            End If
        Catch ex As Exception
            ' A failure leaves the table as it was before the failing statement; only the message
            ' is shown.
            MessageBox.Show(ex.Message)
        End Try
        obj.Chiudi()
    End Sub

    ''' <summary>
    ''' _txtDay_36 pairs with g37 for the day key; inserted rows get casella '_txtDay_36'.
    ''' </summary>
    Private Sub _txtDay_36_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDay_36.LostFocus
        Dim obj As New Connessione
        obj.Apri()
        Try
            Dim cm As OleDbCommand
            Dim dr As OleDbDataReader
            Dim sql As String
            sql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            cm = New OleDbCommand(sql, obj.connessione)
            cm.Parameters.AddWithValue("@Giorno", g37.Text.Trim)
            cm.Parameters.AddWithValue("@mese", Me.Label1.Text)
            cm.Parameters.AddWithValue("@anno", Me.Label2.Text)
            dr = cm.ExecuteReader
            dr.Read()
            ' The INSERT branch runs only when no row matched. After an insert, the next focus
            ' change on this box finds the row and takes the UPDATE or DELETE branch instead.
            If dr.HasRows = True Then
                'Update note on record is not empty
                If Me._txtDay_36.Text.Trim <> "" Then
                    Dim sql1 As String
                    sql1 = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cm1 As OleDbCommand
                    Dim intUp As Integer
                    cm1 = New OleDbCommand(sql1, obj.connessione)
                    cm1.Parameters.AddWithValue("@note", Me._txtDay_36.Text.Trim)
                    cm1.Parameters.AddWithValue("@Giorno", Me.g37.Text.Trim)
                    cm1.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm1.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    intUp = cm1.ExecuteNonQuery
                    dr.Close()
                Else
                    'Record Delete when note on Form is empty
                    Dim sql2 As String
                    sql2 = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cm2 As OleDbCommand
                    Dim intdel As Integer
                    cm2 = New OleDbCommand(sql2, obj.connessione)
                    cm2.Parameters.AddWithValue("@Giorno", Me.g37.Text.Trim)
                    cm2.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm2.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    intdel = cm2.ExecuteNonQuery
                    dr.Close()
                End If
            Else
                'Insert a record into database when note on Form is not empty
                If Me._txtDay_36.Text.Trim <> "" Then
                    Dim sql3 As String
                    ' Each handler hard-codes its own box name in this literal; for this handler
                    ' it is '_txtDay_36'.
                    sql3 = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_36')"
                    Dim cm3 As OleDbCommand
                    Dim intIns As Integer
                    cm3 = New OleDbCommand(sql3, obj.connessione)
                    cm3.Parameters.AddWithValue("@giorno", Me.g37.Text.Trim)
                    cm3.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm3.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    cm3.Parameters.AddWithValue("@note", Me._txtDay_36.Text.Trim)
                    intIns = cm3.ExecuteNonQuery
                    dr.Close()
                Else
                    dr.Close()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        obj.Chiudi()
    End Sub

    ''' <summary>
    ''' _txtDay_37 uses g38 as the day and tags inserted rows with casella '_txtDay_37'.
    ''' </summary>
    Private Sub _txtDay_37_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDay_37.LostFocus
        Dim obj As New Connessione
        obj.Apri()
        Try
            Dim cm As OleDbCommand
            Dim dr As OleDbDataReader
            Dim sql As String
            sql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            cm = New OleDbCommand(sql, obj.connessione)
            cm.Parameters.AddWithValue("@Giorno", g38.Text.Trim)
            cm.Parameters.AddWithValue("@mese", Me.Label1.Text)
            cm.Parameters.AddWithValue("@anno", Me.Label2.Text)
            dr = cm.ExecuteReader
            dr.Read()
            If dr.HasRows = True Then
                'Update note on record is not empty
                If Me._txtDay_37.Text.Trim <> "" Then
                    Dim sql1 As String
                    sql1 = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cm1 As OleDbCommand
                    Dim intUp As Integer
                    cm1 = New OleDbCommand(sql1, obj.connessione)
                    cm1.Parameters.AddWithValue("@note", Me._txtDay_37.Text.Trim)
                    cm1.Parameters.AddWithValue("@Giorno", Me.g38.Text.Trim)
                    cm1.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm1.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    intUp = cm1.ExecuteNonQuery
                    dr.Close()
                Else
                    'Record Delete when note on Form is empty
                    Dim sql2 As String
                    sql2 = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cm2 As OleDbCommand
                    Dim intdel As Integer
                    cm2 = New OleDbCommand(sql2, obj.connessione)
                    cm2.Parameters.AddWithValue("@Giorno", Me.g38.Text.Trim)
                    cm2.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm2.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    intdel = cm2.ExecuteNonQuery
                    dr.Close()
                End If
            Else
                'Insert a record into database when note on Form is not empty
                If Me._txtDay_37.Text.Trim <> "" Then
                    Dim sql3 As String
                    ' The new row's giorno comes from g38, matching the key used by the SELECT
                    ' above.
                    sql3 = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_37')"
                    Dim cm3 As OleDbCommand
                    Dim intIns As Integer
                    cm3 = New OleDbCommand(sql3, obj.connessione)
                    cm3.Parameters.AddWithValue("@giorno", Me.g38.Text.Trim)
                    cm3.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm3.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    cm3.Parameters.AddWithValue("@note", Me._txtDay_37.Text.Trim)
                    intIns = cm3.ExecuteNonQuery
                    dr.Close()
                Else
                    dr.Close()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        obj.Chiudi()
    End Sub

    ''' <summary>
    ''' _txtDay_38 uses g39 as the day key and tags new rows '_txtDay_38'.
    ''' </summary>
    Private Sub _txtDay_38_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDay_38.LostFocus
        Dim obj As New Connessione
        obj.Apri()
        Try
            Dim cm As OleDbCommand
            Dim dr As OleDbDataReader
            Dim sql As String
            sql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            cm = New OleDbCommand(sql, obj.connessione)
            cm.Parameters.AddWithValue("@Giorno", g39.Text.Trim)
            cm.Parameters.AddWithValue("@mese", Me.Label1.Text)
            cm.Parameters.AddWithValue("@anno", Me.Label2.Text)
            ' ExecuteReader opens the reader that HasRows checks below. It stays open during the
            ' write and is closed at the end of whichever branch runs.
            dr = cm.ExecuteReader
            dr.Read()
            If dr.HasRows = True Then
                'Update note on record is not empty
                If Me._txtDay_38.Text.Trim <> "" Then
                    Dim sql1 As String
                    sql1 = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cm1 As OleDbCommand
                    Dim intUp As Integer
                    cm1 = New OleDbCommand(sql1, obj.connessione)
                    cm1.Parameters.AddWithValue("@note", Me._txtDay_38.Text.Trim)
                    cm1.Parameters.AddWithValue("@Giorno", Me.g39.Text.Trim)
                    cm1.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm1.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    intUp = cm1.ExecuteNonQuery
                    dr.Close()
                Else
                    'Record Delete when note on Form is empty
                    Dim sql2 As String
                    sql2 = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cm2 As OleDbCommand
                    Dim intdel As Integer
                    cm2 = New OleDbCommand(sql2, obj.connessione)
                    cm2.Parameters.AddWithValue("@Giorno", Me.g39.Text.Trim)
                    cm2.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm2.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    intdel = cm2.ExecuteNonQuery
                    dr.Close()
                End If
            Else
                'Insert a record into database when note on Form is not empty
                If Me._txtDay_38.Text.Trim <> "" Then
                    Dim sql3 As String
                    sql3 = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_38')"
                    Dim cm3 As OleDbCommand
                    Dim intIns As Integer
                    cm3 = New OleDbCommand(sql3, obj.connessione)
                    cm3.Parameters.AddWithValue("@giorno", Me.g39.Text.Trim)
                    cm3.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm3.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    cm3.Parameters.AddWithValue("@note", Me._txtDay_38.Text.Trim)
                    intIns = cm3.ExecuteNonQuery
                    dr.Close()
                Else
                    ' Blank box and no stored row: nothing to save or remove.
                    dr.Close()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        obj.Chiudi()
    End Sub

    ''' <summary>
    ''' _txtDay_39 uses g40 as the day key and tags new rows '_txtDay_39'; it is the last box in the
    ''' 31 to 39 range handled here.
    ''' </summary>
    Private Sub _txtDay_39_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDay_39.LostFocus
        Dim obj As New Connessione
        obj.Apri()
        Try
            Dim cm As OleDbCommand
            Dim dr As OleDbDataReader
            Dim sql As String
            sql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            cm = New OleDbCommand(sql, obj.connessione)
            cm.Parameters.AddWithValue("@Giorno", g40.Text.Trim)
            cm.Parameters.AddWithValue("@mese", Me.Label1.Text)
            cm.Parameters.AddWithValue("@anno", Me.Label2.Text)
            dr = cm.ExecuteReader
            dr.Read()
            ' As in the other handlers, a matching row leads to UPDATE or DELETE depending on
            ' whether the trimmed box text is empty.
            If dr.HasRows = True Then
                'Update note on record is not empty
                If Me._txtDay_39.Text.Trim <> "" Then
                    Dim sql1 As String
                    sql1 = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cm1 As OleDbCommand
                    Dim intUp As Integer
                    cm1 = New OleDbCommand(sql1, obj.connessione)
                    cm1.Parameters.AddWithValue("@note", Me._txtDay_39.Text.Trim)
                    cm1.Parameters.AddWithValue("@Giorno", Me.g40.Text.Trim)
                    cm1.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm1.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    intUp = cm1.ExecuteNonQuery
                    dr.Close()
                Else
                    'Record Delete when note on Form is empty
                    Dim sql2 As String
                    sql2 = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cm2 As OleDbCommand
                    Dim intdel As Integer
                    cm2 = New OleDbCommand(sql2, obj.connessione)
                    cm2.Parameters.AddWithValue("@Giorno", Me.g40.Text.Trim)
                    cm2.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm2.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    intdel = cm2.ExecuteNonQuery
                    dr.Close()
                End If
            Else
                'Insert a record into database when note on Form is not empty
                If Me._txtDay_39.Text.Trim <> "" Then
                    Dim sql3 As String
                    ' The tag '_txtDay_39' is fixed in the SQL text, while giorno, mese, anno and
                    ' note are bound positionally from the four values below.
                    sql3 = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_39')"
                    Dim cm3 As OleDbCommand
                    Dim intIns As Integer
                    cm3 = New OleDbCommand(sql3, obj.connessione)
                    cm3.Parameters.AddWithValue("@giorno", Me.g40.Text.Trim)
                    cm3.Parameters.AddWithValue("@mese", Me.Label1.Text)
                    cm3.Parameters.AddWithValue("@anno", Me.Label2.Text)
                    cm3.Parameters.AddWithValue("@note", Me._txtDay_39.Text.Trim)
                    intIns = cm3.ExecuteNonQuery
                    dr.Close()
                Else
                    dr.Close()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' Called after the Try, whether the save succeeded or an error was shown.
        obj.Chiudi()
    End Sub
End Class
