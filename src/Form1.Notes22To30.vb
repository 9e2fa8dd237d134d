' Keeps day notes in the AXEND table in step with nine text boxes, _txtDay_22 through _txtDay_30,
' and writes each box when it loses focus. Each handler opens its own Connessione and looks for
' rows that match three values: a day from a g label, the month in Label1 and the year in Label2.
' The handler then picks one of three writes. It runs an UPDATE when a row exists and the box has
' text, a DELETE when a row exists and the box is blank, and an INSERT when no row exists and the
' box has text; a blank box with no row writes nothing. The handlers share only the form's labels
' and the table, so they can fire in any order.
Imports System.Data.OleDb
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves _txtDay_22. The day key comes from g23, one step above the box's own suffix, and every
    ''' handler here keeps that offset: box N pairs with label g(N+1).
    ''' </summary>
    Private Sub _txtDay_22_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDay_22.LostFocus
        ' Each event gets a fresh Connessione, and Chiudi at the end releases it. Apri runs before
        ' the Try, so an exception raised by Apri never reaches the Catch below.
        Dim cn As New Connessione
        cn.Apri()

        Try
            ' The SELECT only tests whether a row exists; none of its columns are read. OLE DB
            ' placeholders are matched by position, so these parameters must stay in the order
            ' giorno, mese, anno; the "@" names play no part in matching.
            Dim lookup As New OleDbCommand("select * from AXEND where Giorno = ? and mese = ? and anno = ?", cn.connessione)
            ' The day is trimmed, but month and year go in exactly as the labels show them, so any
            ' stray spaces in Label1 or Label2 become part of the comparison.
            lookup.Parameters.AddWithValue("@giorno", g23.Text.Trim)
            lookup.Parameters.AddWithValue("@mese", Label1.Text)
            lookup.Parameters.AddWithValue("@anno", Label2.Text)
            Dim rdr As OleDbDataReader = lookup.ExecuteReader
            Dim qry As Integer
            ' HasRows reports whether the result has any row at all, whatever Read returned, so
            ' the branch below depends only on existence. Read just moves to the first row, and
            ' its values go unused.
            rdr.Read()

            If rdr.HasRows Then

                ' This test uses the trimmed text. A box holding only spaces counts as empty, so
                ' the row is deleted.
                If _txtDay_22.Text.Trim <> "" Then
                    ' The UPDATE names note first, so its parameter is added before the three key
                    ' values. Every row that matches day, month and year gets the same note, so
                    ' duplicate rows stay duplicated.
                    Dim cmd As OleDbCommand = New OleDbCommand("UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?", cn.connessione)
                    cmd.Parameters.AddWithValue("@note", _txtDay_22.Text.Trim)
                    cmd.Parameters.AddWithValue("@giorno", g23.Text.Trim)
                    cmd.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd.Parameters.AddWithValue("@anno", Label2.Text)

                    qry = cmd.ExecuteNonQuery
                    ' No Finally closes the reader, so each of the four paths ends with its own
                    ' rdr.Close; any new path added here needs one too.
                    rdr.Close()
                Else
                    ' This branch removes every row for that day, month and year, not only the
                    ' first row the reader saw.
                    Dim cms As OleDbCommand = New OleDbCommand("DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?", cn.connessione)
                    cms.Parameters.AddWithValue("@giorno", g23.Text.Trim)
                    cms.Parameters.AddWithValue("@mese", Label1.Text)
                    cms.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rws As Integer
                    rws = cms.ExecuteNonQuery
                    rdr.Close()
                End If
            Else
                ' No row exists yet. Text creates a row; blank text leads to the Else, which only
                ' closes the reader, so clearing a box that never held a note leaves the table
                ' untouched.
                If _txtDay_22.Text.Trim <> "" Then
                    ' Here note comes fourth, after giorno, mese and anno, so its parameter is
                    ' added last, the reverse of the UPDATE. The casella value is written into the
                    ' SQL text as this box's name, not passed as a parameter; a copy for another
                    ' box must change this literal as well as the control names.
                    Dim cmd As OleDbCommand = New OleDbCommand("INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_22')", cn.connessione)
                    cmd.Parameters.AddWithValue("@giorno", g23.Text.Trim)
                    cmd.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd.Parameters.AddWithValue("@anno", Label2.Text)
                    ' Example: the text "  dentist " is stored as "dentist", with the day from
                    ' g23.Text.Trim, the month from Label1.Text, the year from Label2.Text and
                    ' casella set to "_txtDay_22".
                    cmd.Parameters.AddWithValue("@note", _txtDay_22.Text.Trim)
                    Dim chk As Integer
                    chk = cmd.ExecuteNonQuery
                    rdr.Close()
                Else
                    rdr.Close()
                End If
            End If

        Catch expt As Exception
            ' Any exception from the lookup or a write ends up here, and only its Message is
            ' shown. Nothing is retried: the box keeps its text, and the next LostFocus runs the
            ' whole decision again.
            MessageBox.Show(expt.Message)

        End Try
        ' Runs after the Try/Catch on the normal path and after a caught exception.
        cn.Chiudi()
    End Sub
    ''' <summary>
    ''' Same lookup-then-write sequence as the _txtDay_22 handler, but for _txtDay_23, with the day
    ''' taken from g24.
    ''' </summary>
    Private Sub _txtDay_23_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDay_23.LostFocus
        Dim cn As New Connessione
        cn.Apri()

        Try
            Dim lookup As New OleDbCommand("select * from AXEND where Giorno = ? and mese = ? and anno = ?", cn.connessione)
            ' The lookup, the UPDATE, the DELETE and the INSERT must all read the same label, g24
            ' here; if one of them is edited alone, the row that was found and the row that is
            ' written no longer agree.
            lookup.Parameters.AddWithValue("@giorno", g24.Text.Trim)
            lookup.Parameters.AddWithValue("@mese", Label1.Text)
            lookup.Parameters.AddWithValue("@anno", Label2.Text)
            Dim rdr As OleDbDataReader = lookup.ExecuteReader
            Dim qry As Integer
            rdr.Read()

            ' True here means at least one AXEND row already holds a note for this day, month and
            ' year.
            If rdr.HasRows Then

                ' Text made only of spaces counts as blank here too: "   " trims to "", so an
                ' existing row goes to the DELETE.
                If _txtDay_23.Text.Trim <> "" Then
                    Dim cmd As OleDbCommand = New OleDbCommand("UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?", cn.connessione)
                    cmd.Parameters.AddWithValue("@note", _txtDay_23.Text.Trim)
                    cmd.Parameters.AddWithValue("@giorno", g24.Text.Trim)
                    cmd.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd.Parameters.AddWithValue("@anno", Label2.Text)

                    qry = cmd.ExecuteNonQuery
                    rdr.Close()
                Else
                    ' A box emptied by the user clears that day's stored note by removing the
                    ' whole row.
                    Dim cms As OleDbCommand = New OleDbCommand("DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?", cn.connessione)
                    cms.Parameters.AddWithValue("@giorno", g24.Text.Trim)
                    cms.Parameters.AddWithValue("@mese", Label1.Text)
                    cms.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rws As Integer
                    rws = cms.ExecuteNonQuery
                    rdr.Close()
                End If
            Else
                If _txtDay_23.Text.Trim <> "" Then
                    ' This row's casella is '_txtDay_23', matching this handler's box.
                    Dim cmd As OleDbCommand = New OleDbCommand("INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_23')", cn.connessione)
                    cmd.Parameters.AddWithValue("@giorno", g24.Text.Trim)
                    cmd.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd.Parameters.AddWithValue("@anno", Label2.Text)
                    cmd.Parameters.AddWithValue("@note", _txtDay_23.Text.Trim)
                    Dim chk As Integer
                    chk = cmd.ExecuteNonQuery
                    rdr.Close()
                Else
                    rdr.Close()
                End If
            End If

        Catch expt As Exception
            ' Errors go only to a message box; the box's text is not reverted.
            MessageBox.Show(expt.Message)

        End Try
        ' The connection is released here, whether or not the Try ended with an exception.
        cn.Chiudi()


    End Sub
    ''' <summary>
    ''' Handler for _txtDay_24, keyed on g25; the logic is the same as in the handlers above.
    ''' </summary>
    Private Sub _txtDay_24_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDay_24.LostFocus
        Dim cn As New Connessione
        cn.Apri()

        Try
            Dim lookup As New OleDbCommand("select * from AXEND where Giorno = ? and mese = ? and anno = ?", cn.connessione)
            ' Month and year are read from the labels each time the event fires, so the note goes
            ' under whatever month and year those labels show at that moment.
            lookup.Parameters.AddWithValue("@giorno", g25.Text.Trim)
            lookup.Parameters.AddWithValue("@mese", Label1.Text)
            lookup.Parameters.AddWithValue("@anno", Label2.Text)
            Dim rdr As OleDbDataReader = lookup.ExecuteReader
            Dim qry As Integer
            rdr.Read()

            If rdr.HasRows Then

                ' Only the trimmed text is both tested and stored, so leading and trailing spaces
                ' never reach the note column.
                If _txtDay_24.Text.Trim <> "" Then
                    Dim cmd As OleDbCommand = New OleDbCommand("UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?", cn.connessione)
                    cmd.Parameters.AddWithValue("@note", _txtDay_24.Text.Trim)
                    cmd.Parameters.AddWithValue("@giorno", g25.Text.Trim)
                    cmd.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd.Parameters.AddWithValue("@anno", Label2.Text)

                    qry = cmd.ExecuteNonQuery
                    rdr.Close()
                Else
                    ' A DELETE that matches no row still completes without error.
                    Dim cms As OleDbCommand = New OleDbCommand("DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?", cn.connessione)
                    cms.Parameters.AddWithValue("@giorno", g25.Text.Trim)
                    cms.Parameters.AddWithValue("@mese", Label1.Text)
                    cms.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rws As Integer
                    rws = cms.ExecuteNonQuery
                    rdr.Close()
                End If
            Else
                If _txtDay_24.Text.Trim <> "" Then
                    ' casella is fixed at '_txtDay_24' for rows this handler creates.
                    Dim cmd As OleDbCommand = New OleDbCommand("INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_24')", cn.connessione)
                    cmd.Parameters.AddWithValue("@giorno", g25.Text.Trim)
                    cmd.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd.Parameters.AddWithValue("@anno", Label2.Text)
                    cmd.Parameters.AddWithValue("@note", _txtDay_24.Text.Trim)
                    Dim chk As Integer
                    chk = cmd.ExecuteNonQuery
                    rdr.Close()
                Else
                    rdr.Close()
                End If
            End If

        Catch expt As Exception
            MessageBox.Show(expt.Message)

        End Try
        ' Each box has its own connection cycle, so tabbing across all nine boxes opens and closes
        ' nine connections.
        cn.Chiudi()


    End Sub
    ''' <summary>
    ''' Handler for _txtDay_25, with the day read from g26.
    ''' </summary>
    Private Sub _txtDay_25_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDay_25.LostFocus
        Dim cn As New Connessione
        cn.Apri()

        Try
            Dim lookup As New OleDbCommand("select * from AXEND where Giorno = ? and mese = ? and anno = ?", cn.connessione)
            ' The day label's text is trimmed in the lookup and in every write, so " 26" and "26"
            ' select the same row.
            lookup.Parameters.AddWithValue("@giorno", g26.Text.Trim)
            lookup.Parameters.AddWithValue("@mese", Label1.Text)
            lookup.Parameters.AddWithValue("@anno", Label2.Text)
            Dim rdr As OleDbDataReader = lookup.ExecuteReader
            Dim qry As Integer
            rdr.Read()

            If rdr.HasRows Then

                ' Example with a row present: text "call" updates the note to "call", while "" or
                ' "  " deletes the row.
                If _txtDay_25.Text.Trim <> "" Then
                    Dim cmd As OleDbCommand = New OleDbCommand("UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?", cn.connessione)
                    cmd.Parameters.AddWithValue("@note", _txtDay_25.Text.Trim)
                    cmd.Parameters.AddWithValue("@giorno", g26.Text.Trim)
                    cmd.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd.Parameters.AddWithValue("@anno", Label2.Text)

                    qry = cmd.ExecuteNonQuery
                    rdr.Close()
                Else
                    ' The DELETE uses the same three keys as the lookup, so it removes exactly the
                    ' rows the reader found.
                    Dim cms As OleDbCommand = New OleDbCommand("DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?", cn.connessione)
                    cms.Parameters.AddWithValue("@giorno", g26.Text.Trim)
                    cms.Parameters.AddWithValue("@mese", Label1.Text)
                    cms.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rws As Integer
                    rws = cms.ExecuteNonQuery
                    rdr.Close()
                End If
            Else
                If _txtDay_25.Text.Trim <> "" Then
                    ' The literal '_txtDay_25' goes into casella.
                    Dim cmd As OleDbCommand = New OleDbCommand("INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_25')", cn.connessione)
                    cmd.Parameters.AddWithValue("@giorno", g26.Text.Trim)
                    cmd.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd.Parameters.AddWithValue("@anno", Label2.Text)
                    cmd.Parameters.AddWithValue("@note", _txtDay_25.Text.Trim)
                    Dim chk As Integer
                    chk = cmd.ExecuteNonQuery
                    rdr.Close()
                Else
                    rdr.Close()
                End If
            End If

        Catch expt As Exception
            ' A failed command shows its message, and the handler then goes on to Chiudi.
            MessageBox.Show(expt.Message)

        End Try
        cn.Chiudi()


    End Sub
    ''' <summary>
    ''' Handler for _txtDay_26, with the day read from g27.
    ''' </summary>
    Private Sub _txtDay_26_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDay_26.LostFocus
        Dim cn As New Connessione
        cn.Apri()

        Try
            Dim lookup As New OleDbCommand("select * from AXEND where Giorno = ? and mese = ? and anno = ?", cn.connessione)
            ' The parameter order must follow the placeholders in the SQL text, not the "@" names.
            lookup.Parameters.AddWithValue("@giorno", g27.Text.Trim)
            lookup.Parameters.AddWithValue("@mese", Label1.Text)
            lookup.Parameters.AddWithValue("@anno", Label2.Text)
            Dim rdr As OleDbDataReader = lookup.ExecuteReader
            Dim qry As Integer
            rdr.Read()

            If rdr.HasRows Then

                ' The existing row is updated in place; giorno, mese, anno and casella keep their
                ' stored values.
                If _txtDay_26.Text.Trim <> "" Then
                    Dim cmd As OleDbCommand = New OleDbCommand("UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?", cn.connessione)
                    cmd.Parameters.AddWithValue("@note", _txtDay_26.Text.Trim)
                    cmd.Parameters.AddWithValue("@giorno", g27.Text.Trim)
                    cmd.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd.Parameters.AddWithValue("@anno", Label2.Text)

                    qry = cmd.ExecuteNonQuery
                    rdr.Close()
                Else
                    ' All rows matching the three keys are removed together.
                    Dim cms As OleDbCommand = New OleDbCommand("DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?", cn.connessione)
                    cms.Parameters.AddWithValue("@giorno", g27.Text.Trim)
                    cms.Parameters.AddWithValue("@mese", Label1.Text)
                    cms.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rws As Integer
                    rws = cms.ExecuteNonQuery
                    rdr.Close()
                End If
            Else
                If _txtDay_26.Text.Trim <> "" Then
                    ' The literal '_txtDay_26' goes into casella; values pass through the
                    ' parameters in the order giorno, mese, anno, note.
                    Dim cmd As OleDbCommand = New OleDbCommand("INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_26')", cn.connessione)
                    cmd.Parameters.AddWithValue("@giorno", g27.Text.Trim)
                    cmd.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd.Parameters.AddWithValue("@anno", Label2.Text)
                    cmd.Parameters.AddWithValue("@note", _txtDay_26.Text.Trim)
                    Dim chk As Integer
                    chk = cmd.ExecuteNonQuery
                    rdr.Close()
                Else
                    rdr.Close()
                End If
            End If

        Catch expt As Exception
            MessageBox.Show(expt.Message)

        End Try
        ' Chiudi closes the connection opened by Apri at the start of this handler.
        cn.Chiudi()


    End Sub
    ''' <summary>
    ''' Handler for _txtDay_27, with the day read from g28.
    ''' </summary>
    Private Sub _txtDay_27_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDay_27.LostFocus
        Dim cn As New Connessione
        cn.Apri()

        Try
            Dim lookup As New OleDbCommand("select * from AXEND where Giorno = ? and mese = ? and anno = ?", cn.connessione)
            lookup.Parameters.AddWithValue("@giorno", g28.Text.Trim)
            lookup.Parameters.AddWithValue("@mese", Label1.Text)
            lookup.Parameters.AddWithValue("@anno", Label2.Text)
            Dim rdr As OleDbDataReader = lookup.ExecuteReader
            Dim qry As Integer
            ' The result of Read is not tested; HasRows alone chooses between the update-or-delete
            ' branch and the insert branch.
            rdr.Read()

            If rdr.HasRows Then

                ' A row already exists, so text replaces the stored note and no new row is
                ' inserted.
                If _txtDay_27.Text.Trim <> "" Then
                    Dim cmd As OleDbCommand = New OleDbCommand("UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?", cn.connessione)
                    cmd.Parameters.AddWithValue("@note", _txtDay_27.Text.Trim)
                    cmd.Parameters.AddWithValue("@giorno", g28.Text.Trim)
                    cmd.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd.Parameters.AddWithValue("@anno", Label2.Text)

                    qry = cmd.ExecuteNonQuery
                    rdr.Close()
                Else
                    ' The DELETE is reached only when a row was found and the trimmed text is "".
                    Dim cms As OleDbCommand = New OleDbCommand("DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?", cn.connessione)
                    cms.Parameters.AddWithValue("@giorno", g28.Text.Trim)
                    cms.Parameters.AddWithValue("@mese", Label1.Text)
                    cms.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rws As Integer
                    rws = cms.ExecuteNonQuery
                    rdr.Close()
                End If
            Else
                If _txtDay_27.Text.Trim <> "" Then
                    ' The literal '_txtDay_27' goes into casella.
                    Dim cmd As OleDbCommand = New OleDbCommand("INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_27')", cn.connessione)
                    cmd.Parameters.AddWithValue("@giorno", g28.Text.Trim)
                    cmd.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd.Parameters.AddWithValue("@anno", Label2.Text)
                    cmd.Parameters.AddWithValue("@note", _txtDay_27.Text.Trim)
                    Dim chk As Integer
                    chk = cmd.ExecuteNonQuery
                    rdr.Close()
                Else
                    rdr.Close()
                End If
            End If

        Catch expt As Exception
            ' The user sees only the exception message; the type and stack trace are not shown.
            MessageBox.Show(expt.Message)

        End Try
        cn.Chiudi()


    End Sub
    ''' <summary>
    ''' Handler for _txtDay_28, with the day read from g29.
    ''' </summary>
    Private Sub _txtDay_28_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDay_28.LostFocus
        Dim cn As New Connessione
        cn.Apri()

        Try
            Dim lookup As New OleDbCommand("select * from AXEND where Giorno = ? and mese = ? and anno = ?", cn.connessione)
            ' g29's trimmed text is the day key for every command in this handler.
            lookup.Parameters.AddWithValue("@giorno", g29.Text.Trim)
            lookup.Parameters.AddWithValue("@mese", Label1.Text)
            lookup.Parameters.AddWithValue("@anno", Label2.Text)
            Dim rdr As OleDbDataReader = lookup.ExecuteReader
            Dim qry As Integer
            rdr.Read()

            If rdr.HasRows Then

                ' A non-blank trimmed text leads to the UPDATE, a blank one to the DELETE.
                If _txtDay_28.Text.Trim <> "" Then
                    Dim cmd As OleDbCommand = New OleDbCommand("UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?", cn.connessione)
                    cmd.Parameters.AddWithValue("@note", _txtDay_28.Text.Trim)
                    cmd.Parameters.AddWithValue("@giorno", g29.Text.Trim)
                    cmd.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd.Parameters.AddWithValue("@anno", Label2.Text)

                    qry = cmd.ExecuteNonQuery
                    rdr.Close()
                Else
                    Dim cms As OleDbCommand = New OleDbCommand("DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?", cn.connessione)
                    cms.Parameters.AddWithValue("@giorno", g29.Text.Trim)
                    cms.Parameters.AddWithValue("@mese", Label1.Text)
                    cms.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rws As Integer
                    rws = cms.ExecuteNonQuery
                    rdr.Close()
                End If
            Else
                If _txtDay_28.Text.Trim <> "" Then
                    ' A new row is created only when the lookup found nothing and the trimmed text
                    ' is not "".
                    Dim cmd As OleDbCommand = New OleDbCommand("INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_28')", cn.connessione)
                    cmd.Parameters.AddWithValue("@giorno", g29.Text.Trim)
                    cmd.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd.Parameters.AddWithValue("@anno", Label2.Text)
                    cmd.Parameters.AddWithValue("@note", _txtDay_28.Text.Trim)
                    Dim chk As Integer
                    chk = cmd.ExecuteNonQuery
                    rdr.Close()
                Else
                    rdr.Close()
                End If
            End If

        Catch expt As Exception
            ' Both lookup and write errors are handled by this same message box.
            MessageBox.Show(expt.Message)

        End Try
        cn.Chiudi()


    End Sub
    ''' <summary>
    ''' Handler for _txtDay_29, with the day read from g30.
    ''' </summary>
    Private Sub _txtDay_29_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDay_29.LostFocus
        Dim cn As New Connessione
        cn.Apri()

        Try
            Dim lookup As New OleDbCommand("select * from AXEND where Giorno = ? and mese = ? and anno = ?", cn.connessione)
            ' As in the other handlers, month and year come from Label1 and Label2 untrimmed.
            lookup.Parameters.AddWithValue("@giorno", g30.Text.Trim)
            lookup.Parameters.AddWithValue("@mese", Label1.Text)
            lookup.Parameters.AddWithValue("@anno", Label2.Text)
            Dim rdr As OleDbDataReader = lookup.ExecuteReader
            Dim qry As Integer
            rdr.Read()

            If rdr.HasRows Then

                ' Whitespace-only text is treated as blank, as in the handlers above.
                If _txtDay_29.Text.Trim <> "" Then
                    Dim cmd As OleDbCommand = New OleDbCommand("UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?", cn.connessione)
                    cmd.Parameters.AddWithValue("@note", _txtDay_29.Text.Trim)
                    cmd.Parameters.AddWithValue("@giorno", g30.Text.Trim)
                    cmd.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd.Parameters.AddWithValue("@anno", Label2.Text)

                    qry = cmd.ExecuteNonQuery
                    rdr.Close()
                Else
                    ' Clearing the box removes every row stored for that day, month and year.
                    Dim cms As OleDbCommand = New OleDbCommand("DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?", cn.connessione)
                    cms.Parameters.AddWithValue("@giorno", g30.Text.Trim)
                    cms.Parameters.AddWithValue("@mese", Label1.Text)
                    cms.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rws As Integer
                    rws = cms.ExecuteNonQuery
                    rdr.Close()
                End If
            Else
                If _txtDay_29.Text.Trim <> "" Then
                    ' The literal '_txtDay_29' goes into casella.
                    Dim cmd As OleDbCommand = New OleDbCommand("INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_29')", cn.connessione)
                    cmd.Parameters.AddWithValue("@giorno", g30.Text.Trim)
                    cmd.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd.Parameters.AddWithValue("@anno", Label2.Text)
                    cmd.Parameters.AddWithValue("@note", _txtDay_29.Text.Trim)
                    Dim chk As Integer
                    chk = cmd.ExecuteNonQuery
                    rdr.Close()
                Else
                    rdr.Close()
                End If
            End If

        Catch expt As Exception
            MessageBox.Show(expt.Message)

        End Try
        ' The connection is released after the Try/Catch.
        cn.Chiudi()


    End Sub
    ''' <summary>
    ''' Handler for _txtDay_30, with the day read from g31, the last pair in this group.
    ''' </summary>
    Private Sub _txtDay_30_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDay_30.LostFocus
        Dim cn As New Connessione
        cn.Apri()

        Try
            Dim lookup As New OleDbCommand("select * from AXEND where Giorno = ? and mese = ? and anno = ?", cn.connessione)
            ' g31's trimmed text supplies the day for the lookup and for every write below.
            lookup.Parameters.AddWithValue("@giorno", g31.Text.Trim)
            lookup.Parameters.AddWithValue("@mese", Label1.Text)
            lookup.Parameters.AddWithValue("@anno", Label2.Text)
            Dim rdr As OleDbDataReader = lookup.ExecuteReader
            Dim qry As Integer
            rdr.Read()

            If rdr.HasRows Then

                ' Text present with an existing row: only the note column changes.
                If _txtDay_30.Text.Trim <> "" Then
                    Dim cmd As OleDbCommand = New OleDbCommand("UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?", cn.connessione)
                    cmd.Parameters.AddWithValue("@note", _txtDay_30.Text.Trim)
                    cmd.Parameters.AddWithValue("@giorno", g31.Text.Trim)
                    cmd.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd.Parameters.AddWithValue("@anno", Label2.Text)

                    qry = cmd.ExecuteNonQuery
                    rdr.Close()
                Else
                    ' The DELETE runs only on the blank-text path, with the same three keys as the
                    ' lookup.
                    Dim cms As OleDbCommand = New OleDbCommand("DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?", cn.connessione)
                    cms.Parameters.AddWithValue("@giorno", g31.Text.Trim)
                    cms.Parameters.AddWithValue("@mese", Label1.Text)
                    cms.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim rws As Integer
                    rws = cms.ExecuteNonQuery
                    rdr.Close()
                End If
            Else
                If _txtDay_30.Text.Trim <> "" Then
                    ' The literal '_txtDay_30' goes into casella; the note parameter is added last
                    ' to match the fourth placeholder.
                    Dim cmd As OleDbCommand = New OleDbCommand("INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_30')", cn.connessione)
                    cmd.Parameters.AddWithValue("@giorno", g31.Text.Trim)
                    cmd.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd.Parameters.AddWithValue("@anno", Label2.Text)
                    cmd.Parameters.AddWithValue("@note", _txtDay_30.Text.Trim)
                    Dim chk As Integer
                    chk = cmd.ExecuteNonQuery
                    rdr.Close()
                Else
                    rdr.Close()
                End If
            End If

        Catch expt As Exception
            ' The exception message is shown, and the handler continues to Chiudi.
            MessageBox.Show(expt.Message)

        End Try
        ' Closes this handler's connection after the Try/Catch, on the normal path and after a
        ' caught exception.
        cn.Chiudi()


    End Sub

End Class
