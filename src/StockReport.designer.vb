<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StockReport
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StockReport))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.pnlprintstockbydate = New System.Windows.Forms.Panel
        Me.Button10 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.pnlprintbyquality = New System.Windows.Forms.Panel
        Me.CheckBox20 = New System.Windows.Forms.CheckBox
        Me.ComboBox6 = New System.Windows.Forms.ComboBox
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.Button11 = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.DateTimePicker4 = New System.Windows.Forms.DateTimePicker
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.pnlprintstockbydesign = New System.Windows.Forms.Panel
        Me.CheckBox19 = New System.Windows.Forms.CheckBox
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.ListBox3 = New System.Windows.Forms.ListBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.ListBox4 = New System.Windows.Forms.ListBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.Button20 = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.DateTimePicker5 = New System.Windows.Forms.DateTimePicker
        Me.Label13 = New System.Windows.Forms.Label
        Me.DateTimePicker6 = New System.Windows.Forms.DateTimePicker
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.Label14 = New System.Windows.Forms.Label
        Me.pnlprintstockbycolor = New System.Windows.Forms.Panel
        Me.CheckBox29 = New System.Windows.Forms.CheckBox
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button22 = New System.Windows.Forms.Button
        Me.Button23 = New System.Windows.Forms.Button
        Me.Button24 = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.ListBox5 = New System.Windows.Forms.ListBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.ListBox6 = New System.Windows.Forms.ListBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.Button25 = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.DateTimePicker7 = New System.Windows.Forms.DateTimePicker
        Me.Label18 = New System.Windows.Forms.Label
        Me.DateTimePicker8 = New System.Windows.Forms.DateTimePicker
        Me.RadioButton10 = New System.Windows.Forms.RadioButton
        Me.RadioButton11 = New System.Windows.Forms.RadioButton
        Me.Label19 = New System.Windows.Forms.Label
        Me.pnlprintstockbysize = New System.Windows.Forms.Panel
        Me.CheckBox28 = New System.Windows.Forms.CheckBox
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton15 = New System.Windows.Forms.RadioButton
        Me.RadioButton16 = New System.Windows.Forms.RadioButton
        Me.RadioButton17 = New System.Windows.Forms.RadioButton
        Me.Button26 = New System.Windows.Forms.Button
        Me.Button27 = New System.Windows.Forms.Button
        Me.Button28 = New System.Windows.Forms.Button
        Me.Button29 = New System.Windows.Forms.Button
        Me.Label20 = New System.Windows.Forms.Label
        Me.ListBox7 = New System.Windows.Forms.ListBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.ListBox8 = New System.Windows.Forms.ListBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.RadioButton12 = New System.Windows.Forms.RadioButton
        Me.Button30 = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.DateTimePicker9 = New System.Windows.Forms.DateTimePicker
        Me.Label23 = New System.Windows.Forms.Label
        Me.DateTimePicker10 = New System.Windows.Forms.DateTimePicker
        Me.RadioButton14 = New System.Windows.Forms.RadioButton
        Me.Label24 = New System.Windows.Forms.Label
        Me.RadioButton21 = New System.Windows.Forms.RadioButton
        Me.pnlprintallstocks = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadioButton18 = New System.Windows.Forms.RadioButton
        Me.RadioButton19 = New System.Windows.Forms.RadioButton
        Me.RadioButton20 = New System.Windows.Forms.RadioButton
        Me.CheckBox16 = New System.Windows.Forms.CheckBox
        Me.CheckBox17 = New System.Windows.Forms.CheckBox
        Me.CheckBox18 = New System.Windows.Forms.CheckBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.Button35 = New System.Windows.Forms.Button
        Me.Label29 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.RadioButton22 = New System.Windows.Forms.RadioButton
        Me.RadioButton23 = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Chkqlity = New System.Windows.Forms.CheckBox
        Me.cmbqlty = New System.Windows.Forms.ComboBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.RadioButton13 = New System.Windows.Forms.CheckBox
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnlprintstockbydate.SuspendLayout()
        Me.pnlprintbyquality.SuspendLayout()
        Me.pnlprintstockbydesign.SuspendLayout()
        Me.pnlprintstockbycolor.SuspendLayout()
        Me.pnlprintstockbysize.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlprintallstocks.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 450)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(615, 33)
        Me.Panel2.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.ProgressBar1)
        Me.Panel4.Location = New System.Drawing.Point(138, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(371, 23)
        Me.Panel4.TabIndex = 10
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 0)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(371, 23)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 0
        Me.ProgressBar1.Value = 23
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Location = New System.Drawing.Point(532, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(81, 31)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "&Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(12, 53)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(127, 23)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Print All Stocks"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(12, 390)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(127, 23)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Print Stock By Date"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(12, 82)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(127, 23)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "Print Stock By Quality"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(12, 114)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(127, 23)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "Print Stock By Design"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(12, 145)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(127, 23)
        Me.Button7.TabIndex = 6
        Me.Button7.Text = "Print Stock By Color"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(12, 177)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(127, 23)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "Print Stock By Size"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(12, 359)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(127, 23)
        Me.Button9.TabIndex = 8
        Me.Button9.Text = "Print Stock As On Date"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'pnlprintstockbydate
        '
        Me.pnlprintstockbydate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlprintstockbydate.Controls.Add(Me.Button10)
        Me.pnlprintstockbydate.Controls.Add(Me.Label4)
        Me.pnlprintstockbydate.Controls.Add(Me.DateTimePicker2)
        Me.pnlprintstockbydate.Controls.Add(Me.Label3)
        Me.pnlprintstockbydate.Controls.Add(Me.DateTimePicker1)
        Me.pnlprintstockbydate.Controls.Add(Me.RadioButton2)
        Me.pnlprintstockbydate.Controls.Add(Me.RadioButton1)
        Me.pnlprintstockbydate.Controls.Add(Me.Label2)
        Me.pnlprintstockbydate.Location = New System.Drawing.Point(167, 61)
        Me.pnlprintstockbydate.Name = "pnlprintstockbydate"
        Me.pnlprintstockbydate.Size = New System.Drawing.Size(425, 362)
        Me.pnlprintstockbydate.TabIndex = 9
        Me.pnlprintstockbydate.Visible = False
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(244, 310)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(127, 23)
        Me.Button10.TabIndex = 9
        Me.Button10.Text = "Send To Excel"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(218, 149)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "To"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(244, 145)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(129, 20)
        Me.DateTimePicker2.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(34, 149)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "From"
        Me.Label3.Visible = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(70, 145)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(129, 20)
        Me.DateTimePicker1.TabIndex = 3
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(38, 93)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(98, 17)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.Text = "Between Dates"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(38, 70)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(117, 17)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "From &Opening Date"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.LightGray
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(423, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Print Stock By Date"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlprintbyquality
        '
        Me.pnlprintbyquality.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlprintbyquality.Controls.Add(Me.CheckBox20)
        Me.pnlprintbyquality.Controls.Add(Me.ComboBox6)
        Me.pnlprintbyquality.Controls.Add(Me.Button14)
        Me.pnlprintbyquality.Controls.Add(Me.Button15)
        Me.pnlprintbyquality.Controls.Add(Me.Button13)
        Me.pnlprintbyquality.Controls.Add(Me.Button12)
        Me.pnlprintbyquality.Controls.Add(Me.Label9)
        Me.pnlprintbyquality.Controls.Add(Me.ListBox2)
        Me.pnlprintbyquality.Controls.Add(Me.Label8)
        Me.pnlprintbyquality.Controls.Add(Me.ListBox1)
        Me.pnlprintbyquality.Controls.Add(Me.CheckBox2)
        Me.pnlprintbyquality.Controls.Add(Me.CheckBox1)
        Me.pnlprintbyquality.Controls.Add(Me.RadioButton5)
        Me.pnlprintbyquality.Controls.Add(Me.Button11)
        Me.pnlprintbyquality.Controls.Add(Me.Label5)
        Me.pnlprintbyquality.Controls.Add(Me.DateTimePicker3)
        Me.pnlprintbyquality.Controls.Add(Me.Label6)
        Me.pnlprintbyquality.Controls.Add(Me.DateTimePicker4)
        Me.pnlprintbyquality.Controls.Add(Me.RadioButton3)
        Me.pnlprintbyquality.Controls.Add(Me.RadioButton4)
        Me.pnlprintbyquality.Controls.Add(Me.Label7)
        Me.pnlprintbyquality.Location = New System.Drawing.Point(165, 54)
        Me.pnlprintbyquality.Name = "pnlprintbyquality"
        Me.pnlprintbyquality.Size = New System.Drawing.Size(426, 362)
        Me.pnlprintbyquality.TabIndex = 10
        Me.pnlprintbyquality.Visible = False
        '
        'CheckBox20
        '
        Me.CheckBox20.AutoSize = True
        Me.CheckBox20.Location = New System.Drawing.Point(11, 92)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(69, 17)
        Me.CheckBox20.TabIndex = 30
        Me.CheckBox20.Text = "Order No"
        Me.CheckBox20.UseVisualStyleBackColor = True
        '
        'ComboBox6
        '
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(97, 90)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(97, 21)
        Me.ComboBox6.TabIndex = 29
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(169, 286)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(86, 23)
        Me.Button14.TabIndex = 20
        Me.Button14.Text = "<< Remove All"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(169, 257)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(86, 23)
        Me.Button15.TabIndex = 19
        Me.Button15.Text = "< Remove"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(169, 215)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(86, 23)
        Me.Button13.TabIndex = 18
        Me.Button13.Text = "Add All >>"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(169, 186)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(86, 23)
        Me.Button12.TabIndex = 17
        Me.Button12.Text = "Add >"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.LightGray
        Me.Label9.Location = New System.Drawing.Point(292, 154)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(123, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Selected Qualties"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(294, 170)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(120, 160)
        Me.ListBox2.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.LightGray
        Me.Label8.Location = New System.Drawing.Point(14, 154)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(123, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Qualties"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(16, 170)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(120, 160)
        Me.ListBox1.TabIndex = 13
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(275, 55)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(118, 17)
        Me.CheckBox2.TabIndex = 12
        Me.CheckBox2.Text = "From Opening Date"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(275, 32)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(146, 17)
        Me.CheckBox1.TabIndex = 11
        Me.CheckBox1.Text = "Generate Report By Date"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(12, 70)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(208, 17)
        Me.RadioButton5.TabIndex = 10
        Me.RadioButton5.Text = "Generate Report For Selected Qualties"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(294, 334)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(127, 23)
        Me.Button11.TabIndex = 9
        Me.Button11.Text = "Send To Excel"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(218, 122)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "To"
        Me.Label5.Visible = False
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker3.Location = New System.Drawing.Point(244, 118)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(129, 20)
        Me.DateTimePicker3.TabIndex = 5
        Me.DateTimePicker3.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(34, 122)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "From"
        Me.Label6.Visible = False
        '
        'DateTimePicker4
        '
        Me.DateTimePicker4.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker4.Location = New System.Drawing.Point(70, 118)
        Me.DateTimePicker4.Name = "DateTimePicker4"
        Me.DateTimePicker4.Size = New System.Drawing.Size(129, 20)
        Me.DateTimePicker4.TabIndex = 3
        Me.DateTimePicker4.Visible = False
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(12, 47)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(143, 17)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.Text = "Exclude Selected Quality"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Checked = True
        Me.RadioButton4.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(79, 17)
        Me.RadioButton4.TabIndex = 1
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "All Qualities"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.LightGray
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(424, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Print Stock By Quality"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlprintstockbydesign
        '
        Me.pnlprintstockbydesign.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlprintstockbydesign.Controls.Add(Me.CheckBox19)
        Me.pnlprintstockbydesign.Controls.Add(Me.ComboBox5)
        Me.pnlprintstockbydesign.Controls.Add(Me.Button16)
        Me.pnlprintstockbydesign.Controls.Add(Me.Button17)
        Me.pnlprintstockbydesign.Controls.Add(Me.Button18)
        Me.pnlprintstockbydesign.Controls.Add(Me.Button19)
        Me.pnlprintstockbydesign.Controls.Add(Me.Label10)
        Me.pnlprintstockbydesign.Controls.Add(Me.ListBox3)
        Me.pnlprintstockbydesign.Controls.Add(Me.Label11)
        Me.pnlprintstockbydesign.Controls.Add(Me.ListBox4)
        Me.pnlprintstockbydesign.Controls.Add(Me.CheckBox3)
        Me.pnlprintstockbydesign.Controls.Add(Me.CheckBox4)
        Me.pnlprintstockbydesign.Controls.Add(Me.RadioButton6)
        Me.pnlprintstockbydesign.Controls.Add(Me.Button20)
        Me.pnlprintstockbydesign.Controls.Add(Me.Label12)
        Me.pnlprintstockbydesign.Controls.Add(Me.DateTimePicker5)
        Me.pnlprintstockbydesign.Controls.Add(Me.Label13)
        Me.pnlprintstockbydesign.Controls.Add(Me.DateTimePicker6)
        Me.pnlprintstockbydesign.Controls.Add(Me.RadioButton7)
        Me.pnlprintstockbydesign.Controls.Add(Me.RadioButton8)
        Me.pnlprintstockbydesign.Controls.Add(Me.Label14)
        Me.pnlprintstockbydesign.Location = New System.Drawing.Point(167, 61)
        Me.pnlprintstockbydesign.Name = "pnlprintstockbydesign"
        Me.pnlprintstockbydesign.Size = New System.Drawing.Size(426, 362)
        Me.pnlprintstockbydesign.TabIndex = 11
        Me.pnlprintstockbydesign.Visible = False
        '
        'CheckBox19
        '
        Me.CheckBox19.AutoSize = True
        Me.CheckBox19.Location = New System.Drawing.Point(12, 91)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(69, 17)
        Me.CheckBox19.TabIndex = 32
        Me.CheckBox19.Text = "Order No"
        Me.CheckBox19.UseVisualStyleBackColor = True
        '
        'ComboBox5
        '
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(98, 89)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(97, 21)
        Me.ComboBox5.TabIndex = 31
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(169, 286)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(86, 23)
        Me.Button16.TabIndex = 20
        Me.Button16.Text = "<< Remove All"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(169, 257)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(86, 23)
        Me.Button17.TabIndex = 19
        Me.Button17.Text = "< Remove"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(169, 215)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(86, 23)
        Me.Button18.TabIndex = 18
        Me.Button18.Text = "Add All >>"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(169, 186)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(86, 23)
        Me.Button19.TabIndex = 17
        Me.Button19.Text = "Add >"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.LightGray
        Me.Label10.Location = New System.Drawing.Point(292, 154)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(123, 13)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Selected Design"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.Location = New System.Drawing.Point(294, 170)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(120, 160)
        Me.ListBox3.TabIndex = 15
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.LightGray
        Me.Label11.Location = New System.Drawing.Point(14, 154)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(123, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Design"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.Location = New System.Drawing.Point(16, 170)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(120, 160)
        Me.ListBox4.TabIndex = 13
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(275, 55)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(118, 17)
        Me.CheckBox3.TabIndex = 12
        Me.CheckBox3.Text = "From Opening Date"
        Me.CheckBox3.UseVisualStyleBackColor = True
        Me.CheckBox3.Visible = False
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(275, 32)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(146, 17)
        Me.CheckBox4.TabIndex = 11
        Me.CheckBox4.Text = "Generate Report By Date"
        Me.CheckBox4.UseVisualStyleBackColor = True
        Me.CheckBox4.Visible = False
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(12, 70)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(203, 17)
        Me.RadioButton6.TabIndex = 10
        Me.RadioButton6.Text = "Generate Report For Selected Design"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(294, 334)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(127, 23)
        Me.Button20.TabIndex = 9
        Me.Button20.Text = "Send To Excel"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(218, 122)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(20, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "To"
        Me.Label12.Visible = False
        '
        'DateTimePicker5
        '
        Me.DateTimePicker5.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker5.Location = New System.Drawing.Point(244, 118)
        Me.DateTimePicker5.Name = "DateTimePicker5"
        Me.DateTimePicker5.Size = New System.Drawing.Size(129, 20)
        Me.DateTimePicker5.TabIndex = 5
        Me.DateTimePicker5.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(34, 122)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(30, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "From"
        Me.Label13.Visible = False
        '
        'DateTimePicker6
        '
        Me.DateTimePicker6.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker6.Location = New System.Drawing.Point(70, 118)
        Me.DateTimePicker6.Name = "DateTimePicker6"
        Me.DateTimePicker6.Size = New System.Drawing.Size(129, 20)
        Me.DateTimePicker6.TabIndex = 3
        Me.DateTimePicker6.Visible = False
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(12, 47)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(144, 17)
        Me.RadioButton7.TabIndex = 2
        Me.RadioButton7.Text = "Exclude Selected Design"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Checked = True
        Me.RadioButton8.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(72, 17)
        Me.RadioButton8.TabIndex = 1
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "All Design"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.LightGray
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(0, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(424, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Print Stock By Design"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlprintstockbycolor
        '
        Me.pnlprintstockbycolor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlprintstockbycolor.Controls.Add(Me.CheckBox29)
        Me.pnlprintstockbycolor.Controls.Add(Me.ComboBox4)
        Me.pnlprintstockbycolor.Controls.Add(Me.Button21)
        Me.pnlprintstockbycolor.Controls.Add(Me.Button22)
        Me.pnlprintstockbycolor.Controls.Add(Me.Button23)
        Me.pnlprintstockbycolor.Controls.Add(Me.Button24)
        Me.pnlprintstockbycolor.Controls.Add(Me.Label15)
        Me.pnlprintstockbycolor.Controls.Add(Me.ListBox5)
        Me.pnlprintstockbycolor.Controls.Add(Me.Label16)
        Me.pnlprintstockbycolor.Controls.Add(Me.ListBox6)
        Me.pnlprintstockbycolor.Controls.Add(Me.CheckBox5)
        Me.pnlprintstockbycolor.Controls.Add(Me.CheckBox6)
        Me.pnlprintstockbycolor.Controls.Add(Me.RadioButton9)
        Me.pnlprintstockbycolor.Controls.Add(Me.Button25)
        Me.pnlprintstockbycolor.Controls.Add(Me.Label17)
        Me.pnlprintstockbycolor.Controls.Add(Me.DateTimePicker7)
        Me.pnlprintstockbycolor.Controls.Add(Me.Label18)
        Me.pnlprintstockbycolor.Controls.Add(Me.DateTimePicker8)
        Me.pnlprintstockbycolor.Controls.Add(Me.RadioButton10)
        Me.pnlprintstockbycolor.Controls.Add(Me.RadioButton11)
        Me.pnlprintstockbycolor.Controls.Add(Me.Label19)
        Me.pnlprintstockbycolor.Location = New System.Drawing.Point(167, 63)
        Me.pnlprintstockbycolor.Name = "pnlprintstockbycolor"
        Me.pnlprintstockbycolor.Size = New System.Drawing.Size(425, 357)
        Me.pnlprintstockbycolor.TabIndex = 12
        Me.pnlprintstockbycolor.Visible = False
        '
        'CheckBox29
        '
        Me.CheckBox29.AutoSize = True
        Me.CheckBox29.Location = New System.Drawing.Point(14, 91)
        Me.CheckBox29.Name = "CheckBox29"
        Me.CheckBox29.Size = New System.Drawing.Size(69, 17)
        Me.CheckBox29.TabIndex = 30
        Me.CheckBox29.Text = "Order No"
        Me.CheckBox29.UseVisualStyleBackColor = True
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(100, 89)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(97, 21)
        Me.ComboBox4.TabIndex = 29
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(169, 286)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(86, 23)
        Me.Button21.TabIndex = 20
        Me.Button21.Text = "<< Remove All"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(169, 257)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(86, 23)
        Me.Button22.TabIndex = 19
        Me.Button22.Text = "< Remove"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(169, 215)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(86, 23)
        Me.Button23.TabIndex = 18
        Me.Button23.Text = "Add All >>"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(169, 186)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(86, 23)
        Me.Button24.TabIndex = 17
        Me.Button24.Text = "Add >"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.LightGray
        Me.Label15.Location = New System.Drawing.Point(292, 154)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(123, 13)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "Selected Colors"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label15.Visible = False
        '
        'ListBox5
        '
        Me.ListBox5.FormattingEnabled = True
        Me.ListBox5.Location = New System.Drawing.Point(294, 170)
        Me.ListBox5.Name = "ListBox5"
        Me.ListBox5.Size = New System.Drawing.Size(120, 160)
        Me.ListBox5.TabIndex = 15
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.LightGray
        Me.Label16.Location = New System.Drawing.Point(14, 154)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(123, 13)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "Colors"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListBox6
        '
        Me.ListBox6.FormattingEnabled = True
        Me.ListBox6.Location = New System.Drawing.Point(16, 170)
        Me.ListBox6.Name = "ListBox6"
        Me.ListBox6.Size = New System.Drawing.Size(120, 160)
        Me.ListBox6.TabIndex = 13
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(275, 55)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(118, 17)
        Me.CheckBox5.TabIndex = 12
        Me.CheckBox5.Text = "From Opening Date"
        Me.CheckBox5.UseVisualStyleBackColor = True
        Me.CheckBox5.Visible = False
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(275, 32)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(146, 17)
        Me.CheckBox6.TabIndex = 11
        Me.CheckBox6.Text = "Generate Report By Date"
        Me.CheckBox6.UseVisualStyleBackColor = True
        Me.CheckBox6.Visible = False
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(12, 70)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(199, 17)
        Me.RadioButton9.TabIndex = 10
        Me.RadioButton9.Text = "Generate Report For Selected Colors"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(294, 334)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(127, 23)
        Me.Button25.TabIndex = 9
        Me.Button25.Text = "Send To Excel"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(218, 122)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(20, 13)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "To"
        Me.Label17.Visible = False
        '
        'DateTimePicker7
        '
        Me.DateTimePicker7.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker7.Location = New System.Drawing.Point(244, 118)
        Me.DateTimePicker7.Name = "DateTimePicker7"
        Me.DateTimePicker7.Size = New System.Drawing.Size(129, 20)
        Me.DateTimePicker7.TabIndex = 5
        Me.DateTimePicker7.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(34, 122)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 13)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "From"
        Me.Label18.Visible = False
        '
        'DateTimePicker8
        '
        Me.DateTimePicker8.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker8.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker8.Location = New System.Drawing.Point(70, 118)
        Me.DateTimePicker8.Name = "DateTimePicker8"
        Me.DateTimePicker8.Size = New System.Drawing.Size(129, 20)
        Me.DateTimePicker8.TabIndex = 3
        Me.DateTimePicker8.Visible = False
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Location = New System.Drawing.Point(12, 47)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(140, 17)
        Me.RadioButton10.TabIndex = 2
        Me.RadioButton10.Text = "Exclude Selected Colors"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Checked = True
        Me.RadioButton11.Location = New System.Drawing.Point(12, 24)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(68, 17)
        Me.RadioButton11.TabIndex = 1
        Me.RadioButton11.TabStop = True
        Me.RadioButton11.Text = "All Colors"
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.LightGray
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(0, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(423, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Print Stock By Color"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlprintstockbysize
        '
        Me.pnlprintstockbysize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlprintstockbysize.Controls.Add(Me.Chkqlity)
        Me.pnlprintstockbysize.Controls.Add(Me.cmbqlty)
        Me.pnlprintstockbysize.Controls.Add(Me.CheckBox28)
        Me.pnlprintstockbysize.Controls.Add(Me.ComboBox3)
        Me.pnlprintstockbysize.Controls.Add(Me.RadioButton13)
        Me.pnlprintstockbysize.Controls.Add(Me.ComboBox2)
        Me.pnlprintstockbysize.Controls.Add(Me.GroupBox1)
        Me.pnlprintstockbysize.Controls.Add(Me.Button26)
        Me.pnlprintstockbysize.Controls.Add(Me.Button27)
        Me.pnlprintstockbysize.Controls.Add(Me.Button28)
        Me.pnlprintstockbysize.Controls.Add(Me.Button29)
        Me.pnlprintstockbysize.Controls.Add(Me.Label20)
        Me.pnlprintstockbysize.Controls.Add(Me.ListBox7)
        Me.pnlprintstockbysize.Controls.Add(Me.Label21)
        Me.pnlprintstockbysize.Controls.Add(Me.ListBox8)
        Me.pnlprintstockbysize.Controls.Add(Me.CheckBox7)
        Me.pnlprintstockbysize.Controls.Add(Me.CheckBox8)
        Me.pnlprintstockbysize.Controls.Add(Me.RadioButton12)
        Me.pnlprintstockbysize.Controls.Add(Me.Button30)
        Me.pnlprintstockbysize.Controls.Add(Me.Label22)
        Me.pnlprintstockbysize.Controls.Add(Me.DateTimePicker9)
        Me.pnlprintstockbysize.Controls.Add(Me.Label23)
        Me.pnlprintstockbysize.Controls.Add(Me.DateTimePicker10)
        Me.pnlprintstockbysize.Controls.Add(Me.RadioButton14)
        Me.pnlprintstockbysize.Controls.Add(Me.Label24)
        Me.pnlprintstockbysize.Controls.Add(Me.RadioButton21)
        Me.pnlprintstockbysize.Location = New System.Drawing.Point(167, 60)
        Me.pnlprintstockbysize.Name = "pnlprintstockbysize"
        Me.pnlprintstockbysize.Size = New System.Drawing.Size(425, 361)
        Me.pnlprintstockbysize.TabIndex = 13
        Me.pnlprintstockbysize.Visible = False
        '
        'CheckBox28
        '
        Me.CheckBox28.AutoSize = True
        Me.CheckBox28.Location = New System.Drawing.Point(7, 95)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.Size = New System.Drawing.Size(84, 17)
        Me.CheckBox28.TabIndex = 28
        Me.CheckBox28.Text = "By Order No"
        Me.CheckBox28.UseVisualStyleBackColor = True
        '
        'ComboBox3
        '
        Me.ComboBox3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(91, 92)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(105, 21)
        Me.ComboBox3.TabIndex = 27
        Me.ComboBox3.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton15)
        Me.GroupBox1.Controls.Add(Me.RadioButton16)
        Me.GroupBox1.Controls.Add(Me.RadioButton17)
        Me.GroupBox1.Location = New System.Drawing.Point(212, 17)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 54)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'RadioButton15
        '
        Me.RadioButton15.AutoSize = True
        Me.RadioButton15.Checked = True
        Me.RadioButton15.Location = New System.Drawing.Point(12, 34)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(74, 17)
        Me.RadioButton15.TabIndex = 25
        Me.RadioButton15.TabStop = True
        Me.RadioButton15.Text = "Qnty Wise"
        Me.RadioButton15.UseVisualStyleBackColor = True
        '
        'RadioButton16
        '
        Me.RadioButton16.AutoSize = True
        Me.RadioButton16.Location = New System.Drawing.Point(67, 15)
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton16.Size = New System.Drawing.Size(77, 17)
        Me.RadioButton16.TabIndex = 26
        Me.RadioButton16.Text = "Chart Wise"
        Me.RadioButton16.UseVisualStyleBackColor = True
        '
        'RadioButton17
        '
        Me.RadioButton17.AutoSize = True
        Me.RadioButton17.Location = New System.Drawing.Point(109, 34)
        Me.RadioButton17.Name = "RadioButton17"
        Me.RadioButton17.Size = New System.Drawing.Size(76, 17)
        Me.RadioButton17.TabIndex = 27
        Me.RadioButton17.Text = "C.No Wise"
        Me.RadioButton17.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(169, 272)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(86, 23)
        Me.Button26.TabIndex = 20
        Me.Button26.Text = "<< Remove All"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(169, 243)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(86, 23)
        Me.Button27.TabIndex = 19
        Me.Button27.Text = "< Remove"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(169, 201)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(86, 23)
        Me.Button28.TabIndex = 18
        Me.Button28.Text = "Add All >>"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(169, 172)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(86, 23)
        Me.Button29.TabIndex = 17
        Me.Button29.Text = "Add >"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.LightGray
        Me.Label20.Location = New System.Drawing.Point(292, 154)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(123, 13)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "Selected Sizes"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListBox7
        '
        Me.ListBox7.FormattingEnabled = True
        Me.ListBox7.Location = New System.Drawing.Point(294, 170)
        Me.ListBox7.Name = "ListBox7"
        Me.ListBox7.Size = New System.Drawing.Size(120, 160)
        Me.ListBox7.TabIndex = 15
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.LightGray
        Me.Label21.Location = New System.Drawing.Point(14, 154)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(123, 13)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "Sizes"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListBox8
        '
        Me.ListBox8.FormattingEnabled = True
        Me.ListBox8.Location = New System.Drawing.Point(16, 170)
        Me.ListBox8.Name = "ListBox8"
        Me.ListBox8.Size = New System.Drawing.Size(120, 160)
        Me.ListBox8.TabIndex = 13
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(205, 99)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(118, 17)
        Me.CheckBox7.TabIndex = 12
        Me.CheckBox7.Text = "From Opening Date"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(205, 81)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(146, 17)
        Me.CheckBox8.TabIndex = 11
        Me.CheckBox8.Text = "Generate Report By Date"
        Me.CheckBox8.UseVisualStyleBackColor = True
        Me.CheckBox8.Visible = False
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Location = New System.Drawing.Point(7, 70)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(195, 17)
        Me.RadioButton12.TabIndex = 10
        Me.RadioButton12.Text = "Generate Report For Selected Sizes"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(294, 334)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(127, 23)
        Me.Button30.TabIndex = 9
        Me.Button30.Text = "Send To Excel"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(218, 122)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(20, 13)
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "To"
        Me.Label22.Visible = False
        '
        'DateTimePicker9
        '
        Me.DateTimePicker9.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker9.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker9.Location = New System.Drawing.Point(244, 118)
        Me.DateTimePicker9.Name = "DateTimePicker9"
        Me.DateTimePicker9.Size = New System.Drawing.Size(129, 20)
        Me.DateTimePicker9.TabIndex = 5
        Me.DateTimePicker9.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(34, 147)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(30, 13)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "From"
        Me.Label23.Visible = False
        '
        'DateTimePicker10
        '
        Me.DateTimePicker10.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker10.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker10.Location = New System.Drawing.Point(70, 143)
        Me.DateTimePicker10.Name = "DateTimePicker10"
        Me.DateTimePicker10.Size = New System.Drawing.Size(129, 20)
        Me.DateTimePicker10.TabIndex = 3
        Me.DateTimePicker10.Visible = False
        '
        'RadioButton14
        '
        Me.RadioButton14.AutoSize = True
        Me.RadioButton14.Checked = True
        Me.RadioButton14.Location = New System.Drawing.Point(7, 24)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(64, 17)
        Me.RadioButton14.TabIndex = 1
        Me.RadioButton14.TabStop = True
        Me.RadioButton14.Text = "All Sizes"
        Me.RadioButton14.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.LightGray
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(0, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(423, 13)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Print Stock By Size"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RadioButton21
        '
        Me.RadioButton21.AutoSize = True
        Me.RadioButton21.Location = New System.Drawing.Point(179, 171)
        Me.RadioButton21.Name = "RadioButton21"
        Me.RadioButton21.Size = New System.Drawing.Size(64, 17)
        Me.RadioButton21.TabIndex = 29
        Me.RadioButton21.Text = "All Sizes"
        Me.RadioButton21.UseVisualStyleBackColor = True
        '
        'pnlprintallstocks
        '
        Me.pnlprintallstocks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlprintallstocks.Controls.Add(Me.GroupBox2)
        Me.pnlprintallstocks.Controls.Add(Me.CheckBox16)
        Me.pnlprintallstocks.Controls.Add(Me.CheckBox17)
        Me.pnlprintallstocks.Controls.Add(Me.CheckBox18)
        Me.pnlprintallstocks.Controls.Add(Me.ComboBox1)
        Me.pnlprintallstocks.Controls.Add(Me.Label25)
        Me.pnlprintallstocks.Controls.Add(Me.CheckBox12)
        Me.pnlprintallstocks.Controls.Add(Me.CheckedListBox1)
        Me.pnlprintallstocks.Controls.Add(Me.CheckBox11)
        Me.pnlprintallstocks.Controls.Add(Me.CheckBox10)
        Me.pnlprintallstocks.Controls.Add(Me.CheckBox9)
        Me.pnlprintallstocks.Controls.Add(Me.Button35)
        Me.pnlprintallstocks.Controls.Add(Me.Label29)
        Me.pnlprintallstocks.Location = New System.Drawing.Point(167, 58)
        Me.pnlprintallstocks.Name = "pnlprintallstocks"
        Me.pnlprintallstocks.Size = New System.Drawing.Size(426, 362)
        Me.pnlprintallstocks.TabIndex = 14
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton18)
        Me.GroupBox2.Controls.Add(Me.RadioButton19)
        Me.GroupBox2.Controls.Add(Me.RadioButton20)
        Me.GroupBox2.Location = New System.Drawing.Point(202, 34)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 54)
        Me.GroupBox2.TabIndex = 27
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "GroupBox2"
        '
        'RadioButton18
        '
        Me.RadioButton18.AutoSize = True
        Me.RadioButton18.Location = New System.Drawing.Point(12, 34)
        Me.RadioButton18.Name = "RadioButton18"
        Me.RadioButton18.Size = New System.Drawing.Size(74, 17)
        Me.RadioButton18.TabIndex = 25
        Me.RadioButton18.Text = "Qnty Wise"
        Me.RadioButton18.UseVisualStyleBackColor = True
        '
        'RadioButton19
        '
        Me.RadioButton19.AutoSize = True
        Me.RadioButton19.Checked = True
        Me.RadioButton19.Location = New System.Drawing.Point(67, 15)
        Me.RadioButton19.Name = "RadioButton19"
        Me.RadioButton19.Size = New System.Drawing.Size(77, 17)
        Me.RadioButton19.TabIndex = 26
        Me.RadioButton19.TabStop = True
        Me.RadioButton19.Text = "Chart Wise"
        Me.RadioButton19.UseVisualStyleBackColor = True
        '
        'RadioButton20
        '
        Me.RadioButton20.AutoSize = True
        Me.RadioButton20.Location = New System.Drawing.Point(109, 34)
        Me.RadioButton20.Name = "RadioButton20"
        Me.RadioButton20.Size = New System.Drawing.Size(76, 17)
        Me.RadioButton20.TabIndex = 27
        Me.RadioButton20.Text = "C.No Wise"
        Me.RadioButton20.UseVisualStyleBackColor = True
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Location = New System.Drawing.Point(91, 324)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(77, 17)
        Me.CheckBox16.TabIndex = 26
        Me.CheckBox16.Text = "C.No.Wise"
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Location = New System.Drawing.Point(90, 305)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(78, 17)
        Me.CheckBox17.TabIndex = 25
        Me.CheckBox17.Text = "Chart Wise"
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'CheckBox18
        '
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.Location = New System.Drawing.Point(90, 286)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(70, 17)
        Me.CheckBox18.TabIndex = 24
        Me.CheckBox18.Text = "Qnt Wise"
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Carpet No.", "Quality", "Design", "Size", "Color"})
        Me.ComboBox1.Location = New System.Drawing.Point(90, 257)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(130, 21)
        Me.ComboBox1.TabIndex = 16
        Me.ComboBox1.Text = "Carpet No."
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(14, 262)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(76, 13)
        Me.Label25.TabIndex = 15
        Me.Label25.Text = "Sort Report By"
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Location = New System.Drawing.Point(16, 78)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(122, 17)
        Me.CheckBox12.TabIndex = 14
        Me.CheckBox12.Text = "Include Temp Stock"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.Enabled = False
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(38, 126)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(250, 94)
        Me.CheckedListBox1.TabIndex = 13
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Location = New System.Drawing.Point(16, 101)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(280, 17)
        Me.CheckBox11.TabIndex = 12
        Me.CheckBox11.Text = "Include Carpets From The Following Finishing Process"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Location = New System.Drawing.Point(16, 55)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(117, 17)
        Me.CheckBox10.TabIndex = 11
        Me.CheckBox10.Text = "Include Raw Stock"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Checked = True
        Me.CheckBox9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox9.Location = New System.Drawing.Point(17, 34)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(134, 17)
        Me.CheckBox9.TabIndex = 10
        Me.CheckBox9.Text = "Include Finished Stock"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.Location = New System.Drawing.Point(275, 310)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(127, 23)
        Me.Button35.TabIndex = 9
        Me.Button35.Text = "Send To Excel"
        Me.Button35.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.LightGray
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(0, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(424, 13)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "Print All Stocks"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(615, 33)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(613, 31)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Stock Report"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(12, 297)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(127, 23)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "Print Raw/Finished Stk"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'RadioButton22
        '
        Me.RadioButton22.AutoSize = True
        Me.RadioButton22.Checked = True
        Me.RadioButton22.Location = New System.Drawing.Point(22, 259)
        Me.RadioButton22.Name = "RadioButton22"
        Me.RadioButton22.Size = New System.Drawing.Size(76, 17)
        Me.RadioButton22.TabIndex = 28
        Me.RadioButton22.TabStop = True
        Me.RadioButton22.Text = "C.No Wise"
        Me.RadioButton22.UseVisualStyleBackColor = True
        '
        'RadioButton23
        '
        Me.RadioButton23.AutoSize = True
        Me.RadioButton23.Location = New System.Drawing.Point(22, 277)
        Me.RadioButton23.Name = "RadioButton23"
        Me.RadioButton23.Size = New System.Drawing.Size(77, 17)
        Me.RadioButton23.TabIndex = 29
        Me.RadioButton23.Text = "Chart Wise"
        Me.RadioButton23.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(8, 248)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(135, 79)
        Me.GroupBox3.TabIndex = 28
        Me.GroupBox3.TabStop = False
        '
        'Chkqlity
        '
        Me.Chkqlity.AutoSize = True
        Me.Chkqlity.Location = New System.Drawing.Point(6, 120)
        Me.Chkqlity.Name = "Chkqlity"
        Me.Chkqlity.Size = New System.Drawing.Size(73, 17)
        Me.Chkqlity.TabIndex = 31
        Me.Chkqlity.Text = "By Quality"
        Me.Chkqlity.UseVisualStyleBackColor = True
        '
        'cmbqlty
        '
        Me.cmbqlty.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbqlty.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbqlty.FormattingEnabled = True
        Me.cmbqlty.Location = New System.Drawing.Point(90, 119)
        Me.cmbqlty.Name = "cmbqlty"
        Me.cmbqlty.Size = New System.Drawing.Size(198, 21)
        Me.cmbqlty.TabIndex = 30
        Me.cmbqlty.Visible = False
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(91, 43)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(104, 21)
        Me.ComboBox2.TabIndex = 25
        Me.ComboBox2.Visible = False
        '
        'RadioButton13
        '
        Me.RadioButton13.AutoSize = True
        Me.RadioButton13.Location = New System.Drawing.Point(7, 47)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(84, 17)
        Me.RadioButton13.TabIndex = 26
        Me.RadioButton13.Text = "By Order No"
        Me.RadioButton13.UseVisualStyleBackColor = True
        Me.RadioButton13.Visible = False
        '
        'StockReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(615, 483)
        Me.Controls.Add(Me.RadioButton23)
        Me.Controls.Add(Me.RadioButton22)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.pnlprintstockbysize)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlprintstockbycolor)
        Me.Controls.Add(Me.pnlprintstockbydesign)
        Me.Controls.Add(Me.pnlprintstockbydate)
        Me.Controls.Add(Me.pnlprintallstocks)
        Me.Controls.Add(Me.pnlprintbyquality)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "StockReport"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stock Report"
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.pnlprintstockbydate.ResumeLayout(False)
        Me.pnlprintstockbydate.PerformLayout()
        Me.pnlprintbyquality.ResumeLayout(False)
        Me.pnlprintbyquality.PerformLayout()
        Me.pnlprintstockbydesign.ResumeLayout(False)
        Me.pnlprintstockbydesign.PerformLayout()
        Me.pnlprintstockbycolor.ResumeLayout(False)
        Me.pnlprintstockbycolor.PerformLayout()
        Me.pnlprintstockbysize.ResumeLayout(False)
        Me.pnlprintstockbysize.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlprintallstocks.ResumeLayout(False)
        Me.pnlprintallstocks.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
