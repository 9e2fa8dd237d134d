Imports Xunit

Public Class NotesTests

    <Fact>
    Public Sub Leaving_a_day_box_inserts_updates_and_deletes_its_note()
        Using f As CALENDARIO.Form1 = ShowAgenda()
            Dim cell As Integer = CellOf(f, 5)
            Dim box As TextBox = DayBox(f, cell)
            Dim key As String = "05|" & f.Label1.Text & "|" & f.Label2.Text & "|"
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
    Public Sub Each_saved_note_shows_again_in_its_own_day_when_the_month_is_drawn_again()
        Using f As CALENDARIO.Form1 = ShowAgenda()
            Dim days As Integer = Date.DaysInMonth(Date.Now.Year, Date.Now.Month)
            For day As Integer = 1 To days
                DayBox(f, CellOf(f, day)).Text = "nota " & day
                Raise(DayBox(f, CellOf(f, day)), "OnLostFocus")
            Next
            Dim away As Button = If(Date.Now.Month = 1, f.nxtBtn, f.bkBtn)
            Dim back As Button = If(Date.Now.Month = 1, f.bkBtn, f.nxtBtn)
            away.PerformClick()
            For cell As Integer = 0 To 41
                Assert.Equal("", DayBox(f, cell).Text)
            Next
            back.PerformClick()
            For cell As Integer = 0 To 41
                Dim label As String = DayLabel(f, cell).Text
                Assert.Equal(If(label = "-", "", "nota " & CInt(label)), DayBox(f, cell).Text)
            Next
        End Using
    End Sub
End Class
