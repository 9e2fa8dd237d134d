Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite
Imports Xunit

' Windows Forms is driven from one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Helpers

    ''' <summary>Points the program at a fresh copy of the shipped DATI.mdb, in a folder of its own
    ''' and named as Module1 names it (folder & "\DATI.mdb"), and returns that name.</summary>
    Function FreshDatabase() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DATI.mdb"), Path.Combine(folder, "DATI.mdb"))
        CALENDARIO.Module1.DATAB = folder & "\DATI.mdb"
        Return CALENDARIO.Module1.DATAB
    End Function

    ''' <summary>Shows an agenda window as File > Agenda does, on its own database copy.</summary>
    Function ShowAgenda() As CALENDARIO.Form1
        FreshDatabase()
        Dim f As New CALENDARIO.Form1
        f.Show()
        Return f
    End Function

    ''' <summary>Raises a control's event the way Windows does, through its protected On... method.</summary>
    Sub Raise(target As Control, method As String)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {EventArgs.Empty})
    End Sub

    Function DayLabel(f As Form, cell As Integer) As Label
        Return CType(f.Controls.Find("g" & (cell + 1).ToString("00"), True)(0), Label)
    End Function

    Function DayBox(f As Form, cell As Integer) As TextBox
        Return CType(f.Controls.Find("_txtDay_" & cell, True)(0), TextBox)
    End Function

    ''' <summary>The cell whose label shows the given day number.</summary>
    Function CellOf(f As Form, day As Integer) As Integer
        For cell As Integer = 0 To 41
            If DayLabel(f, cell).Text = day.ToString("00") Then Return cell
        Next
        Throw New Xunit.Sdk.XunitException("day " & day & " is not in the grid")
    End Function

    ''' <summary>Checks the whole grid against the calendar: Sunday-first columns, two-digit day
    ''' numbers, "-" and a disabled box outside the month, yellow on today alone.</summary>
    Sub AssertMonth(f As Form, month As Integer, year As Integer)
        Dim first As Integer = Weekday(New Date(year, month, 1)) - 1
        Dim days As Integer = Date.DaysInMonth(year, month)
        For cell As Integer = 0 To 41
            Dim day As Integer = cell - first + 1
            Dim expected As String = If(day >= 1 AndAlso day <= days, day.ToString("00"), "-")
            Assert.Equal(expected, DayLabel(f, cell).Text)
            Assert.Equal(expected <> "-", DayBox(f, cell).Enabled)
            Dim today As Boolean = day = Date.Now.Day AndAlso month = Date.Now.Month AndAlso year = Date.Now.Year
            Assert.Equal(If(today, Color.Yellow, Color.White), DayBox(f, cell).BackColor)
        Next
    End Sub

    Friend ReadOnly MonthNames() As String = {"Gennaio", "Febbraio", "Marzo", "Aprile", "Maggio", "Giugno", "Luglio", "Agosto", "Settembre", "Ottobre", "Novembre", "Dicembre"}

    ''' <summary>Month number, month name in the list and in capitals, and the grid, all for one month.</summary>
    Sub AssertShows(f As CALENDARIO.Form1, month As Integer, year As Integer)
        Assert.Equal(CStr(month), f.TextBox1.Text)
        Assert.Equal(MonthNames(month - 1).ToUpper(), f.Label1.Text)
        Assert.Equal(MonthNames(month - 1), f.ComboBox1.Text)
        AssertMonth(f, month, year)
    End Sub

    ''' <summary>Runs one statement on the database, its "?" marks bound in order.</summary>
    Sub Execute(database As String, sql As String, ParamArray values() As Object)
        Using connection As New SqliteConnection("Data Source=" & database.Replace("\", "/"))
            connection.Open()
            Using command As New SqliteCommand(sql, connection)
                For Each value As Object In values
                    command.Parameters.Add(New SqliteParameter With {.Value = value})
                Next
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Runs an action and counts the message boxes it opens, closing each one: under
    ''' Xvfb a message box would otherwise wait for ever.</summary>
    Function MessageBoxesDuring(action As Action) As Integer
        Dim count As Integer = 0
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           If Not TypeOf open Is CALENDARIO.Form1 AndAlso Not TypeOf open Is CALENDARIO.MDIParent1 Then
                                               count += 1
                                               open.Close()
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        Return count
    End Function

    ''' <summary>Every row of AXEND as giorno|mese|anno|note|casella.</summary>
    Function Rows(database As String) As List(Of String)
        Dim result As New List(Of String)
        Using connection As New SqliteConnection("Data Source=" & database.Replace("\", "/"))
            connection.Open()
            Using command As New SqliteCommand("SELECT giorno, mese, anno, note, casella FROM AXEND", connection)
                Using reader As SqliteDataReader = command.ExecuteReader()
                    While reader.Read()
                        result.Add(String.Join("|", reader(0), reader(1), reader(2), reader(3), reader(4)))
                    End While
                End Using
            End Using
        End Using
        Return result
    End Function
End Module
