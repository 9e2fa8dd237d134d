Imports CALENDARIO.Connessione
Imports System.Data.OleDb
Imports System.Drawing.Printing


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills a 6 × 7 grid for one month. Labels g01–g42 run row by row, seven per row, with the
    ''' columns in the order dom, lun, mar, mer, gio, ven, sab. The text box under label gNN is
    ''' _txtDay_(NN − 1), so g01 pairs with _txtDay_0 and g42 with _txtDay_41. The month and year
    ''' are read from TextBox1 and TextBox2. Both parameters are overwritten before use, so the
    ''' values a caller passes have no effect.
    ''' </summary>
    Private Sub CheckDates(ByVal intCurrentMonth As Integer, ByVal intCurrentYear As Integer)

        ' DaysInMonth sets this below, and the loop makes that many passes: 29 for February 2024
        ' and 31 for March. With the Italian weekday names, each pass writes one day, so the
        ' numbered cells always add up to this count.
        Dim intDateCount As Integer = 0
        ' j only counts passes and is never read inside the loop. The day being placed comes from
        ' dateToPlace, so changing the loop bounds changes how many days are placed but not which
        ' day a pass places.
        Dim j As Integer = 0
        ' This starts True so that the very first pass, which handles day 1, can write its number
        ' into the grid.
        Dim dayNotPlaced As Boolean = True
        Dim weekdayAbbreviation As String = ""
        ' Every cell block assigns the same query text here just before it builds its command, so
        ' no value carries over from one block to the next.
        Dim strsql As String
        ' The day is kept as text, so each comparison with todayOfMonth compares strings: "05" and
        ' "5" would not match even though they name the same day.
        Dim dayOfMonth As String
        Dim dateToPlace As Date
        ' This is left empty when the grid shows a month other than the current one. dayOfMonth is
        ' never empty, so in that case no cell turns yellow.
        Dim todayOfMonth As String
        ' Now is read once. Every check in this call uses that same moment, even if midnight
        ' passes while the grid is being filled.
        Dim giorno As Date

        ' The placement below treats any label whose trimmed text is empty as a free cell. Every
        ' gNN label must therefore be empty before the first day is placed. A number or "-" left
        ' in a cell would push that column's days one row down.
        Pulisci()

        ' A new Connessione is made on each call. Its connessione field stays Nothing until Apri
        ' runs, and every command below is built on that field.
        Dim conn As New Connessione
        ' Date.Now also carries the time of day, but only its day, month and year are used here.
        giorno = Date.Now
        ' This is today's day number as two digits: on the 5th, Format gives "05/..." and Mid
        ' keeps "05". Only the day is kept, so it is cleared below for any other month or year.
        todayOfMonth = Format(giorno, "dd/MM/yyyy")
        todayOfMonth = Trim(Mid(todayOfMonth, 1, 2))
      
        ' CInt throws on empty or non-numeric text in either box. A month outside 1–12 or a year
        ' outside 1–9999 makes Date.DaysInMonth on the next line throw. Both failures happen before
        ' the connection is opened.
        intCurrentMonth = CInt(TextBox1.Text)
        ' For example, TextBox1 = 2 and TextBox2 = 2024 give DaysInMonth(2024, 2) = 29 below. In
        ' that case the loop places days 1 to 29.
        intCurrentYear = CInt(TextBox2.Text)
        ' Or evaluates both comparisons. If today is 5 March and the grid shows April,
        ' todayOfMonth is cleared and no cell is highlighted. For March of the same year it stays
        ' "05".
        If intCurrentMonth <> Month(giorno) Or intCurrentYear <> Year(giorno) Then todayOfMonth = ""
        '-------------------------
        intDateCount = Date.DaysInMonth(intCurrentYear, intCurrentMonth)
        ' The same connection serves every day's query. Each reader is closed before the next
        ' command runs on it.
        conn.Apri()
        ' This builds the first of the month from text, for example "#1/3/yyyy#" for March. The
        ' day part is always 1, and the loop relies on it: each pass reads the weekday and the day
        ' number from this date, then moves it forward one day.
        dateToPlace = CDate("#" & "1" & "/" & intCurrentMonth & "/" & intCurrentYear & "#")
        '-------------------------


        For j = 0 To intDateCount - 1

            ' "ddd" gives the weekday abbreviation of the current culture. The branches below only
            ' recognise the Italian abbreviations dom, lun, mar, mer, gio, ven and sab. Under a
            ' culture that produces other names, no branch matches and no day is placed, so the
            ' closing sweep turns g29–g42 into "-" and leaves g01–g28 empty.
            weekdayAbbreviation = Format(dateToPlace, "ddd")
            ' Mid on a Date first converts it to text with the current culture's short date
            ' format. With a day-first, two-digit format such as "01/03/yyyy", this yields "01".
            ' The leading zero stays, so the label shows "01", the lookup sends "01", and the
            ' today check compares "01". Under a format such as "1/3/yyyy", the result would be
            ' "1/".
            dayOfMonth = Trim(Mid(dateToPlace, 1, 2))
            ' Each branch serves one column and tries its six cells from top to bottom. For dom
            ' these are g01, g08, g15, g22, g29 and g36. The day goes into the first cell whose
            ' trimmed text is empty.
            If weekdayAbbreviation = "dom" Then

                ' dayNotPlaced limits each pass to one placed cell. Once the day is written, it
                ' becomes False, so the other checks in this column skip. It is set back to True
                ' only at the end of the pass. Without it, one day would be written into every
                ' empty cell of its column.
                If g01.Text.Trim = "" And dayNotPlaced = True Then
                    ' Only day 1 can land in g01. If day 1 is any other weekday, that weekday's
                    ' branch writes "-" here first, so the month's first Sunday finds g01 taken
                    ' and moves down to g08.
                    g01.Text = dayOfMonth
                    dayNotPlaced = False
                    ' Both sides are two-digit texts, for example "05" = "05". The match only
                    ' works when the culture's short date starts with a two-digit day, the same
                    ' shape Format gives to todayOfMonth.
                    If dayOfMonth = todayOfMonth Then
                        ' Only BackColor is set. Nothing in this method sets it back to another
                        ' colour, so any yellow from an earlier call has to be cleared elsewhere
                        ' before the grid is redrawn.
                        _txtDay_0.BackColor = Color.Yellow
                    End If
                    ' The label text and the highlight are set before the Try. A failed lookup
                    ' therefore costs only the note, not the day number or the colour.
                    Try
                        ' OLE DB binds "?" markers by position, not by name. The three
                        ' AddWithValue calls must stay in the order Giorno, mese, anno, and the
                        ' "?" given as the name plays no part in matching.
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        ' Each placed cell builds its own command on the shared connection. A
                        ' 31-day month therefore runs 31 lookups in one call, one after another.
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        ' The day is sent as the label text, leading zero included, for example
                        ' "07" rather than 7.
                        cmd.Parameters.AddWithValue("?", g01.Text.Trim)
                        ' The month and year for the lookup come from Label1 and Label2, not from
                        ' the TextBox1/TextBox2 values that built the grid. The notes shown belong
                        ' to whatever month and year those labels hold at this moment.
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        ' AddWithValue takes its parameter type from the value passed. The day,
                        ' the month and the year all go to the database as text, whatever type the
                        ' AXEND columns have.
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        ' The reader holds the shared connection until one of the two branches
                        ' below closes it. If ExecuteReader itself throws, no reader exists and
                        ' the catch handles the failure.
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        ' Only the first matching row's note is used. HasRows is checked after
                        ' Read, so an empty result leaves the text box as it was.
                        DR.Read()
                        ' HasRows tells whether the query returned any row at all. It is True
                        ' whenever the Read just before it found a row.
                        If DR.HasRows Then
                            ' A null note comes back as DBNull, and DBNull.ToString gives empty
                            ' text. Such a row clears the text box instead of raising an error.
                            _txtDay_0.Text = DR.Item("note").ToString
                            ' The reader is closed on both paths because the same connection runs
                            ' the next day's command. An OLE DB connection serves only one open
                            ' reader at a time.
                            DR.Close()
                            ' Exit Try leaves the block at once. Nothing follows the If inside the
                            ' Try, so control ends up at the same place as it would by falling
                            ' through.
                            Exit Try
                        Else
                            ' When no row matches, the reader is closed and the text box keeps
                            ' whatever text it held before this call.
                            DR.Close()
                        End If
                    Catch ex As Exception
                        ' A failed lookup shows its message and the loop carries on. The day
                        ' number is already in the label, so that cell shows its number without a
                        ' note. Several failing days each show their own message.
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                ' A lower row only gets a day once every cell above it in the column holds a
                ' number or "-". A Sunday lands in g08 only after g01 has been taken.
                If g08.Text.Trim = "" And dayNotPlaced = True Then
                    ' g08 holds day 8 − s, where s is day 1's column (dom = 0 … sab = 6). It gets
                    ' day 8 when the month starts on Sunday and day 2 when it starts on Saturday.
                    g08.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        ' _txtDay_7 is the text box under g08. Its index is the label number minus
                        ' one, like every pair in the grid.
                        _txtDay_7.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g08.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_7.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                ' g15 holds day 15 − s, where s is day 1's column (dom = 0 … sab = 6). That is day
                ' 15 for a Sunday start and down to day 9 for a Saturday start.
                If g15.Text.Trim = "" And dayNotPlaced = True Then
                    g15.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_14.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g15.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_14.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                ' g22 holds day 22 − s, where s is day 1's column (dom = 0 … sab = 6), so it
                ' always carries a day between 16 and 22.
                If g22.Text.Trim = "" And dayNotPlaced = True Then
                    g22.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_21.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g22.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_21.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                ' g29 opens row 4 and holds day 29 − s, where s is day 1's column (dom = 0 … sab =
                ' 6). That puts it between day 23 and day 29.
                If g29.Text.Trim = "" And dayNotPlaced = True Then
                    g29.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_28.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g29.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_28.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                ' The sixth row is reached only when day 1 falls late in the week and the month is
                ' long. If day 1 is Saturday, the Sundays fall on days 2, 9, 16, 23 and 30, and
                ' day 30 lands here in g36.
                If g36.Text.Trim = "" And dayNotPlaced = True Then
                    ' Besides the Saturday start, a 31-day month that starts on Friday also ends
                    ' here: day 36 − 5 = 31 lands in g36.
                    g36.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_35.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g36.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_35.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If

            ElseIf weekdayAbbreviation = "lun" Then

                ' The lun column is g02, g09, g16, g23, g30 and g37. Day 1 on a Monday leaves only
                ' g01 to be marked "-".
                If g02.Text.Trim = "" And dayNotPlaced = True Then
                    ' g02 takes day 1 when the month starts on Monday and day 2 when it starts on
                    ' Sunday. For any later start, a leading "-" fills it before the first Monday
                    ' arrives.
                    g02.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_1.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g02.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_1.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    ' This block must run when a day is placed in row 0, which happens for day 1
                    ' before any later day. The "-" it writes is not empty text, so when the
                    ' month's first Sunday comes, it skips g01 and lands in g08. Without the
                    ' marker it would fill g01 and break the row layout. For a month starting on
                    ' Friday, g01–g05 become "-", day 1 goes to g06, day 2 to g07 and day 3 (a
                    ' Sunday) to g08. Disabling the text box keeps a cell outside the month from
                    ' being edited.
                    If g01.Text = "" Then
                        ' When the month starts on Sunday, day 1 already sits in g01 and this
                        ' check leaves it alone. The "-" is written only when day 1 is a Monday.
                        g01.Text = "-"

                        _txtDay_0.Enabled = False
                    End If
                End If
                If g09.Text.Trim = "" And dayNotPlaced = True Then
                    ' g09 holds day 9 − s, where s is day 1's column (dom = 0 … sab = 6). That
                    ' runs from day 9 for a Sunday start down to day 3 for a Saturday start.
                    g09.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_8.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g09.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_8.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g16.Text.Trim = "" And dayNotPlaced = True Then
                    ' g16 holds day 16 − s, where s is day 1's column, so it always carries a day
                    ' between 10 and 16.
                    g16.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_15.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g16.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_15.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g23.Text.Trim = "" And dayNotPlaced = True Then
                    ' g23 holds day 23 − s, where s is day 1's column, so it always carries a day
                    ' between 17 and 23.
                    g23.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_22.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g23.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_22.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g30.Text.Trim = "" And dayNotPlaced = True Then
                    ' g30 holds day 30 − s, where s is day 1's column (dom = 0 … sab = 6). A
                    ' Wednesday start (s = 3), for example, puts day 27 here.
                    g30.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_29.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g30.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_29.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g37.Text.Trim = "" And dayNotPlaced = True Then
                    ' g37 holds day 37 − s. That comes to 31 only when day 1 is Saturday and the
                    ' month has 31 days. Every other month leaves this cell to the closing sweep.
                    g37.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_36.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g37.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_36.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If

            ElseIf weekdayAbbreviation = "mar" Then

                ' g03 holds day 3 − s: day 1 for a Tuesday start, day 2 for a Monday start and day
                ' 3 for a Sunday start. Later starts mark it "-" first.
                If g03.Text.Trim = "" And dayNotPlaced = True Then
                    g03.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_2.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g03.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_2.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    ' These checks only change anything when day 1 itself is a Tuesday. For later
                    ' Tuesdays, g01 and g02 already hold a number or "-", and their contents stay
                    ' as they are.
                    If g02.Text = "" Then
                        g02.Text = "-"
                        ' Each disabled box is the one under its label: _txtDay_1 goes with g02
                        ' and, just below, _txtDay_0 with g01.
                        _txtDay_1.Enabled = False
                    End If
                    If g01.Text = "" Then
                        g01.Text = "-"
                        _txtDay_0.Enabled = False
                    End If
                End If
                If g10.Text.Trim = "" And dayNotPlaced = True Then
                    ' g10 holds day 10 − s, where s is day 1's column (dom = 0 … sab = 6), so it
                    ' always carries a day between 4 and 10.
                    g10.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_9.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g10.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_9.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g17.Text.Trim = "" And dayNotPlaced = True Then
                    ' g17 holds day 17 − s, where s is day 1's column, so it always carries a day
                    ' between 11 and 17.
                    g17.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_16.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g17.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_16.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g24.Text.Trim = "" And dayNotPlaced = True Then
                    ' g24 holds day 24 − s, where s is day 1's column, so it always carries a day
                    ' between 18 and 24.
                    g24.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_23.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g24.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_23.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g31.Text.Trim = "" And dayNotPlaced = True Then
                    ' g31 holds day 31 − s, where s is day 1's column. For a Sunday start it needs
                    ' a 31-day month. A Friday start (s = 5), for example, puts day 26 here.
                    g31.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_30.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g31.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_30.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g38.Text.Trim = "" And dayNotPlaced = True Then
                    ' In the mar column this would need day 38 − s, which is at least 32. The loop
                    ' never writes here, and the closing sweep marks it.
                    g38.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_37.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g38.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_37.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If

            ElseIf weekdayAbbreviation = "mer" Then

                ' g04 holds day 4 − s, so it carries day 1, 2, 3 or 4 for a start on Wednesday,
                ' Tuesday, Monday or Sunday.
                If g04.Text.Trim = "" And dayNotPlaced = True Then
                    g04.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_3.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g04.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_3.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    ' Day 1 on a Wednesday leaves three leading cells. Their order (g03, then g02,
                    ' then g01) does not matter, because each check only looks at its own cell.
                    If g03.Text = "" Then
                        g03.Text = "-"

                        _txtDay_2.Enabled = False
                    End If
                    If g02.Text = "" Then
                        g02.Text = "-"
                        _txtDay_1.Enabled = False
                    End If
                    If g01.Text = "" Then
                        g01.Text = "-"
                        _txtDay_0.Enabled = False
                    End If
                End If
                If g11.Text.Trim = "" And dayNotPlaced = True Then
                    ' g11 holds day 11 − s, where s is day 1's column (dom = 0 … sab = 6), so it
                    ' always carries a day between 5 and 11.
                    g11.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_10.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g11.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_10.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g18.Text.Trim = "" And dayNotPlaced = True Then
                    ' g18 holds day 18 − s, where s is day 1's column, so it always carries a day
                    ' between 12 and 18.
                    g18.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_17.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g18.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_17.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g25.Text.Trim = "" And dayNotPlaced = True Then
                    ' g25 holds day 25 − s, where s is day 1's column, so it always carries a day
                    ' between 19 and 25.
                    g25.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_24.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g25.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_24.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g32.Text.Trim = "" And dayNotPlaced = True Then
                    ' g32 holds day 32 − s. That is day 31 for a Monday start and day 30 for a
                    ' Tuesday start. A Sunday start would need a day 32, so the sweep marks the
                    ' cell instead.
                    g32.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_31.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g32.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_31.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g39.Text.Trim = "" And dayNotPlaced = True Then
                    ' In the mer column this would need day 39 − s, which is at least 33, so the
                    ' loop never places a day here.
                    g39.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_38.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g39.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_38.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If

            ElseIf weekdayAbbreviation = "gio" Then

                ' g05 holds day 5 − s, so it carries one of days 1 to 5 whenever the month starts
                ' between Sunday and Thursday.
                If g05.Text.Trim = "" And dayNotPlaced = True Then
                    g05.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_4.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g05.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_4.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    ' Day 1 on a Thursday marks g01–g04. A Thursday in a lower row never reaches
                    ' this block, because g05 is taken by then.
                    If g04.Text = "" Then
                        g04.Text = "-"

                        ' Every leading cell is disabled together with its "-", so a maintainer
                        ' who adds a marker must also disable the matching box to keep the
                        ' pairing.
                        _txtDay_3.Enabled = False
                    End If
                    If g03.Text = "" Then
                        g03.Text = "-"

                        _txtDay_2.Enabled = False
                    End If
                    If g02.Text = "" Then
                        g02.Text = "-"

                        _txtDay_1.Enabled = False
                    End If
                    If g01.Text = "" Then
                        g01.Text = "-"
                        _txtDay_0.Enabled = False
                    End If
                End If
                If g12.Text.Trim = "" And dayNotPlaced = True Then
                    ' g12 holds day 12 − s, where s is day 1's column (dom = 0 … sab = 6), so it
                    ' always carries a day between 6 and 12.
                    g12.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_11.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g12.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_11.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g19.Text.Trim = "" And dayNotPlaced = True Then
                    ' g19 holds day 19 − s, where s is day 1's column, so it always carries a day
                    ' between 13 and 19.
                    g19.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_18.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g19.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_18.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g26.Text.Trim = "" And dayNotPlaced = True Then
                    ' g26 holds day 26 − s, where s is day 1's column, so it always carries a day
                    ' between 20 and 26.
                    g26.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_25.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g26.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_25.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g33.Text.Trim = "" And dayNotPlaced = True Then
                    ' g33 holds day 33 − s. A Thursday start (s = 4) puts day 29 here, and a
                    ' Saturday start puts day 27. A Sunday or Monday start would need day 33 or
                    ' 32, so the sweep fills it.
                    g33.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_32.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g33.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_32.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g40.Text.Trim = "" And dayNotPlaced = True Then
                    ' In the gio column this would need day 40 − s, which is at least 34, so the
                    ' loop never places a day here.
                    g40.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_39.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g40.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_39.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If

            ElseIf weekdayAbbreviation = "ven" Then

                ' g06 holds day 6 − s. Only a Saturday start gives day 0 here, which is why the
                ' sab branch writes "-" in this cell.
                If g06.Text.Trim = "" And dayNotPlaced = True Then
                    g06.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_5.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g06.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_5.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    ' Day 1 on a Friday marks g01–g05, and row 0 holds only days 1 and 2.
                    If g05.Text = "" Then
                        g05.Text = "-"

                        _txtDay_4.Enabled = False
                    End If
                    If g04.Text = "" Then
                        g04.Text = "-"

                        _txtDay_3.Enabled = False
                    End If
                    If g03.Text = "" Then
                        g03.Text = "-"
                        _txtDay_2.Enabled = False
                    End If
                    If g02.Text = "" Then
                        g02.Text = "-"

                        _txtDay_1.Enabled = False
                    End If
                    If g01.Text = "" Then
                        g01.Text = "-"
                        _txtDay_0.Enabled = False
                    End If
                End If
                If g13.Text.Trim = "" And dayNotPlaced = True Then
                    ' g13 holds day 13 − s, where s is day 1's column (dom = 0 … sab = 6), so it
                    ' always carries a day between 7 and 13.
                    g13.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_12.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g13.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_12.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g20.Text.Trim = "" And dayNotPlaced = True Then
                    ' g20 holds day 20 − s, where s is day 1's column, so it always carries a day
                    ' between 14 and 20.
                    g20.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_19.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g20.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_19.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g27.Text.Trim = "" And dayNotPlaced = True Then
                    ' g27 holds day 27 − s, where s is day 1's column, so it always carries a day
                    ' between 21 and 27. Row 3 is always full of numbers.
                    g27.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_26.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g27.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_26.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g34.Text.Trim = "" And dayNotPlaced = True Then
                    ' g34 holds day 34 − s. A Friday start (s = 5) puts day 29 here, so a 28-day
                    ' February that starts on Friday leaves this cell to the sweep.
                    g34.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_33.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g34.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_33.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g41.Text.Trim = "" And dayNotPlaced = True Then
                    ' In the ven column this would need day 41 − s, which is at least 35, so the
                    ' loop never places a day here.
                    g41.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_40.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g41.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_40.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If

            ElseIf weekdayAbbreviation = "sab" Then

                If g07.Text.Trim = "" And dayNotPlaced = True Then
                    ' With the Italian names, g07 always ends up holding day 7 − s. The first
                    ' Saturday always finds it empty, whatever weekday day 1 falls on.
                    g07.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_6.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g07.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_6.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    ' Day 1 on a Saturday marks all six cells before g07, and row 0 holds one day
                    ' only. This is the case that pushes a 30- or 31-day month into the sixth row.
                    If g06.Text = "" Then
                        g06.Text = "-"
                        _txtDay_5.Enabled = False
                    End If
                    If g05.Text = "" Then
                        g05.Text = "-"
                        _txtDay_4.Enabled = False
                    End If
                    If g04.Text = "" Then
                        g04.Text = "-"
                        _txtDay_3.Enabled = False
                    End If
                    If g03.Text = "" Then
                        g03.Text = "-"
                        _txtDay_2.Enabled = False
                    End If
                    If g02.Text = "" Then
                        g02.Text = "-"
                        _txtDay_1.Enabled = False
                    End If
                    If g01.Text = "" Then
                        g01.Text = "-"
                        _txtDay_0.Enabled = False
                    End If
                End If
                ' From the second row on, the Saturday cells g14, g21, g28, g35 and g42 take the
                ' remaining Saturdays in order. g42 is never reached, because the last Saturday of
                ' any month sits at g35 at most.
                If g14.Text.Trim = "" And dayNotPlaced = True Then
                    ' For a month starting on Wednesday (s = 3), the Saturdays are 4, 11, 18 and
                    ' 25. Day 4 went to g07 and day 11 lands here.
                    g14.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_13.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g14.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_13.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g21.Text.Trim = "" And dayNotPlaced = True Then
                    ' g21 holds day 21 − s, where s is day 1's column (dom = 0 … sab = 6), so it
                    ' always carries a day between 15 and 21.
                    g21.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_20.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g21.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_20.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g28.Text.Trim = "" And dayNotPlaced = True Then
                    ' g28 holds day 28 − s. It ends row 3 and always carries a day between 22 and
                    ' 28, which is the cell the closing sweep relies on.
                    g28.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_27.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g28.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_27.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g35.Text.Trim = "" And dayNotPlaced = True Then
                    ' g35 holds day 35 − s. That day exists only for late starts: s = 6 in a
                    ' 29-day month, s of 5 or more in a 30-day month, s of 4 or more in a 31-day
                    ' month.
                    g35.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_34.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g35.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_34.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If g42.Text.Trim = "" And dayNotPlaced = True Then
                    g42.Text = dayOfMonth
                    dayNotPlaced = False
                    If dayOfMonth = todayOfMonth Then
                        _txtDay_41.BackColor = Color.Yellow
                    End If
                    Try
                        strsql = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
                        Dim cmd As OleDbCommand = New OleDbCommand(strsql, conn.connessione)
                        cmd.Parameters.AddWithValue("?", g42.Text.Trim)
                        cmd.Parameters.AddWithValue("?", Label1.Text)
                        cmd.Parameters.AddWithValue("?", Label2.Text)
                        Dim DR As OleDbDataReader = cmd.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            _txtDay_41.Text = DR.Item("note").ToString
                            DR.Close()
                            Exit Try
                        Else
                            DR.Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            End If

            ' The next pass takes both its weekday and its day text from this date. Advancing by
            ' one day keeps the placement in calendar order, which the leading "-" markers depend
            ' on.
            dateToPlace = dateToPlace.AddDays(1)
            ' This is reset so that the next day can be placed. Leaving it False would stop every
            ' later day from being written.
            dayNotPlaced = True
        Next j


        ' By this point g01–g28 always hold a number or "-". If day 1 sits in column c (0–6) and
        ' the month has at least 28 days, the last cell of row 4 (index 27) holds day 28 − c,
        ' which always exists. Only rows 5 and 6 (g29–g42) can still be empty, so the sweep starts
        ' at g29. A 28-day month starting on Sunday fills exactly g01–g28, and every cell from g29
        ' on becomes "-". A 31-day month starting on Saturday ends at index 6 + 30 = 36 (g37), so
        ' g38–g42 always end as "-".
        If g29.Text = "" Then
            ' g29 would hold day 29 − s, so it is still empty only when the month has 28 days and
            ' starts on Sunday (s = 0).
            g29.Text = "-"

            _txtDay_28.Enabled = False
        End If
        If g30.Text = "" Then
            ' g30 is still empty when 30 − s is larger than the month's length: a 28-day month
            ' starting on Sunday or Monday, or a 29-day month starting on Sunday.
            g30.Text = "-"

            _txtDay_29.Enabled = False
        End If
        If g31.Text = "" Then
            ' g31 is left for this sweep when 31 − s is past the last day. That happens for a
            ' 28-day month with s up to 2, a 29-day month with s up to 1, or a 30-day month
            ' starting on Sunday.
            g31.Text = "-"

            _txtDay_30.Enabled = False
        End If
        If g32.Text = "" Then
            ' g32 is marked when 32 − s has no day. That happens for s up to 3 in a 28-day month,
            ' down to a 31-day month that starts on Sunday.
            g32.Text = "-"

            _txtDay_31.Enabled = False
        End If
        If g33.Text = "" Then
            ' g33 is marked when 33 − s is past the end. For a 30-day month starting on Tuesday (s
            ' = 2), for example, day 31 does not exist.
            g33.Text = "-"

            _txtDay_32.Enabled = False
        End If
        If g34.Text = "" Then
            ' g34 is marked when 34 − s is past the end. For a 31-day month starting on Tuesday (s
            ' = 2), that would be day 32.
            g34.Text = "-"

            _txtDay_33.Enabled = False
        End If
        If g35.Text = "" Then
            ' g35 is marked on every call for a 28-day month, because 35 − s is at least 29 there.
            ' For longer months it is marked only for early starts.
            g35.Text = "-"

            _txtDay_34.Enabled = False
        End If
        If g36.Text = "" Then
            ' g36 keeps a number only when s = 6 and the month has at least 30 days, or s = 5 and
            ' the month has 31 days. Every other month reaches this line.
            g36.Text = "-"

            _txtDay_35.Enabled = False
        End If
        If g37.Text = "" Then
            ' g37 keeps a number only for a 31-day month starting on Saturday. Every other month
            ' disables _txtDay_36 here.
            g37.Text = "-"

            _txtDay_36.Enabled = False
        End If
        If g38.Text = "" Then
            ' Day 38 − s is at least 32 for every start, so g38 and the cells after it reach this
            ' sweep on every call.
            g38.Text = "-"

            _txtDay_37.Enabled = False
        End If
        If g39.Text = "" Then
            g39.Text = "-"

            _txtDay_38.Enabled = False
        End If
        If g40.Text = "" Then
            g40.Text = "-"

            _txtDay_39.Enabled = False
        End If
        If g41.Text = "" Then
            g41.Text = "-"

            _txtDay_40.Enabled = False
        End If
        If g42.Text = "" Then
            g42.Text = "-"
            ' _txtDay_41, the last box in the grid, is disabled on every call because g42 never
            ' receives a day number.
            _txtDay_41.Enabled = False
        End If

        ' The connection is closed once, after the closing sweep. No query runs after this point.
        conn.Chiudi()
    End Sub

End Class
