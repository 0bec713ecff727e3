Partial Class map_print
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ReportDataSource3 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim ReportDataSource4 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Me.BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbnam = New System.Windows.Forms.ComboBox()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.Datfrom = New System.Windows.Forms.DateTimePicker()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Datto = New System.Windows.Forms.DateTimePicker()
        Me.ReportViewer2 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmbbilno = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbosno = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbcno = New System.Windows.Forms.ComboBox()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbldr_cr = New System.Windows.Forms.Label()
        Me.lblamt = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.cmbdrcr = New System.Windows.Forms.ComboBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.listPayEntry = New System.Windows.Forms.ListView()
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.rbPayCash = New System.Windows.Forms.RadioButton()
        Me.rbPayBank = New System.Windows.Forms.RadioButton()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.btnremove = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.txtAmt = New System.Windows.Forms.TextBox()
        Me.txtRemarks = New System.Windows.Forms.TextBox()
        Me.txtBankName = New System.Windows.Forms.TextBox()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDdno = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PanelUpdat = New System.Windows.Forms.Panel()
        Me.txtnewdat = New System.Windows.Forms.TextBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.txtdat = New System.Windows.Forms.TextBox()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtremrk = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtamount = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.labCollectionNo = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtmemono = New System.Windows.Forms.TextBox()
        Me.rbtall = New System.Windows.Forms.RadioButton()
        Me.chkbal = New System.Windows.Forms.CheckBox()
        Me.map_classBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbdgn = New System.Windows.Forms.ComboBox()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.PanelUpdat.SuspendLayout()
        CType(Me.map_classBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BindingSource
        '
        Me.BindingSource.DataSource = GetType(TORVAVIK.map_class)
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(29, 60)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(126, 17)
        Me.CheckBox1.TabIndex = 5
        Me.CheckBox1.Text = "Show Detail Wise"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(7, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 15)
        Me.Label1.TabIndex = 174
        Me.Label1.Text = "Name"
        '
        'cmbnam
        '
        Me.cmbnam.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbnam.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbnam.FormattingEnabled = True
        Me.cmbnam.Location = New System.Drawing.Point(56, 28)
        Me.cmbnam.Name = "cmbnam"
        Me.cmbnam.Size = New System.Drawing.Size(186, 21)
        Me.cmbnam.TabIndex = 1
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton4.ForeColor = System.Drawing.Color.Blue
        Me.RadioButton4.Location = New System.Drawing.Point(656, 57)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(148, 17)
        Me.RadioButton4.TabIndex = 171
        Me.RadioButton4.Text = "Map Return From Weaver"
        Me.RadioButton4.UseVisualStyleBackColor = True
        Me.RadioButton4.Visible = False
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.ForeColor = System.Drawing.Color.Blue
        Me.RadioButton3.Location = New System.Drawing.Point(656, 63)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(131, 17)
        Me.RadioButton3.TabIndex = 170
        Me.RadioButton3.Text = "Map Issue To Weaver"
        Me.RadioButton3.UseVisualStyleBackColor = True
        Me.RadioButton3.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.Color.Purple
        Me.RadioButton2.Location = New System.Drawing.Point(157, 0)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(131, 20)
        Me.RadioButton2.TabIndex = 169
        Me.RadioButton2.Text = "Weaving LOOP"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.ForeColor = System.Drawing.Color.Blue
        Me.RadioButton1.Location = New System.Drawing.Point(36, 0)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(122, 20)
        Me.RadioButton1.TabIndex = 168
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Weaving CUT"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'ReportViewer1
        '
        Me.ReportViewer1.AutoScroll = True
        ReportDataSource3.Name = "map_class"
        ReportDataSource3.Value = Me.BindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource3)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "TORVAVIK.map.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(1, 84)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(883, 579)
        Me.ReportViewer1.TabIndex = 167
        '
        'Datfrom
        '
        Me.Datfrom.CustomFormat = "dd/MM/yyyy"
        Me.Datfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datfrom.Location = New System.Drawing.Point(275, 57)
        Me.Datfrom.Name = "Datfrom"
        Me.Datfrom.Size = New System.Drawing.Size(82, 20)
        Me.Datfrom.TabIndex = 2
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(260, 31)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(78, 15)
        Me.Label42.TabIndex = 161
        Me.Label42.Text = "Challan No"
        '
        'Button30
        '
        Me.Button30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button30.Location = New System.Drawing.Point(499, 56)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(118, 24)
        Me.Button30.TabIndex = 4
        Me.Button30.Text = "Show Challan"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(363, 59)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(21, 15)
        Me.Label46.TabIndex = 166
        Me.Label46.Text = "To"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(232, 60)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(37, 15)
        Me.Label45.TabIndex = 165
        Me.Label45.Text = "Date"
        '
        'Datto
        '
        Me.Datto.CustomFormat = "dd/MM/yyyy"
        Me.Datto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datto.Location = New System.Drawing.Point(385, 57)
        Me.Datto.Name = "Datto"
        Me.Datto.Size = New System.Drawing.Size(84, 20)
        Me.Datto.TabIndex = 3
        '
        'ReportViewer2
        '
        Me.ReportViewer2.AutoScroll = True
        ReportDataSource4.Name = "map_class"
        ReportDataSource4.Value = Me.BindingSource
        Me.ReportViewer2.LocalReport.DataSources.Add(ReportDataSource4)
        Me.ReportViewer2.LocalReport.ReportEmbeddedResource = "TORVAVIK.Report4.rdlc"
        Me.ReportViewer2.Location = New System.Drawing.Point(2, 88)
        Me.ReportViewer2.Name = "ReportViewer2"
        Me.ReportViewer2.Size = New System.Drawing.Size(926, 575)
        Me.ReportViewer2.TabIndex = 175
        Me.ReportViewer2.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(367, 0)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(111, 20)
        Me.CheckBox2.TabIndex = 176
        Me.CheckBox2.Text = "Weav LOOP"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.Location = New System.Drawing.Point(475, 0)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(78, 20)
        Me.CheckBox3.TabIndex = 177
        Me.CheckBox3.Text = "Knoting"
        Me.CheckBox3.UseVisualStyleBackColor = True
        Me.CheckBox3.Visible = False
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.Location = New System.Drawing.Point(560, 0)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(79, 20)
        Me.CheckBox4.TabIndex = 178
        Me.CheckBox4.Text = "Binding"
        Me.CheckBox4.UseVisualStyleBackColor = True
        Me.CheckBox4.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(634, 56)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(118, 24)
        Me.Button1.TabIndex = 179
        Me.Button1.Text = "Print Bill"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = True
        '
        'cmbbilno
        '
        Me.cmbbilno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbbilno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbbilno.FormattingEnabled = True
        Me.cmbbilno.Location = New System.Drawing.Point(340, 29)
        Me.cmbbilno.Name = "cmbbilno"
        Me.cmbbilno.Size = New System.Drawing.Size(101, 21)
        Me.cmbbilno.TabIndex = 180
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(446, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 15)
        Me.Label2.TabIndex = 182
        Me.Label2.Text = "Order No"
        '
        'cmbosno
        '
        Me.cmbosno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbosno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbosno.FormattingEnabled = True
        Me.cmbosno.Location = New System.Drawing.Point(516, 29)
        Me.cmbosno.Name = "cmbosno"
        Me.cmbosno.Size = New System.Drawing.Size(105, 21)
        Me.cmbosno.TabIndex = 181
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(624, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 15)
        Me.Label3.TabIndex = 184
        Me.Label3.Text = "C.No"
        '
        'cmbcno
        '
        Me.cmbcno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbcno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbcno.FormattingEnabled = True
        Me.cmbcno.Location = New System.Drawing.Point(666, 28)
        Me.cmbcno.Name = "cmbcno"
        Me.cmbcno.Size = New System.Drawing.Size(99, 21)
        Me.cmbcno.TabIndex = 183
        '
        'Button15
        '
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Location = New System.Drawing.Point(766, 54)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(81, 28)
        Me.Button15.TabIndex = 185
        Me.Button15.Text = "&Payment"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.MediumAquamarine
        Me.Panel1.Controls.Add(Me.lbldr_cr)
        Me.Panel1.Controls.Add(Me.lblamt)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.CheckBox5)
        Me.Panel1.Controls.Add(Me.cmbdrcr)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.listPayEntry)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.btnremove)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.txtAmt)
        Me.Panel1.Controls.Add(Me.txtRemarks)
        Me.Panel1.Controls.Add(Me.txtBankName)
        Me.Panel1.Controls.Add(Me.DateTimePicker2)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtDdno)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Location = New System.Drawing.Point(9, 82)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(795, 278)
        Me.Panel1.TabIndex = 186
        Me.Panel1.Visible = False
        '
        'lbldr_cr
        '
        Me.lbldr_cr.AutoSize = True
        Me.lbldr_cr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldr_cr.ForeColor = System.Drawing.Color.Maroon
        Me.lbldr_cr.Location = New System.Drawing.Point(109, 10)
        Me.lbldr_cr.Name = "lbldr_cr"
        Me.lbldr_cr.Size = New System.Drawing.Size(19, 13)
        Me.lbldr_cr.TabIndex = 164
        Me.lbldr_cr.Text = "Cr"
        '
        'lblamt
        '
        Me.lblamt.AutoSize = True
        Me.lblamt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblamt.ForeColor = System.Drawing.Color.Maroon
        Me.lblamt.Location = New System.Drawing.Point(138, 10)
        Me.lblamt.Name = "lblamt"
        Me.lblamt.Size = New System.Drawing.Size(14, 13)
        Me.lblamt.TabIndex = 163
        Me.lblamt.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(19, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 162
        Me.Label4.Text = "Total Balance"
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Enabled = False
        Me.CheckBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox5.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox5.Location = New System.Drawing.Point(799, 80)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(111, 17)
        Me.CheckBox5.TabIndex = 159
        Me.CheckBox5.Text = "Payment Credit"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'cmbdrcr
        '
        Me.cmbdrcr.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbdrcr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbdrcr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbdrcr.FormattingEnabled = True
        Me.cmbdrcr.Items.AddRange(New Object() {"Dr", "Cr"})
        Me.cmbdrcr.Location = New System.Drawing.Point(647, 27)
        Me.cmbdrcr.Name = "cmbdrcr"
        Me.cmbdrcr.Size = New System.Drawing.Size(38, 21)
        Me.cmbdrcr.TabIndex = 158
        Me.cmbdrcr.Text = "Dr"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightGray
        Me.Panel4.Controls.Add(Me.Button10)
        Me.Panel4.Controls.Add(Me.btnSave)
        Me.Panel4.Controls.Add(Me.Button8)
        Me.Panel4.Location = New System.Drawing.Point(0, 246)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(792, 28)
        Me.Panel4.TabIndex = 98
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(329, 0)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(86, 28)
        Me.Button10.TabIndex = 3
        Me.Button10.Text = "Edit Voucher"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(592, 0)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 28)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(689, 0)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 28)
        Me.Button8.TabIndex = 1
        Me.Button8.Text = "Close"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'listPayEntry
        '
        Me.listPayEntry.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20})
        Me.listPayEntry.FullRowSelect = True
        Me.listPayEntry.GridLines = True
        Me.listPayEntry.Location = New System.Drawing.Point(8, 112)
        Me.listPayEntry.Name = "listPayEntry"
        Me.listPayEntry.Size = New System.Drawing.Size(780, 130)
        Me.listPayEntry.TabIndex = 99
        Me.listPayEntry.UseCompatibleStateImageBehavior = False
        Me.listPayEntry.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Date "
        Me.ColumnHeader12.Width = 71
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Slip No."
        Me.ColumnHeader13.Width = 84
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Id"
        Me.ColumnHeader14.Width = 167
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Dd No."
        Me.ColumnHeader15.Width = 90
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Amount"
        Me.ColumnHeader16.Width = 120
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Bank Name"
        Me.ColumnHeader17.Width = 165
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Process Of"
        Me.ColumnHeader18.Width = 0
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Payment Date"
        Me.ColumnHeader19.Width = 102
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Remarks"
        Me.ColumnHeader20.Width = 116
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.rbPayCash)
        Me.GroupBox4.Controls.Add(Me.rbPayBank)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 27)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(325, 25)
        Me.GroupBox4.TabIndex = 97
        Me.GroupBox4.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Purple
        Me.Label13.Location = New System.Drawing.Point(9, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(130, 13)
        Me.Label13.TabIndex = 60
        Me.Label13.Text = "Select Payment Mode"
        '
        'rbPayCash
        '
        Me.rbPayCash.AutoSize = True
        Me.rbPayCash.Checked = True
        Me.rbPayCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPayCash.ForeColor = System.Drawing.Color.Purple
        Me.rbPayCash.Location = New System.Drawing.Point(154, 7)
        Me.rbPayCash.Name = "rbPayCash"
        Me.rbPayCash.Size = New System.Drawing.Size(71, 17)
        Me.rbPayCash.TabIndex = 61
        Me.rbPayCash.TabStop = True
        Me.rbPayCash.Text = "By Cash"
        Me.rbPayCash.UseVisualStyleBackColor = True
        '
        'rbPayBank
        '
        Me.rbPayBank.AutoSize = True
        Me.rbPayBank.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPayBank.ForeColor = System.Drawing.Color.Purple
        Me.rbPayBank.Location = New System.Drawing.Point(243, 7)
        Me.rbPayBank.Name = "rbPayBank"
        Me.rbPayBank.Size = New System.Drawing.Size(72, 17)
        Me.rbPayBank.TabIndex = 62
        Me.rbPayBank.TabStop = True
        Me.rbPayBank.Text = "By Bank"
        Me.rbPayBank.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(562, 75)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 25)
        Me.Button7.TabIndex = 96
        Me.Button7.Text = "Add To List"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'btnremove
        '
        Me.btnremove.ForeColor = System.Drawing.Color.Black
        Me.btnremove.Location = New System.Drawing.Point(679, 73)
        Me.btnremove.Name = "btnremove"
        Me.btnremove.Size = New System.Drawing.Size(69, 25)
        Me.btnremove.TabIndex = 95
        Me.btnremove.Text = "Remove"
        Me.btnremove.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Purple
        Me.Label11.Location = New System.Drawing.Point(21, 61)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 13)
        Me.Label11.TabIndex = 94
        Me.Label11.Text = "Payment Date"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton5)
        Me.GroupBox2.Controls.Add(Me.RadioButton6)
        Me.GroupBox2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox2.Location = New System.Drawing.Point(795, 21)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(134, 56)
        Me.GroupBox2.TabIndex = 93
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Process Of"
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Checked = True
        Me.RadioButton5.Enabled = False
        Me.RadioButton5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadioButton5.Location = New System.Drawing.Point(5, 32)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(119, 17)
        Me.RadioButton5.TabIndex = 154
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "Purchase Carpet"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Enabled = False
        Me.RadioButton6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton6.ForeColor = System.Drawing.Color.Maroon
        Me.RadioButton6.Location = New System.Drawing.Point(6, 12)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(97, 17)
        Me.RadioButton6.TabIndex = 44
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "Set Opn.Bal."
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'txtAmt
        '
        Me.txtAmt.Location = New System.Drawing.Point(455, 58)
        Me.txtAmt.Name = "txtAmt"
        Me.txtAmt.Size = New System.Drawing.Size(86, 20)
        Me.txtAmt.TabIndex = 92
        '
        'txtRemarks
        '
        Me.txtRemarks.Location = New System.Drawing.Point(188, 84)
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.Size = New System.Drawing.Size(353, 20)
        Me.txtRemarks.TabIndex = 91
        '
        'txtBankName
        '
        Me.txtBankName.Location = New System.Drawing.Point(284, 57)
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.ReadOnly = True
        Me.txtBankName.Size = New System.Drawing.Size(111, 20)
        Me.txtBankName.TabIndex = 90
        Me.txtBankName.Text = "By Cash"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "d/MM/yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(113, 57)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(79, 20)
        Me.DateTimePicker2.TabIndex = 89
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Purple
        Me.Label8.Location = New System.Drawing.Point(20, 87)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(162, 13)
        Me.Label8.TabIndex = 87
        Me.Label8.Text = "DD /Check/CashMamo No."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(402, 61)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 86
        Me.Label5.Text = "Amount"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(199, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 13)
        Me.Label6.TabIndex = 85
        Me.Label6.Text = "Bank Name"
        '
        'txtDdno
        '
        Me.txtDdno.Location = New System.Drawing.Point(456, 31)
        Me.txtDdno.Name = "txtDdno"
        Me.txtDdno.Size = New System.Drawing.Size(85, 20)
        Me.txtDdno.TabIndex = 83
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(376, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 13)
        Me.Label7.TabIndex = 82
        Me.Label7.Text = "Voucher No"
        '
        'PanelUpdat
        '
        Me.PanelUpdat.BackColor = System.Drawing.Color.Wheat
        Me.PanelUpdat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelUpdat.Controls.Add(Me.txtnewdat)
        Me.PanelUpdat.Controls.Add(Me.Button12)
        Me.PanelUpdat.Controls.Add(Me.Button11)
        Me.PanelUpdat.Controls.Add(Me.txtdat)
        Me.PanelUpdat.Controls.Add(Me.btnUpdate)
        Me.PanelUpdat.Controls.Add(Me.Button9)
        Me.PanelUpdat.Controls.Add(Me.Label9)
        Me.PanelUpdat.Controls.Add(Me.txtremrk)
        Me.PanelUpdat.Controls.Add(Me.Label10)
        Me.PanelUpdat.Controls.Add(Me.txtamount)
        Me.PanelUpdat.Controls.Add(Me.Label12)
        Me.PanelUpdat.Controls.Add(Me.labCollectionNo)
        Me.PanelUpdat.Controls.Add(Me.Label14)
        Me.PanelUpdat.Controls.Add(Me.txtmemono)
        Me.PanelUpdat.Location = New System.Drawing.Point(158, 364)
        Me.PanelUpdat.Name = "PanelUpdat"
        Me.PanelUpdat.Size = New System.Drawing.Size(570, 81)
        Me.PanelUpdat.TabIndex = 187
        Me.PanelUpdat.Visible = False
        '
        'txtnewdat
        '
        Me.txtnewdat.Location = New System.Drawing.Point(23, 51)
        Me.txtnewdat.Name = "txtnewdat"
        Me.txtnewdat.Size = New System.Drawing.Size(100, 20)
        Me.txtnewdat.TabIndex = 17
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(310, 55)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(73, 22)
        Me.Button12.TabIndex = 16
        Me.Button12.Text = "Delete"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.ForeColor = System.Drawing.Color.Purple
        Me.Button11.Location = New System.Drawing.Point(150, 53)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(100, 22)
        Me.Button11.TabIndex = 15
        Me.Button11.Text = "Find Voucher"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'txtdat
        '
        Me.txtdat.Location = New System.Drawing.Point(23, 27)
        Me.txtdat.Name = "txtdat"
        Me.txtdat.Size = New System.Drawing.Size(100, 20)
        Me.txtdat.TabIndex = 14
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(389, 55)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(73, 22)
        Me.btnUpdate.TabIndex = 13
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(471, 55)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(73, 22)
        Me.Button9.TabIndex = 12
        Me.Button9.Text = "Cancel"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(440, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Remark"
        '
        'txtremrk
        '
        Me.txtremrk.Location = New System.Drawing.Point(384, 27)
        Me.txtremrk.Name = "txtremrk"
        Me.txtremrk.Size = New System.Drawing.Size(160, 20)
        Me.txtremrk.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(289, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Amount"
        '
        'txtamount
        '
        Me.txtamount.Location = New System.Drawing.Point(268, 27)
        Me.txtamount.Name = "txtamount"
        Me.txtamount.Size = New System.Drawing.Size(100, 20)
        Me.txtamount.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(174, 3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(63, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "C.Memo No"
        '
        'labCollectionNo
        '
        Me.labCollectionNo.AutoSize = True
        Me.labCollectionNo.Location = New System.Drawing.Point(97, 3)
        Me.labCollectionNo.Name = "labCollectionNo"
        Me.labCollectionNo.Size = New System.Drawing.Size(0, 13)
        Me.labCollectionNo.TabIndex = 2
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(61, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(30, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Date"
        '
        'txtmemono
        '
        Me.txtmemono.Location = New System.Drawing.Point(150, 27)
        Me.txtmemono.Name = "txtmemono"
        Me.txtmemono.Size = New System.Drawing.Size(100, 20)
        Me.txtmemono.TabIndex = 0
        '
        'rbtall
        '
        Me.rbtall.AutoSize = True
        Me.rbtall.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtall.ForeColor = System.Drawing.Color.Purple
        Me.rbtall.Location = New System.Drawing.Point(288, 0)
        Me.rbtall.Name = "rbtall"
        Me.rbtall.Size = New System.Drawing.Size(44, 20)
        Me.rbtall.TabIndex = 188
        Me.rbtall.Text = "All"
        Me.rbtall.UseVisualStyleBackColor = True
        '
        'chkbal
        '
        Me.chkbal.AutoSize = True
        Me.chkbal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkbal.Location = New System.Drawing.Point(348, 0)
        Me.chkbal.Name = "chkbal"
        Me.chkbal.Size = New System.Drawing.Size(140, 20)
        Me.chkbal.TabIndex = 189
        Me.chkbal.Text = "Weaving Balanc"
        Me.chkbal.UseVisualStyleBackColor = True
        '
        'map_classBindingSource
        '
        Me.map_classBindingSource.DataSource = GetType(TORVAVIK.map_class)
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(765, 31)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 15)
        Me.Label15.TabIndex = 191
        Me.Label15.Text = "Design"
        '
        'cmbdgn
        '
        Me.cmbdgn.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbdgn.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbdgn.FormattingEnabled = True
        Me.cmbdgn.Location = New System.Drawing.Point(818, 28)
        Me.cmbdgn.Name = "cmbdgn"
        Me.cmbdgn.Size = New System.Drawing.Size(109, 21)
        Me.cmbdgn.TabIndex = 190
        '
        'map_print
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(930, 666)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.cmbdgn)
        Me.Controls.Add(Me.chkbal)
        Me.Controls.Add(Me.rbtall)
        Me.Controls.Add(Me.PanelUpdat)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbcno)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbosno)
        Me.Controls.Add(Me.cmbbilno)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.ReportViewer2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbnam)
        Me.Controls.Add(Me.RadioButton4)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Controls.Add(Me.Datfrom)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Button30)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.Datto)
        Me.Name = "map_print"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Show & Print"
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.PanelUpdat.ResumeLayout(False)
        Me.PanelUpdat.PerformLayout()
        CType(Me.map_classBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
