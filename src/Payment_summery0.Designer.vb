<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Payment_summery0
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Datto = New System.Windows.Forms.DateTimePicker()
        Me.Datfrom = New System.Windows.Forms.DateTimePicker()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cmbnam = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbtype = New System.Windows.Forms.ComboBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmbbil2 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbnm2 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lbldr_cr = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.lblamt = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.cmbdrcr = New System.Windows.Forms.ComboBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button10 = New System.Windows.Forms.Button()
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
        Me.radweavng = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.radsupplr = New System.Windows.Forms.RadioButton()
        Me.txtAmt = New System.Windows.Forms.TextBox()
        Me.txtRemarks = New System.Windows.Forms.TextBox()
        Me.txtBankName = New System.Windows.Forms.TextBox()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDdno = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PanelUpdat = New System.Windows.Forms.Panel()
        Me.txtnewdat = New System.Windows.Forms.TextBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.txtdat = New System.Windows.Forms.TextBox()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtremrk = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtamount = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.labCollectionNo = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtmemono = New System.Windows.Forms.TextBox()
        Me.cmbbilno = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.PanelUpdat.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.SystemColors.Info
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.ListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(7, 73)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(1284, 783)
        Me.ListView1.TabIndex = 1
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Date"
        Me.ColumnHeader1.Width = 82
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Memo No"
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Name"
        Me.ColumnHeader3.Width = 220
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Challan No"
        Me.ColumnHeader4.Width = 107
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Amount"
        Me.ColumnHeader5.Width = 108
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Remark"
        Me.ColumnHeader6.Width = 225
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Tot.Payment"
        Me.ColumnHeader7.Width = 117
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = ""
        Me.ColumnHeader8.Width = 0
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(781, 5)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(28, 18)
        Me.Label46.TabIndex = 135
        Me.Label46.Text = "To"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(613, 4)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(43, 18)
        Me.Label45.TabIndex = 134
        Me.Label45.Text = "Date"
        '
        'Datto
        '
        Me.Datto.CustomFormat = "dd/MM/yyyy"
        Me.Datto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datto.Location = New System.Drawing.Point(814, 2)
        Me.Datto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Datto.Name = "Datto"
        Me.Datto.Size = New System.Drawing.Size(111, 22)
        Me.Datto.TabIndex = 133
        '
        'Datfrom
        '
        Me.Datfrom.CustomFormat = "dd/MM/yyyy"
        Me.Datfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datfrom.Location = New System.Drawing.Point(661, 2)
        Me.Datfrom.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Datfrom.Name = "Datfrom"
        Me.Datfrom.Size = New System.Drawing.Size(111, 22)
        Me.Datfrom.TabIndex = 132
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(744, 30)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(93, 30)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "&Show"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cmbnam
        '
        Me.cmbnam.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbnam.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbnam.FormattingEnabled = True
        Me.cmbnam.Location = New System.Drawing.Point(226, 36)
        Me.cmbnam.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbnam.Name = "cmbnam"
        Me.cmbnam.Size = New System.Drawing.Size(260, 24)
        Me.cmbnam.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(165, 39)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 18)
        Me.Label1.TabIndex = 138
        Me.Label1.Text = "Name"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadioButton1.Location = New System.Drawing.Point(520, 5)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(105, 21)
        Me.RadioButton1.TabIndex = 144
        Me.RadioButton1.Text = "Contractor"
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadioButton2.Location = New System.Drawing.Point(323, 4)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(160, 21)
        Me.RadioButton2.TabIndex = 143
        Me.RadioButton2.Text = "Purchase Material"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(1060, 30)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(93, 30)
        Me.Button1.TabIndex = 145
        Me.Button1.Text = "&Print"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(187, 4)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(112, 21)
        Me.CheckBox1.TabIndex = 146
        Me.CheckBox1.Text = "Opn.Balance"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(648, 2)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(132, 22)
        Me.TextBox1.TabIndex = 147
        Me.TextBox1.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(633, 2)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(92, 21)
        Me.CheckBox2.TabIndex = 148
        Me.CheckBox2.Text = "Transport"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(1073, 30)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(93, 30)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "&Refresh"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(9, 39)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 18)
        Me.Label2.TabIndex = 151
        Me.Label2.Text = "Type"
        Me.Label2.Visible = False
        '
        'cmbtype
        '
        Me.cmbtype.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbtype.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbtype.FormattingEnabled = True
        Me.cmbtype.Items.AddRange(New Object() {"Contractor", "Suppliers", "Other"})
        Me.cmbtype.Location = New System.Drawing.Point(66, 37)
        Me.cmbtype.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbtype.Name = "cmbtype"
        Me.cmbtype.Size = New System.Drawing.Size(100, 24)
        Me.cmbtype.TabIndex = 150
        Me.cmbtype.Text = "Contractor"
        Me.cmbtype.Visible = False
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(849, 32)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(99, 30)
        Me.Button4.TabIndex = 152
        Me.Button4.Text = "Pay.List"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadioButton3.Location = New System.Drawing.Point(12, 18)
        Me.RadioButton3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(114, 21)
        Me.RadioButton3.TabIndex = 153
        Me.RadioButton3.Text = "Sale Carpet"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(1173, 30)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(93, 30)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "&Close"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Checked = True
        Me.RadioButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RadioButton4.Location = New System.Drawing.Point(494, 5)
        Me.RadioButton4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(91, 21)
        Me.RadioButton4.TabIndex = 155
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Weaving"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(962, 30)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(93, 30)
        Me.Button6.TabIndex = 156
        Me.Button6.Text = "&Pay"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightBlue
        Me.Panel1.Controls.Add(Me.cmbbil2)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.cmbnm2)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.lbldr_cr)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.lblamt)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.CheckBox3)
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
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtDdno)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Location = New System.Drawing.Point(27, 82)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1240, 780)
        Me.Panel1.TabIndex = 157
        Me.Panel1.Visible = False
        '
        'cmbbil2
        '
        Me.cmbbil2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbbil2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbbil2.FormattingEnabled = True
        Me.cmbbil2.Location = New System.Drawing.Point(606, 39)
        Me.cmbbil2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbbil2.Name = "cmbbil2"
        Me.cmbbil2.Size = New System.Drawing.Size(113, 24)
        Me.cmbbil2.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(532, 43)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(63, 18)
        Me.Label16.TabIndex = 170
        Me.Label16.Text = "Slip No"
        '
        'cmbnm2
        '
        Me.cmbnm2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbnm2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbnm2.FormattingEnabled = True
        Me.cmbnm2.Location = New System.Drawing.Point(510, 9)
        Me.cmbnm2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbnm2.Name = "cmbnm2"
        Me.cmbnm2.Size = New System.Drawing.Size(260, 24)
        Me.cmbnm2.TabIndex = 2
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(446, 12)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 18)
        Me.Label15.TabIndex = 170
        Me.Label15.Text = "Name"
        '
        'lbldr_cr
        '
        Me.lbldr_cr.AutoSize = True
        Me.lbldr_cr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldr_cr.ForeColor = System.Drawing.Color.Maroon
        Me.lbldr_cr.Location = New System.Drawing.Point(146, 12)
        Me.lbldr_cr.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbldr_cr.Name = "lbldr_cr"
        Me.lbldr_cr.Size = New System.Drawing.Size(24, 17)
        Me.lbldr_cr.TabIndex = 164
        Me.lbldr_cr.Text = "Cr"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(749, 87)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(100, 34)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(905, 86)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(92, 34)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "Close"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'lblamt
        '
        Me.lblamt.AutoSize = True
        Me.lblamt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblamt.ForeColor = System.Drawing.Color.Maroon
        Me.lblamt.Location = New System.Drawing.Point(184, 12)
        Me.lblamt.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblamt.Name = "lblamt"
        Me.lblamt.Size = New System.Drawing.Size(17, 17)
        Me.lblamt.TabIndex = 163
        Me.lblamt.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(25, 12)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 17)
        Me.Label3.TabIndex = 162
        Me.Label3.Text = "Total Balance"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox3.Location = New System.Drawing.Point(1016, 95)
        Me.CheckBox3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(140, 21)
        Me.CheckBox3.TabIndex = 159
        Me.CheckBox3.Text = "Payment Credit"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'cmbdrcr
        '
        Me.cmbdrcr.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbdrcr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbdrcr.Enabled = False
        Me.cmbdrcr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbdrcr.FormattingEnabled = True
        Me.cmbdrcr.Items.AddRange(New Object() {"Dr", "Cr"})
        Me.cmbdrcr.Location = New System.Drawing.Point(868, 26)
        Me.cmbdrcr.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbdrcr.Name = "cmbdrcr"
        Me.cmbdrcr.Size = New System.Drawing.Size(49, 25)
        Me.cmbdrcr.TabIndex = 158
        Me.cmbdrcr.Text = "Dr"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightGray
        Me.Panel4.Controls.Add(Me.Button10)
        Me.Panel4.Location = New System.Drawing.Point(16, 762)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1170, 12)
        Me.Panel4.TabIndex = 98
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(439, 0)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(115, 34)
        Me.Button10.TabIndex = 3
        Me.Button10.Text = "Edit Voucher"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'listPayEntry
        '
        Me.listPayEntry.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20})
        Me.listPayEntry.FullRowSelect = True
        Me.listPayEntry.GridLines = True
        Me.listPayEntry.Location = New System.Drawing.Point(14, 138)
        Me.listPayEntry.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.listPayEntry.Name = "listPayEntry"
        Me.listPayEntry.Size = New System.Drawing.Size(1208, 635)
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
        Me.ColumnHeader13.Width = 97
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Name"
        Me.ColumnHeader14.Width = 167
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Memo No"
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
        Me.GroupBox4.Location = New System.Drawing.Point(16, 34)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(434, 30)
        Me.GroupBox4.TabIndex = 97
        Me.GroupBox4.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Purple
        Me.Label13.Location = New System.Drawing.Point(12, 11)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(164, 17)
        Me.Label13.TabIndex = 60
        Me.Label13.Text = "Select Payment Mode"
        '
        'rbPayCash
        '
        Me.rbPayCash.AutoSize = True
        Me.rbPayCash.Checked = True
        Me.rbPayCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPayCash.ForeColor = System.Drawing.Color.Purple
        Me.rbPayCash.Location = New System.Drawing.Point(205, 9)
        Me.rbPayCash.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbPayCash.Name = "rbPayCash"
        Me.rbPayCash.Size = New System.Drawing.Size(88, 21)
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
        Me.rbPayBank.Location = New System.Drawing.Point(324, 9)
        Me.rbPayBank.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbPayBank.Name = "rbPayBank"
        Me.rbPayBank.Size = New System.Drawing.Size(88, 21)
        Me.rbPayBank.TabIndex = 62
        Me.rbPayBank.TabStop = True
        Me.rbPayBank.Text = "By Bank"
        Me.rbPayBank.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(749, 92)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(100, 30)
        Me.Button7.TabIndex = 6
        Me.Button7.Text = "Add To List"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'btnremove
        '
        Me.btnremove.ForeColor = System.Drawing.Color.Black
        Me.btnremove.Location = New System.Drawing.Point(905, 90)
        Me.btnremove.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnremove.Name = "btnremove"
        Me.btnremove.Size = New System.Drawing.Size(92, 30)
        Me.btnremove.TabIndex = 95
        Me.btnremove.Text = "Remove"
        Me.btnremove.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Purple
        Me.Label11.Location = New System.Drawing.Point(28, 75)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(109, 17)
        Me.Label11.TabIndex = 94
        Me.Label11.Text = "Payment Date"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.radweavng)
        Me.GroupBox2.Controls.Add(Me.RadioButton6)
        Me.GroupBox2.Controls.Add(Me.radsupplr)
        Me.GroupBox2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox2.Location = New System.Drawing.Point(1008, 9)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(179, 86)
        Me.GroupBox2.TabIndex = 93
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Process Of"
        '
        'radweavng
        '
        Me.radweavng.AutoSize = True
        Me.radweavng.Checked = True
        Me.radweavng.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radweavng.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.radweavng.Location = New System.Drawing.Point(7, 46)
        Me.radweavng.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.radweavng.Name = "radweavng"
        Me.radweavng.Size = New System.Drawing.Size(158, 21)
        Me.radweavng.TabIndex = 154
        Me.radweavng.TabStop = True
        Me.radweavng.Text = "Weaving Payment"
        Me.radweavng.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton6.ForeColor = System.Drawing.Color.Maroon
        Me.RadioButton6.Location = New System.Drawing.Point(8, 22)
        Me.RadioButton6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(121, 21)
        Me.RadioButton6.TabIndex = 44
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "Set Opn.Bal."
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'radsupplr
        '
        Me.radsupplr.AutoSize = True
        Me.radsupplr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radsupplr.ForeColor = System.Drawing.Color.Maroon
        Me.radsupplr.Location = New System.Drawing.Point(7, 58)
        Me.radsupplr.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.radsupplr.Name = "radsupplr"
        Me.radsupplr.Size = New System.Drawing.Size(156, 21)
        Me.radsupplr.TabIndex = 155
        Me.radsupplr.TabStop = True
        Me.radsupplr.Text = "Supplier Payment"
        Me.radsupplr.UseVisualStyleBackColor = True
        Me.radsupplr.Visible = False
        '
        'txtAmt
        '
        Me.txtAmt.Location = New System.Drawing.Point(606, 71)
        Me.txtAmt.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAmt.Name = "txtAmt"
        Me.txtAmt.Size = New System.Drawing.Size(113, 22)
        Me.txtAmt.TabIndex = 4
        '
        'txtRemarks
        '
        Me.txtRemarks.Location = New System.Drawing.Point(254, 103)
        Me.txtRemarks.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.Size = New System.Drawing.Size(465, 22)
        Me.txtRemarks.TabIndex = 5
        '
        'txtBankName
        '
        Me.txtBankName.Location = New System.Drawing.Point(379, 70)
        Me.txtBankName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.ReadOnly = True
        Me.txtBankName.Size = New System.Drawing.Size(146, 22)
        Me.txtBankName.TabIndex = 90
        Me.txtBankName.Text = "By Cash"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "d/MM/yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(151, 70)
        Me.DateTimePicker2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(104, 22)
        Me.DateTimePicker2.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Purple
        Me.Label8.Location = New System.Drawing.Point(32, 107)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(197, 17)
        Me.Label8.TabIndex = 87
        Me.Label8.Text = "DD /Check/CashMamo No."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(536, 75)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 17)
        Me.Label5.TabIndex = 86
        Me.Label5.Text = "Amount"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(265, 74)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 17)
        Me.Label4.TabIndex = 85
        Me.Label4.Text = "Bank Name"
        '
        'txtDdno
        '
        Me.txtDdno.Location = New System.Drawing.Point(333, 9)
        Me.txtDdno.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDdno.Name = "txtDdno"
        Me.txtDdno.ReadOnly = True
        Me.txtDdno.Size = New System.Drawing.Size(95, 22)
        Me.txtDdno.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(245, 14)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 17)
        Me.Label6.TabIndex = 82
        Me.Label6.Text = "Memo No"
        '
        'PanelUpdat
        '
        Me.PanelUpdat.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelUpdat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelUpdat.Controls.Add(Me.txtnewdat)
        Me.PanelUpdat.Controls.Add(Me.Button12)
        Me.PanelUpdat.Controls.Add(Me.Button11)
        Me.PanelUpdat.Controls.Add(Me.txtdat)
        Me.PanelUpdat.Controls.Add(Me.btnUpdate)
        Me.PanelUpdat.Controls.Add(Me.Button9)
        Me.PanelUpdat.Controls.Add(Me.Label7)
        Me.PanelUpdat.Controls.Add(Me.txtremrk)
        Me.PanelUpdat.Controls.Add(Me.Label9)
        Me.PanelUpdat.Controls.Add(Me.txtamount)
        Me.PanelUpdat.Controls.Add(Me.Label10)
        Me.PanelUpdat.Controls.Add(Me.labCollectionNo)
        Me.PanelUpdat.Controls.Add(Me.Label14)
        Me.PanelUpdat.Controls.Add(Me.txtmemono)
        Me.PanelUpdat.Location = New System.Drawing.Point(482, 356)
        Me.PanelUpdat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PanelUpdat.Name = "PanelUpdat"
        Me.PanelUpdat.Size = New System.Drawing.Size(759, 100)
        Me.PanelUpdat.TabIndex = 165
        Me.PanelUpdat.Visible = False
        '
        'txtnewdat
        '
        Me.txtnewdat.Location = New System.Drawing.Point(30, 62)
        Me.txtnewdat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtnewdat.Name = "txtnewdat"
        Me.txtnewdat.Size = New System.Drawing.Size(132, 22)
        Me.txtnewdat.TabIndex = 17
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(413, 68)
        Me.Button12.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(98, 27)
        Me.Button12.TabIndex = 16
        Me.Button12.Text = "Delete"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.ForeColor = System.Drawing.Color.Purple
        Me.Button11.Location = New System.Drawing.Point(200, 66)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(133, 27)
        Me.Button11.TabIndex = 15
        Me.Button11.Text = "Find Voucher"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'txtdat
        '
        Me.txtdat.Location = New System.Drawing.Point(30, 34)
        Me.txtdat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdat.Name = "txtdat"
        Me.txtdat.Size = New System.Drawing.Size(132, 22)
        Me.txtdat.TabIndex = 14
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(519, 68)
        Me.btnUpdate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(98, 27)
        Me.btnUpdate.TabIndex = 13
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(628, 68)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(98, 27)
        Me.Button9.TabIndex = 12
        Me.Button9.Text = "Cancel"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(587, 4)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 17)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Remark"
        '
        'txtremrk
        '
        Me.txtremrk.Location = New System.Drawing.Point(512, 34)
        Me.txtremrk.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtremrk.Name = "txtremrk"
        Me.txtremrk.Size = New System.Drawing.Size(212, 22)
        Me.txtremrk.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(386, 4)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 17)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Amount"
        '
        'txtamount
        '
        Me.txtamount.Location = New System.Drawing.Point(357, 34)
        Me.txtamount.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtamount.Name = "txtamount"
        Me.txtamount.Size = New System.Drawing.Size(132, 22)
        Me.txtamount.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(232, 4)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 17)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "C.Memo No"
        '
        'labCollectionNo
        '
        Me.labCollectionNo.AutoSize = True
        Me.labCollectionNo.Location = New System.Drawing.Point(130, 4)
        Me.labCollectionNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labCollectionNo.Name = "labCollectionNo"
        Me.labCollectionNo.Size = New System.Drawing.Size(0, 17)
        Me.labCollectionNo.TabIndex = 2
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(82, 4)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(38, 17)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Date"
        '
        'txtmemono
        '
        Me.txtmemono.Location = New System.Drawing.Point(200, 34)
        Me.txtmemono.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtmemono.Name = "txtmemono"
        Me.txtmemono.Size = New System.Drawing.Size(132, 22)
        Me.txtmemono.TabIndex = 0
        '
        'cmbbilno
        '
        Me.cmbbilno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbbilno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbbilno.FormattingEnabled = True
        Me.cmbbilno.Location = New System.Drawing.Point(584, 34)
        Me.cmbbilno.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbbilno.Name = "cmbbilno"
        Me.cmbbilno.Size = New System.Drawing.Size(128, 24)
        Me.cmbbilno.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(512, 38)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 18)
        Me.Label12.TabIndex = 167
        Me.Label12.Text = "Bill No"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(27, 39)
        Me.CheckBox4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(124, 21)
        Me.CheckBox4.TabIndex = 168
        Me.CheckBox4.Text = "Summery Wise"
        Me.CheckBox4.UseVisualStyleBackColor = True
        Me.CheckBox4.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Purple
        Me.Label17.Location = New System.Drawing.Point(939, 5)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(336, 17)
        Me.Label17.TabIndex = 169
        Me.Label17.Text = "For Update or Delete double click on list Item"
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox5.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox5.Location = New System.Drawing.Point(13, 0)
        Me.CheckBox5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(166, 21)
        Me.CheckBox5.TabIndex = 170
        Me.CheckBox5.Text = "Show Mat.Payment"
        Me.CheckBox5.UseVisualStyleBackColor = True
        Me.CheckBox5.Visible = False
        '
        'Payment_summery0
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.MediumAquamarine
        Me.ClientSize = New System.Drawing.Size(1300, 840)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.PanelUpdat)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.RadioButton4)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Datto)
        Me.Controls.Add(Me.Datfrom)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbnam)
        Me.Controls.Add(Me.cmbbilno)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmbtype)
        Me.Controls.Add(Me.RadioButton1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "Payment_summery0"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payment_summery"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.PanelUpdat.ResumeLayout(False)
        Me.PanelUpdat.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
