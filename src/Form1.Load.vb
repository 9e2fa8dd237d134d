' Resets the form to show the current month and year. On load, and again whenever RICOMPONI is
' called, Pulisci first empties every day cell. Today's month number and year are then written to
' TextBox1 and TextBox2, and copied into Label1, Label2, NumericUpDown1 and ComboBox1. Finally
' both values are passed as text to CheckDates. TextBox1 and TextBox2 thus act as the month and
' year state that CheckDates receives, while Pulisci1 only empties ComboBox1's item list.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class attach to each panel's events; the indices
    ''' declared here run 15, 21 to 27 and 30 to 34.
    ''' </summary>
    Public WithEvents _picDay_15 As System.Windows.Forms.Panel
    Public WithEvents _picDay_27 As System.Windows.Forms.Panel
    Public WithEvents _picDay_26 As System.Windows.Forms.Panel
    Public WithEvents _picDay_25 As System.Windows.Forms.Panel
    Public WithEvents _picDay_24 As System.Windows.Forms.Panel
    Public WithEvents _picDay_23 As System.Windows.Forms.Panel
    Public WithEvents _picDay_22 As System.Windows.Forms.Panel
    Public WithEvents _picDay_21 As System.Windows.Forms.Panel
    Public WithEvents _picDay_34 As System.Windows.Forms.Panel
    Public WithEvents _picDay_33 As System.Windows.Forms.Panel
    Public WithEvents _picDay_32 As System.Windows.Forms.Panel
    Public WithEvents _picDay_31 As System.Windows.Forms.Panel
    Public WithEvents _picDay_30 As System.Windows.Forms.Panel

#Region "form"
    ''' <summary>
    ''' Runs once when the form first loads. Unlike RICOMPONI, it also empties ComboBox1's item list
    ''' before the date is filled in.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Pulisci runs before anything else, so every cell is empty, white and enabled before
        ' CheckDates is called with the new month and year.
        Me.Pulisci()
        TextBox1.Text = ""
        TextBox2.Text = ""
        ComboBox1.Items.Clear()

        ' Month returns 1 to 12 and the number is stored as text, so in March TextBox1 holds "3".
        TextBox1.Text = Month(Date.Now)
        TextBox2.Text = Year(Date.Now)
        ' The "MMMM" format gives the full month name in the current culture, so Label1 follows
        ' the system language while ComboBox1 below always gets an Italian name.
        Label1.Text = Date.Now.ToString("MMMM")
        Label1.Text = UCase(Label1.Text)
        Label2.Text = TextBox2.Text
        ' The year text is converted to a Decimal here; the assignment throws if the year lies
        ' outside the control's Minimum and Maximum.
        NumericUpDown1.Value = TextBox2.Text
        ' Comparing the Text string with an integer converts the text to a number, so "3" matches
        ' 3. Because TextBox1 holds a value from 1 to 12, exactly one of these twelve lines fires.
        ' SelectedText writes the name into the combo box's edit text rather than choosing a list
        ' item.
        If TextBox1.Text = 1 Then ComboBox1.SelectedText = "Gennaio"
        If TextBox1.Text = 2 Then ComboBox1.SelectedText = "Febbraio"
        If TextBox1.Text = 3 Then ComboBox1.SelectedText = "Marzo"
        If TextBox1.Text = 4 Then ComboBox1.SelectedText = "Aprile"
        If TextBox1.Text = 5 Then ComboBox1.SelectedText = "Maggio"
        If TextBox1.Text = 6 Then ComboBox1.SelectedText = "Giugno"
        If TextBox1.Text = 7 Then ComboBox1.SelectedText = "Luglio"
        If TextBox1.Text = 8 Then ComboBox1.SelectedText = "Agosto"
        If TextBox1.Text = 9 Then ComboBox1.SelectedText = "Settembre"
        If TextBox1.Text = 10 Then ComboBox1.SelectedText = "Ottobre"
        If TextBox1.Text = 11 Then ComboBox1.SelectedText = "Novembre"
        If TextBox1.Text = 12 Then ComboBox1.SelectedText = "Dicembre"
        ' Both arguments are read back from the text boxes just filled, so CheckDates always
        ' receives today's month and year as strings.
        Me.CheckDates(TextBox1.Text, TextBox2.Text)
    End Sub

    ''' <summary>
    ''' Repeats the load sequence on demand, so the view returns to today's month and year whatever
    ''' was shown before. It leaves ComboBox1's items untouched.
    ''' </summary>
    Public Sub RICOMPONI()
        Me.Pulisci()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox1.Text = Month(Date.Now)
        TextBox2.Text = Year(Date.Now)
        Label1.Text = Date.Now.ToString("MMMM")
        Label1.Text = UCase(Label1.Text)
        Label2.Text = TextBox2.Text
        NumericUpDown1.Value = TextBox2.Text
        ' This is the same numeric text-to-integer match as in Form1_Load; only the branch for the
        ' current month applies.
        If TextBox1.Text = 1 Then ComboBox1.SelectedText = "Gennaio"
        If TextBox1.Text = 2 Then ComboBox1.SelectedText = "Febbraio"
        If TextBox1.Text = 3 Then ComboBox1.SelectedText = "Marzo"
        If TextBox1.Text = 4 Then ComboBox1.SelectedText = "Aprile"
        If TextBox1.Text = 5 Then ComboBox1.SelectedText = "Maggio"
        If TextBox1.Text = 6 Then ComboBox1.SelectedText = "Giugno"
        If TextBox1.Text = 7 Then ComboBox1.SelectedText = "Luglio"
        If TextBox1.Text = 8 Then ComboBox1.SelectedText = "Agosto"
        If TextBox1.Text = 9 Then ComboBox1.SelectedText = "Settembre"
        If TextBox1.Text = 10 Then ComboBox1.SelectedText = "Ottobre"
        If TextBox1.Text = 11 Then ComboBox1.SelectedText = "Novembre"
        If TextBox1.Text = 12 Then ComboBox1.SelectedText = "Dicembre"
        Me.CheckDates(TextBox1.Text, TextBox2.Text)
    End Sub

    ''' <summary>
    ''' Only empties ComboBox1's item list and leaves its edit text and all day cells as they are.
    ''' </summary>
    Sub Pulisci1()
        ComboBox1.Items.Clear()
    End Sub

    ''' <summary>
    ''' Returns all 84 day controls to a blank, usable state: 42 g labels and 42 _txtDay text boxes,
    ''' numbered 0 to 41. It is called at the start of both Form1_Load and RICOMPONI.
    ''' </summary>
    Public Sub Pulisci()

        ' Each g label loses its text; no other property of these labels is changed here.
        g01.Text = ""
        g02.Text = ""
        g03.Text = ""
        g04.Text = ""
        g05.Text = ""
        g06.Text = ""
        g07.Text = ""
        g08.Text = ""
        g09.Text = ""
        g10.Text = ""
        g11.Text = ""
        g12.Text = ""
        g13.Text = ""
        g14.Text = ""
        g15.Text = ""
        g16.Text = ""
        g17.Text = ""
        g18.Text = ""
        g19.Text = ""
        g20.Text = ""
        g21.Text = ""
        g22.Text = ""
        g23.Text = ""
        g24.Text = ""
        g25.Text = ""
        g26.Text = ""
        g27.Text = ""
        g28.Text = ""
        g29.Text = ""
        g30.Text = ""
        g31.Text = ""
        g32.Text = ""
        g33.Text = ""
        g34.Text = ""
        g35.Text = ""
        g36.Text = ""
        g37.Text = ""
        g38.Text = ""
        g39.Text = ""
        g40.Text = ""
        g41.Text = ""
        g42.Text = ""

        ' Text and BackColor are reset together, so no colour set on a cell earlier is left behind
        ' once its content is gone.
        _txtDay_0.Text = ""
        _txtDay_0.BackColor = Color.White
        _txtDay_1.Text = ""
        _txtDay_1.BackColor = Color.White
        _txtDay_2.Text = ""
        _txtDay_2.BackColor = Color.White
        _txtDay_3.Text = ""
        _txtDay_3.BackColor = Color.White
        _txtDay_4.Text = ""
        _txtDay_4.BackColor = Color.White
        _txtDay_5.Text = ""
        _txtDay_5.BackColor = Color.White
        _txtDay_6.Text = ""
        _txtDay_6.BackColor = Color.White
        _txtDay_7.Text = ""
        _txtDay_7.BackColor = Color.White
        _txtDay_8.Text = ""
        _txtDay_8.BackColor = Color.White
        _txtDay_9.Text = ""
        _txtDay_9.BackColor = Color.White

        _txtDay_10.Text = ""
        _txtDay_10.BackColor = Color.White
        _txtDay_11.Text = ""
        _txtDay_11.BackColor = Color.White
        _txtDay_12.Text = ""
        _txtDay_12.BackColor = Color.White
        _txtDay_13.Text = ""
        _txtDay_13.BackColor = Color.White
        _txtDay_14.Text = ""
        _txtDay_14.BackColor = Color.White
        _txtDay_15.Text = ""
        _txtDay_15.BackColor = Color.White
        _txtDay_16.Text = ""
        _txtDay_16.BackColor = Color.White
        _txtDay_17.Text = ""
        _txtDay_17.BackColor = Color.White
        _txtDay_18.Text = ""
        _txtDay_18.BackColor = Color.White
        _txtDay_19.Text = ""
        _txtDay_19.BackColor = Color.White
        _txtDay_20.Text = ""
        _txtDay_20.BackColor = Color.White
        _txtDay_21.Text = ""
        _txtDay_21.BackColor = Color.White
        _txtDay_22.Text = ""
        _txtDay_22.BackColor = Color.White
        _txtDay_23.Text = ""
        _txtDay_23.BackColor = Color.White
        _txtDay_24.Text = ""
        _txtDay_24.BackColor = Color.White
        _txtDay_25.Text = ""
        _txtDay_25.BackColor = Color.White
        _txtDay_26.Text = ""
        _txtDay_26.BackColor = Color.White
        _txtDay_27.Text = ""
        _txtDay_27.BackColor = Color.White
        _txtDay_28.Text = ""
        _txtDay_28.BackColor = Color.White
        _txtDay_29.Text = ""
        _txtDay_29.BackColor = Color.White
        _txtDay_30.Text = ""
        _txtDay_30.BackColor = Color.White
        _txtDay_31.Text = ""
        _txtDay_31.BackColor = Color.White
        _txtDay_32.Text = ""
        _txtDay_32.BackColor = Color.White
        _txtDay_33.Text = ""
        _txtDay_33.BackColor = Color.White
        _txtDay_34.Text = ""
        _txtDay_34.BackColor = Color.White
        _txtDay_35.Text = ""
        _txtDay_35.BackColor = Color.White
        _txtDay_36.Text = ""
        _txtDay_36.BackColor = Color.White
        _txtDay_37.Text = ""
        _txtDay_37.BackColor = Color.White
        _txtDay_38.Text = ""
        _txtDay_38.BackColor = Color.White
        _txtDay_39.Text = ""
        _txtDay_39.BackColor = Color.White
        _txtDay_40.Text = ""
        _txtDay_40.BackColor = Color.White
        _txtDay_41.Text = ""
        _txtDay_41.BackColor = Color.White

        ' Every text box is re-enabled, so a cell disabled earlier is usable again before the next
        ' month is shown.
        _txtDay_0.Enabled = True
        _txtDay_1.Enabled = True
        _txtDay_2.Enabled = True
        _txtDay_3.Enabled = True
        _txtDay_4.Enabled = True
        _txtDay_5.Enabled = True
        _txtDay_6.Enabled = True
        _txtDay_7.Enabled = True
        _txtDay_8.Enabled = True
        _txtDay_9.Enabled = True

        _txtDay_10.Enabled = True
        _txtDay_11.Enabled = True
        _txtDay_12.Enabled = True
        _txtDay_13.Enabled = True
        _txtDay_14.Enabled = True
        _txtDay_15.Enabled = True
        _txtDay_16.Enabled = True
        _txtDay_17.Enabled = True
        _txtDay_18.Enabled = True
        _txtDay_19.Enabled = True
        _txtDay_20.Enabled = True
        _txtDay_21.Enabled = True
        _txtDay_22.Enabled = True
        _txtDay_23.Enabled = True
        _txtDay_24.Enabled = True
        _txtDay_25.Enabled = True
        _txtDay_26.Enabled = True
        _txtDay_27.Enabled = True
        _txtDay_28.Enabled = True
        _txtDay_29.Enabled = True
        _txtDay_30.Enabled = True
        _txtDay_31.Enabled = True
        _txtDay_32.Enabled = True
        _txtDay_33.Enabled = True
        _txtDay_34.Enabled = True
        _txtDay_35.Enabled = True
        _txtDay_36.Enabled = True
        _txtDay_37.Enabled = True
        _txtDay_38.Enabled = True
        _txtDay_39.Enabled = True
        _txtDay_40.Enabled = True
        _txtDay_41.Enabled = True
    End Sub

#End Region
End Class
