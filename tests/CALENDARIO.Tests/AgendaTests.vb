Imports Xunit

''' <summary>
''' Drives the agenda window through its buttons, month list and year spinner, and checks what it
''' shows. Each test opens a fresh window on its own database copy through ShowAgenda and disposes
''' it when its Using block ends. AssertShows checks the month number, the month name in capitals,
''' the list text and the whole day grid together. AssertMonth checks the grid alone, for cases
''' where the list text is not expected to match.
''' </summary>
Public Class AgendaTests

    <Fact>
    Public Sub Load_shows_the_current_month()
        Using f As CALENDARIO.Form1 = ShowAgenda()
            AssertShows(f, Date.Now.Month, Date.Now.Year)
            ' The year label, the year box and the spinner must all start on the current year.
            Assert.Equal(CStr(Date.Now.Year), f.Label2.Text)
            Assert.Equal(CStr(Date.Now.Year), f.TextBox2.Text)
            Assert.Equal(Date.Now.Year, f.NumericUpDown1.Value)
        End Using
    End Sub

    <Fact>
    Public Sub Paging_follows_the_months_and_stops_at_January_and_December()
        Using f As CALENDARIO.Form1 = ShowAgenda()
            Dim year As Integer = Date.Now.Year
            ' Reaching January from any month takes at most eleven back clicks, so the twelfth
            ' shows that back stops at January rather than wrapping. For example, from March two
            ' clicks reach January and the other ten leave it there.
            For i As Integer = 1 To 12
                f.bkBtn.PerformClick()
            Next
            AssertShows(f, 1, year)
            f.nxtBtn.PerformClick()
            AssertShows(f, 2, year)
            ' From February, ten clicks reach December and the two extra must not move into the
            ' next year, so the year box stays unchanged.
            For i As Integer = 1 To 12
                f.nxtBtn.PerformClick()
            Next
            AssertShows(f, 12, year)
            Assert.Equal(CStr(year), f.TextBox2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Month_list_fills_on_focus_redraws_the_picked_month_and_falls_back_to_today()
        Using f As CALENDARIO.Form1 = ShowAgenda()
            Raise(f.ComboBox1, "OnGotFocus")
            ' Focus is raised twice, and the list must still hold exactly twelve names, so a
            ' second focus adds no duplicates.
            Raise(f.ComboBox1, "OnGotFocus")
            Assert.Equal(MonthNames, f.ComboBox1.Items.Cast(Of String)())
            ' Index 7 is the eighth name, Agosto, so the window must show month 8.
            f.ComboBox1.SelectedIndex = 7
            AssertShows(f, 8, Date.Now.Year)
            ' Clearing the selection must bring back today's month. The list text is empty here,
            ' so AssertShows would fail and only the box, the label and the grid are checked.
            f.ComboBox1.SelectedIndex = -1
            Assert.Equal(CStr(Date.Now.Month), f.TextBox1.Text)
            Assert.Equal(MonthNames(Date.Now.Month - 1).ToUpper(), f.Label1.Text)
            AssertMonth(f, Date.Now.Month, Date.Now.Year)
        End Using
    End Sub

    <Fact>
    Public Sub Year_spinner_sets_the_year_box_and_label_and_on_click_redraws_the_grid()
        Using f As CALENDARIO.Form1 = ShowAgenda()
            Dim year As Integer = Date.Now.Year + 1
            ' Setting the value alone updates the year box and label. The grid is redrawn only
            ' after the click, and it is then checked for the current month of the new year.
            f.NumericUpDown1.Value = year
            Assert.Equal(CStr(year), f.TextBox2.Text)
            Assert.Equal(CStr(year), f.Label2.Text)
            Raise(f.NumericUpDown1, "OnClick")
            AssertMonth(f, Date.Now.Month, year)
        End Using
    End Sub

    <Fact>
    Public Sub Agenda_window_keeps_its_size()
        Using f As CALENDARIO.Form1 = ShowAgenda()
            f.Size = New Size(900, 400)
            ' Whatever size is asked for, the window stays at 650 by 620.
            Assert.Equal(New Size(650, 620), f.Size)
        End Using
    End Sub

    <Fact>
    Public Sub Months_starting_on_Sunday_and_on_Saturday_fill_the_first_and_sixth_rows()
        Using f As CALENDARIO.Form1 = ShowAgenda()
            ' February 2026 starts on a Sunday, so day 1 is in cell 0 (g01) and its 28 days end at
            ' g28. August 2026 starts on a Saturday, so with first = 6 day 1 lands in g07 and day
            ' 31 in g37, which is in the sixth row (cells 35 to 41).
            f.NumericUpDown1.Value = 2026
            Raise(f.NumericUpDown1, "OnClick")
            Raise(f.ComboBox1, "OnGotFocus")
            f.ComboBox1.SelectedIndex = 1
            Assert.Equal("01", f.g01.Text)
            Assert.Equal("28", f.g28.Text)
            Assert.Equal("-", f.g29.Text)
            AssertMonth(f, 2, 2026)
            f.ComboBox1.SelectedIndex = 7
            Assert.Equal("-", f.g06.Text)
            Assert.Equal("01", f.g07.Text)
            Assert.Equal("30", f.g36.Text)
            Assert.Equal("31", f.g37.Text)
            Assert.Equal("-", f.g38.Text)
            AssertMonth(f, 8, 2026)
        End Using
    End Sub
End Class
