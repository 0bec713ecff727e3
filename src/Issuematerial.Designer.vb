Partial Class Issuematerial
    Inherits System.Windows.Forms.Form

    'NOTE: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Issuematerial))
        Me.btnShowDetails = New System.Windows.Forms.Button()
        Me.btnissue = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.cmbmaterial = New System.Windows.Forms.ComboBox()
        Me.txtqnty = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ListView1save = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Rate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnshowissuedmate = New System.Windows.Forms.Button()
        Me.lblOsNo = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtrate = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.butmap = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Lablbalno = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader27 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblisuto = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblisudate = New System.Windows.Forms.Label()
        Me.ListView3 = New System.Windows.Forms.ListView()
        Me.ColumnHeader68 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader70 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader71 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader69 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader72 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader25 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader26 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtpassword = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtusername = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtissueto = New System.Windows.Forms.ComboBox()
        Me.txtordno = New System.Windows.Forms.ComboBox()
        Me.txtslipno = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ListView4 = New System.Windows.Forms.ListView()
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader28 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader29 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader30 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.panelid = New System.Windows.Forms.Panel()
        Me.rbContractor = New System.Windows.Forms.RadioButton()
        Me.rbFinisher = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.list2ID = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmbdate = New System.Windows.Forms.DateTimePicker()
        Me.panelslip = New System.Windows.Forms.Panel()
        Me.ListViewslipno = New System.Windows.Forms.ListView()
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.panelorderno = New System.Windows.Forms.Panel()
        Me.listvieworderno = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmbsubmaterial = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnedit = New System.Windows.Forms.Button()
        Me.btnprint = New System.Windows.Forms.Button()
        Me.txtinvoice = New System.Windows.Forms.TextBox()
        Me.lblInvoice = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnremove = New System.Windows.Forms.Button()
        Me.txtremarks = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.txtqlty = New System.Windows.Forms.TextBox()
        Me.txtdesgn = New System.Windows.Forms.TextBox()
        Me.txtcolor = New System.Windows.Forms.TextBox()
        Me.txtsiz = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.panelid.SuspendLayout()
        Me.panelslip.SuspendLayout()
        Me.panelorderno.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnShowDetails
        '
        Me.btnShowDetails.Location = New System.Drawing.Point(422, 457)
        Me.btnShowDetails.Name = "btnShowDetails"
        Me.btnShowDetails.Size = New System.Drawing.Size(86, 25)
        Me.btnShowDetails.TabIndex = 16
        Me.btnShowDetails.Text = "&Show Details"
        Me.btnShowDetails.UseVisualStyleBackColor = True
        '
        'btnissue
        '
        Me.btnissue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnissue.Location = New System.Drawing.Point(526, 457)
        Me.btnissue.Name = "btnissue"
        Me.btnissue.Size = New System.Drawing.Size(68, 25)
        Me.btnissue.TabIndex = 11
        Me.btnissue.Text = "&Issue"
        Me.btnissue.UseVisualStyleBackColor = True
        '
        'btnclose
        '
        Me.btnclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnclose.Location = New System.Drawing.Point(804, 457)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(68, 25)
        Me.btnclose.TabIndex = 13
        Me.btnclose.Text = "&Close"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'cmbmaterial
        '
        Me.cmbmaterial.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbmaterial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmaterial.FormattingEnabled = True
        Me.cmbmaterial.Location = New System.Drawing.Point(211, 47)
        Me.cmbmaterial.Name = "cmbmaterial"
        Me.cmbmaterial.Size = New System.Drawing.Size(155, 21)
        Me.cmbmaterial.TabIndex = 4
        '
        'txtqnty
        '
        Me.txtqnty.Location = New System.Drawing.Point(280, 74)
        Me.txtqnty.Name = "txtqnty"
        Me.txtqnty.Size = New System.Drawing.Size(85, 20)
        Me.txtqnty.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(222, 79)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "Quantity"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(167, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 13)
        Me.Label5.TabIndex = 51
        Me.Label5.Text = "Material"
        '
        'ListView1save
        '
        Me.ListView1save.BackColor = System.Drawing.Color.Beige
        Me.ListView1save.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader8, Me.Rate})
        Me.ListView1save.FullRowSelect = True
        Me.ListView1save.GridLines = True
        Me.ListView1save.Location = New System.Drawing.Point(21, 129)
        Me.ListView1save.Name = "ListView1save"
        Me.ListView1save.Size = New System.Drawing.Size(680, 308)
        Me.ListView1save.TabIndex = 50
        Me.ListView1save.UseCompatibleStateImageBehavior = False
        Me.ListView1save.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Material"
        Me.ColumnHeader1.Width = 148
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Sub material"
        Me.ColumnHeader2.Width = 140
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Quantity"
        Me.ColumnHeader3.Width = 138
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Remarks"
        Me.ColumnHeader8.Width = 173
        '
        'btnshowissuedmate
        '
        Me.btnshowissuedmate.Location = New System.Drawing.Point(295, 457)
        Me.btnshowissuedmate.Name = "btnshowissuedmate"
        Me.btnshowissuedmate.Size = New System.Drawing.Size(121, 25)
        Me.btnshowissuedmate.TabIndex = 17
        Me.btnshowissuedmate.Text = "Show Issued &Materials"
        Me.btnshowissuedmate.UseVisualStyleBackColor = True
        '
        'lblOsNo
        '
        Me.lblOsNo.AutoSize = True
        Me.lblOsNo.ForeColor = System.Drawing.Color.White
        Me.lblOsNo.Location = New System.Drawing.Point(547, 21)
        Me.lblOsNo.Name = "lblOsNo"
        Me.lblOsNo.Size = New System.Drawing.Size(53, 13)
        Me.lblOsNo.TabIndex = 46
        Me.lblOsNo.Text = "Order No."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(296, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 13)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "ID"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(179, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "Date"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(15, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "Slip No"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtrate)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.CheckBox3)
        Me.Panel2.Controls.Add(Me.CheckBox2)
        Me.Panel2.Controls.Add(Me.Button7)
        Me.Panel2.Controls.Add(Me.butmap)
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Lablbalno)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Button6)
        Me.Panel2.Controls.Add(Me.Button5)
        Me.Panel2.Controls.Add(Me.Panel14)
        Me.Panel2.Controls.Add(Me.txtissueto)
        Me.Panel2.Controls.Add(Me.txtordno)
        Me.Panel2.Controls.Add(Me.txtslipno)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.RadioButton2)
        Me.Panel2.Controls.Add(Me.RadioButton1)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.ListView4)
        Me.Panel2.Controls.Add(Me.panelid)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.cmbdate)
        Me.Panel2.Controls.Add(Me.panelslip)
        Me.Panel2.Controls.Add(Me.panelorderno)
        Me.Panel2.Controls.Add(Me.cmbsubmaterial)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.btnedit)
        Me.Panel2.Controls.Add(Me.btnprint)
        Me.Panel2.Controls.Add(Me.txtinvoice)
        Me.Panel2.Controls.Add(Me.lblInvoice)
        Me.Panel2.Controls.Add(Me.btnAdd)
        Me.Panel2.Controls.Add(Me.btnremove)
        Me.Panel2.Controls.Add(Me.txtremarks)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.btnShowDetails)
        Me.Panel2.Controls.Add(Me.btnissue)
        Me.Panel2.Controls.Add(Me.lblOsNo)
        Me.Panel2.Controls.Add(Me.btnclose)
        Me.Panel2.Controls.Add(Me.ListView1save)
        Me.Panel2.Controls.Add(Me.btnshowissuedmate)
        Me.Panel2.Controls.Add(Me.cmbmaterial)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.txtqnty)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Button4)
        Me.Panel2.Controls.Add(Me.txtqlty)
        Me.Panel2.Controls.Add(Me.txtdesgn)
        Me.Panel2.Controls.Add(Me.txtcolor)
        Me.Panel2.Controls.Add(Me.txtsiz)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 30)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1044, 499)
        Me.Panel2.TabIndex = 0
        '
        'txtrate
        '
        Me.txtrate.Location = New System.Drawing.Point(407, 75)
        Me.txtrate.Name = "txtrate"
        Me.txtrate.Size = New System.Drawing.Size(85, 20)
        Me.txtrate.TabIndex = 150
        Me.txtrate.Text = "0"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(371, 80)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(30, 13)
        Me.Label17.TabIndex = 151
        Me.Label17.Text = "Rate"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox3.Location = New System.Drawing.Point(18, 1)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(88, 17)
        Me.CheckBox3.TabIndex = 149
        Me.CheckBox3.Text = "Show Req."
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox2.Location = New System.Drawing.Point(534, 77)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(94, 17)
        Me.CheckBox2.TabIndex = 148
        Me.CheckBox2.Text = "Shade Wise"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(878, 457)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(73, 25)
        Me.Button7.TabIndex = 147
        Me.Button7.Text = "&Gate Pass"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'butmap
        '
        Me.butmap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butmap.Location = New System.Drawing.Point(521, 100)
        Me.butmap.Name = "butmap"
        Me.butmap.Size = New System.Drawing.Size(86, 25)
        Me.butmap.TabIndex = 9
        Me.butmap.Text = "&Save Map"
        Me.butmap.UseVisualStyleBackColor = True
        Me.butmap.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox1.Location = New System.Drawing.Point(313, 107)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 141
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(391, 103)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(101, 20)
        Me.TextBox1.TabIndex = 9
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(334, 107)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 13)
        Me.Label15.TabIndex = 140
        Me.Label15.Text = "Map No"
        '
        'Lablbalno
        '
        Me.Lablbalno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lablbalno.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Lablbalno.Location = New System.Drawing.Point(73, 100)
        Me.Lablbalno.Name = "Lablbalno"
        Me.Lablbalno.Size = New System.Drawing.Size(73, 23)
        Me.Lablbalno.TabIndex = 138
        Me.Lablbalno.Text = "0"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(11, 100)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 23)
        Me.Label16.TabIndex = 137
        Me.Label16.Text = "Folio No"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(223, 102)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(79, 23)
        Me.Label14.TabIndex = 136
        Me.Label14.Text = "0"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(164, 103)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 23)
        Me.Label13.TabIndex = 135
        Me.Label13.Text = "Tot Qnty"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.CadetBlue
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.ListView2)
        Me.Panel3.Controls.Add(Me.ListView1)
        Me.Panel3.Controls.Add(Me.lblisuto)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.lblisudate)
        Me.Panel3.Controls.Add(Me.ListView3)
        Me.Panel3.Location = New System.Drawing.Point(15, 121)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(681, 352)
        Me.Panel3.TabIndex = 75
        '
        'Button3
        '
        Me.Button3.BackgroundImage = CType(resources.GetObject("Button3.BackgroundImage"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(621, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(57, 21)
        Me.Button3.TabIndex = 128
        Me.Button3.Text = "Back"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ListView2
        '
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17})
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.Location = New System.Drawing.Point(390, 25)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(288, 228)
        Me.ListView2.TabIndex = 127
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Material"
        Me.ColumnHeader14.Width = 96
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Sub Material"
        Me.ColumnHeader15.Width = 99
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Quantity"
        Me.ColumnHeader16.Width = 55
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Area"
        Me.ColumnHeader17.Width = 52
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader27})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(6, 26)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(381, 227)
        Me.ListView1.TabIndex = 126
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Quality"
        Me.ColumnHeader18.Width = 49
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Design"
        Me.ColumnHeader19.Width = 81
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Color"
        Me.ColumnHeader20.Width = 92
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Size"
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Area"
        Me.ColumnHeader22.Width = 48
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "Pcs"
        Me.ColumnHeader27.Width = 42
        '
        'lblisuto
        '
        Me.lblisuto.AutoSize = True
        Me.lblisuto.BackColor = System.Drawing.Color.Transparent
        Me.lblisuto.Location = New System.Drawing.Point(488, 5)
        Me.lblisuto.Name = "lblisuto"
        Me.lblisuto.Size = New System.Drawing.Size(54, 13)
        Me.lblisuto.TabIndex = 8
        Me.lblisuto.Text = "Issued To"
        Me.lblisuto.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(302, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(84, 13)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Order Sheet No."
        '
        'lblisudate
        '
        Me.lblisudate.AutoSize = True
        Me.lblisudate.BackColor = System.Drawing.Color.Transparent
        Me.lblisudate.Location = New System.Drawing.Point(61, 5)
        Me.lblisudate.Name = "lblisudate"
        Me.lblisudate.Size = New System.Drawing.Size(59, 13)
        Me.lblisudate.TabIndex = 6
        Me.lblisudate.Text = "Isuue Date"
        Me.lblisudate.Visible = False
        '
        'ListView3
        '
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader68, Me.ColumnHeader70, Me.ColumnHeader71, Me.ColumnHeader69, Me.ColumnHeader23, Me.ColumnHeader72, Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader26})
        Me.ListView3.FullRowSelect = True
        Me.ListView3.GridLines = True
        Me.ListView3.Location = New System.Drawing.Point(6, 259)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(672, 90)
        Me.ListView3.TabIndex = 125
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader68
        '
        Me.ColumnHeader68.Text = "GP.No."
        Me.ColumnHeader68.Width = 68
        '
        'ColumnHeader70
        '
        Me.ColumnHeader70.Text = "Date"
        Me.ColumnHeader70.Width = 113
        '
        'ColumnHeader71
        '
        Me.ColumnHeader71.Text = "Materials"
        Me.ColumnHeader71.Width = 112
        '
        'ColumnHeader69
        '
        Me.ColumnHeader69.Text = "Sub Materials"
        Me.ColumnHeader69.Width = 109
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Iss.Qnty"
        '
        'ColumnHeader72
        '
        Me.ColumnHeader72.Text = "Rec.Qnty"
        Me.ColumnHeader72.Width = 99
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "Order No."
        Me.ColumnHeader24.Width = 101
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "I.D"
        Me.ColumnHeader25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader25.Width = 119
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "Slip No."
        Me.ColumnHeader26.Width = 80
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(691, 457)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(86, 25)
        Me.Button6.TabIndex = 14
        Me.Button6.Text = "&Mat.Report"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(601, 457)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(86, 25)
        Me.Button5.TabIndex = 12
        Me.Button5.Text = "&Credit Material"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.SkyBlue
        Me.Panel14.Controls.Add(Me.Button18)
        Me.Panel14.Controls.Add(Me.Button17)
        Me.Panel14.Controls.Add(Me.Label61)
        Me.Panel14.Controls.Add(Me.txtpassword)
        Me.Panel14.Controls.Add(Me.Label60)
        Me.Panel14.Controls.Add(Me.txtusername)
        Me.Panel14.Controls.Add(Me.Label59)
        Me.Panel14.Location = New System.Drawing.Point(259, 173)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(251, 130)
        Me.Panel14.TabIndex = 134
        Me.Panel14.Visible = False
        '
        'Button18
        '
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Button18.Location = New System.Drawing.Point(160, 97)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(57, 21)
        Me.Button18.TabIndex = 56
        Me.Button18.Text = "Cancel"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Button17.Location = New System.Drawing.Point(82, 97)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(51, 21)
        Me.Button17.TabIndex = 7
        Me.Button17.Text = "LogIn"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Black
        Me.Label61.Location = New System.Drawing.Point(20, 8)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(213, 13)
        Me.Label61.TabIndex = 55
        Me.Label61.Text = "Enetr The User Name And Password"
        '
        'txtpassword
        '
        Me.txtpassword.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtpassword.Location = New System.Drawing.Point(83, 66)
        Me.txtpassword.Name = "txtpassword"
        Me.txtpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpassword.Size = New System.Drawing.Size(144, 20)
        Me.txtpassword.TabIndex = 53
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label60.Location = New System.Drawing.Point(11, 68)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(61, 13)
        Me.Label60.TabIndex = 54
        Me.Label60.Text = "Password"
        '
        'txtusername
        '
        Me.txtusername.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtusername.Location = New System.Drawing.Point(83, 39)
        Me.txtusername.Name = "txtusername"
        Me.txtusername.Size = New System.Drawing.Size(144, 20)
        Me.txtusername.TabIndex = 51
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label59.Location = New System.Drawing.Point(11, 41)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(69, 13)
        Me.Label59.TabIndex = 52
        Me.Label59.Text = "User Name"
        '
        'txtissueto
        '
        Me.txtissueto.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtissueto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtissueto.FormattingEnabled = True
        Me.txtissueto.Location = New System.Drawing.Point(317, 17)
        Me.txtissueto.Name = "txtissueto"
        Me.txtissueto.Size = New System.Drawing.Size(226, 21)
        Me.txtissueto.TabIndex = 1
        '
        'txtordno
        '
        Me.txtordno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtordno.Enabled = False
        Me.txtordno.FormattingEnabled = True
        Me.txtordno.Location = New System.Drawing.Point(599, 17)
        Me.txtordno.Name = "txtordno"
        Me.txtordno.Size = New System.Drawing.Size(90, 21)
        Me.txtordno.TabIndex = 2
        Me.txtordno.Text = "-"
        '
        'txtslipno
        '
        Me.txtslipno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtslipno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtslipno.FormattingEnabled = True
        Me.txtslipno.Location = New System.Drawing.Point(70, 18)
        Me.txtslipno.Name = "txtslipno"
        Me.txtslipno.Size = New System.Drawing.Size(101, 21)
        Me.txtslipno.TabIndex = 2
        '
        'Button2
        '
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(957, 457)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(82, 25)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "Req.Details"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.Color.Black
        Me.RadioButton2.Location = New System.Drawing.Point(825, 5)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(126, 17)
        Me.RadioButton2.TabIndex = 128
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Material Setting-II"
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.ForeColor = System.Drawing.Color.Black
        Me.RadioButton1.Location = New System.Drawing.Point(703, 4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(114, 17)
        Me.RadioButton1.TabIndex = 127
        Me.RadioButton1.Text = "Material Setting"
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.AliceBlue
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(704, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(360, 19)
        Me.Label4.TabIndex = 74
        Me.Label4.Text = "Materials Requirement"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListView4
        '
        Me.ListView4.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader28, Me.ColumnHeader29, Me.ColumnHeader30})
        Me.ListView4.FullRowSelect = True
        Me.ListView4.GridLines = True
        Me.ListView4.Location = New System.Drawing.Point(703, 47)
        Me.ListView4.Name = "ListView4"
        Me.ListView4.Size = New System.Drawing.Size(369, 390)
        Me.ListView4.TabIndex = 73
        Me.ListView4.UseCompatibleStateImageBehavior = False
        Me.ListView4.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Item"
        Me.ColumnHeader10.Width = 84
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "SubItem"
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Req Qnt."
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Stk.Qnt."
        Me.ColumnHeader13.Width = 63
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "Iss.Qnt."
        Me.ColumnHeader28.Width = 57
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "Ret.Qnt."
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "Color"
        '
        'panelid
        '
        Me.panelid.BackColor = System.Drawing.Color.SteelBlue
        Me.panelid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelid.Controls.Add(Me.rbContractor)
        Me.panelid.Controls.Add(Me.rbFinisher)
        Me.panelid.Controls.Add(Me.Label8)
        Me.panelid.Controls.Add(Me.Label11)
        Me.panelid.Controls.Add(Me.list2ID)
        Me.panelid.Location = New System.Drawing.Point(70, 163)
        Me.panelid.Name = "panelid"
        Me.panelid.Size = New System.Drawing.Size(316, 304)
        Me.panelid.TabIndex = 64
        Me.panelid.Visible = False
        '
        'rbContractor
        '
        Me.rbContractor.AutoSize = True
        Me.rbContractor.BackColor = System.Drawing.Color.Gray
        Me.rbContractor.Checked = True
        Me.rbContractor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbContractor.ForeColor = System.Drawing.Color.White
        Me.rbContractor.Location = New System.Drawing.Point(18, 29)
        Me.rbContractor.Name = "rbContractor"
        Me.rbContractor.Size = New System.Drawing.Size(84, 17)
        Me.rbContractor.TabIndex = 4
        Me.rbContractor.TabStop = True
        Me.rbContractor.Text = "Contractor"
        Me.rbContractor.UseVisualStyleBackColor = False
        '
        'rbFinisher
        '
        Me.rbFinisher.AutoSize = True
        Me.rbFinisher.BackColor = System.Drawing.Color.Gray
        Me.rbFinisher.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbFinisher.ForeColor = System.Drawing.Color.White
        Me.rbFinisher.Location = New System.Drawing.Point(146, 30)
        Me.rbFinisher.Name = "rbFinisher"
        Me.rbFinisher.Size = New System.Drawing.Size(69, 17)
        Me.rbFinisher.TabIndex = 3
        Me.rbFinisher.Text = "Finisher"
        Me.rbFinisher.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(2, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(309, 21)
        Me.Label8.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.AliceBlue
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(2, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(309, 19)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Select ID"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'list2ID
        '
        Me.list2ID.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader7})
        Me.list2ID.FullRowSelect = True
        Me.list2ID.GridLines = True
        Me.list2ID.Location = New System.Drawing.Point(2, 53)
        Me.list2ID.Name = "list2ID"
        Me.list2ID.Size = New System.Drawing.Size(310, 246)
        Me.list2ID.TabIndex = 0
        Me.list2ID.UseCompatibleStateImageBehavior = False
        Me.list2ID.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "ID"
        Me.ColumnHeader4.Width = 66
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Name"
        Me.ColumnHeader5.Width = 99
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Address"
        Me.ColumnHeader7.Width = 118
        '
        'cmbdate
        '
        Me.cmbdate.CustomFormat = "dd/MM/yyyy"
        Me.cmbdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmbdate.Location = New System.Drawing.Point(211, 18)
        Me.cmbdate.Name = "cmbdate"
        Me.cmbdate.Size = New System.Drawing.Size(75, 20)
        Me.cmbdate.TabIndex = 0
        '
        'panelslip
        '
        Me.panelslip.BackColor = System.Drawing.Color.SteelBlue
        Me.panelslip.Controls.Add(Me.ListViewslipno)
        Me.panelslip.Location = New System.Drawing.Point(552, 116)
        Me.panelslip.Name = "panelslip"
        Me.panelslip.Size = New System.Drawing.Size(129, 307)
        Me.panelslip.TabIndex = 63
        '
        'ListViewslipno
        '
        Me.ListViewslipno.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6})
        Me.ListViewslipno.FullRowSelect = True
        Me.ListViewslipno.GridLines = True
        Me.ListViewslipno.Location = New System.Drawing.Point(4, 8)
        Me.ListViewslipno.Name = "ListViewslipno"
        Me.ListViewslipno.Size = New System.Drawing.Size(122, 296)
        Me.ListViewslipno.TabIndex = 0
        Me.ListViewslipno.UseCompatibleStateImageBehavior = False
        Me.ListViewslipno.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Slip No."
        Me.ColumnHeader6.Width = 92
        '
        'panelorderno
        '
        Me.panelorderno.BackColor = System.Drawing.Color.SteelBlue
        Me.panelorderno.Controls.Add(Me.listvieworderno)
        Me.panelorderno.Location = New System.Drawing.Point(405, 156)
        Me.panelorderno.Name = "panelorderno"
        Me.panelorderno.Size = New System.Drawing.Size(125, 307)
        Me.panelorderno.TabIndex = 65
        Me.panelorderno.Visible = False
        '
        'listvieworderno
        '
        Me.listvieworderno.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9})
        Me.listvieworderno.FullRowSelect = True
        Me.listvieworderno.GridLines = True
        Me.listvieworderno.Location = New System.Drawing.Point(3, 6)
        Me.listvieworderno.Name = "listvieworderno"
        Me.listvieworderno.Size = New System.Drawing.Size(119, 297)
        Me.listvieworderno.TabIndex = 0
        Me.listvieworderno.UseCompatibleStateImageBehavior = False
        Me.listvieworderno.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Order Sheet No."
        Me.ColumnHeader9.Width = 94
        '
        'cmbsubmaterial
        '
        Me.cmbsubmaterial.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbsubmaterial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsubmaterial.FormattingEnabled = True
        Me.cmbsubmaterial.Location = New System.Drawing.Point(442, 46)
        Me.cmbsubmaterial.Name = "cmbsubmaterial"
        Me.cmbsubmaterial.Size = New System.Drawing.Size(247, 21)
        Me.cmbsubmaterial.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(373, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 71
        Me.Label3.Text = "Sub Material"
        '
        'btnedit
        '
        Me.btnedit.Location = New System.Drawing.Point(16, 457)
        Me.btnedit.Name = "btnedit"
        Me.btnedit.Size = New System.Drawing.Size(68, 25)
        Me.btnedit.TabIndex = 20
        Me.btnedit.Text = "&Edit"
        Me.btnedit.UseVisualStyleBackColor = True
        '
        'btnprint
        '
        Me.btnprint.Location = New System.Drawing.Point(190, 457)
        Me.btnprint.Name = "btnprint"
        Me.btnprint.Size = New System.Drawing.Size(86, 25)
        Me.btnprint.TabIndex = 18
        Me.btnprint.Text = "&Print"
        Me.btnprint.UseVisualStyleBackColor = True
        '
        'txtinvoice
        '
        Me.txtinvoice.Location = New System.Drawing.Point(70, 47)
        Me.txtinvoice.Name = "txtinvoice"
        Me.txtinvoice.Size = New System.Drawing.Size(95, 20)
        Me.txtinvoice.TabIndex = 3
        '
        'lblInvoice
        '
        Me.lblInvoice.AutoSize = True
        Me.lblInvoice.ForeColor = System.Drawing.Color.White
        Me.lblInvoice.Location = New System.Drawing.Point(15, 50)
        Me.lblInvoice.Name = "lblInvoice"
        Me.lblInvoice.Size = New System.Drawing.Size(37, 13)
        Me.lblInvoice.TabIndex = 69
        Me.lblInvoice.Text = "Bill No"
        '
        'btnAdd
        '
        Me.btnAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Location = New System.Drawing.Point(521, 100)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(86, 25)
        Me.btnAdd.TabIndex = 8
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnremove
        '
        Me.btnremove.Location = New System.Drawing.Point(629, 100)
        Me.btnremove.Name = "btnremove"
        Me.btnremove.Size = New System.Drawing.Size(68, 25)
        Me.btnremove.TabIndex = 12
        Me.btnremove.Text = "&Remove"
        Me.btnremove.UseVisualStyleBackColor = True
        '
        'txtremarks
        '
        Me.txtremarks.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtremarks.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtremarks.Location = New System.Drawing.Point(70, 76)
        Me.txtremarks.Name = "txtremarks"
        Me.txtremarks.Size = New System.Drawing.Size(139, 20)
        Me.txtremarks.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(15, 78)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 13)
        Me.Label10.TabIndex = 62
        Me.Label10.Text = "Shade No"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(90, 457)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(86, 25)
        Me.Button1.TabIndex = 19
        Me.Button1.Text = "&Creat Mat."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(629, 74)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(68, 22)
        Me.Button4.TabIndex = 11
        Me.Button4.Text = "&Refresh"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtqlty
        '
        Me.txtqlty.Location = New System.Drawing.Point(210, 46)
        Me.txtqlty.Name = "txtqlty"
        Me.txtqlty.Size = New System.Drawing.Size(157, 20)
        Me.txtqlty.TabIndex = 143
        '
        'txtdesgn
        '
        Me.txtdesgn.Location = New System.Drawing.Point(442, 45)
        Me.txtdesgn.Name = "txtdesgn"
        Me.txtdesgn.Size = New System.Drawing.Size(249, 20)
        Me.txtdesgn.TabIndex = 144
        '
        'txtcolor
        '
        Me.txtcolor.Location = New System.Drawing.Point(70, 77)
        Me.txtcolor.Name = "txtcolor"
        Me.txtcolor.Size = New System.Drawing.Size(141, 20)
        Me.txtcolor.TabIndex = 145
        '
        'txtsiz
        '
        Me.txtsiz.Location = New System.Drawing.Point(417, 75)
        Me.txtsiz.Name = "txtsiz"
        Me.txtsiz.Size = New System.Drawing.Size(87, 20)
        Me.txtsiz.TabIndex = 146
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1044, 30)
        Me.Panel1.TabIndex = 61
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(1044, 30)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Issue Materials"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Issuematerial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(1044, 529)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "Issuematerial"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Issuematerial"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.panelid.ResumeLayout(False)
        Me.panelid.PerformLayout()
        Me.panelslip.ResumeLayout(False)
        Me.panelorderno.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
