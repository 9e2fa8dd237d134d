Imports Xunit

''' <summary>
''' Checks that a day box keeps its note in the AXEND table when it loses focus, and that notes are
''' read back when a month is drawn. Rows reads the raw table to compare with what the form wrote.
''' Execute seeds rows before the form opens, and MessageBoxesDuring counts any dialog the load
''' raises.
''' </summary>
Public Class NotesTests

    <Fact>
    Public Sub Leaving_a_day_box_inserts_updates_and_deletes_its_note()
        Using f As CALENDARIO.Form1 = ShowAgenda()
            Dim cell As Integer = CellOf(f, 5)
            Dim box As TextBox = DayBox(f, cell)
            ' A row's key is the two-digit day, the month name in capitals taken from Label1, and
            ' the year from Label2. The casella column holds the box's name.
            Dim key As String = "05|" & f.Label1.Text & "|" & f.Label2.Text & "|"
            ' Leaving an empty box that has no row writes nothing. Text inserts one row, changed
            ' text updates that same row, and emptying the box deletes the row.
            Raise(box, "OnLostFocus")
            Assert.Empty(Rows(CALENDARIO.Module1.DATAB))
            box.Text = "dentista"
            Raise(box, "OnLostFocus")
            Assert.Equal({key & "dentista|_txtDay_" & cell}, Rows(CALENDARIO.Module1.DATAB))
            box.Text = "dentista alle 9"
            Raise(box, "OnLostFocus")
            Assert.Equal({key & "dentista alle 9|_txtDay_" & cell}, Rows(CALENDARIO.Module1.DATAB))
            box.Text = ""
            Raise(box, "OnLostFocus")
            Assert.Empty(Rows(CALENDARIO.Module1.DATAB))
        End Using
    End Sub

    <Fact>
    Public Sub A_stored_note_left_empty_shows_an_empty_box_without_a_message_and_the_later_notes_still_show()
        ' The rows are seeded before the form is built, because the notes are read when the window
        ' is shown.
        Dim database As String = FreshDatabase()
        Dim month As String = Date.Now.ToString("MMMM").ToUpper()
        Dim year As String = CStr(Date.Now.Year)
        Execute(database, "INSERT INTO AXEND VALUES ('01', ?, ?, NULL, '')", month, year)
        Execute(database, "INSERT INTO AXEND VALUES ('02', ?, ?, 'nota 2', '')", month, year)
        Using f As New CALENDARIO.Form1
            ' The NULL note must not raise a dialog. Day 2 still showing its note proves that
            ' loading continued past day 1.
            Assert.Equal(0, MessageBoxesDuring(AddressOf f.Show))
            Assert.Equal("", DayBox(f, CellOf(f, 1)).Text)
            Assert.Equal("nota 2", DayBox(f, CellOf(f, 2)).Text)
        End Using
    End Sub

    <Fact>
    Public Sub Each_saved_note_shows_again_in_its_own_day_when_the_month_is_drawn_again()
        Using f As CALENDARIO.Form1 = ShowAgenda()
            Dim days As Integer = Date.DaysInMonth(Date.Now.Year, Date.Now.Month)
            For day As Integer = 1 To days
                DayBox(f, CellOf(f, day)).Text = "nota " & day
                Raise(DayBox(f, CellOf(f, day)), "OnLostFocus")
            Next
            ' In January back would stop where it is, so the window moves forward instead. In
            ' every other month back moves away, including in December, where next would stop.
            Dim away As Button = If(Date.Now.Month = 1, f.nxtBtn, f.bkBtn)
            Dim back As Button = If(Date.Now.Month = 1, f.bkBtn, f.nxtBtn)
            away.PerformClick()
            For cell As Integer = 0 To 41
                ' On the other month no day box may carry a note from this one.
                Assert.Equal("", DayBox(f, cell).Text)
            Next
            back.PerformClick()
            For cell As Integer = 0 To 41
                Dim label As String = DayLabel(f, cell).Text
                ' Padding cells stay empty. CInt turns a label such as "05" into 5, which must
                ' match the "nota 5" saved for that day.
                Assert.Equal(If(label = "-", "", "nota " & CInt(label)), DayBox(f, cell).Text)
            Next
        End Using
    End Sub
End Class
