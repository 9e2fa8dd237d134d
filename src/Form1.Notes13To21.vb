' Saves the note typed in each day box from 13 to 21 to the AXEND table when that box loses focus,
' keyed by day, month and year. Every handler opens a Connessione and looks up the rows for its
' date. It then updates the note, deletes the rows, inserts a new row or writes nothing, depending
' on whether a row exists and whether the trimmed box text is empty. The day comes from the g
' control numbered one above the box, the month from Label1 and the year from Label2, so those
' controls must already show the intended date when focus leaves a box. The handlers share only
' these form controls and the AXEND table.
Imports System.Data.OleDb
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs each time _txtDay_13 loses focus, so tabbing through the box without editing still runs
    ''' one select and, if there is text or a row, one write. The day is read from g14, not g13.
    ''' Trace: "  gym " with a row already stored gives an UPDATE with note "gym". "   " with a row
    ''' gives a DELETE. "gym" with no row gives an INSERT. An empty box with no row writes nothing.
    ''' </summary>
    Private Sub _txtDay_13_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_13.LostFocus
        ' Apri is called before any command is built, and every command below uses
        ' conn.connessione. The catch takes every Exception, so execution reaches Chiudi at the
        ' end whether or not a query failed.
        Dim conn As New Connessione()
        conn.Apri()

        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim mSQl As String

        Try

            ' The lookup filters on day, month and year only, not on casella. A row for the same
            ' date is found here whoever stored it, and it is then overwritten or deleted.
            mSQl = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            cmd = New OleDbCommand(mSQl, conn.connessione)
            ' OleDb binds ? placeholders by position, not by name, so these three AddWithValue
            ' calls must stay in the order Giorno, mese, anno; the @ names are only labels. The
            ' day text is trimmed, while the month and year label texts are passed exactly as
            ' shown.
            cmd.Parameters.AddWithValue("@Giorno", g14.Text.Trim)
            cmd.Parameters.AddWithValue("@mese", Label1.Text)
            cmd.Parameters.AddWithValue("@anno", Label2.Text)
            rdr = cmd.ExecuteReader()

            ' The result of Read is not checked. HasRows alone decides the branch, and it is true
            ' when the select matched at least one row. The reader stays open through the write
            ' below, and each branch closes it afterwards. If a command throws, control jumps to
            ' the catch without reaching Close.
            rdr.Read()
            If rdr.HasRows Then
                ' A box holding only spaces counts as empty, like an empty one.
                If _txtDay_13.Text.Trim <> "" Then
                    ' A row exists and the box has text, so the note is replaced on every row
                    ' matching the date, since the WHERE has no casella or key filter. The
                    ' parameters go note first, then the three date values, matching the
                    ' placeholder order in this SQL.
                    Dim mSql2 As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@note", _txtDay_13.Text.Trim)
                    cmd2.Parameters.AddWithValue("@Giorno", g14.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                Else
                    ' A row exists but the box is blank after trimming. DELETE * is Access SQL
                    ' syntax and removes every row for that date, so clearing the box erases the
                    ' stored note rather than saving an empty one.
                    Dim mSql2 As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@Giorno", g14.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                End If

            Else
                If _txtDay_13.Text.Trim <> "" Then
                    ' No row exists and the box has text, so a new row is created with the box
                    ' name written as a literal into casella, the only place these handlers set
                    ' casella. The parameters follow the column list giorno, mese, anno, note,
                    ' which differs from the UPDATE order.
                    Dim mSql2 As String = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_13')"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@giorno", g14.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    cmd2.Parameters.AddWithValue("@note", _txtDay_13.Text.Trim)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                Else
                    ' No row exists and the box is blank, so nothing is stored; a blank box never
                    ' creates an empty row.
                    rdr.Close()
                End If
            End If

        Catch ex As Exception

            ' Any failure in the lookup or the write is reported only through its message. The
            ' handler then continues to Chiudi, and the box keeps its text as typed.
            MessageBox.Show(ex.Message)

        End Try

        conn.Chiudi()

    End Sub

    ''' <summary>
    ''' Same select-then-write cycle as the day-13 handler, for _txtDay_14: the day comes from g15,
    ''' and an insert writes '_txtDay_14' into casella. The lookup ignores casella, so if g15 shows
    ''' the same day as the control another handler reads, both boxes read and write the same rows.
    ''' </summary>
    Private Sub _txtDay_14_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_14.LostFocus
        Dim conn As New Connessione()
        conn.Apri()

        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim mSQl As String

        Try

            mSQl = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            cmd = New OleDbCommand(mSQl, conn.connessione)
            cmd.Parameters.AddWithValue("@Giorno", g15.Text.Trim)
            cmd.Parameters.AddWithValue("@mese", Label1.Text)
            cmd.Parameters.AddWithValue("@anno", Label2.Text)
            rdr = cmd.ExecuteReader()

            rdr.Read()
            If rdr.HasRows Then
                If _txtDay_14.Text.Trim <> "" Then
                    Dim mSql2 As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@note", _txtDay_14.Text.Trim)
                    cmd2.Parameters.AddWithValue("@Giorno", g15.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                Else
                    Dim mSql2 As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@Giorno", g15.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                End If

            Else
                If _txtDay_14.Text.Trim <> "" Then
                    ' The day in the inserted row is g15's trimmed text, the same value the lookup
                    ' above used, so a later focus loss finds this row and updates it instead of
                    ' inserting again.
                    Dim mSql2 As String = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_14')"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@giorno", g15.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    cmd2.Parameters.AddWithValue("@note", _txtDay_14.Text.Trim)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                Else
                    rdr.Close()
                End If
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message)

        End Try

        conn.Chiudi()


    End Sub

    ''' <summary>
    ''' Handles _txtDay_15 losing focus, with the day read from g16. Text updates an existing row or
    ''' inserts a new one with the trimmed note. A blank box deletes the rows for that date, or
    ''' writes nothing when there are none.
    ''' </summary>
    Private Sub _txtDay_15_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_15.LostFocus
        Dim conn As New Connessione()
        conn.Apri()

        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim mSQl As String

        Try

            mSQl = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            cmd = New OleDbCommand(mSQl, conn.connessione)
            ' If the g control that supplies the day changes here, the same change is needed in
            ' the UPDATE, DELETE and INSERT parameters below. Otherwise the write targets a
            ' different date from the one just looked up.
            cmd.Parameters.AddWithValue("@Giorno", g16.Text.Trim)
            cmd.Parameters.AddWithValue("@mese", Label1.Text)
            cmd.Parameters.AddWithValue("@anno", Label2.Text)
            rdr = cmd.ExecuteReader()

            rdr.Read()
            If rdr.HasRows Then
                If _txtDay_15.Text.Trim <> "" Then
                    Dim mSql2 As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@note", _txtDay_15.Text.Trim)
                    cmd2.Parameters.AddWithValue("@Giorno", g16.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                Else
                    Dim mSql2 As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@Giorno", g16.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                End If

            Else
                If _txtDay_15.Text.Trim <> "" Then
                    Dim mSql2 As String = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_15')"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@giorno", g16.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    cmd2.Parameters.AddWithValue("@note", _txtDay_15.Text.Trim)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                Else
                    rdr.Close()
                End If
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message)

        End Try

        conn.Chiudi()

    End Sub

    ''' <summary>
    ''' Handles _txtDay_16, with the day from g17 and the month and year from Label1 and Label2. The
    ''' trimmed text chooses between update and delete when a row exists, and between insert and no
    ''' write when none does.
    ''' </summary>
    Private Sub _txtDay_16_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_16.LostFocus
        Dim conn As New Connessione()
        conn.Apri()

        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim mSQl As String

        Try

            mSQl = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            cmd = New OleDbCommand(mSQl, conn.connessione)
            cmd.Parameters.AddWithValue("@Giorno", g17.Text.Trim)
            cmd.Parameters.AddWithValue("@mese", Label1.Text)
            cmd.Parameters.AddWithValue("@anno", Label2.Text)
            rdr = cmd.ExecuteReader()

            rdr.Read()
            If rdr.HasRows Then
                If _txtDay_16.Text.Trim <> "" Then
                    Dim mSql2 As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@note", _txtDay_16.Text.Trim)
                    cmd2.Parameters.AddWithValue("@Giorno", g17.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                Else
                    Dim mSql2 As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@Giorno", g17.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                End If

            Else
                If _txtDay_16.Text.Trim <> "" Then
                    ' Apart from the day source, the literal in the VALUES list is the only
                    ' difference between boxes in the inserted row. It is SQL text, not a
                    ' parameter, so it must be kept in step if the control is renamed.
                    Dim mSql2 As String = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_16')"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@giorno", g17.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    cmd2.Parameters.AddWithValue("@note", _txtDay_16.Text.Trim)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                Else
                    rdr.Close()
                End If
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message)

        End Try

        conn.Chiudi()

    End Sub

    ''' <summary>
    ''' Handles _txtDay_17, keyed on the day shown in g18. Focus loss fires even without edits, so
    ''' an unchanged note is rewritten with the same trimmed text each time the user tabs through a
    ''' box whose date already has a row.
    ''' </summary>
    Private Sub _txtDay_17_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_17.LostFocus
        Dim conn As New Connessione()
        conn.Apri()

        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim mSQl As String

        Try

            mSQl = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            cmd = New OleDbCommand(mSQl, conn.connessione)
            cmd.Parameters.AddWithValue("@Giorno", g18.Text.Trim)
            cmd.Parameters.AddWithValue("@mese", Label1.Text)
            cmd.Parameters.AddWithValue("@anno", Label2.Text)
            rdr = cmd.ExecuteReader()

            rdr.Read()
            If rdr.HasRows Then
                If _txtDay_17.Text.Trim <> "" Then
                    Dim mSql2 As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@note", _txtDay_17.Text.Trim)
                    cmd2.Parameters.AddWithValue("@Giorno", g18.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                Else
                    ' Trace: the box is cleared to "" while a row for the g18 date exists, so
                    ' every AXEND row with that Giorno, mese and anno is removed.
                    Dim mSql2 As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@Giorno", g18.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                End If

            Else
                If _txtDay_17.Text.Trim <> "" Then
                    Dim mSql2 As String = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_17')"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@giorno", g18.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    cmd2.Parameters.AddWithValue("@note", _txtDay_17.Text.Trim)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                Else
                    rdr.Close()
                End If
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message)

        End Try

        conn.Chiudi()

    End Sub

    ''' <summary>
    ''' Handles _txtDay_18, with g19 supplying the day. It makes the same choice between update,
    ''' delete, insert and no write.
    ''' </summary>
    Private Sub _txtDay_18_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_18.LostFocus
        Dim conn As New Connessione()
        conn.Apri()

        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim mSQl As String

        Try

            mSQl = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            cmd = New OleDbCommand(mSQl, conn.connessione)
            ' The day for the lookup and for every later write in this handler is g19's trimmed
            ' text.
            cmd.Parameters.AddWithValue("@Giorno", g19.Text.Trim)
            cmd.Parameters.AddWithValue("@mese", Label1.Text)
            cmd.Parameters.AddWithValue("@anno", Label2.Text)
            rdr = cmd.ExecuteReader()

            rdr.Read()
            If rdr.HasRows Then
                If _txtDay_18.Text.Trim <> "" Then
                    Dim mSql2 As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@note", _txtDay_18.Text.Trim)
                    cmd2.Parameters.AddWithValue("@Giorno", g19.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                Else
                    Dim mSql2 As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@Giorno", g19.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                End If

            Else
                If _txtDay_18.Text.Trim <> "" Then
                    Dim mSql2 As String = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_18')"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@giorno", g19.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    cmd2.Parameters.AddWithValue("@note", _txtDay_18.Text.Trim)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                Else
                    rdr.Close()
                End If
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message)

        End Try

        conn.Chiudi()

    End Sub

    ''' <summary>
    ''' Handles _txtDay_19, with g20 supplying the day. Leading and trailing spaces are stripped
    ''' from the stored note, so "  dentist  " is saved as "dentist", while inner spaces are kept.
    ''' </summary>
    Private Sub _txtDay_19_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_19.LostFocus
        Dim conn As New Connessione()
        conn.Apri()

        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim mSQl As String

        Try

            mSQl = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            cmd = New OleDbCommand(mSQl, conn.connessione)
            cmd.Parameters.AddWithValue("@Giorno", g20.Text.Trim)
            cmd.Parameters.AddWithValue("@mese", Label1.Text)
            cmd.Parameters.AddWithValue("@anno", Label2.Text)
            rdr = cmd.ExecuteReader()

            rdr.Read()
            If rdr.HasRows Then
                If _txtDay_19.Text.Trim <> "" Then
                    Dim mSql2 As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@note", _txtDay_19.Text.Trim)
                    cmd2.Parameters.AddWithValue("@Giorno", g20.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                Else
                    Dim mSql2 As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@Giorno", g20.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                End If

            Else
                ' An insert happens only when the trimmed box text is not empty. An empty box with
                ' no matching row leaves the table untouched.
                If _txtDay_19.Text.Trim <> "" Then
                    Dim mSql2 As String = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_19')"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@giorno", g20.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    cmd2.Parameters.AddWithValue("@note", _txtDay_19.Text.Trim)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                Else
                    rdr.Close()
                End If
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message)

        End Try

        conn.Chiudi()

    End Sub

    ''' <summary>
    ''' Handles _txtDay_20, with g21 supplying the day. Its insert tags the new row with
    ''' '_txtDay_20' in casella.
    ''' </summary>
    Private Sub _txtDay_20_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_20.LostFocus
        Dim conn As New Connessione()
        conn.Apri()

        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim mSQl As String

        Try

            mSQl = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            cmd = New OleDbCommand(mSQl, conn.connessione)
            cmd.Parameters.AddWithValue("@Giorno", g21.Text.Trim)
            cmd.Parameters.AddWithValue("@mese", Label1.Text)
            cmd.Parameters.AddWithValue("@anno", Label2.Text)
            rdr = cmd.ExecuteReader()

            ' As in every handler here, the branch depends only on HasRows. Several matching rows
            ' are handled together: all of them are updated, or all of them are deleted.
            rdr.Read()
            If rdr.HasRows Then
                If _txtDay_20.Text.Trim <> "" Then
                    Dim mSql2 As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@note", _txtDay_20.Text.Trim)
                    cmd2.Parameters.AddWithValue("@Giorno", g21.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                Else
                    Dim mSql2 As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@Giorno", g21.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                End If

            Else
                If _txtDay_20.Text.Trim <> "" Then
                    Dim mSql2 As String = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_20')"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@giorno", g21.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    cmd2.Parameters.AddWithValue("@note", _txtDay_20.Text.Trim)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                Else
                    rdr.Close()
                End If
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message)

        End Try

        conn.Chiudi()

    End Sub

    ''' <summary>
    ''' Handles _txtDay_21, the highest-numbered box handled here. g22 supplies the day, and
    ''' '_txtDay_21' is written to casella on insert.
    ''' </summary>
    Private Sub _txtDay_21_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_21.LostFocus
        Dim conn As New Connessione()
        conn.Apri()

        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim mSQl As String

        Try

            mSQl = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            cmd = New OleDbCommand(mSQl, conn.connessione)
            cmd.Parameters.AddWithValue("@Giorno", g22.Text.Trim)
            cmd.Parameters.AddWithValue("@mese", Label1.Text)
            cmd.Parameters.AddWithValue("@anno", Label2.Text)
            rdr = cmd.ExecuteReader()

            rdr.Read()
            If rdr.HasRows Then
                If _txtDay_21.Text.Trim <> "" Then
                    Dim mSql2 As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@note", _txtDay_21.Text.Trim)
                    cmd2.Parameters.AddWithValue("@Giorno", g22.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                Else
                    Dim mSql2 As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@Giorno", g22.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                End If

            Else
                If _txtDay_21.Text.Trim <> "" Then
                    Dim mSql2 As String = "INSERT INTO AXEND([giorno],[mese],[anno],[note],[casella])VALUES (?, ?, ?, ?, '_txtDay_21')"
                    Dim cmd2 As New OleDbCommand(mSql2, conn.connessione)
                    cmd2.Parameters.AddWithValue("@giorno", g22.Text.Trim)
                    cmd2.Parameters.AddWithValue("@mese", Label1.Text)
                    cmd2.Parameters.AddWithValue("@anno", Label2.Text)
                    cmd2.Parameters.AddWithValue("@note", _txtDay_21.Text.Trim)
                    Dim nAffer As Integer = cmd2.ExecuteNonQuery
                    rdr.Close()
                Else
                    rdr.Close()
                End If
            End If

        Catch ex As Exception

            ' A failed command shows only ex.Message, and nothing is retried. The next focus loss
            ' on this box runs the whole select-then-write cycle again.
            MessageBox.Show(ex.Message)

        End Try

        ' Chiudi is reached on both the success path and the caught-failure path, so each focus
        ' loss pairs its own Apri with Chiudi on a new Connessione.
        conn.Chiudi()
    End Sub


End Class
