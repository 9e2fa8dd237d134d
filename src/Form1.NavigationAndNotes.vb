' Lets the user step through the months of a year and saves the note typed in each day box to the
' AXEND table. Month state is kept in three controls that the handlers keep in step: TextBox1
' holds the month number from 1 to 12, Label1 holds the upper-case Italian name, and ComboBox1
' holds the mixed-case name. NumericUpDown1 copies the year into TextBox2 and Label2. Month
' changes made through the combo box or the two arrow buttons end by passing TextBox1 and TextBox2
' to CheckDates. When a day box loses focus, its note is keyed by the day shown in its paired gNN
' label plus Label1 and Label2, so those labels must already hold the displayed month and year
' before any note is saved.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pins the form at 650 by 620 pixels, so any attempt to resize it is undone as soon as Resize
    ''' fires. Form1_Resize handles the same event with the same sizes. If only one of them is
    ''' changed, the two handlers will set different sizes in turn on every resize.
    ''' </summary>
    Private Sub AGENDA_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Width = 650
        Me.Height = 620
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub YearUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub MonthCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Refills the list each time the box gains focus, clearing it first so the twelve names are
    ''' not added again on later visits. The order set here, with Gennaio first, is what list
    ''' positions 0 to 11 refer to.
    ''' </summary>
    Private Sub ComboBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.GotFocus
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("Gennaio")
        ComboBox1.Items.Add("Febbraio")
        ComboBox1.Items.Add("Marzo")
        ComboBox1.Items.Add("Aprile")
        ComboBox1.Items.Add("Maggio")
        ComboBox1.Items.Add("Giugno")
        ComboBox1.Items.Add("Luglio")
        ComboBox1.Items.Add("Agosto")
        ComboBox1.Items.Add("Settembre")
        ComboBox1.Items.Add("Ottobre")
        ComboBox1.Items.Add("Novembre")
        ComboBox1.Items.Add("Dicembre")

    End Sub

    Private Sub ComboBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.LostFocus

    End Sub

    ''' <summary>
    ''' Turns the chosen month name into its number in TextBox1 and its upper-case form in Label1.
    ''' Label1 is the mese value the day boxes save notes under, so a note saved while Marzo is
    ''' shown is keyed by "MARZO" and not by 3.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim selectedMonth As String
        ' SelectedItem is an Object and is converted to String on assignment. With no selection it
        ' yields Nothing, which Trim turns into an empty string that falls through to Case Else.
        selectedMonth = ComboBox1.SelectedItem
        selectedMonth = Trim(selectedMonth)

        ' Each case needs the exact mixed-case spelling that ComboBox1_GotFocus puts in the list.
        Select Case selectedMonth
            Case "Gennaio"
                ' The Integer is converted to its text, so TextBox1 ends up holding "1".
                ' nxtBtn_Click and bkBtn_Click later read that text back as a number.
                TextBox1.Text = 1
                Label1.Text = UCase(selectedMonth)
            Case "Febbraio"
                TextBox1.Text = 2
                Label1.Text = UCase(selectedMonth)
            Case "Marzo"
                TextBox1.Text = 3
                Label1.Text = UCase(selectedMonth)
            Case "Aprile"
                TextBox1.Text = 4
                Label1.Text = UCase(selectedMonth)
            Case "Maggio"
                TextBox1.Text = 5
                Label1.Text = UCase(selectedMonth)
            Case "Giugno"
                TextBox1.Text = 6
                Label1.Text = UCase(selectedMonth)
            Case "Luglio"
                TextBox1.Text = 7
                Label1.Text = UCase(selectedMonth)
            Case "Agosto"
                TextBox1.Text = 8
                Label1.Text = UCase(selectedMonth)
            Case "Settembre"
                TextBox1.Text = 9
                Label1.Text = UCase(selectedMonth)
            Case "Ottobre"
                TextBox1.Text = 10
                Label1.Text = UCase(selectedMonth)
            Case "Novembre"
                TextBox1.Text = 11
                Label1.Text = UCase(selectedMonth)
            Case "Dicembre"
                TextBox1.Text = 12
                Label1.Text = UCase(selectedMonth)
            Case Else
                ' Any text that is not one of the twelve names, including an empty selection,
                ' leaves TextBox1 and Label1 untouched here and hands control to RICOMPONI.
                Call RICOMPONI()
        End Select
        ' Runs after every branch, Case Else included, passing the month number and the year as
        ' text.
        Call CheckDates(TextBox1.Text, TextBox2.Text)
    End Sub

    ''' <summary>
    ''' Moves forward one month within the same year. Example: TextBox1 "3" gives conta 4, so
    ''' TextBox1 becomes "4", the combo shows Aprile and Label1 shows APRILE. From "12", conta is 13
    ''' and nothing changes, so the year never rolls over and December is the ceiling.
    ''' </summary>
    Private Sub nxtBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nxtBtn.Click
        Dim conta As Integer
        ' A String plus an Integer is numeric addition here, so TextBox1 must hold a number. Empty
        ' or non-numeric text raises a conversion exception that this handler does not catch.
        conta = TextBox1.Text.Trim() + 1
        If conta <= 12 Then
            TextBox1.Text = conta
            ' The combo text is emptied first because SelectedText replaces only the selected part
            ' of the text. With the box empty, the month name becomes the whole text.
            ComboBox1.Text = ""
            ' Each test compares text with a number, so the text is converted and "4" matches 4.
            ' Only one of the twelve tests can be true for a given value.
            If TextBox1.Text = 1 Then
                ComboBox1.SelectedText = "Gennaio"
                Label1.Text = "GENNAIO"
            End If
            If TextBox1.Text = 2 Then
                ComboBox1.SelectedText = "Febbraio"
                Label1.Text = "FEBBRAIO"
            End If
            If TextBox1.Text = 3 Then
                ComboBox1.SelectedText = "Marzo"
                Label1.Text = "MARZO"
            End If
            If TextBox1.Text = 4 Then
                ComboBox1.SelectedText = "Aprile"
                Label1.Text = "APRILE"
            End If
            If TextBox1.Text = 5 Then
                ComboBox1.SelectedText = "Maggio"
                Label1.Text = "MAGGIO"
            End If
            If TextBox1.Text = 6 Then
                ComboBox1.SelectedText = "Giugno"
                Label1.Text = "GIUGNO"
            End If
            If TextBox1.Text = 7 Then
                ComboBox1.SelectedText = "Luglio"
                Label1.Text = "LUGLIO"
            End If
            If TextBox1.Text = 8 Then
                ComboBox1.SelectedText = "Agosto"
                Label1.Text = "AGOSTO"
            End If
            If TextBox1.Text = 9 Then
                ComboBox1.SelectedText = "Settembre"
                Label1.Text = "SETTEMBRE"
            End If
            If TextBox1.Text = 10 Then
                ComboBox1.SelectedText = "Ottobre"
                Label1.Text = "OTTOBRE"
            End If
            If TextBox1.Text = 11 Then
                ComboBox1.SelectedText = "Novembre"
                Label1.Text = "NOVEMBRE"
            End If
            If TextBox1.Text = 12 Then
                ComboBox1.SelectedText = "Dicembre"
                Label1.Text = "DICEMBRE"
            End If
            Call CheckDates(TextBox1.Text, TextBox2.Text)
        End If

        If conta <= 12 Then
            TextBox1.Text = conta
            ComboBox1.Text = ""
            If TextBox1.Text = 1 Then
                ComboBox1.SelectedText = "Gennaio"
                Label1.Text = "GENNAIO"
            End If
            If TextBox1.Text = 2 Then
                ComboBox1.SelectedText = "Febbraio"
                Label1.Text = "FEBBRAIO"
            End If
            If TextBox1.Text = 3 Then
                ComboBox1.SelectedText = "Marzo"
                Label1.Text = "MARZO"
            End If
            If TextBox1.Text = 4 Then
                ComboBox1.SelectedText = "Aprile"
                Label1.Text = "APRILE"
            End If
            If TextBox1.Text = 5 Then
                ComboBox1.SelectedText = "Maggio"
                Label1.Text = "MAGGIO"
            End If
            If TextBox1.Text = 6 Then
                ComboBox1.SelectedText = "Giugno"
                Label1.Text = "GIUGNO"
            End If
            If TextBox1.Text = 7 Then
                ComboBox1.SelectedText = "Luglio"
                Label1.Text = "LUGLIO"
            End If
            If TextBox1.Text = 8 Then
                ComboBox1.SelectedText = "Agosto"
                Label1.Text = "AGOSTO"
            End If
            If TextBox1.Text = 9 Then
                ComboBox1.SelectedText = "Settembre"
                Label1.Text = "SETTEMBRE"
            End If
            If TextBox1.Text = 10 Then
                ComboBox1.SelectedText = "Ottobre"
                Label1.Text = "OTTOBRE"
            End If
            If TextBox1.Text = 11 Then
                ComboBox1.SelectedText = "Novembre"
                Label1.Text = "NOVEMBRE"
            End If
            If TextBox1.Text = 12 Then
                ComboBox1.SelectedText = "Dicembre"
                Label1.Text = "DICEMBRE"
            End If
            Call CheckDates(TextBox1.Text, TextBox2.Text)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors nxtBtn_Click one month backwards. From "1", conta is 0 and nothing happens, so
    ''' January is the floor and the year is never decreased. Example: "5" becomes "4" and the
    ''' display shows Aprile and APRILE.
    ''' </summary>
    Private Sub bkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkBtn.Click
        Dim conta As Integer
        ' Subtraction converts the trimmed text to a number, so it needs numeric text just as
        ' nxtBtn_Click does.
        conta = TextBox1.Text.Trim() - 1
        If conta >= 1 Then
            TextBox1.Text = conta
            ComboBox1.Text = ""
            If TextBox1.Text = 1 Then
                ComboBox1.SelectedText = "Gennaio"
                Label1.Text = "GENNAIO"
            End If
            If TextBox1.Text = 2 Then
                ComboBox1.SelectedText = "Febbraio"
                Label1.Text = "FEBBRAIO"
            End If
            If TextBox1.Text = 3 Then
                ComboBox1.SelectedText = "Marzo"
                Label1.Text = "MARZO"
            End If
            If TextBox1.Text = 4 Then
                ComboBox1.SelectedText = "Aprile"
                Label1.Text = "APRILE"
            End If
            If TextBox1.Text = 5 Then
                ComboBox1.SelectedText = "Maggio"
                Label1.Text = "MAGGIO"
            End If
            If TextBox1.Text = 6 Then
                ComboBox1.SelectedText = "Giugno"
                Label1.Text = "GIUGNO"
            End If
            If TextBox1.Text = 7 Then
                ComboBox1.SelectedText = "Luglio"
                Label1.Text = "LUGLIO"
            End If
            If TextBox1.Text = 8 Then
                ComboBox1.SelectedText = "Agosto"
                Label1.Text = "AGOSTO"
            End If
            If TextBox1.Text = 9 Then
                ComboBox1.SelectedText = "Settembre"
                Label1.Text = "SETTEMBRE"
            End If
            If TextBox1.Text = 10 Then
                ComboBox1.SelectedText = "Ottobre"
                Label1.Text = "OTTOBRE"
            End If
            If TextBox1.Text = 11 Then
                ComboBox1.SelectedText = "Novembre"
                Label1.Text = "NOVEMBRE"
            End If
            If TextBox1.Text = 12 Then
                ComboBox1.SelectedText = "Dicembre"
                Label1.Text = "DICEMBRE"
            End If
            ' Called only when the month moved, with the new month number and the unchanged year.
            Call CheckDates(TextBox1.Text, TextBox2.Text)
        End If
    End Sub

    Private Sub NumericUpDown1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.Click
        ' Label2, the year used to key notes, is set here and on every ValueChanged, so typing a
        ' year or using the arrow keys keys the notes under it too. The grid is redrawn on Click.
        Label2.Text = NumericUpDown1.Value
        Call CheckDates(TextBox1.Text, TextBox2.Text)
    End Sub

    ''' <summary>
    ''' Copies the year into both controls the rest of the form reads. TextBox2 is what CheckDates
    ''' receives, and Label2 is the anno key used when notes are saved, so the two hold the same
    ''' year after each change.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        ' The Decimal value is stored as its text form.
        TextBox2.Text = NumericUpDown1.Value
        Label2.Text = NumericUpDown1.Value
    End Sub

    Private Sub HeaderLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderLabel.Click

    End Sub

    ''' <summary>
    ''' Same fixed size as AGENDA_Resize, which handles the same event, so both must be changed
    ''' together.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Width = 650
        Me.Height = 620
    End Sub

    ''' <summary>
    ''' Saves the note in _txtDay_0 for the day shown in g01. An existing row is updated or deleted,
    ''' and a new row is inserted only when none matches the key. Example: with text typed, no row
    ''' yet, g01 showing 5 and Label1 showing MARZO, one row is inserted with giorno 5, mese MARZO,
    ''' the year from Label2 and casella '_txtDay_0'.
    ''' </summary>
    Private Sub _txtDay_0_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_0.LostFocus
        ' The connection is opened before the Try. Chiudi after End Try still runs when a query
        ' fails, because the Catch only shows the message and continues.
        Dim conn As New Connessione
        conn.Apri()
        Try
            ' The lookup key is the day text from g01, the month name from Label1 and the year
            ' from Label2. All three must already match the displayed month when focus leaves the
            ' box.
            Dim strsql As String = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            Dim com As New OleDb.OleDbCommand(strsql, conn.connessione)
            ' OleDb binds ? placeholders by position, not by name, so the AddWithValue calls must
            ' follow the order of the ? marks in the SQL.
            com.Parameters.AddWithValue("?", g01.Text.Trim())
            com.Parameters.AddWithValue("?", Label1.Text)
            com.Parameters.AddWithValue("?", Label2.Text)
            Dim rs As OleDb.OleDbDataReader = com.ExecuteReader()
            ' Only HasRows is used afterwards, to choose between the update/delete path and the
            ' insert path.
            rs.Read()
            If rs.HasRows Then
                ' An empty box, or one holding only spaces, deletes.
                If _txtDay_0.Text.Trim <> "" Then
                    ' Overwrites the note of every row matching the key with the trimmed text.
                    Dim sql As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando As OleDb.OleDbCommand = New OleDb.OleDbCommand(sql, conn.connessione)
                    ' The note is added first because it fills the SET placeholder, which comes
                    ' before the three WHERE placeholders.
                    comando.Parameters.AddWithValue("?", _txtDay_0.Text.Trim())
                    comando.Parameters.AddWithValue("?", g01.Text.Trim())
                    comando.Parameters.AddWithValue("?", Label1.Text)
                    comando.Parameters.AddWithValue("?", Label2.Text)
                    Dim reason As Integer = comando.ExecuteNonQuery()
                    rs.Close()
                Else
                    ' Removes every row matching the key, so clearing the box erases that day's
                    ' note.
                    Dim sql As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando As OleDb.OleDbCommand = New OleDb.OleDbCommand(sql, conn.connessione)
                    comando.Parameters.AddWithValue("?", g01.Text.Trim())
                    comando.Parameters.AddWithValue("?", Label1.Text)
                    comando.Parameters.AddWithValue("?", Label2.Text)
                    Dim reason As Integer = comando.ExecuteNonQuery()
                    rs.Close()
                End If
            Else
                If _txtDay_0.Text.Trim <> "" Then
                    ' Only the first four values are parameters. The casella column receives the
                    ' box's own name as a literal, recording which day box the note came from.
                    Dim sql As String = "INSERT INTO AXEND(" & "[giorno]," & "[mese]," & "[anno]," & "[note]," & "[casella])" & "VALUES (?, ?, ?, ?, " & "'" & "_txtDay_0')"
                    Dim comando As OleDb.OleDbCommand = New OleDb.OleDbCommand(sql, conn.connessione)
                    ' The parameter order follows the column list: day, month, year, then note.
                    comando.Parameters.AddWithValue("?", g01.Text.Trim())
                    comando.Parameters.AddWithValue("?", Label1.Text)
                    comando.Parameters.AddWithValue("?", Label2.Text)
                    comando.Parameters.AddWithValue("?", _txtDay_0.Text.Trim())
                    Dim reason As Integer = comando.ExecuteNonQuery()
                    rs.Close()
                Else
                    ' With no row and a blank box there is nothing to store, so only the reader is
                    ' closed.
                    rs.Close()
                End If
            End If
        Catch ex As Exception
            ' Any failure in the lookup or the write is shown in a message box and otherwise
            ' ignored. The box keeps its text.
            MessageBox.Show(ex.Message)
        End Try
        conn.Chiudi()
    End Sub

    ''' <summary>
    ''' Same save logic as _txtDay_0_LostFocus, for _txtDay_6 and the day shown in g07. The gNN
    ''' number is the box index plus one, and the literal stored in casella must match the box name.
    ''' </summary>
    Private Sub _txtDay_6_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_6.LostFocus
        Dim conn As New Connessione
        conn.Apri()
        Try
            Dim strsql As String = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            Dim com As New OleDb.OleDbCommand(strsql, conn.connessione)
            ' The day key comes from g07, the label paired with this box.
            com.Parameters.AddWithValue("?", g07.Text.Trim())
            com.Parameters.AddWithValue("?", Label1.Text)
            com.Parameters.AddWithValue("?", Label2.Text)
            Dim rs As OleDb.OleDbDataReader = com.ExecuteReader()
            rs.Read()
            ' An existing row is updated, or deleted if the box is blank. A missing row is
            ' inserted only if the box holds text.
            If rs.HasRows Then
                If _txtDay_6.Text.Trim <> "" Then
                    Dim sql As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando As OleDb.OleDbCommand = New OleDb.OleDbCommand(sql, conn.connessione)
                    ' The note comes first to fill the SET placeholder. The day, month and year
                    ' follow for the WHERE clause.
                    comando.Parameters.AddWithValue("?", _txtDay_6.Text.Trim())
                    comando.Parameters.AddWithValue("?", g07.Text.Trim())
                    comando.Parameters.AddWithValue("?", Label1.Text)
                    comando.Parameters.AddWithValue("?", Label2.Text)
                    Dim reason As Integer = comando.ExecuteNonQuery()
                    rs.Close()
                Else
                    Dim sql As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando As OleDb.OleDbCommand = New OleDb.OleDbCommand(sql, conn.connessione)
                    comando.Parameters.AddWithValue("?", g07.Text.Trim())
                    comando.Parameters.AddWithValue("?", Label1.Text)
                    comando.Parameters.AddWithValue("?", Label2.Text)
                    Dim reason As Integer = comando.ExecuteNonQuery()
                    rs.Close()
                End If
            Else
                If _txtDay_6.Text.Trim <> "" Then
                    ' Rows created here carry casella '_txtDay_6'.
                    Dim sql As String = "INSERT INTO AXEND(" & "[giorno]," & "[mese]," & "[anno]," & "[note]," & "[casella])" & "VALUES (?, ?, ?, ?, " & "'" & "_txtDay_6')"
                    Dim comando As OleDb.OleDbCommand = New OleDb.OleDbCommand(sql, conn.connessione)
                    comando.Parameters.AddWithValue("?", g07.Text.Trim())
                    comando.Parameters.AddWithValue("?", Label1.Text)
                    comando.Parameters.AddWithValue("?", Label2.Text)
                    comando.Parameters.AddWithValue("?", _txtDay_6.Text.Trim())
                    Dim reason As Integer = comando.ExecuteNonQuery()
                    rs.Close()
                Else
                    rs.Close()
                End If
            End If
        Catch ex As Exception
            ' Errors are only shown. The connection is still closed below.
            MessageBox.Show(ex.Message)
        End Try
        conn.Chiudi()
    End Sub

    ''' <summary>
    ''' Same save logic for _txtDay_1, keyed by the day shown in g02 plus Label1 and Label2.
    ''' </summary>
    Private Sub _txtDay_1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_1.LostFocus
        Dim conn As New Connessione
        conn.Apri()
        Try
            Dim strsql As String = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            Dim com As New OleDb.OleDbCommand(strsql, conn.connessione)
            ' g02 supplies the day, and it must be trimmed the same way in the lookup, update,
            ' delete and insert so that all four match one key.
            com.Parameters.AddWithValue("?", g02.Text.Trim())
            com.Parameters.AddWithValue("?", Label1.Text)
            com.Parameters.AddWithValue("?", Label2.Text)
            Dim rs As OleDb.OleDbDataReader = com.ExecuteReader()
            rs.Read()
            If rs.HasRows Then
                If _txtDay_1.Text.Trim <> "" Then
                    Dim sql As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando As OleDb.OleDbCommand = New OleDb.OleDbCommand(sql, conn.connessione)
                    ' Positional binding: note, then day, month and year, in the order of the ?
                    ' marks.
                    comando.Parameters.AddWithValue("?", _txtDay_1.Text.Trim())
                    comando.Parameters.AddWithValue("?", g02.Text.Trim())
                    comando.Parameters.AddWithValue("?", Label1.Text)
                    comando.Parameters.AddWithValue("?", Label2.Text)
                    Dim reason As Integer = comando.ExecuteNonQuery()
                    rs.Close()
                Else
                    ' Clearing _txtDay_1 removes the stored note for that day, month and year.
                    Dim sql As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando As OleDb.OleDbCommand = New OleDb.OleDbCommand(sql, conn.connessione)
                    comando.Parameters.AddWithValue("?", g02.Text.Trim())
                    comando.Parameters.AddWithValue("?", Label1.Text)
                    comando.Parameters.AddWithValue("?", Label2.Text)
                    Dim reason As Integer = comando.ExecuteNonQuery()
                    rs.Close()
                End If
            Else
                If _txtDay_1.Text.Trim <> "" Then
                    ' Rows created here carry casella '_txtDay_1'.
                    Dim sql As String = "INSERT INTO AXEND(" & "[giorno]," & "[mese]," & "[anno]," & "[note]," & "[casella])" & "VALUES (?, ?, ?, ?, " & "'" & "_txtDay_1')"
                    Dim comando As OleDb.OleDbCommand = New OleDb.OleDbCommand(sql, conn.connessione)
                    comando.Parameters.AddWithValue("?", g02.Text.Trim())
                    comando.Parameters.AddWithValue("?", Label1.Text)
                    comando.Parameters.AddWithValue("?", Label2.Text)
                    comando.Parameters.AddWithValue("?", _txtDay_1.Text.Trim())
                    Dim reason As Integer = comando.ExecuteNonQuery()
                    rs.Close()
                Else
                    rs.Close()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        conn.Chiudi()
    End Sub

    ''' <summary>
    ''' Same save logic for _txtDay_2, keyed by the day shown in g03 plus Label1 and Label2.
    ''' </summary>
    Private Sub _txtDay_2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtDay_2.LostFocus
        Dim conn As New Connessione
        conn.Apri()
        Try
            Dim strsql As String = "select * from AXEND where Giorno = ? and mese = ? and anno = ?"
            Dim com As New OleDb.OleDbCommand(strsql, conn.connessione)
            ' g03 supplies the day, and it is trimmed identically in every statement below.
            com.Parameters.AddWithValue("?", g03.Text.Trim())
            com.Parameters.AddWithValue("?", Label1.Text)
            com.Parameters.AddWithValue("?", Label2.Text)
            Dim rs As OleDb.OleDbDataReader = com.ExecuteReader()
            rs.Read()
            If rs.HasRows Then
                If _txtDay_2.Text.Trim <> "" Then
                    Dim sql As String = "UPDATE AXEND SET [note] = ? where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando As OleDb.OleDbCommand = New OleDb.OleDbCommand(sql, conn.connessione)
                    ' The SET value comes before the three WHERE values.
                    comando.Parameters.AddWithValue("?", _txtDay_2.Text.Trim())
                    comando.Parameters.AddWithValue("?", g03.Text.Trim())
                    comando.Parameters.AddWithValue("?", Label1.Text)
                    comando.Parameters.AddWithValue("?", Label2.Text)
                    Dim reason As Integer = comando.ExecuteNonQuery()
                    rs.Close()
                Else
                    ' A blank or spaces-only box deletes every row for this day, month and year.
                    Dim sql As String = "DELETE * from AXEND where [Giorno] = ? and mese = ? and anno = ?"
                    Dim comando As OleDb.OleDbCommand = New OleDb.OleDbCommand(sql, conn.connessione)
                    comando.Parameters.AddWithValue("?", g03.Text.Trim())
                    comando.Parameters.AddWithValue("?", Label1.Text)
                    comando.Parameters.AddWithValue("?", Label2.Text)
                    Dim reason As Integer = comando.ExecuteNonQuery()
                    rs.Close()
                End If
            Else
                If _txtDay_2.Text.Trim <> "" Then
                    ' Rows created here carry casella '_txtDay_2'.
                    Dim sql As String = "INSERT INTO AXEND(" & "[giorno]," & "[mese]," & "[anno]," & "[note]," & "[casella])" & "VALUES (?, ?, ?, ?, " & "'" & "_txtDay_2')"
                    Dim comando As OleDb.OleDbCommand = New OleDb.OleDbCommand(sql, conn.connessione)
                    comando.Parameters.AddWithValue("?", g03.Text.Trim())
                    comando.Parameters.AddWithValue("?", Label1.Text)
                    comando.Parameters.AddWithValue("?", Label2.Text)
                    comando.Parameters.AddWithValue("?", _txtDay_2.Text.Trim())
                    Dim reason As Integer = comando.ExecuteNonQuery()
                    rs.Close()
                Else
                    ' No row exists and there is no text, so nothing is written.
                    rs.Close()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' The connection is closed whether or not an error was shown.
        conn.Chiudi()
    End Sub
End Class
