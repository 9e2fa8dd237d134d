Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.HeaderPanel = New System.Windows.Forms.Panel
        Me.bkBtn = New System.Windows.Forms.Button
        Me.nxtBtn = New System.Windows.Forms.Button
        Me.HeaderLabel = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblSunday = New System.Windows.Forms.Label
        Me.lblMonday = New System.Windows.Forms.Label
        Me.lblTuesday = New System.Windows.Forms.Label
        Me.lblWednesday = New System.Windows.Forms.Label
        Me.lblThursday = New System.Windows.Forms.Label
        Me.lblFriday = New System.Windows.Forms.Label
        Me.lblSaturday = New System.Windows.Forms.Label
        Me._picDay_0 = New System.Windows.Forms.Panel
        Me.g01 = New System.Windows.Forms.Label
        Me._txtDay_0 = New System.Windows.Forms.TextBox
        Me._picDay_1 = New System.Windows.Forms.Panel
        Me.g02 = New System.Windows.Forms.Label
        Me._txtDay_1 = New System.Windows.Forms.TextBox
        Me._picDay_2 = New System.Windows.Forms.Panel
        Me.g03 = New System.Windows.Forms.Label
        Me._txtDay_2 = New System.Windows.Forms.TextBox
        Me._picDay_3 = New System.Windows.Forms.Panel
        Me.g04 = New System.Windows.Forms.Label
        Me._txtDay_3 = New System.Windows.Forms.TextBox
        Me._picDay_4 = New System.Windows.Forms.Panel
        Me.g05 = New System.Windows.Forms.Label
        Me._txtDay_4 = New System.Windows.Forms.TextBox
        Me._picDay_5 = New System.Windows.Forms.Panel
        Me.g06 = New System.Windows.Forms.Label
        Me._txtDay_5 = New System.Windows.Forms.TextBox
        Me._picDay_6 = New System.Windows.Forms.Panel
        Me.g07 = New System.Windows.Forms.Label
        Me._txtDay_6 = New System.Windows.Forms.TextBox
        Me._picDay_7 = New System.Windows.Forms.Panel
        Me.g08 = New System.Windows.Forms.Label
        Me._txtDay_7 = New System.Windows.Forms.TextBox
        Me._picDay_8 = New System.Windows.Forms.Panel
        Me.g09 = New System.Windows.Forms.Label
        Me._txtDay_8 = New System.Windows.Forms.TextBox
        Me._picDay_9 = New System.Windows.Forms.Panel
        Me.g10 = New System.Windows.Forms.Label
        Me._txtDay_9 = New System.Windows.Forms.TextBox
        Me._picDay_10 = New System.Windows.Forms.Panel
        Me.g11 = New System.Windows.Forms.Label
        Me._txtDay_10 = New System.Windows.Forms.TextBox
        Me._picDay_11 = New System.Windows.Forms.Panel
        Me.g12 = New System.Windows.Forms.Label
        Me._txtDay_11 = New System.Windows.Forms.TextBox
        Me._picDay_12 = New System.Windows.Forms.Panel
        Me.g13 = New System.Windows.Forms.Label
        Me._txtDay_12 = New System.Windows.Forms.TextBox
        Me._picDay_13 = New System.Windows.Forms.Panel
        Me.g14 = New System.Windows.Forms.Label
        Me._txtDay_13 = New System.Windows.Forms.TextBox
        Me._picDay_14 = New System.Windows.Forms.Panel
        Me.g15 = New System.Windows.Forms.Label
        Me._txtDay_14 = New System.Windows.Forms.TextBox
        Me._picDay_15 = New System.Windows.Forms.Panel
        Me.g16 = New System.Windows.Forms.Label
        Me._txtDay_15 = New System.Windows.Forms.TextBox
        Me._picDay_16 = New System.Windows.Forms.Panel
        Me.g17 = New System.Windows.Forms.Label
        Me._txtDay_16 = New System.Windows.Forms.TextBox
        Me._picDay_17 = New System.Windows.Forms.Panel
        Me.g18 = New System.Windows.Forms.Label
        Me._txtDay_17 = New System.Windows.Forms.TextBox
        Me._picDay_18 = New System.Windows.Forms.Panel
        Me.g19 = New System.Windows.Forms.Label
        Me._txtDay_18 = New System.Windows.Forms.TextBox
        Me._picDay_19 = New System.Windows.Forms.Panel
        Me.g20 = New System.Windows.Forms.Label
        Me._txtDay_19 = New System.Windows.Forms.TextBox
        Me._picDay_20 = New System.Windows.Forms.Panel
        Me.g21 = New System.Windows.Forms.Label
        Me._txtDay_20 = New System.Windows.Forms.TextBox
        Me._picDay_21 = New System.Windows.Forms.Panel
        Me.g22 = New System.Windows.Forms.Label
        Me._txtDay_21 = New System.Windows.Forms.TextBox
        Me._picDay_22 = New System.Windows.Forms.Panel
        Me.g23 = New System.Windows.Forms.Label
        Me._txtDay_22 = New System.Windows.Forms.TextBox
        Me._picDay_23 = New System.Windows.Forms.Panel
        Me.g24 = New System.Windows.Forms.Label
        Me._txtDay_23 = New System.Windows.Forms.TextBox
        Me._picDay_24 = New System.Windows.Forms.Panel
        Me.g25 = New System.Windows.Forms.Label
        Me._txtDay_24 = New System.Windows.Forms.TextBox
        Me._picDay_25 = New System.Windows.Forms.Panel
        Me.g26 = New System.Windows.Forms.Label
        Me._txtDay_25 = New System.Windows.Forms.TextBox
        Me._picDay_26 = New System.Windows.Forms.Panel
        Me.g27 = New System.Windows.Forms.Label
        Me._txtDay_26 = New System.Windows.Forms.TextBox
        Me._picDay_27 = New System.Windows.Forms.Panel
        Me.g28 = New System.Windows.Forms.Label
        Me._txtDay_27 = New System.Windows.Forms.TextBox
        Me._picDay_28 = New System.Windows.Forms.Panel
        Me.g29 = New System.Windows.Forms.Label
        Me._txtDay_28 = New System.Windows.Forms.TextBox
        Me._picDay_29 = New System.Windows.Forms.Panel
        Me.g30 = New System.Windows.Forms.Label
        Me._txtDay_29 = New System.Windows.Forms.TextBox
        Me._picDay_30 = New System.Windows.Forms.Panel
        Me.g31 = New System.Windows.Forms.Label
        Me._txtDay_30 = New System.Windows.Forms.TextBox
        Me._picDay_31 = New System.Windows.Forms.Panel
        Me.g32 = New System.Windows.Forms.Label
        Me._txtDay_31 = New System.Windows.Forms.TextBox
        Me._picDay_32 = New System.Windows.Forms.Panel
        Me.g33 = New System.Windows.Forms.Label
        Me._txtDay_32 = New System.Windows.Forms.TextBox
        Me._picDay_33 = New System.Windows.Forms.Panel
        Me.g34 = New System.Windows.Forms.Label
        Me._txtDay_33 = New System.Windows.Forms.TextBox
        Me._picDay_34 = New System.Windows.Forms.Panel
        Me.g35 = New System.Windows.Forms.Label
        Me._txtDay_34 = New System.Windows.Forms.TextBox
        Me._picDay_35 = New System.Windows.Forms.Panel
        Me.g36 = New System.Windows.Forms.Label
        Me._txtDay_35 = New System.Windows.Forms.TextBox
        Me._picDay_36 = New System.Windows.Forms.Panel
        Me.g37 = New System.Windows.Forms.Label
        Me._txtDay_36 = New System.Windows.Forms.TextBox
        Me._picDay_37 = New System.Windows.Forms.Panel
        Me.g38 = New System.Windows.Forms.Label
        Me._txtDay_37 = New System.Windows.Forms.TextBox
        Me._picDay_38 = New System.Windows.Forms.Panel
        Me.g39 = New System.Windows.Forms.Label
        Me._txtDay_38 = New System.Windows.Forms.TextBox
        Me._picDay_39 = New System.Windows.Forms.Panel
        Me.g40 = New System.Windows.Forms.Label
        Me._txtDay_39 = New System.Windows.Forms.TextBox
        Me._picDay_40 = New System.Windows.Forms.Panel
        Me.g41 = New System.Windows.Forms.Label
        Me._txtDay_40 = New System.Windows.Forms.TextBox
        Me._picDay_41 = New System.Windows.Forms.Panel
        Me.g42 = New System.Windows.Forms.Label
        Me._txtDay_41 = New System.Windows.Forms.TextBox
        Me.HeaderPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._picDay_0.SuspendLayout()
        Me._picDay_1.SuspendLayout()
        Me._picDay_2.SuspendLayout()
        Me._picDay_3.SuspendLayout()
        Me._picDay_4.SuspendLayout()
        Me._picDay_5.SuspendLayout()
        Me._picDay_6.SuspendLayout()
        Me._picDay_7.SuspendLayout()
        Me._picDay_8.SuspendLayout()
        Me._picDay_9.SuspendLayout()
        Me._picDay_10.SuspendLayout()
        Me._picDay_11.SuspendLayout()
        Me._picDay_12.SuspendLayout()
        Me._picDay_13.SuspendLayout()
        Me._picDay_14.SuspendLayout()
        Me._picDay_15.SuspendLayout()
        Me._picDay_16.SuspendLayout()
        Me._picDay_17.SuspendLayout()
        Me._picDay_18.SuspendLayout()
        Me._picDay_19.SuspendLayout()
        Me._picDay_20.SuspendLayout()
        Me._picDay_21.SuspendLayout()
        Me._picDay_22.SuspendLayout()
        Me._picDay_23.SuspendLayout()
        Me._picDay_24.SuspendLayout()
        Me._picDay_25.SuspendLayout()
        Me._picDay_26.SuspendLayout()
        Me._picDay_27.SuspendLayout()
        Me._picDay_28.SuspendLayout()
        Me._picDay_29.SuspendLayout()
        Me._picDay_30.SuspendLayout()
        Me._picDay_31.SuspendLayout()
        Me._picDay_32.SuspendLayout()
        Me._picDay_33.SuspendLayout()
        Me._picDay_34.SuspendLayout()
        Me._picDay_35.SuspendLayout()
        Me._picDay_36.SuspendLayout()
        Me._picDay_37.SuspendLayout()
        Me._picDay_38.SuspendLayout()
        Me._picDay_39.SuspendLayout()
        Me._picDay_40.SuspendLayout()
        Me._picDay_41.SuspendLayout()
        Me.SuspendLayout()
        '
        'HeaderPanel
        '
        Me.HeaderPanel.Controls.Add(Me.bkBtn)
        Me.HeaderPanel.Controls.Add(Me.HeaderLabel)
        Me.HeaderPanel.Controls.Add(Me.Label1)
        Me.HeaderPanel.Controls.Add(Me.Label2)
        Me.HeaderPanel.Controls.Add(Me.nxtBtn)
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Name = "HeaderPanel"
        Me.HeaderPanel.Size = New System.Drawing.Size(634, 40)
        '
        'bkBtn
        '
        Me.bkBtn.Location = New System.Drawing.Point(5, 5)
        Me.bkBtn.Name = "bkBtn"
        Me.bkBtn.Size = New System.Drawing.Size(40, 30)
        Me.bkBtn.Text = "<"
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Location = New System.Drawing.Point(55, 12)
        Me.HeaderLabel.Name = "HeaderLabel"
        Me.HeaderLabel.Size = New System.Drawing.Size(100, 20)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(165, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 20)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(375, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        '
        'nxtBtn
        '
        Me.nxtBtn.Location = New System.Drawing.Point(589, 5)
        Me.nxtBtn.Name = "nxtBtn"
        Me.nxtBtn.Size = New System.Drawing.Size(40, 30)
        Me.nxtBtn.Text = ">"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ComboBox1)
        Me.Panel1.Controls.Add(Me.NumericUpDown1)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Location = New System.Drawing.Point(0, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(634, 35)
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(5, 7)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(120, 21)
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(135, 7)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {2100, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(215, 7)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(40, 20)
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(265, 7)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(60, 20)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblSunday)
        Me.Panel2.Controls.Add(Me.lblMonday)
        Me.Panel2.Controls.Add(Me.lblTuesday)
        Me.Panel2.Controls.Add(Me.lblWednesday)
        Me.Panel2.Controls.Add(Me.lblThursday)
        Me.Panel2.Controls.Add(Me.lblFriday)
        Me.Panel2.Controls.Add(Me.lblSaturday)
        Me.Panel2.Controls.Add(Me._picDay_0)
        Me.Panel2.Controls.Add(Me._picDay_1)
        Me.Panel2.Controls.Add(Me._picDay_2)
        Me.Panel2.Controls.Add(Me._picDay_3)
        Me.Panel2.Controls.Add(Me._picDay_4)
        Me.Panel2.Controls.Add(Me._picDay_5)
        Me.Panel2.Controls.Add(Me._picDay_6)
        Me.Panel2.Controls.Add(Me._picDay_7)
        Me.Panel2.Controls.Add(Me._picDay_8)
        Me.Panel2.Controls.Add(Me._picDay_9)
        Me.Panel2.Controls.Add(Me._picDay_10)
        Me.Panel2.Controls.Add(Me._picDay_11)
        Me.Panel2.Controls.Add(Me._picDay_12)
        Me.Panel2.Controls.Add(Me._picDay_13)
        Me.Panel2.Controls.Add(Me._picDay_14)
        Me.Panel2.Controls.Add(Me._picDay_15)
        Me.Panel2.Controls.Add(Me._picDay_16)
        Me.Panel2.Controls.Add(Me._picDay_17)
        Me.Panel2.Controls.Add(Me._picDay_18)
        Me.Panel2.Controls.Add(Me._picDay_19)
        Me.Panel2.Controls.Add(Me._picDay_20)
        Me.Panel2.Controls.Add(Me._picDay_21)
        Me.Panel2.Controls.Add(Me._picDay_22)
        Me.Panel2.Controls.Add(Me._picDay_23)
        Me.Panel2.Controls.Add(Me._picDay_24)
        Me.Panel2.Controls.Add(Me._picDay_25)
        Me.Panel2.Controls.Add(Me._picDay_26)
        Me.Panel2.Controls.Add(Me._picDay_27)
        Me.Panel2.Controls.Add(Me._picDay_28)
        Me.Panel2.Controls.Add(Me._picDay_29)
        Me.Panel2.Controls.Add(Me._picDay_30)
        Me.Panel2.Controls.Add(Me._picDay_31)
        Me.Panel2.Controls.Add(Me._picDay_32)
        Me.Panel2.Controls.Add(Me._picDay_33)
        Me.Panel2.Controls.Add(Me._picDay_34)
        Me.Panel2.Controls.Add(Me._picDay_35)
        Me.Panel2.Controls.Add(Me._picDay_36)
        Me.Panel2.Controls.Add(Me._picDay_37)
        Me.Panel2.Controls.Add(Me._picDay_38)
        Me.Panel2.Controls.Add(Me._picDay_39)
        Me.Panel2.Controls.Add(Me._picDay_40)
        Me.Panel2.Controls.Add(Me._picDay_41)
        Me.Panel2.Location = New System.Drawing.Point(0, 75)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(634, 506)
        '
        'lblSunday
        '
        Me.lblSunday.Location = New System.Drawing.Point(3, 2)
        Me.lblSunday.Name = "lblSunday"
        Me.lblSunday.Size = New System.Drawing.Size(88, 16)
        Me.lblSunday.Text = "Dom"
        '
        'lblMonday
        '
        Me.lblMonday.Location = New System.Drawing.Point(92, 2)
        Me.lblMonday.Name = "lblMonday"
        Me.lblMonday.Size = New System.Drawing.Size(88, 16)
        Me.lblMonday.Text = "Lun"
        '
        'lblTuesday
        '
        Me.lblTuesday.Location = New System.Drawing.Point(181, 2)
        Me.lblTuesday.Name = "lblTuesday"
        Me.lblTuesday.Size = New System.Drawing.Size(88, 16)
        Me.lblTuesday.Text = "Mar"
        '
        'lblWednesday
        '
        Me.lblWednesday.Location = New System.Drawing.Point(270, 2)
        Me.lblWednesday.Name = "lblWednesday"
        Me.lblWednesday.Size = New System.Drawing.Size(88, 16)
        Me.lblWednesday.Text = "Mer"
        '
        'lblThursday
        '
        Me.lblThursday.Location = New System.Drawing.Point(359, 2)
        Me.lblThursday.Name = "lblThursday"
        Me.lblThursday.Size = New System.Drawing.Size(88, 16)
        Me.lblThursday.Text = "Gio"
        '
        'lblFriday
        '
        Me.lblFriday.Location = New System.Drawing.Point(448, 2)
        Me.lblFriday.Name = "lblFriday"
        Me.lblFriday.Size = New System.Drawing.Size(88, 16)
        Me.lblFriday.Text = "Ven"
        '
        'lblSaturday
        '
        Me.lblSaturday.Location = New System.Drawing.Point(537, 2)
        Me.lblSaturday.Name = "lblSaturday"
        Me.lblSaturday.Size = New System.Drawing.Size(88, 16)
        Me.lblSaturday.Text = "Sab"
        '
        '_picDay_0
        '
        Me._picDay_0.Controls.Add(Me.g01)
        Me._picDay_0.Controls.Add(Me._txtDay_0)
        Me._picDay_0.Location = New System.Drawing.Point(3, 20)
        Me._picDay_0.Name = "_picDay_0"
        Me._picDay_0.Size = New System.Drawing.Size(88, 78)
        '
        'g01
        '
        Me.g01.Location = New System.Drawing.Point(0, 0)
        Me.g01.Name = "g01"
        Me.g01.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_0
        '
        Me._txtDay_0.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_0.Multiline = True
        Me._txtDay_0.Name = "_txtDay_0"
        Me._txtDay_0.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_1
        '
        Me._picDay_1.Controls.Add(Me.g02)
        Me._picDay_1.Controls.Add(Me._txtDay_1)
        Me._picDay_1.Location = New System.Drawing.Point(92, 20)
        Me._picDay_1.Name = "_picDay_1"
        Me._picDay_1.Size = New System.Drawing.Size(88, 78)
        '
        'g02
        '
        Me.g02.Location = New System.Drawing.Point(0, 0)
        Me.g02.Name = "g02"
        Me.g02.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_1
        '
        Me._txtDay_1.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_1.Multiline = True
        Me._txtDay_1.Name = "_txtDay_1"
        Me._txtDay_1.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_2
        '
        Me._picDay_2.Controls.Add(Me.g03)
        Me._picDay_2.Controls.Add(Me._txtDay_2)
        Me._picDay_2.Location = New System.Drawing.Point(181, 20)
        Me._picDay_2.Name = "_picDay_2"
        Me._picDay_2.Size = New System.Drawing.Size(88, 78)
        '
        'g03
        '
        Me.g03.Location = New System.Drawing.Point(0, 0)
        Me.g03.Name = "g03"
        Me.g03.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_2
        '
        Me._txtDay_2.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_2.Multiline = True
        Me._txtDay_2.Name = "_txtDay_2"
        Me._txtDay_2.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_3
        '
        Me._picDay_3.Controls.Add(Me.g04)
        Me._picDay_3.Controls.Add(Me._txtDay_3)
        Me._picDay_3.Location = New System.Drawing.Point(270, 20)
        Me._picDay_3.Name = "_picDay_3"
        Me._picDay_3.Size = New System.Drawing.Size(88, 78)
        '
        'g04
        '
        Me.g04.Location = New System.Drawing.Point(0, 0)
        Me.g04.Name = "g04"
        Me.g04.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_3
        '
        Me._txtDay_3.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_3.Multiline = True
        Me._txtDay_3.Name = "_txtDay_3"
        Me._txtDay_3.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_4
        '
        Me._picDay_4.Controls.Add(Me.g05)
        Me._picDay_4.Controls.Add(Me._txtDay_4)
        Me._picDay_4.Location = New System.Drawing.Point(359, 20)
        Me._picDay_4.Name = "_picDay_4"
        Me._picDay_4.Size = New System.Drawing.Size(88, 78)
        '
        'g05
        '
        Me.g05.Location = New System.Drawing.Point(0, 0)
        Me.g05.Name = "g05"
        Me.g05.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_4
        '
        Me._txtDay_4.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_4.Multiline = True
        Me._txtDay_4.Name = "_txtDay_4"
        Me._txtDay_4.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_5
        '
        Me._picDay_5.Controls.Add(Me.g06)
        Me._picDay_5.Controls.Add(Me._txtDay_5)
        Me._picDay_5.Location = New System.Drawing.Point(448, 20)
        Me._picDay_5.Name = "_picDay_5"
        Me._picDay_5.Size = New System.Drawing.Size(88, 78)
        '
        'g06
        '
        Me.g06.Location = New System.Drawing.Point(0, 0)
        Me.g06.Name = "g06"
        Me.g06.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_5
        '
        Me._txtDay_5.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_5.Multiline = True
        Me._txtDay_5.Name = "_txtDay_5"
        Me._txtDay_5.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_6
        '
        Me._picDay_6.Controls.Add(Me.g07)
        Me._picDay_6.Controls.Add(Me._txtDay_6)
        Me._picDay_6.Location = New System.Drawing.Point(537, 20)
        Me._picDay_6.Name = "_picDay_6"
        Me._picDay_6.Size = New System.Drawing.Size(88, 78)
        '
        'g07
        '
        Me.g07.Location = New System.Drawing.Point(0, 0)
        Me.g07.Name = "g07"
        Me.g07.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_6
        '
        Me._txtDay_6.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_6.Multiline = True
        Me._txtDay_6.Name = "_txtDay_6"
        Me._txtDay_6.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_7
        '
        Me._picDay_7.Controls.Add(Me.g08)
        Me._picDay_7.Controls.Add(Me._txtDay_7)
        Me._picDay_7.Location = New System.Drawing.Point(3, 100)
        Me._picDay_7.Name = "_picDay_7"
        Me._picDay_7.Size = New System.Drawing.Size(88, 78)
        '
        'g08
        '
        Me.g08.Location = New System.Drawing.Point(0, 0)
        Me.g08.Name = "g08"
        Me.g08.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_7
        '
        Me._txtDay_7.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_7.Multiline = True
        Me._txtDay_7.Name = "_txtDay_7"
        Me._txtDay_7.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_8
        '
        Me._picDay_8.Controls.Add(Me.g09)
        Me._picDay_8.Controls.Add(Me._txtDay_8)
        Me._picDay_8.Location = New System.Drawing.Point(92, 100)
        Me._picDay_8.Name = "_picDay_8"
        Me._picDay_8.Size = New System.Drawing.Size(88, 78)
        '
        'g09
        '
        Me.g09.Location = New System.Drawing.Point(0, 0)
        Me.g09.Name = "g09"
        Me.g09.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_8
        '
        Me._txtDay_8.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_8.Multiline = True
        Me._txtDay_8.Name = "_txtDay_8"
        Me._txtDay_8.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_9
        '
        Me._picDay_9.Controls.Add(Me.g10)
        Me._picDay_9.Controls.Add(Me._txtDay_9)
        Me._picDay_9.Location = New System.Drawing.Point(181, 100)
        Me._picDay_9.Name = "_picDay_9"
        Me._picDay_9.Size = New System.Drawing.Size(88, 78)
        '
        'g10
        '
        Me.g10.Location = New System.Drawing.Point(0, 0)
        Me.g10.Name = "g10"
        Me.g10.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_9
        '
        Me._txtDay_9.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_9.Multiline = True
        Me._txtDay_9.Name = "_txtDay_9"
        Me._txtDay_9.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_10
        '
        Me._picDay_10.Controls.Add(Me.g11)
        Me._picDay_10.Controls.Add(Me._txtDay_10)
        Me._picDay_10.Location = New System.Drawing.Point(270, 100)
        Me._picDay_10.Name = "_picDay_10"
        Me._picDay_10.Size = New System.Drawing.Size(88, 78)
        '
        'g11
        '
        Me.g11.Location = New System.Drawing.Point(0, 0)
        Me.g11.Name = "g11"
        Me.g11.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_10
        '
        Me._txtDay_10.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_10.Multiline = True
        Me._txtDay_10.Name = "_txtDay_10"
        Me._txtDay_10.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_11
        '
        Me._picDay_11.Controls.Add(Me.g12)
        Me._picDay_11.Controls.Add(Me._txtDay_11)
        Me._picDay_11.Location = New System.Drawing.Point(359, 100)
        Me._picDay_11.Name = "_picDay_11"
        Me._picDay_11.Size = New System.Drawing.Size(88, 78)
        '
        'g12
        '
        Me.g12.Location = New System.Drawing.Point(0, 0)
        Me.g12.Name = "g12"
        Me.g12.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_11
        '
        Me._txtDay_11.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_11.Multiline = True
        Me._txtDay_11.Name = "_txtDay_11"
        Me._txtDay_11.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_12
        '
        Me._picDay_12.Controls.Add(Me.g13)
        Me._picDay_12.Controls.Add(Me._txtDay_12)
        Me._picDay_12.Location = New System.Drawing.Point(448, 100)
        Me._picDay_12.Name = "_picDay_12"
        Me._picDay_12.Size = New System.Drawing.Size(88, 78)
        '
        'g13
        '
        Me.g13.Location = New System.Drawing.Point(0, 0)
        Me.g13.Name = "g13"
        Me.g13.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_12
        '
        Me._txtDay_12.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_12.Multiline = True
        Me._txtDay_12.Name = "_txtDay_12"
        Me._txtDay_12.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_13
        '
        Me._picDay_13.Controls.Add(Me.g14)
        Me._picDay_13.Controls.Add(Me._txtDay_13)
        Me._picDay_13.Location = New System.Drawing.Point(537, 100)
        Me._picDay_13.Name = "_picDay_13"
        Me._picDay_13.Size = New System.Drawing.Size(88, 78)
        '
        'g14
        '
        Me.g14.Location = New System.Drawing.Point(0, 0)
        Me.g14.Name = "g14"
        Me.g14.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_13
        '
        Me._txtDay_13.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_13.Multiline = True
        Me._txtDay_13.Name = "_txtDay_13"
        Me._txtDay_13.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_14
        '
        Me._picDay_14.Controls.Add(Me.g15)
        Me._picDay_14.Controls.Add(Me._txtDay_14)
        Me._picDay_14.Location = New System.Drawing.Point(3, 180)
        Me._picDay_14.Name = "_picDay_14"
        Me._picDay_14.Size = New System.Drawing.Size(88, 78)
        '
        'g15
        '
        Me.g15.Location = New System.Drawing.Point(0, 0)
        Me.g15.Name = "g15"
        Me.g15.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_14
        '
        Me._txtDay_14.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_14.Multiline = True
        Me._txtDay_14.Name = "_txtDay_14"
        Me._txtDay_14.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_15
        '
        Me._picDay_15.Controls.Add(Me.g16)
        Me._picDay_15.Controls.Add(Me._txtDay_15)
        Me._picDay_15.Location = New System.Drawing.Point(92, 180)
        Me._picDay_15.Name = "_picDay_15"
        Me._picDay_15.Size = New System.Drawing.Size(88, 78)
        '
        'g16
        '
        Me.g16.Location = New System.Drawing.Point(0, 0)
        Me.g16.Name = "g16"
        Me.g16.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_15
        '
        Me._txtDay_15.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_15.Multiline = True
        Me._txtDay_15.Name = "_txtDay_15"
        Me._txtDay_15.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_16
        '
        Me._picDay_16.Controls.Add(Me.g17)
        Me._picDay_16.Controls.Add(Me._txtDay_16)
        Me._picDay_16.Location = New System.Drawing.Point(181, 180)
        Me._picDay_16.Name = "_picDay_16"
        Me._picDay_16.Size = New System.Drawing.Size(88, 78)
        '
        'g17
        '
        Me.g17.Location = New System.Drawing.Point(0, 0)
        Me.g17.Name = "g17"
        Me.g17.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_16
        '
        Me._txtDay_16.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_16.Multiline = True
        Me._txtDay_16.Name = "_txtDay_16"
        Me._txtDay_16.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_17
        '
        Me._picDay_17.Controls.Add(Me.g18)
        Me._picDay_17.Controls.Add(Me._txtDay_17)
        Me._picDay_17.Location = New System.Drawing.Point(270, 180)
        Me._picDay_17.Name = "_picDay_17"
        Me._picDay_17.Size = New System.Drawing.Size(88, 78)
        '
        'g18
        '
        Me.g18.Location = New System.Drawing.Point(0, 0)
        Me.g18.Name = "g18"
        Me.g18.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_17
        '
        Me._txtDay_17.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_17.Multiline = True
        Me._txtDay_17.Name = "_txtDay_17"
        Me._txtDay_17.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_18
        '
        Me._picDay_18.Controls.Add(Me.g19)
        Me._picDay_18.Controls.Add(Me._txtDay_18)
        Me._picDay_18.Location = New System.Drawing.Point(359, 180)
        Me._picDay_18.Name = "_picDay_18"
        Me._picDay_18.Size = New System.Drawing.Size(88, 78)
        '
        'g19
        '
        Me.g19.Location = New System.Drawing.Point(0, 0)
        Me.g19.Name = "g19"
        Me.g19.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_18
        '
        Me._txtDay_18.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_18.Multiline = True
        Me._txtDay_18.Name = "_txtDay_18"
        Me._txtDay_18.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_19
        '
        Me._picDay_19.Controls.Add(Me.g20)
        Me._picDay_19.Controls.Add(Me._txtDay_19)
        Me._picDay_19.Location = New System.Drawing.Point(448, 180)
        Me._picDay_19.Name = "_picDay_19"
        Me._picDay_19.Size = New System.Drawing.Size(88, 78)
        '
        'g20
        '
        Me.g20.Location = New System.Drawing.Point(0, 0)
        Me.g20.Name = "g20"
        Me.g20.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_19
        '
        Me._txtDay_19.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_19.Multiline = True
        Me._txtDay_19.Name = "_txtDay_19"
        Me._txtDay_19.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_20
        '
        Me._picDay_20.Controls.Add(Me.g21)
        Me._picDay_20.Controls.Add(Me._txtDay_20)
        Me._picDay_20.Location = New System.Drawing.Point(537, 180)
        Me._picDay_20.Name = "_picDay_20"
        Me._picDay_20.Size = New System.Drawing.Size(88, 78)
        '
        'g21
        '
        Me.g21.Location = New System.Drawing.Point(0, 0)
        Me.g21.Name = "g21"
        Me.g21.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_20
        '
        Me._txtDay_20.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_20.Multiline = True
        Me._txtDay_20.Name = "_txtDay_20"
        Me._txtDay_20.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_21
        '
        Me._picDay_21.Controls.Add(Me.g22)
        Me._picDay_21.Controls.Add(Me._txtDay_21)
        Me._picDay_21.Location = New System.Drawing.Point(3, 260)
        Me._picDay_21.Name = "_picDay_21"
        Me._picDay_21.Size = New System.Drawing.Size(88, 78)
        '
        'g22
        '
        Me.g22.Location = New System.Drawing.Point(0, 0)
        Me.g22.Name = "g22"
        Me.g22.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_21
        '
        Me._txtDay_21.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_21.Multiline = True
        Me._txtDay_21.Name = "_txtDay_21"
        Me._txtDay_21.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_22
        '
        Me._picDay_22.Controls.Add(Me.g23)
        Me._picDay_22.Controls.Add(Me._txtDay_22)
        Me._picDay_22.Location = New System.Drawing.Point(92, 260)
        Me._picDay_22.Name = "_picDay_22"
        Me._picDay_22.Size = New System.Drawing.Size(88, 78)
        '
        'g23
        '
        Me.g23.Location = New System.Drawing.Point(0, 0)
        Me.g23.Name = "g23"
        Me.g23.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_22
        '
        Me._txtDay_22.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_22.Multiline = True
        Me._txtDay_22.Name = "_txtDay_22"
        Me._txtDay_22.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_23
        '
        Me._picDay_23.Controls.Add(Me.g24)
        Me._picDay_23.Controls.Add(Me._txtDay_23)
        Me._picDay_23.Location = New System.Drawing.Point(181, 260)
        Me._picDay_23.Name = "_picDay_23"
        Me._picDay_23.Size = New System.Drawing.Size(88, 78)
        '
        'g24
        '
        Me.g24.Location = New System.Drawing.Point(0, 0)
        Me.g24.Name = "g24"
        Me.g24.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_23
        '
        Me._txtDay_23.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_23.Multiline = True
        Me._txtDay_23.Name = "_txtDay_23"
        Me._txtDay_23.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_24
        '
        Me._picDay_24.Controls.Add(Me.g25)
        Me._picDay_24.Controls.Add(Me._txtDay_24)
        Me._picDay_24.Location = New System.Drawing.Point(270, 260)
        Me._picDay_24.Name = "_picDay_24"
        Me._picDay_24.Size = New System.Drawing.Size(88, 78)
        '
        'g25
        '
        Me.g25.Location = New System.Drawing.Point(0, 0)
        Me.g25.Name = "g25"
        Me.g25.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_24
        '
        Me._txtDay_24.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_24.Multiline = True
        Me._txtDay_24.Name = "_txtDay_24"
        Me._txtDay_24.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_25
        '
        Me._picDay_25.Controls.Add(Me.g26)
        Me._picDay_25.Controls.Add(Me._txtDay_25)
        Me._picDay_25.Location = New System.Drawing.Point(359, 260)
        Me._picDay_25.Name = "_picDay_25"
        Me._picDay_25.Size = New System.Drawing.Size(88, 78)
        '
        'g26
        '
        Me.g26.Location = New System.Drawing.Point(0, 0)
        Me.g26.Name = "g26"
        Me.g26.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_25
        '
        Me._txtDay_25.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_25.Multiline = True
        Me._txtDay_25.Name = "_txtDay_25"
        Me._txtDay_25.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_26
        '
        Me._picDay_26.Controls.Add(Me.g27)
        Me._picDay_26.Controls.Add(Me._txtDay_26)
        Me._picDay_26.Location = New System.Drawing.Point(448, 260)
        Me._picDay_26.Name = "_picDay_26"
        Me._picDay_26.Size = New System.Drawing.Size(88, 78)
        '
        'g27
        '
        Me.g27.Location = New System.Drawing.Point(0, 0)
        Me.g27.Name = "g27"
        Me.g27.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_26
        '
        Me._txtDay_26.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_26.Multiline = True
        Me._txtDay_26.Name = "_txtDay_26"
        Me._txtDay_26.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_27
        '
        Me._picDay_27.Controls.Add(Me.g28)
        Me._picDay_27.Controls.Add(Me._txtDay_27)
        Me._picDay_27.Location = New System.Drawing.Point(537, 260)
        Me._picDay_27.Name = "_picDay_27"
        Me._picDay_27.Size = New System.Drawing.Size(88, 78)
        '
        'g28
        '
        Me.g28.Location = New System.Drawing.Point(0, 0)
        Me.g28.Name = "g28"
        Me.g28.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_27
        '
        Me._txtDay_27.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_27.Multiline = True
        Me._txtDay_27.Name = "_txtDay_27"
        Me._txtDay_27.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_28
        '
        Me._picDay_28.Controls.Add(Me.g29)
        Me._picDay_28.Controls.Add(Me._txtDay_28)
        Me._picDay_28.Location = New System.Drawing.Point(3, 340)
        Me._picDay_28.Name = "_picDay_28"
        Me._picDay_28.Size = New System.Drawing.Size(88, 78)
        '
        'g29
        '
        Me.g29.Location = New System.Drawing.Point(0, 0)
        Me.g29.Name = "g29"
        Me.g29.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_28
        '
        Me._txtDay_28.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_28.Multiline = True
        Me._txtDay_28.Name = "_txtDay_28"
        Me._txtDay_28.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_29
        '
        Me._picDay_29.Controls.Add(Me.g30)
        Me._picDay_29.Controls.Add(Me._txtDay_29)
        Me._picDay_29.Location = New System.Drawing.Point(92, 340)
        Me._picDay_29.Name = "_picDay_29"
        Me._picDay_29.Size = New System.Drawing.Size(88, 78)
        '
        'g30
        '
        Me.g30.Location = New System.Drawing.Point(0, 0)
        Me.g30.Name = "g30"
        Me.g30.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_29
        '
        Me._txtDay_29.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_29.Multiline = True
        Me._txtDay_29.Name = "_txtDay_29"
        Me._txtDay_29.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_30
        '
        Me._picDay_30.Controls.Add(Me.g31)
        Me._picDay_30.Controls.Add(Me._txtDay_30)
        Me._picDay_30.Location = New System.Drawing.Point(181, 340)
        Me._picDay_30.Name = "_picDay_30"
        Me._picDay_30.Size = New System.Drawing.Size(88, 78)
        '
        'g31
        '
        Me.g31.Location = New System.Drawing.Point(0, 0)
        Me.g31.Name = "g31"
        Me.g31.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_30
        '
        Me._txtDay_30.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_30.Multiline = True
        Me._txtDay_30.Name = "_txtDay_30"
        Me._txtDay_30.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_31
        '
        Me._picDay_31.Controls.Add(Me.g32)
        Me._picDay_31.Controls.Add(Me._txtDay_31)
        Me._picDay_31.Location = New System.Drawing.Point(270, 340)
        Me._picDay_31.Name = "_picDay_31"
        Me._picDay_31.Size = New System.Drawing.Size(88, 78)
        '
        'g32
        '
        Me.g32.Location = New System.Drawing.Point(0, 0)
        Me.g32.Name = "g32"
        Me.g32.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_31
        '
        Me._txtDay_31.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_31.Multiline = True
        Me._txtDay_31.Name = "_txtDay_31"
        Me._txtDay_31.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_32
        '
        Me._picDay_32.Controls.Add(Me.g33)
        Me._picDay_32.Controls.Add(Me._txtDay_32)
        Me._picDay_32.Location = New System.Drawing.Point(359, 340)
        Me._picDay_32.Name = "_picDay_32"
        Me._picDay_32.Size = New System.Drawing.Size(88, 78)
        '
        'g33
        '
        Me.g33.Location = New System.Drawing.Point(0, 0)
        Me.g33.Name = "g33"
        Me.g33.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_32
        '
        Me._txtDay_32.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_32.Multiline = True
        Me._txtDay_32.Name = "_txtDay_32"
        Me._txtDay_32.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_33
        '
        Me._picDay_33.Controls.Add(Me.g34)
        Me._picDay_33.Controls.Add(Me._txtDay_33)
        Me._picDay_33.Location = New System.Drawing.Point(448, 340)
        Me._picDay_33.Name = "_picDay_33"
        Me._picDay_33.Size = New System.Drawing.Size(88, 78)
        '
        'g34
        '
        Me.g34.Location = New System.Drawing.Point(0, 0)
        Me.g34.Name = "g34"
        Me.g34.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_33
        '
        Me._txtDay_33.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_33.Multiline = True
        Me._txtDay_33.Name = "_txtDay_33"
        Me._txtDay_33.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_34
        '
        Me._picDay_34.Controls.Add(Me.g35)
        Me._picDay_34.Controls.Add(Me._txtDay_34)
        Me._picDay_34.Location = New System.Drawing.Point(537, 340)
        Me._picDay_34.Name = "_picDay_34"
        Me._picDay_34.Size = New System.Drawing.Size(88, 78)
        '
        'g35
        '
        Me.g35.Location = New System.Drawing.Point(0, 0)
        Me.g35.Name = "g35"
        Me.g35.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_34
        '
        Me._txtDay_34.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_34.Multiline = True
        Me._txtDay_34.Name = "_txtDay_34"
        Me._txtDay_34.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_35
        '
        Me._picDay_35.Controls.Add(Me.g36)
        Me._picDay_35.Controls.Add(Me._txtDay_35)
        Me._picDay_35.Location = New System.Drawing.Point(3, 420)
        Me._picDay_35.Name = "_picDay_35"
        Me._picDay_35.Size = New System.Drawing.Size(88, 78)
        '
        'g36
        '
        Me.g36.Location = New System.Drawing.Point(0, 0)
        Me.g36.Name = "g36"
        Me.g36.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_35
        '
        Me._txtDay_35.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_35.Multiline = True
        Me._txtDay_35.Name = "_txtDay_35"
        Me._txtDay_35.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_36
        '
        Me._picDay_36.Controls.Add(Me.g37)
        Me._picDay_36.Controls.Add(Me._txtDay_36)
        Me._picDay_36.Location = New System.Drawing.Point(92, 420)
        Me._picDay_36.Name = "_picDay_36"
        Me._picDay_36.Size = New System.Drawing.Size(88, 78)
        '
        'g37
        '
        Me.g37.Location = New System.Drawing.Point(0, 0)
        Me.g37.Name = "g37"
        Me.g37.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_36
        '
        Me._txtDay_36.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_36.Multiline = True
        Me._txtDay_36.Name = "_txtDay_36"
        Me._txtDay_36.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_37
        '
        Me._picDay_37.Controls.Add(Me.g38)
        Me._picDay_37.Controls.Add(Me._txtDay_37)
        Me._picDay_37.Location = New System.Drawing.Point(181, 420)
        Me._picDay_37.Name = "_picDay_37"
        Me._picDay_37.Size = New System.Drawing.Size(88, 78)
        '
        'g38
        '
        Me.g38.Location = New System.Drawing.Point(0, 0)
        Me.g38.Name = "g38"
        Me.g38.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_37
        '
        Me._txtDay_37.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_37.Multiline = True
        Me._txtDay_37.Name = "_txtDay_37"
        Me._txtDay_37.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_38
        '
        Me._picDay_38.Controls.Add(Me.g39)
        Me._picDay_38.Controls.Add(Me._txtDay_38)
        Me._picDay_38.Location = New System.Drawing.Point(270, 420)
        Me._picDay_38.Name = "_picDay_38"
        Me._picDay_38.Size = New System.Drawing.Size(88, 78)
        '
        'g39
        '
        Me.g39.Location = New System.Drawing.Point(0, 0)
        Me.g39.Name = "g39"
        Me.g39.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_38
        '
        Me._txtDay_38.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_38.Multiline = True
        Me._txtDay_38.Name = "_txtDay_38"
        Me._txtDay_38.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_39
        '
        Me._picDay_39.Controls.Add(Me.g40)
        Me._picDay_39.Controls.Add(Me._txtDay_39)
        Me._picDay_39.Location = New System.Drawing.Point(359, 420)
        Me._picDay_39.Name = "_picDay_39"
        Me._picDay_39.Size = New System.Drawing.Size(88, 78)
        '
        'g40
        '
        Me.g40.Location = New System.Drawing.Point(0, 0)
        Me.g40.Name = "g40"
        Me.g40.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_39
        '
        Me._txtDay_39.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_39.Multiline = True
        Me._txtDay_39.Name = "_txtDay_39"
        Me._txtDay_39.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_40
        '
        Me._picDay_40.Controls.Add(Me.g41)
        Me._picDay_40.Controls.Add(Me._txtDay_40)
        Me._picDay_40.Location = New System.Drawing.Point(448, 420)
        Me._picDay_40.Name = "_picDay_40"
        Me._picDay_40.Size = New System.Drawing.Size(88, 78)
        '
        'g41
        '
        Me.g41.Location = New System.Drawing.Point(0, 0)
        Me.g41.Name = "g41"
        Me.g41.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_40
        '
        Me._txtDay_40.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_40.Multiline = True
        Me._txtDay_40.Name = "_txtDay_40"
        Me._txtDay_40.Size = New System.Drawing.Size(88, 62)
        '
        '_picDay_41
        '
        Me._picDay_41.Controls.Add(Me.g42)
        Me._picDay_41.Controls.Add(Me._txtDay_41)
        Me._picDay_41.Location = New System.Drawing.Point(537, 420)
        Me._picDay_41.Name = "_picDay_41"
        Me._picDay_41.Size = New System.Drawing.Size(88, 78)
        '
        'g42
        '
        Me.g42.Location = New System.Drawing.Point(0, 0)
        Me.g42.Name = "g42"
        Me.g42.Size = New System.Drawing.Size(88, 15)
        '
        '_txtDay_41
        '
        Me._txtDay_41.Location = New System.Drawing.Point(0, 16)
        Me._txtDay_41.Multiline = True
        Me._txtDay_41.Name = "_txtDay_41"
        Me._txtDay_41.Size = New System.Drawing.Size(88, 62)
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(634, 581)
        Me.Controls.Add(Me.HeaderPanel)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "Form1"
        Me.Text = "Agenda"
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me._picDay_0.ResumeLayout(False)
        Me._picDay_0.PerformLayout()
        Me._picDay_1.ResumeLayout(False)
        Me._picDay_1.PerformLayout()
        Me._picDay_2.ResumeLayout(False)
        Me._picDay_2.PerformLayout()
        Me._picDay_3.ResumeLayout(False)
        Me._picDay_3.PerformLayout()
        Me._picDay_4.ResumeLayout(False)
        Me._picDay_4.PerformLayout()
        Me._picDay_5.ResumeLayout(False)
        Me._picDay_5.PerformLayout()
        Me._picDay_6.ResumeLayout(False)
        Me._picDay_6.PerformLayout()
        Me._picDay_7.ResumeLayout(False)
        Me._picDay_7.PerformLayout()
        Me._picDay_8.ResumeLayout(False)
        Me._picDay_8.PerformLayout()
        Me._picDay_9.ResumeLayout(False)
        Me._picDay_9.PerformLayout()
        Me._picDay_10.ResumeLayout(False)
        Me._picDay_10.PerformLayout()
        Me._picDay_11.ResumeLayout(False)
        Me._picDay_11.PerformLayout()
        Me._picDay_12.ResumeLayout(False)
        Me._picDay_12.PerformLayout()
        Me._picDay_13.ResumeLayout(False)
        Me._picDay_13.PerformLayout()
        Me._picDay_14.ResumeLayout(False)
        Me._picDay_14.PerformLayout()
        Me._picDay_15.ResumeLayout(False)
        Me._picDay_15.PerformLayout()
        Me._picDay_16.ResumeLayout(False)
        Me._picDay_16.PerformLayout()
        Me._picDay_17.ResumeLayout(False)
        Me._picDay_17.PerformLayout()
        Me._picDay_18.ResumeLayout(False)
        Me._picDay_18.PerformLayout()
        Me._picDay_19.ResumeLayout(False)
        Me._picDay_19.PerformLayout()
        Me._picDay_20.ResumeLayout(False)
        Me._picDay_20.PerformLayout()
        Me._picDay_21.ResumeLayout(False)
        Me._picDay_21.PerformLayout()
        Me._picDay_22.ResumeLayout(False)
        Me._picDay_22.PerformLayout()
        Me._picDay_23.ResumeLayout(False)
        Me._picDay_23.PerformLayout()
        Me._picDay_24.ResumeLayout(False)
        Me._picDay_24.PerformLayout()
        Me._picDay_25.ResumeLayout(False)
        Me._picDay_25.PerformLayout()
        Me._picDay_26.ResumeLayout(False)
        Me._picDay_26.PerformLayout()
        Me._picDay_27.ResumeLayout(False)
        Me._picDay_27.PerformLayout()
        Me._picDay_28.ResumeLayout(False)
        Me._picDay_28.PerformLayout()
        Me._picDay_29.ResumeLayout(False)
        Me._picDay_29.PerformLayout()
        Me._picDay_30.ResumeLayout(False)
        Me._picDay_30.PerformLayout()
        Me._picDay_31.ResumeLayout(False)
        Me._picDay_31.PerformLayout()
        Me._picDay_32.ResumeLayout(False)
        Me._picDay_32.PerformLayout()
        Me._picDay_33.ResumeLayout(False)
        Me._picDay_33.PerformLayout()
        Me._picDay_34.ResumeLayout(False)
        Me._picDay_34.PerformLayout()
        Me._picDay_35.ResumeLayout(False)
        Me._picDay_35.PerformLayout()
        Me._picDay_36.ResumeLayout(False)
        Me._picDay_36.PerformLayout()
        Me._picDay_37.ResumeLayout(False)
        Me._picDay_37.PerformLayout()
        Me._picDay_38.ResumeLayout(False)
        Me._picDay_38.PerformLayout()
        Me._picDay_39.ResumeLayout(False)
        Me._picDay_39.PerformLayout()
        Me._picDay_40.ResumeLayout(False)
        Me._picDay_40.PerformLayout()
        Me._picDay_41.ResumeLayout(False)
        Me._picDay_41.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents _txtDay_21 As System.Windows.Forms.TextBox
    Public WithEvents g23 As System.Windows.Forms.Label
    Public WithEvents g22 As System.Windows.Forms.Label
    Public WithEvents _txtDay_22 As System.Windows.Forms.TextBox
    Public WithEvents _txtDay_23 As System.Windows.Forms.TextBox
    Public WithEvents g25 As System.Windows.Forms.Label
    Public WithEvents g24 As System.Windows.Forms.Label
    Public WithEvents _txtDay_32 As System.Windows.Forms.TextBox
    Public WithEvents g33 As System.Windows.Forms.Label
    Public WithEvents _txtDay_31 As System.Windows.Forms.TextBox
    Public WithEvents g34 As System.Windows.Forms.Label
    Public WithEvents _txtDay_34 As System.Windows.Forms.TextBox
    Public WithEvents g35 As System.Windows.Forms.Label
    Public WithEvents _txtDay_33 As System.Windows.Forms.TextBox
    Public WithEvents _txtDay_24 As System.Windows.Forms.TextBox
    Public WithEvents _txtDay_15 As System.Windows.Forms.TextBox
    Friend WithEvents nxtBtn As System.Windows.Forms.Button
    Public WithEvents g16 As System.Windows.Forms.Label
    Friend WithEvents bkBtn As System.Windows.Forms.Button
    Public WithEvents g17 As System.Windows.Forms.Label
    Public WithEvents _txtDay_25 As System.Windows.Forms.TextBox
    Public WithEvents _txtDay_14 As System.Windows.Forms.TextBox
    Public WithEvents _txtDay_26 As System.Windows.Forms.TextBox
    Public WithEvents g27 As System.Windows.Forms.Label
    Public WithEvents g26 As System.Windows.Forms.Label
    Public WithEvents _txtDay_27 As System.Windows.Forms.TextBox
    Public WithEvents g15 As System.Windows.Forms.Label
    Public WithEvents g28 As System.Windows.Forms.Label
    Public WithEvents _txtDay_36 As System.Windows.Forms.TextBox
    Public WithEvents g38 As System.Windows.Forms.Label
    Public WithEvents g37 As System.Windows.Forms.Label
    Public WithEvents _txtDay_38 As System.Windows.Forms.TextBox
    Public WithEvents g39 As System.Windows.Forms.Label
    Public WithEvents _txtDay_37 As System.Windows.Forms.TextBox
    Public WithEvents _txtDay_35 As System.Windows.Forms.TextBox
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents g36 As System.Windows.Forms.Label
    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents _txtDay_29 As System.Windows.Forms.TextBox
    Public WithEvents g30 As System.Windows.Forms.Label
    Public WithEvents _txtDay_28 As System.Windows.Forms.TextBox
    Public WithEvents g31 As System.Windows.Forms.Label
    Public WithEvents g32 As System.Windows.Forms.Label
    Public WithEvents _txtDay_39 As System.Windows.Forms.TextBox
    Public WithEvents _txtDay_30 As System.Windows.Forms.TextBox
    Public WithEvents _txtDay_40 As System.Windows.Forms.TextBox
    Public WithEvents g41 As System.Windows.Forms.Label
    Public WithEvents g40 As System.Windows.Forms.Label
    Public WithEvents _txtDay_41 As System.Windows.Forms.TextBox
    Public WithEvents g29 As System.Windows.Forms.Label
    Public WithEvents g42 As System.Windows.Forms.Label
    Public WithEvents _txtDay_16 As System.Windows.Forms.TextBox
    Public WithEvents _txtDay_2 As System.Windows.Forms.TextBox
    Public WithEvents g03 As System.Windows.Forms.Label
    Public WithEvents _txtDay_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtDay_3 As System.Windows.Forms.TextBox

End Class
