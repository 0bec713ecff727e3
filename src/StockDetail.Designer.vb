<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StockDetail
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.prntact = New System.Windows.Forms.RadioButton()
        Me.prntmtr = New System.Windows.Forms.RadioButton()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.rbpc = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.radmeter = New System.Windows.Forms.RadioButton()
        Me.radfeet = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.rbname = New System.Windows.Forms.RadioButton()
        Me.radiodate = New System.Windows.Forms.RadioButton()
        Me.rbdate = New System.Windows.Forms.RadioButton()
        Me.rball = New System.Windows.Forms.RadioButton()
        Me.sel_names = New System.Windows.Forms.GroupBox()
        Me.cmbbyrcod = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.sbd = New System.Windows.Forms.CheckBox()
        Me.dto = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.dfrm = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbosno = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.gbdate = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lst = New System.Windows.Forms.ListView()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ttl = New System.Windows.Forms.Label()
        Me.lblLoad = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnShowAll = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.h2 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.v4 = New System.Windows.Forms.ComboBox()
        Me.v1 = New System.Windows.Forms.ComboBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.h3 = New System.Windows.Forms.ComboBox()
        Me.v2 = New System.Windows.Forms.ComboBox()
        Me.v3 = New System.Windows.Forms.ComboBox()
        Me.h4 = New System.Windows.Forms.ComboBox()
        Me.h1 = New System.Windows.Forms.ComboBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.bgShowAll = New System.ComponentModel.BackgroundWorker()
        Me.transferTotemp = New System.ComponentModel.BackgroundWorker()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.sel_names.SuspendLayout()
        Me.gbdate.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1053, 28)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.LightSlateGray
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Georgia", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1051, 26)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Stock Details"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Wheat
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 28)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1053, 663)
        Me.Panel2.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 33)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1051, 527)
        Me.Panel4.TabIndex = 19
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Panel9)
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Controls.Add(Me.lst)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1051, 527)
        Me.Panel7.TabIndex = 20
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Teal
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.RadioButton3)
        Me.Panel9.Controls.Add(Me.prntact)
        Me.Panel9.Controls.Add(Me.prntmtr)
        Me.Panel9.Controls.Add(Me.Button7)
        Me.Panel9.Controls.Add(Me.Button6)
        Me.Panel9.Controls.Add(Me.rbpc)
        Me.Panel9.Controls.Add(Me.RadioButton4)
        Me.Panel9.Controls.Add(Me.Label8)
        Me.Panel9.Location = New System.Drawing.Point(89, 165)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(286, 199)
        Me.Panel9.TabIndex = 4
        Me.Panel9.Visible = False
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.ForeColor = System.Drawing.Color.White
        Me.RadioButton3.Location = New System.Drawing.Point(45, 83)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(226, 17)
        Me.RadioButton3.TabIndex = 8
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Print C.No.Wise (Act and Std. Size)"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'prntact
        '
        Me.prntact.AutoSize = True
        Me.prntact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.prntact.ForeColor = System.Drawing.Color.White
        Me.prntact.Location = New System.Drawing.Point(45, 129)
        Me.prntact.Name = "prntact"
        Me.prntact.Size = New System.Drawing.Size(148, 17)
        Me.prntact.TabIndex = 7
        Me.prntact.TabStop = True
        Me.prntact.Text = "Print Chart (Act. Size)"
        Me.prntact.UseVisualStyleBackColor = True
        '
        'prntmtr
        '
        Me.prntmtr.AutoSize = True
        Me.prntmtr.Checked = True
        Me.prntmtr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.prntmtr.ForeColor = System.Drawing.Color.White
        Me.prntmtr.Location = New System.Drawing.Point(45, 37)
        Me.prntmtr.Name = "prntmtr"
        Me.prntmtr.Size = New System.Drawing.Size(188, 17)
        Me.prntmtr.TabIndex = 6
        Me.prntmtr.TabStop = True
        Me.prntmtr.Text = "Print Carpet No. Wise(Meter)"
        Me.prntmtr.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(29, 157)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.TabIndex = 4
        Me.Button7.Text = "Cancel"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(184, 157)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 3
        Me.Button6.Text = "Print"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'rbpc
        '
        Me.rbpc.AutoSize = True
        Me.rbpc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbpc.ForeColor = System.Drawing.Color.White
        Me.rbpc.Location = New System.Drawing.Point(45, 106)
        Me.rbpc.Name = "rbpc"
        Me.rbpc.Size = New System.Drawing.Size(144, 17)
        Me.rbpc.TabIndex = 2
        Me.rbpc.TabStop = True
        Me.rbpc.Text = "Print Chart (Std Size)"
        Me.rbpc.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton4.ForeColor = System.Drawing.Color.White
        Me.RadioButton4.Location = New System.Drawing.Point(45, 60)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(181, 17)
        Me.RadioButton4.TabIndex = 1
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Print Carpet No. Wise(Feet)"
        Me.RadioButton4.UseVisualStyleBackColor = True
        Me.RadioButton4.Visible = False
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(284, 22)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Print"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Turquoise
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.RadioButton2)
        Me.Panel8.Controls.Add(Me.CheckBox4)
        Me.Panel8.Controls.Add(Me.CheckBox2)
        Me.Panel8.Controls.Add(Me.GroupBox1)
        Me.Panel8.Controls.Add(Me.RadioButton1)
        Me.Panel8.Controls.Add(Me.Label14)
        Me.Panel8.Controls.Add(Me.Label13)
        Me.Panel8.Controls.Add(Me.rbname)
        Me.Panel8.Controls.Add(Me.radiodate)
        Me.Panel8.Controls.Add(Me.rbdate)
        Me.Panel8.Controls.Add(Me.rball)
        Me.Panel8.Controls.Add(Me.sel_names)
        Me.Panel8.Controls.Add(Me.Button8)
        Me.Panel8.Controls.Add(Me.Button5)
        Me.Panel8.Controls.Add(Me.gbdate)
        Me.Panel8.Controls.Add(Me.Label5)
        Me.Panel8.Location = New System.Drawing.Point(401, 133)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(490, 248)
        Me.Panel8.TabIndex = 3
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(12, 86)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(95, 17)
        Me.RadioButton2.TabIndex = 19
        Me.RadioButton2.Text = "By Buyer Code"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Checked = True
        Me.CheckBox4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox4.Location = New System.Drawing.Point(76, 44)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(73, 17)
        Me.CheckBox4.TabIndex = 18
        Me.CheckBox4.Text = "With Raw"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(203, 25)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(86, 17)
        Me.CheckBox2.TabIndex = 17
        Me.CheckBox2.Text = "Convert Size"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radmeter)
        Me.GroupBox1.Controls.Add(Me.radfeet)
        Me.GroupBox1.Location = New System.Drawing.Point(152, 188)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 40)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Size"
        '
        'radmeter
        '
        Me.radmeter.AutoSize = True
        Me.radmeter.Checked = True
        Me.radmeter.Location = New System.Drawing.Point(11, 16)
        Me.radmeter.Name = "radmeter"
        Me.radmeter.Size = New System.Drawing.Size(82, 17)
        Me.radmeter.TabIndex = 17
        Me.radmeter.TabStop = True
        Me.radmeter.Text = "Std.Size Mtr"
        Me.radmeter.UseVisualStyleBackColor = True
        '
        'radfeet
        '
        Me.radfeet.AutoSize = True
        Me.radfeet.Location = New System.Drawing.Point(100, 16)
        Me.radfeet.Name = "radfeet"
        Me.radfeet.Size = New System.Drawing.Size(88, 17)
        Me.radfeet.TabIndex = 18
        Me.radfeet.Text = "Std.Size Feet"
        Me.radfeet.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(11, 106)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(80, 17)
        Me.RadioButton1.TabIndex = 15
        Me.RadioButton1.Text = "By OrderNo"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 26)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(127, 13)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Current Stock Report"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 137)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 13)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "All Stock Report"
        '
        'rbname
        '
        Me.rbname.AutoSize = True
        Me.rbname.Location = New System.Drawing.Point(11, 175)
        Me.rbname.Name = "rbname"
        Me.rbname.Size = New System.Drawing.Size(80, 17)
        Me.rbname.TabIndex = 6
        Me.rbname.Text = "By OrderNo"
        Me.rbname.UseVisualStyleBackColor = True
        '
        'radiodate
        '
        Me.radiodate.AutoSize = True
        Me.radiodate.Location = New System.Drawing.Point(12, 63)
        Me.radiodate.Name = "radiodate"
        Me.radiodate.Size = New System.Drawing.Size(91, 17)
        Me.radiodate.TabIndex = 12
        Me.radiodate.Text = "Stock by date"
        Me.radiodate.UseVisualStyleBackColor = True
        '
        'rbdate
        '
        Me.rbdate.AutoSize = True
        Me.rbdate.Location = New System.Drawing.Point(11, 154)
        Me.rbdate.Name = "rbdate"
        Me.rbdate.Size = New System.Drawing.Size(63, 17)
        Me.rbdate.TabIndex = 2
        Me.rbdate.Text = "By Date"
        Me.rbdate.UseVisualStyleBackColor = True
        '
        'rball
        '
        Me.rball.AutoSize = True
        Me.rball.Checked = True
        Me.rball.Location = New System.Drawing.Point(12, 43)
        Me.rball.Name = "rball"
        Me.rball.Size = New System.Drawing.Size(67, 17)
        Me.rball.TabIndex = 11
        Me.rball.TabStop = True
        Me.rball.Text = "All Stock"
        Me.rball.UseVisualStyleBackColor = True
        '
        'sel_names
        '
        Me.sel_names.Controls.Add(Me.cmbbyrcod)
        Me.sel_names.Controls.Add(Me.Label16)
        Me.sel_names.Controls.Add(Me.sbd)
        Me.sel_names.Controls.Add(Me.dto)
        Me.sel_names.Controls.Add(Me.Label11)
        Me.sel_names.Controls.Add(Me.dfrm)
        Me.sel_names.Controls.Add(Me.Label12)
        Me.sel_names.Controls.Add(Me.cmbosno)
        Me.sel_names.Controls.Add(Me.Label10)
        Me.sel_names.Location = New System.Drawing.Point(145, 48)
        Me.sel_names.Name = "sel_names"
        Me.sel_names.Size = New System.Drawing.Size(294, 130)
        Me.sel_names.TabIndex = 7
        Me.sel_names.TabStop = False
        Me.sel_names.Text = "Select Names"
        Me.sel_names.Visible = False
        '
        'cmbbyrcod
        '
        Me.cmbbyrcod.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbbyrcod.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbbyrcod.FormattingEnabled = True
        Me.cmbbyrcod.Location = New System.Drawing.Point(105, 20)
        Me.cmbbyrcod.Name = "cmbbyrcod"
        Me.cmbbyrcod.Size = New System.Drawing.Size(176, 21)
        Me.cmbbyrcod.TabIndex = 10
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(7, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(95, 13)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Select Buyer Code"
        '
        'sbd
        '
        Me.sbd.AutoSize = True
        Me.sbd.Location = New System.Drawing.Point(199, 77)
        Me.sbd.Name = "sbd"
        Me.sbd.Size = New System.Drawing.Size(91, 17)
        Me.sbd.TabIndex = 8
        Me.sbd.Text = "Show by date"
        Me.sbd.UseVisualStyleBackColor = True
        '
        'dto
        '
        Me.dto.CustomFormat = "d/M/yyyy"
        Me.dto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dto.Location = New System.Drawing.Point(97, 100)
        Me.dto.Name = "dto"
        Me.dto.Size = New System.Drawing.Size(98, 20)
        Me.dto.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(54, 104)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(20, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "To"
        '
        'dfrm
        '
        Me.dfrm.CustomFormat = "d/M/yyyy"
        Me.dfrm.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dfrm.Location = New System.Drawing.Point(97, 74)
        Me.dfrm.Name = "dfrm"
        Me.dfrm.Size = New System.Drawing.Size(98, 20)
        Me.dfrm.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(54, 78)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 13)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "From"
        '
        'cmbosno
        '
        Me.cmbosno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbosno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbosno.FormattingEnabled = True
        Me.cmbosno.Location = New System.Drawing.Point(105, 45)
        Me.cmbosno.Name = "cmbosno"
        Me.cmbosno.Size = New System.Drawing.Size(176, 21)
        Me.cmbosno.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Select OrderNO"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(28, 201)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 23)
        Me.Button8.TabIndex = 5
        Me.Button8.Text = "Cancel"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(359, 201)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "Show"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'gbdate
        '
        Me.gbdate.Controls.Add(Me.DateTimePicker2)
        Me.gbdate.Controls.Add(Me.Label7)
        Me.gbdate.Controls.Add(Me.DateTimePicker1)
        Me.gbdate.Controls.Add(Me.Label6)
        Me.gbdate.Location = New System.Drawing.Point(145, 72)
        Me.gbdate.Name = "gbdate"
        Me.gbdate.Size = New System.Drawing.Size(294, 81)
        Me.gbdate.TabIndex = 3
        Me.gbdate.TabStop = False
        Me.gbdate.Text = "Select Dates"
        Me.gbdate.Visible = False
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "d/M/yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(110, 45)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(98, 20)
        Me.DateTimePicker2.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(65, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(20, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "To"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "d/M/yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(110, 19)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(98, 20)
        Me.DateTimePicker1.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(65, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "From"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Indigo
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(488, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "View Stock By"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lst
        '
        Me.lst.BackColor = System.Drawing.Color.SeaShell
        Me.lst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lst.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lst.FullRowSelect = True
        Me.lst.GridLines = True
        Me.lst.Location = New System.Drawing.Point(0, 0)
        Me.lst.MultiSelect = False
        Me.lst.Name = "lst"
        Me.lst.Size = New System.Drawing.Size(1049, 525)
        Me.lst.TabIndex = 1
        Me.lst.UseCompatibleStateImageBehavior = False
        Me.lst.View = System.Windows.Forms.View.Details
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.ComboBox1)
        Me.Panel6.Controls.Add(Me.Button2)
        Me.Panel6.Controls.Add(Me.CheckBox3)
        Me.Panel6.Controls.Add(Me.Label15)
        Me.Panel6.Controls.Add(Me.CheckBox1)
        Me.Panel6.Controls.Add(Me.Label4)
        Me.Panel6.Controls.Add(Me.ttl)
        Me.Panel6.Controls.Add(Me.lblLoad)
        Me.Panel6.Controls.Add(Me.Panel5)
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Controls.Add(Me.h2)
        Me.Panel6.Controls.Add(Me.Label3)
        Me.Panel6.Controls.Add(Me.v4)
        Me.Panel6.Controls.Add(Me.v1)
        Me.Panel6.Controls.Add(Me.btnSearch)
        Me.Panel6.Controls.Add(Me.h3)
        Me.Panel6.Controls.Add(Me.v2)
        Me.Panel6.Controls.Add(Me.v3)
        Me.Panel6.Controls.Add(Me.h4)
        Me.Panel6.Controls.Add(Me.h1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 560)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1051, 101)
        Me.Panel6.TabIndex = 2
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Carpet No", "Size", "Quality", "Design", "Color", "Order No"})
        Me.ComboBox1.Location = New System.Drawing.Point(736, 64)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(100, 21)
        Me.ComboBox1.TabIndex = 30
        Me.ComboBox1.Text = "Size"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(632, 51)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(83, 34)
        Me.Button2.TabIndex = 29
        Me.Button2.Text = "&Stk.Wizard"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(10, 23)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(90, 17)
        Me.CheckBox3.TabIndex = 28
        Me.CheckBox3.Text = "Co.Carpet No"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DarkRed
        Me.Label15.Location = New System.Drawing.Point(537, 7)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(0, 15)
        Me.Label15.TabIndex = 27
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(736, 40)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox1.TabIndex = 9
        Me.CheckBox1.Text = "Cm To Feet"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(47, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(477, 14)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "..."
        '
        'ttl
        '
        Me.ttl.AutoSize = True
        Me.ttl.Location = New System.Drawing.Point(21, 5)
        Me.ttl.Name = "ttl"
        Me.ttl.Size = New System.Drawing.Size(0, 13)
        Me.ttl.TabIndex = 17
        '
        'lblLoad
        '
        Me.lblLoad.Font = New System.Drawing.Font("Georgia", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoad.ForeColor = System.Drawing.Color.DarkRed
        Me.lblLoad.Location = New System.Drawing.Point(602, 10)
        Me.lblLoad.Name = "lblLoad"
        Me.lblLoad.Size = New System.Drawing.Size(239, 19)
        Me.lblLoad.TabIndex = 16
        Me.lblLoad.Text = "Loading Items, Please Wait..."
        Me.lblLoad.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Button1)
        Me.Panel5.Controls.Add(Me.btnShowAll)
        Me.Panel5.Controls.Add(Me.btnPrint)
        Me.Panel5.Controls.Add(Me.btnClose)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(848, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(201, 99)
        Me.Panel5.TabIndex = 15
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(4, 57)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 29)
        Me.Button1.TabIndex = 18
        Me.Button1.Text = "S&how By"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnShowAll
        '
        Me.btnShowAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowAll.Location = New System.Drawing.Point(92, 9)
        Me.btnShowAll.Name = "btnShowAll"
        Me.btnShowAll.Size = New System.Drawing.Size(89, 23)
        Me.btnShowAll.TabIndex = 15
        Me.btnShowAll.Text = "Show &All"
        Me.btnShowAll.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(92, 38)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(89, 23)
        Me.btnPrint.TabIndex = 16
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(92, 68)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(89, 23)
        Me.btnClose.TabIndex = 17
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(13, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "View By"
        '
        'h2
        '
        Me.h2.FormattingEnabled = True
        Me.h2.Location = New System.Drawing.Point(190, 69)
        Me.h2.Name = "h2"
        Me.h2.Size = New System.Drawing.Size(100, 21)
        Me.h2.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(18, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Having"
        '
        'v4
        '
        Me.v4.FormattingEnabled = True
        Me.v4.Items.AddRange(New Object() {"Order No.", "Quality", "Design", "Size", "Std Size", "Color", "shape"})
        Me.v4.Location = New System.Drawing.Point(420, 40)
        Me.v4.Name = "v4"
        Me.v4.Size = New System.Drawing.Size(100, 21)
        Me.v4.TabIndex = 12
        '
        'v1
        '
        Me.v1.FormattingEnabled = True
        Me.v1.Items.AddRange(New Object() {"Order No.", "Quality", "Design", "Size", "Std Size", "Color", "Collection No.", "shape"})
        Me.v1.Location = New System.Drawing.Point(75, 40)
        Me.v1.Name = "v1"
        Me.v1.Size = New System.Drawing.Size(100, 21)
        Me.v1.TabIndex = 9
        '
        'btnSearch
        '
        Me.btnSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Location = New System.Drawing.Point(540, 52)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 34)
        Me.btnSearch.TabIndex = 14
        Me.btnSearch.Text = "&Search"
        Me.btnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'h3
        '
        Me.h3.FormattingEnabled = True
        Me.h3.Location = New System.Drawing.Point(305, 69)
        Me.h3.Name = "h3"
        Me.h3.Size = New System.Drawing.Size(100, 21)
        Me.h3.TabIndex = 5
        '
        'v2
        '
        Me.v2.FormattingEnabled = True
        Me.v2.Items.AddRange(New Object() {"Order No.", "Quality", "Design", "Size", "Std Size", "Color", "shape"})
        Me.v2.Location = New System.Drawing.Point(190, 40)
        Me.v2.Name = "v2"
        Me.v2.Size = New System.Drawing.Size(100, 21)
        Me.v2.TabIndex = 7
        '
        'v3
        '
        Me.v3.FormattingEnabled = True
        Me.v3.Items.AddRange(New Object() {"Order No.", "Quality", "Design", "Size", "Std Size", "Color", "shape"})
        Me.v3.Location = New System.Drawing.Point(305, 40)
        Me.v3.Name = "v3"
        Me.v3.Size = New System.Drawing.Size(100, 21)
        Me.v3.TabIndex = 4
        '
        'h4
        '
        Me.h4.FormattingEnabled = True
        Me.h4.Location = New System.Drawing.Point(420, 69)
        Me.h4.Name = "h4"
        Me.h4.Size = New System.Drawing.Size(100, 21)
        Me.h4.TabIndex = 13
        '
        'h1
        '
        Me.h1.FormattingEnabled = True
        Me.h1.Location = New System.Drawing.Point(75, 69)
        Me.h1.Name = "h1"
        Me.h1.Size = New System.Drawing.Size(100, 21)
        Me.h1.TabIndex = 8
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gray
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.ProgressBar1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1051, 33)
        Me.Panel3.TabIndex = 18
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label9.Location = New System.Drawing.Point(-1, 2)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(1053, 29)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Stock Report (In Standerd Size)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 0)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(1051, 23)
        Me.ProgressBar1.TabIndex = 0
        '
        'StockDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(1053, 691)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "StockDetail"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "StockDetails"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.sel_names.ResumeLayout(False)
        Me.sel_names.PerformLayout()
        Me.gbdate.ResumeLayout(False)
        Me.gbdate.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents dto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dfrm As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
End Class
