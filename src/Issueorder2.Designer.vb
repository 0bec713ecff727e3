Partial Class Issueorder2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.List1 = New System.Windows.Forms.ListView()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.txtnam = New System.Windows.Forms.ComboBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.txtslp = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.chgsiz = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lenth = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.datfrom = New System.Windows.Forms.TextBox()
        Me.datto = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtPremarks = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtpBale = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnPdelete = New System.Windows.Forms.Button()
        Me.btnPupdate = New System.Windows.Forms.Button()
        Me.btnPclose = New System.Windows.Forms.Button()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtPrate = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPqnty = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Pnlissuorder = New System.Windows.Forms.Panel()
        Me.endbal = New System.Windows.Forms.TextBox()
        Me.txttno = New System.Windows.Forms.TextBox()
        Me.txtWeft = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtpht = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtWarp = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtply = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.cmbdispno = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtgrswt = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtratt = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtweight = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.strtbal = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtqunt = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtremarks = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtshape = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtcolor = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtdesign = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtquality = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtsize = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.cmbprodmangr = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtbuyercode = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.ocomp = New System.Windows.Forms.DateTimePicker()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.ostart = New System.Windows.Forms.DateTimePicker()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtdd = New System.Windows.Forms.DateTimePicker()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtdate = New System.Windows.Forms.DateTimePicker()
        Me.btnsav = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.panelprint = New System.Windows.Forms.Panel()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmbchallan = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmbid = New System.Windows.Forms.ComboBox()
        Me.listGuchhiHidden = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.list = New System.Windows.Forms.ListView()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtcolorchg = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtqltchng = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtdsgnchng = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtComission = New System.Windows.Forms.TextBox()
        Me.txtquantity = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtrate = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtissuesize = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtmastersize = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.RadioButton()
        Me.CheckBox3 = New System.Windows.Forms.RadioButton()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.txtLcno = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtBaleNo = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.txtSubJobOrder = New System.Windows.Forms.TextBox()
        Me.cbSubJobOrder = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.shtby = New System.Windows.Forms.ComboBox()
        Me.txtddt = New System.Windows.Forms.TextBox()
        Me.txtdt = New System.Windows.Forms.TextBox()
        Me.txtId = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnadd = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblBuyerCode = New System.Windows.Forms.Label()
        Me.lblPoNo = New System.Windows.Forms.Label()
        Me.lblOrderDate = New System.Windows.Forms.Label()
        Me.txtSlipNo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblOsNo = New System.Windows.Forms.Label()
        Me.txtordersheet = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.rdbtnNew = New System.Windows.Forms.RadioButton()
        Me.rdbtnAd = New System.Windows.Forms.RadioButton()
        Me.ddat = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dt = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btnupdate = New System.Windows.Forms.Button()
        Me.btnCancellation = New System.Windows.Forms.Button()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.rbPcs = New System.Windows.Forms.RadioButton()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.btnShowId = New System.Windows.Forms.Button()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.tabMaterials = New System.Windows.Forms.TabPage()
        Me.listMaterials = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.cbShowDetails = New System.Windows.Forms.CheckBox()
        Me.tabGucchi = New System.Windows.Forms.TabPage()
        Me.listGucchi = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.btnValidate = New System.Windows.Forms.Button()
        Me.txtGucchiRate = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.txtTotalRate = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tabWeaversHistory = New System.Windows.Forms.TabPage()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.btnfulldetails = New System.Windows.Forms.Button()
        Me.lblContact = New System.Windows.Forms.Label()
        Me.lblAddrss = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Pnlissuorder.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.panelprint.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.tabMaterials.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.tabGucchi.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gray
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel8)
        Me.Panel2.Controls.Add(Me.Panel7)
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1044, 534)
        Me.Panel2.TabIndex = 1
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Panel22)
        Me.Panel8.Controls.Add(Me.Panel19)
        Me.Panel8.Controls.Add(Me.Panel21)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(0, 183)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(842, 281)
        Me.Panel8.TabIndex = 6
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.List1)
        Me.Panel22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel22.Location = New System.Drawing.Point(0, 206)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(840, 73)
        Me.Panel22.TabIndex = 6
        '
        'List1
        '
        Me.List1.Alignment = System.Windows.Forms.ListViewAlignment.[Default]
        Me.List1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.List1.FullRowSelect = True
        Me.List1.GridLines = True
        Me.List1.Location = New System.Drawing.Point(0, 0)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(840, 73)
        Me.List1.TabIndex = 3
        Me.List1.UseCompatibleStateImageBehavior = False
        Me.List1.View = System.Windows.Forms.View.Details
        '
        'Panel19
        '
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.txtnam)
        Me.Panel19.Controls.Add(Me.CheckBox10)
        Me.Panel19.Controls.Add(Me.txtslp)
        Me.Panel19.Controls.Add(Me.Label34)
        Me.Panel19.Controls.Add(Me.Label35)
        Me.Panel19.Controls.Add(Me.Label22)
        Me.Panel19.Controls.Add(Me.chgsiz)
        Me.Panel19.Controls.Add(Me.Label31)
        Me.Panel19.Controls.Add(Me.lenth)
        Me.Panel19.Controls.Add(Me.Label30)
        Me.Panel19.Controls.Add(Me.datfrom)
        Me.Panel19.Controls.Add(Me.datto)
        Me.Panel19.Controls.Add(Me.Label21)
        Me.Panel19.Controls.Add(Me.txtPremarks)
        Me.Panel19.Controls.Add(Me.Label12)
        Me.Panel19.Controls.Add(Me.txtpBale)
        Me.Panel19.Controls.Add(Me.Label11)
        Me.Panel19.Controls.Add(Me.btnPdelete)
        Me.Panel19.Controls.Add(Me.btnPupdate)
        Me.Panel19.Controls.Add(Me.btnPclose)
        Me.Panel19.Controls.Add(Me.Panel20)
        Me.Panel19.Controls.Add(Me.txtPrate)
        Me.Panel19.Controls.Add(Me.Label6)
        Me.Panel19.Controls.Add(Me.txtPqnty)
        Me.Panel19.Controls.Add(Me.Label26)
        Me.Panel19.Location = New System.Drawing.Point(156, 1)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(500, 184)
        Me.Panel19.TabIndex = 2
        Me.Panel19.Visible = False
        '
        'txtnam
        '
        Me.txtnam.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtnam.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtnam.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnam.FormattingEnabled = True
        Me.txtnam.Location = New System.Drawing.Point(60, 114)
        Me.txtnam.Name = "txtnam"
        Me.txtnam.Size = New System.Drawing.Size(280, 23)
        Me.txtnam.TabIndex = 153
        Me.txtnam.Visible = False
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox10.Location = New System.Drawing.Point(11, 150)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(197, 17)
        Me.CheckBox10.TabIndex = 152
        Me.CheckBox10.Text = "Change Name / Date/ Slip No"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'txtslp
        '
        Me.txtslp.Location = New System.Drawing.Point(397, 116)
        Me.txtslp.Name = "txtslp"
        Me.txtslp.Size = New System.Drawing.Size(85, 20)
        Me.txtslp.TabIndex = 151
        Me.txtslp.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label34.Location = New System.Drawing.Point(346, 118)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(48, 13)
        Me.Label34.TabIndex = 150
        Me.Label34.Text = "Slip No"
        Me.Label34.Visible = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label35.Location = New System.Drawing.Point(8, 118)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(39, 13)
        Me.Label35.TabIndex = 149
        Me.Label35.Text = "Name"
        Me.Label35.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label22.Location = New System.Drawing.Point(172, 92)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(57, 13)
        Me.Label22.TabIndex = 143
        Me.Label22.Text = "Del.Date"
        '
        'chgsiz
        '
        Me.chgsiz.Location = New System.Drawing.Point(232, 62)
        Me.chgsiz.Name = "chgsiz"
        Me.chgsiz.Size = New System.Drawing.Size(108, 20)
        Me.chgsiz.TabIndex = 142
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label31.Location = New System.Drawing.Point(175, 68)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(31, 13)
        Me.Label31.TabIndex = 141
        Me.Label31.Text = "Size"
        '
        'lenth
        '
        Me.lenth.Location = New System.Drawing.Point(397, 88)
        Me.lenth.Name = "lenth"
        Me.lenth.Size = New System.Drawing.Size(85, 20)
        Me.lenth.TabIndex = 139
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label30.Location = New System.Drawing.Point(351, 90)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(30, 13)
        Me.Label30.TabIndex = 140
        Me.Label30.Text = "Unit"
        '
        'datfrom
        '
        Me.datfrom.Location = New System.Drawing.Point(63, 88)
        Me.datfrom.Name = "datfrom"
        Me.datfrom.Size = New System.Drawing.Size(105, 20)
        Me.datfrom.TabIndex = 138
        '
        'datto
        '
        Me.datto.Location = New System.Drawing.Point(232, 87)
        Me.datto.Name = "datto"
        Me.datto.Size = New System.Drawing.Size(108, 20)
        Me.datto.TabIndex = 137
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label21.Location = New System.Drawing.Point(3, 92)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(54, 13)
        Me.Label21.TabIndex = 135
        Me.Label21.Text = "Iss.Date"
        '
        'txtPremarks
        '
        Me.txtPremarks.Location = New System.Drawing.Point(63, 62)
        Me.txtPremarks.Name = "txtPremarks"
        Me.txtPremarks.Size = New System.Drawing.Size(105, 20)
        Me.txtPremarks.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label12.Location = New System.Drawing.Point(3, 64)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 13)
        Me.Label12.TabIndex = 64
        Me.Label12.Text = "Incnt."
        '
        'txtpBale
        '
        Me.txtpBale.Location = New System.Drawing.Point(232, 36)
        Me.txtpBale.Name = "txtpBale"
        Me.txtpBale.ReadOnly = True
        Me.txtpBale.Size = New System.Drawing.Size(108, 20)
        Me.txtpBale.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label11.Location = New System.Drawing.Point(172, 39)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 13)
        Me.Label11.TabIndex = 62
        Me.Label11.Text = "Bale No"
        '
        'btnPdelete
        '
        Me.btnPdelete.Location = New System.Drawing.Point(236, 145)
        Me.btnPdelete.Name = "btnPdelete"
        Me.btnPdelete.Size = New System.Drawing.Size(78, 25)
        Me.btnPdelete.TabIndex = 4
        Me.btnPdelete.Text = "Delete"
        Me.btnPdelete.UseVisualStyleBackColor = True
        '
        'btnPupdate
        '
        Me.btnPupdate.Location = New System.Drawing.Point(320, 145)
        Me.btnPupdate.Name = "btnPupdate"
        Me.btnPupdate.Size = New System.Drawing.Size(78, 25)
        Me.btnPupdate.TabIndex = 5
        Me.btnPupdate.Text = "Update"
        Me.btnPupdate.UseVisualStyleBackColor = True
        '
        'btnPclose
        '
        Me.btnPclose.Location = New System.Drawing.Point(404, 145)
        Me.btnPclose.Name = "btnPclose"
        Me.btnPclose.Size = New System.Drawing.Size(78, 25)
        Me.btnPclose.TabIndex = 6
        Me.btnPclose.Text = "Close"
        Me.btnPclose.UseVisualStyleBackColor = True
        '
        'Panel20
        '
        Me.Panel20.BackgroundImage = My.Resources.Resources.head_blue
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.Label13)
        Me.Panel20.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel20.Location = New System.Drawing.Point(0, 0)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(498, 25)
        Me.Panel20.TabIndex = 57
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DarkRed
        Me.Label13.Location = New System.Drawing.Point(0, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(496, 23)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Editing"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPrate
        '
        Me.txtPrate.Location = New System.Drawing.Point(397, 35)
        Me.txtPrate.Name = "txtPrate"
        Me.txtPrate.Size = New System.Drawing.Size(85, 20)
        Me.txtPrate.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label6.Location = New System.Drawing.Point(349, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 56
        Me.Label6.Text = "Rate"
        '
        'txtPqnty
        '
        Me.txtPqnty.Location = New System.Drawing.Point(63, 36)
        Me.txtPqnty.Name = "txtPqnty"
        Me.txtPqnty.Size = New System.Drawing.Size(105, 20)
        Me.txtPqnty.TabIndex = 0
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label26.Location = New System.Drawing.Point(3, 39)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(54, 13)
        Me.Label26.TabIndex = 50
        Me.Label26.Text = "Quantity"
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.Pnlissuorder)
        Me.Panel21.Controls.Add(Me.Panel11)
        Me.Panel21.Controls.Add(Me.panelprint)
        Me.Panel21.Controls.Add(Me.listGuchhiHidden)
        Me.Panel21.Controls.Add(Me.list)
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel21.Location = New System.Drawing.Point(0, 0)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(840, 206)
        Me.Panel21.TabIndex = 4
        '
        'Pnlissuorder
        '
        Me.Pnlissuorder.BackColor = System.Drawing.Color.DimGray
        Me.Pnlissuorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnlissuorder.Controls.Add(Me.endbal)
        Me.Pnlissuorder.Controls.Add(Me.txttno)
        Me.Pnlissuorder.Controls.Add(Me.txtWeft)
        Me.Pnlissuorder.Controls.Add(Me.Label55)
        Me.Pnlissuorder.Controls.Add(Me.txtpht)
        Me.Pnlissuorder.Controls.Add(Me.Label56)
        Me.Pnlissuorder.Controls.Add(Me.txtWarp)
        Me.Pnlissuorder.Controls.Add(Me.Label57)
        Me.Pnlissuorder.Controls.Add(Me.txtply)
        Me.Pnlissuorder.Controls.Add(Me.Label48)
        Me.Pnlissuorder.Controls.Add(Me.cmbdispno)
        Me.Pnlissuorder.Controls.Add(Me.Label49)
        Me.Pnlissuorder.Controls.Add(Me.txtgrswt)
        Me.Pnlissuorder.Controls.Add(Me.Label50)
        Me.Pnlissuorder.Controls.Add(Me.txtratt)
        Me.Pnlissuorder.Controls.Add(Me.Label51)
        Me.Pnlissuorder.Controls.Add(Me.txtweight)
        Me.Pnlissuorder.Controls.Add(Me.Label52)
        Me.Pnlissuorder.Controls.Add(Me.strtbal)
        Me.Pnlissuorder.Controls.Add(Me.Label53)
        Me.Pnlissuorder.Controls.Add(Me.txtqunt)
        Me.Pnlissuorder.Controls.Add(Me.Label54)
        Me.Pnlissuorder.Controls.Add(Me.txtremarks)
        Me.Pnlissuorder.Controls.Add(Me.Label47)
        Me.Pnlissuorder.Controls.Add(Me.txtshape)
        Me.Pnlissuorder.Controls.Add(Me.Label41)
        Me.Pnlissuorder.Controls.Add(Me.txtcolor)
        Me.Pnlissuorder.Controls.Add(Me.Label42)
        Me.Pnlissuorder.Controls.Add(Me.txtdesign)
        Me.Pnlissuorder.Controls.Add(Me.Label44)
        Me.Pnlissuorder.Controls.Add(Me.txtquality)
        Me.Pnlissuorder.Controls.Add(Me.Label45)
        Me.Pnlissuorder.Controls.Add(Me.txtsize)
        Me.Pnlissuorder.Controls.Add(Me.Label46)
        Me.Pnlissuorder.Controls.Add(Me.cmbprodmangr)
        Me.Pnlissuorder.Controls.Add(Me.Label39)
        Me.Pnlissuorder.Controls.Add(Me.txtbuyercode)
        Me.Pnlissuorder.Controls.Add(Me.Label40)
        Me.Pnlissuorder.Controls.Add(Me.Label33)
        Me.Pnlissuorder.Controls.Add(Me.ocomp)
        Me.Pnlissuorder.Controls.Add(Me.Label36)
        Me.Pnlissuorder.Controls.Add(Me.ostart)
        Me.Pnlissuorder.Controls.Add(Me.Label37)
        Me.Pnlissuorder.Controls.Add(Me.txtdd)
        Me.Pnlissuorder.Controls.Add(Me.Label38)
        Me.Pnlissuorder.Controls.Add(Me.txtdate)
        Me.Pnlissuorder.Controls.Add(Me.btnsav)
        Me.Pnlissuorder.Controls.Add(Me.Button17)
        Me.Pnlissuorder.Controls.Add(Me.Panel24)
        Me.Pnlissuorder.Location = New System.Drawing.Point(8, 2)
        Me.Pnlissuorder.Name = "Pnlissuorder"
        Me.Pnlissuorder.Size = New System.Drawing.Size(1031, 128)
        Me.Pnlissuorder.TabIndex = 163
        Me.Pnlissuorder.Visible = False
        '
        'endbal
        '
        Me.endbal.Enabled = False
        Me.endbal.Location = New System.Drawing.Point(833, 77)
        Me.endbal.Name = "endbal"
        Me.endbal.Size = New System.Drawing.Size(37, 20)
        Me.endbal.TabIndex = 103
        '
        'txttno
        '
        Me.txttno.Enabled = False
        Me.txttno.Location = New System.Drawing.Point(741, 98)
        Me.txttno.Name = "txttno"
        Me.txttno.Size = New System.Drawing.Size(42, 20)
        Me.txttno.TabIndex = 102
        Me.txttno.Text = "0"
        '
        'txtWeft
        '
        Me.txtWeft.Location = New System.Drawing.Point(155, 95)
        Me.txtWeft.Name = "txtWeft"
        Me.txtWeft.Size = New System.Drawing.Size(78, 20)
        Me.txtWeft.TabIndex = 7
        Me.txtWeft.Text = "N"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label55.Location = New System.Drawing.Point(129, 98)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(26, 13)
        Me.Label55.TabIndex = 101
        Me.Label55.Text = "Tar"
        '
        'txtpht
        '
        Me.txtpht.Location = New System.Drawing.Point(279, 98)
        Me.txtpht.Name = "txtpht"
        Me.txtpht.Size = New System.Drawing.Size(78, 20)
        Me.txtpht.TabIndex = 8
        Me.txtpht.Text = "N"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label56.Location = New System.Drawing.Point(233, 101)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(49, 13)
        Me.Label56.TabIndex = 100
        Me.Label56.Text = "Pile Ht."
        '
        'txtWarp
        '
        Me.txtWarp.Location = New System.Drawing.Point(53, 95)
        Me.txtWarp.Name = "txtWarp"
        Me.txtWarp.Size = New System.Drawing.Size(78, 20)
        Me.txtWarp.TabIndex = 6
        Me.txtWarp.Text = "N"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label57.Location = New System.Drawing.Point(8, 98)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(42, 13)
        Me.Label57.TabIndex = 99
        Me.Label57.Text = "Sariya"
        '
        'txtply
        '
        Me.txtply.Location = New System.Drawing.Point(929, 76)
        Me.txtply.Name = "txtply"
        Me.txtply.Size = New System.Drawing.Size(66, 20)
        Me.txtply.TabIndex = 21
        Me.txtply.Text = "N"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label48.Location = New System.Drawing.Point(868, 79)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(59, 13)
        Me.Label48.TabIndex = 95
        Me.Label48.Text = "No of Ply"
        '
        'cmbdispno
        '
        Me.cmbdispno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbdispno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbdispno.FormattingEnabled = True
        Me.cmbdispno.Location = New System.Drawing.Point(619, 75)
        Me.cmbdispno.Name = "cmbdispno"
        Me.cmbdispno.Size = New System.Drawing.Size(122, 21)
        Me.cmbdispno.TabIndex = 14
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label49.Location = New System.Drawing.Point(551, 79)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(71, 13)
        Me.Label49.TabIndex = 94
        Me.Label49.Text = "Disp.AirNo."
        '
        'txtgrswt
        '
        Me.txtgrswt.Location = New System.Drawing.Point(929, 53)
        Me.txtgrswt.Name = "txtgrswt"
        Me.txtgrswt.Size = New System.Drawing.Size(66, 20)
        Me.txtgrswt.TabIndex = 19
        Me.txtgrswt.Text = "0"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label50.Location = New System.Drawing.Point(863, 56)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(63, 13)
        Me.Label50.TabIndex = 93
        Me.Label50.Text = "Gross Wt."
        '
        'txtratt
        '
        Me.txtratt.Location = New System.Drawing.Point(929, 29)
        Me.txtratt.Name = "txtratt"
        Me.txtratt.Size = New System.Drawing.Size(65, 20)
        Me.txtratt.TabIndex = 17
        Me.txtratt.Text = "0.00"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label51.Location = New System.Drawing.Point(881, 30)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(34, 13)
        Me.Label51.TabIndex = 92
        Me.Label51.Text = "Rate"
        '
        'txtweight
        '
        Me.txtweight.Location = New System.Drawing.Point(798, 53)
        Me.txtweight.Name = "txtweight"
        Me.txtweight.Size = New System.Drawing.Size(64, 20)
        Me.txtweight.TabIndex = 18
        Me.txtweight.Text = "0"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label52.Location = New System.Drawing.Point(740, 56)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(55, 13)
        Me.Label52.TabIndex = 91
        Me.Label52.Text = "Nett.Wt."
        '
        'strtbal
        '
        Me.strtbal.Enabled = False
        Me.strtbal.Location = New System.Drawing.Point(798, 77)
        Me.strtbal.Name = "strtbal"
        Me.strtbal.Size = New System.Drawing.Size(34, 20)
        Me.strtbal.TabIndex = 20
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label53.Location = New System.Drawing.Point(734, 80)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(67, 13)
        Me.Label53.TabIndex = 90
        Me.Label53.Text = "Carp. Nos."
        '
        'txtqunt
        '
        Me.txtqunt.Location = New System.Drawing.Point(799, 29)
        Me.txtqunt.Name = "txtqunt"
        Me.txtqunt.Size = New System.Drawing.Size(64, 20)
        Me.txtqunt.TabIndex = 16
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label54.Location = New System.Drawing.Point(748, 31)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(37, 13)
        Me.Label54.TabIndex = 88
        Me.Label54.Text = "Qnty."
        '
        'txtremarks
        '
        Me.txtremarks.Location = New System.Drawing.Point(411, 98)
        Me.txtremarks.Name = "txtremarks"
        Me.txtremarks.Size = New System.Drawing.Size(330, 20)
        Me.txtremarks.TabIndex = 15
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label47.Location = New System.Drawing.Point(365, 101)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(36, 13)
        Me.Label47.TabIndex = 81
        Me.Label47.Text = "Rem."
        '
        'txtshape
        '
        Me.txtshape.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtshape.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtshape.FormattingEnabled = True
        Me.txtshape.Location = New System.Drawing.Point(411, 75)
        Me.txtshape.Name = "txtshape"
        Me.txtshape.Size = New System.Drawing.Size(139, 21)
        Me.txtshape.TabIndex = 13
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label41.Location = New System.Drawing.Point(359, 78)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(43, 13)
        Me.Label41.TabIndex = 79
        Me.Label41.Text = "Shape"
        '
        'txtcolor
        '
        Me.txtcolor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtcolor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtcolor.FormattingEnabled = True
        Me.txtcolor.Location = New System.Drawing.Point(411, 53)
        Me.txtcolor.Name = "txtcolor"
        Me.txtcolor.Size = New System.Drawing.Size(139, 21)
        Me.txtcolor.TabIndex = 11
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label42.Location = New System.Drawing.Point(362, 57)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(36, 13)
        Me.Label42.TabIndex = 78
        Me.Label42.Text = "Color"
        '
        'txtdesign
        '
        Me.txtdesign.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtdesign.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtdesign.FormattingEnabled = True
        Me.txtdesign.Location = New System.Drawing.Point(596, 32)
        Me.txtdesign.Name = "txtdesign"
        Me.txtdesign.Size = New System.Drawing.Size(146, 21)
        Me.txtdesign.TabIndex = 10
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label44.Location = New System.Drawing.Point(550, 35)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(46, 13)
        Me.Label44.TabIndex = 77
        Me.Label44.Text = "Design"
        '
        'txtquality
        '
        Me.txtquality.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtquality.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtquality.FormattingEnabled = True
        Me.txtquality.Location = New System.Drawing.Point(411, 31)
        Me.txtquality.Name = "txtquality"
        Me.txtquality.Size = New System.Drawing.Size(139, 21)
        Me.txtquality.TabIndex = 9
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label45.Location = New System.Drawing.Point(360, 33)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(46, 13)
        Me.Label45.TabIndex = 76
        Me.Label45.Text = "Quality"
        '
        'txtsize
        '
        Me.txtsize.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtsize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtsize.FormattingEnabled = True
        Me.txtsize.Location = New System.Drawing.Point(596, 54)
        Me.txtsize.Name = "txtsize"
        Me.txtsize.Size = New System.Drawing.Size(145, 21)
        Me.txtsize.TabIndex = 12
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label46.Location = New System.Drawing.Point(559, 57)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(31, 13)
        Me.Label46.TabIndex = 75
        Me.Label46.Text = "Size"
        '
        'cmbprodmangr
        '
        Me.cmbprodmangr.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbprodmangr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbprodmangr.FormattingEnabled = True
        Me.cmbprodmangr.Items.AddRange(New Object() {"Carpet", "Tufted", "Shaggy", "Other"})
        Me.cmbprodmangr.Location = New System.Drawing.Point(254, 74)
        Me.cmbprodmangr.Name = "cmbprodmangr"
        Me.cmbprodmangr.Size = New System.Drawing.Size(103, 21)
        Me.cmbprodmangr.TabIndex = 5
        Me.cmbprodmangr.Text = "Carpet"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label39.Location = New System.Drawing.Point(185, 77)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(65, 13)
        Me.Label39.TabIndex = 69
        Me.Label39.Text = "Prod.Type"
        '
        'txtbuyercode
        '
        Me.txtbuyercode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtbuyercode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtbuyercode.FormattingEnabled = True
        Me.txtbuyercode.Location = New System.Drawing.Point(68, 74)
        Me.txtbuyercode.Name = "txtbuyercode"
        Me.txtbuyercode.Size = New System.Drawing.Size(107, 21)
        Me.txtbuyercode.TabIndex = 4
        Me.txtbuyercode.Text = "Self"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label40.Location = New System.Drawing.Point(3, 77)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(62, 13)
        Me.Label40.TabIndex = 68
        Me.Label40.Text = "Byr. Code"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label33.Location = New System.Drawing.Point(182, 55)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(81, 13)
        Me.Label33.TabIndex = 65
        Me.Label33.Text = "Cancel  Date"
        '
        'ocomp
        '
        Me.ocomp.CustomFormat = "dd/MM/yyyy"
        Me.ocomp.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ocomp.Location = New System.Drawing.Point(272, 51)
        Me.ocomp.Name = "ocomp"
        Me.ocomp.Size = New System.Drawing.Size(85, 20)
        Me.ocomp.TabIndex = 3
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label36.Location = New System.Drawing.Point(6, 56)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(63, 13)
        Me.Label36.TabIndex = 64
        Me.Label36.Text = "Ship Date"
        '
        'ostart
        '
        Me.ostart.CustomFormat = "dd/MM/yyyy"
        Me.ostart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ostart.Location = New System.Drawing.Point(72, 52)
        Me.ostart.Name = "ostart"
        Me.ostart.Size = New System.Drawing.Size(85, 20)
        Me.ostart.TabIndex = 2
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label37.Location = New System.Drawing.Point(182, 31)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(84, 13)
        Me.Label37.TabIndex = 61
        Me.Label37.Text = "Delivery Date"
        '
        'txtdd
        '
        Me.txtdd.CustomFormat = "dd/MM/yyyy"
        Me.txtdd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtdd.Location = New System.Drawing.Point(272, 27)
        Me.txtdd.Name = "txtdd"
        Me.txtdd.Size = New System.Drawing.Size(85, 20)
        Me.txtdd.TabIndex = 1
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label38.Location = New System.Drawing.Point(27, 31)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(34, 13)
        Me.Label38.TabIndex = 60
        Me.Label38.Text = "Date"
        '
        'txtdate
        '
        Me.txtdate.CustomFormat = "dd/MM/yyyy"
        Me.txtdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtdate.Location = New System.Drawing.Point(72, 27)
        Me.txtdate.Name = "txtdate"
        Me.txtdate.Size = New System.Drawing.Size(85, 20)
        Me.txtdate.TabIndex = 0
        '
        'btnsav
        '
        Me.btnsav.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsav.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnsav.Location = New System.Drawing.Point(789, 98)
        Me.btnsav.Name = "btnsav"
        Me.btnsav.Size = New System.Drawing.Size(78, 25)
        Me.btnsav.TabIndex = 22
        Me.btnsav.Text = "S&ave"
        Me.btnsav.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(922, 98)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(78, 25)
        Me.Button17.TabIndex = 23
        Me.Button17.Text = "C&lose"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Panel24
        '
        Me.Panel24.BackgroundImage = My.Resources.Resources.head_blue
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.Label43)
        Me.Panel24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel24.Location = New System.Drawing.Point(0, 0)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(1029, 25)
        Me.Panel24.TabIndex = 57
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label43.Location = New System.Drawing.Point(0, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(1027, 23)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Issue Order Without Ordersheet"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Button13)
        Me.Panel11.Controls.Add(Me.ListView1)
        Me.Panel11.Location = New System.Drawing.Point(773, 2)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(225, 203)
        Me.Panel11.TabIndex = 140
        Me.Panel11.Visible = False
        '
        'Button13
        '
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(172, -1)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(48, 19)
        Me.Button13.TabIndex = 10
        Me.Button13.Text = "Hide"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader14})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(4, 19)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(217, 182)
        Me.ListView1.TabIndex = 7
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Name"
        Me.ColumnHeader5.Width = 87
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Qnty"
        Me.ColumnHeader6.Width = 56
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Area"
        Me.ColumnHeader14.Width = 63
        '
        'panelprint
        '
        Me.panelprint.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.panelprint.Controls.Add(Me.CheckBox9)
        Me.panelprint.Controls.Add(Me.CheckBox7)
        Me.panelprint.Controls.Add(Me.RadioButton6)
        Me.panelprint.Controls.Add(Me.RadioButton3)
        Me.panelprint.Controls.Add(Me.Button11)
        Me.panelprint.Controls.Add(Me.Button12)
        Me.panelprint.Controls.Add(Me.Label23)
        Me.panelprint.Controls.Add(Me.cmbchallan)
        Me.panelprint.Controls.Add(Me.Label24)
        Me.panelprint.Controls.Add(Me.cmbid)
        Me.panelprint.Location = New System.Drawing.Point(8, 28)
        Me.panelprint.Name = "panelprint"
        Me.panelprint.Size = New System.Drawing.Size(228, 158)
        Me.panelprint.TabIndex = 139
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox9.Location = New System.Drawing.Point(7, 21)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(61, 17)
        Me.CheckBox9.TabIndex = 69
        Me.CheckBox9.Text = "HINDI"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Checked = True
        Me.CheckBox7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox7.Location = New System.Drawing.Point(77, 19)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(94, 17)
        Me.CheckBox7.TabIndex = 68
        Me.CheckBox7.Text = "Shade Wise"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(122, 3)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(82, 17)
        Me.RadioButton6.TabIndex = 15
        Me.RadioButton6.Text = "Order Sheet"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(6, 3)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(79, 17)
        Me.RadioButton3.TabIndex = 14
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Issue Order"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(123, 111)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(75, 23)
        Me.Button11.TabIndex = 11
        Me.Button11.Text = "Cancel"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(26, 111)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(75, 23)
        Me.Button12.TabIndex = 10
        Me.Button12.Text = "Print"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(9, 77)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 13)
        Me.Label23.TabIndex = 9
        Me.Label23.Text = "Slip No"
        '
        'cmbchallan
        '
        Me.cmbchallan.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbchallan.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbchallan.FormattingEnabled = True
        Me.cmbchallan.Location = New System.Drawing.Point(57, 74)
        Me.cmbchallan.Name = "cmbchallan"
        Me.cmbchallan.Size = New System.Drawing.Size(121, 21)
        Me.cmbchallan.TabIndex = 8
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(5, 41)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(47, 13)
        Me.Label24.TabIndex = 7
        Me.Label24.Text = "Cont.Id :"
        '
        'cmbid
        '
        Me.cmbid.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbid.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbid.FormattingEnabled = True
        Me.cmbid.Location = New System.Drawing.Point(57, 38)
        Me.cmbid.Name = "cmbid"
        Me.cmbid.Size = New System.Drawing.Size(160, 21)
        Me.cmbid.TabIndex = 6
        '
        'listGuchhiHidden
        '
        Me.listGuchhiHidden.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13})
        Me.listGuchhiHidden.FullRowSelect = True
        Me.listGuchhiHidden.GridLines = True
        Me.listGuchhiHidden.Location = New System.Drawing.Point(150, 10)
        Me.listGuchhiHidden.MultiSelect = False
        Me.listGuchhiHidden.Name = "listGuchhiHidden"
        Me.listGuchhiHidden.Size = New System.Drawing.Size(632, 141)
        Me.listGuchhiHidden.TabIndex = 0
        Me.listGuchhiHidden.UseCompatibleStateImageBehavior = False
        Me.listGuchhiHidden.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Material"
        Me.ColumnHeader7.Width = 127
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Sub Material"
        Me.ColumnHeader8.Width = 56
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Rate"
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Carpetno"
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "cid"
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Slip No"
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "osno"
        '
        'list
        '
        Me.list.CheckBoxes = True
        Me.list.Dock = System.Windows.Forms.DockStyle.Fill
        Me.list.FullRowSelect = True
        Me.list.GridLines = True
        Me.list.Location = New System.Drawing.Point(0, 0)
        Me.list.Name = "list"
        Me.list.Size = New System.Drawing.Size(840, 206)
        Me.list.TabIndex = 0
        Me.list.UseCompatibleStateImageBehavior = False
        Me.list.View = System.Windows.Forms.View.Details
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.LightSlateGray
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.txtcolorchg)
        Me.Panel7.Controls.Add(Me.Label29)
        Me.Panel7.Controls.Add(Me.txtqltchng)
        Me.Panel7.Controls.Add(Me.Label19)
        Me.Panel7.Controls.Add(Me.txtdsgnchng)
        Me.Panel7.Controls.Add(Me.Label18)
        Me.Panel7.Controls.Add(Me.txtComission)
        Me.Panel7.Controls.Add(Me.txtquantity)
        Me.Panel7.Controls.Add(Me.Label14)
        Me.Panel7.Controls.Add(Me.Label17)
        Me.Panel7.Controls.Add(Me.txtrate)
        Me.Panel7.Controls.Add(Me.Label10)
        Me.Panel7.Controls.Add(Me.txtissuesize)
        Me.Panel7.Controls.Add(Me.Label9)
        Me.Panel7.Controls.Add(Me.txtmastersize)
        Me.Panel7.Controls.Add(Me.Label8)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 140)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(842, 43)
        Me.Panel7.TabIndex = 5
        '
        'txtcolorchg
        '
        Me.txtcolorchg.Location = New System.Drawing.Point(901, 21)
        Me.txtcolorchg.Name = "txtcolorchg"
        Me.txtcolorchg.Size = New System.Drawing.Size(100, 20)
        Me.txtcolorchg.TabIndex = 61
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label29.Location = New System.Drawing.Point(913, 5)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(43, 13)
        Me.Label29.TabIndex = 62
        Me.Label29.Text = "Colour"
        '
        'txtqltchng
        '
        Me.txtqltchng.Location = New System.Drawing.Point(799, 0)
        Me.txtqltchng.Name = "txtqltchng"
        Me.txtqltchng.Size = New System.Drawing.Size(100, 20)
        Me.txtqltchng.TabIndex = 5
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label19.Location = New System.Drawing.Point(748, 2)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(46, 13)
        Me.Label19.TabIndex = 60
        Me.Label19.Text = "Quailty"
        '
        'txtdsgnchng
        '
        Me.txtdsgnchng.Location = New System.Drawing.Point(799, 21)
        Me.txtdsgnchng.Name = "txtdsgnchng"
        Me.txtdsgnchng.Size = New System.Drawing.Size(100, 20)
        Me.txtdsgnchng.TabIndex = 6
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label18.Location = New System.Drawing.Point(749, 23)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(46, 13)
        Me.Label18.TabIndex = 58
        Me.Label18.Text = "Design"
        '
        'txtComission
        '
        Me.txtComission.Location = New System.Drawing.Point(692, 10)
        Me.txtComission.Name = "txtComission"
        Me.txtComission.Size = New System.Drawing.Size(51, 20)
        Me.txtComission.TabIndex = 4
        Me.txtComission.Text = "0.00"
        '
        'txtquantity
        '
        Me.txtquantity.Location = New System.Drawing.Point(62, 10)
        Me.txtquantity.Name = "txtquantity"
        Me.txtquantity.Size = New System.Drawing.Size(82, 20)
        Me.txtquantity.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(2, 13)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(54, 13)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "Quantity"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(626, 13)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(60, 13)
        Me.Label17.TabIndex = 22
        Me.Label17.Text = "Incentive"
        '
        'txtrate
        '
        Me.txtrate.Location = New System.Drawing.Point(570, 10)
        Me.txtrate.Name = "txtrate"
        Me.txtrate.Size = New System.Drawing.Size(55, 20)
        Me.txtrate.TabIndex = 3
        Me.txtrate.Text = "0.00"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(476, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Weaving Rate"
        '
        'txtissuesize
        '
        Me.txtissuesize.Location = New System.Drawing.Point(392, 10)
        Me.txtissuesize.Name = "txtissuesize"
        Me.txtissuesize.Size = New System.Drawing.Size(82, 20)
        Me.txtissuesize.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(323, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Issue Size"
        '
        'txtmastersize
        '
        Me.txtmastersize.Location = New System.Drawing.Point(239, 10)
        Me.txtmastersize.Name = "txtmastersize"
        Me.txtmastersize.ReadOnly = True
        Me.txtmastersize.Size = New System.Drawing.Size(82, 20)
        Me.txtmastersize.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(147, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Standard Size"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.LightSlateGray
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.CheckBox8)
        Me.Panel6.Controls.Add(Me.CheckBox6)
        Me.Panel6.Controls.Add(Me.CheckBox5)
        Me.Panel6.Controls.Add(Me.CheckBox3)
        Me.Panel6.Controls.Add(Me.TextBox1)
        Me.Panel6.Controls.Add(Me.Label32)
        Me.Panel6.Controls.Add(Me.CheckBox4)
        Me.Panel6.Controls.Add(Me.txtLcno)
        Me.Panel6.Controls.Add(Me.Label27)
        Me.Panel6.Controls.Add(Me.txtBaleNo)
        Me.Panel6.Controls.Add(Me.Label28)
        Me.Panel6.Controls.Add(Me.Label25)
        Me.Panel6.Controls.Add(Me.ComboBox1)
        Me.Panel6.Controls.Add(Me.txtSubJobOrder)
        Me.Panel6.Controls.Add(Me.cbSubJobOrder)
        Me.Panel6.Controls.Add(Me.GroupBox3)
        Me.Panel6.Controls.Add(Me.Label20)
        Me.Panel6.Controls.Add(Me.shtby)
        Me.Panel6.Controls.Add(Me.txtddt)
        Me.Panel6.Controls.Add(Me.txtdt)
        Me.Panel6.Controls.Add(Me.txtId)
        Me.Panel6.Controls.Add(Me.Label3)
        Me.Panel6.Controls.Add(Me.btnadd)
        Me.Panel6.Controls.Add(Me.GroupBox2)
        Me.Panel6.Controls.Add(Me.txtSlipNo)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.lblOsNo)
        Me.Panel6.Controls.Add(Me.txtordersheet)
        Me.Panel6.Controls.Add(Me.GroupBox1)
        Me.Panel6.Controls.Add(Me.ddat)
        Me.Panel6.Controls.Add(Me.Label5)
        Me.Panel6.Controls.Add(Me.dt)
        Me.Panel6.Controls.Add(Me.Label4)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 31)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(842, 109)
        Me.Panel6.TabIndex = 4
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox8.Location = New System.Drawing.Point(48, 65)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(126, 17)
        Me.CheckBox8.TabIndex = 68
        Me.CheckBox8.Text = "Check Ord.Status"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox6.Location = New System.Drawing.Point(716, 87)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(148, 17)
        Me.CheckBox6.TabIndex = 67
        Me.CheckBox6.Text = "Show Max.Prod.Cont."
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox5.ForeColor = System.Drawing.Color.LemonChiffon
        Me.CheckBox5.Location = New System.Drawing.Point(716, 67)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(82, 17)
        Me.CheckBox5.TabIndex = 66
        Me.CheckBox5.Text = "By Design"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.Color.LemonChiffon
        Me.CheckBox3.Location = New System.Drawing.Point(716, 47)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(79, 17)
        Me.CheckBox3.TabIndex = 10
        Me.CheckBox3.Text = "By Colour"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(523, 49)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(44, 20)
        Me.TextBox1.TabIndex = 63
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(483, 51)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(33, 13)
        Me.Label32.TabIndex = 64
        Me.Label32.Text = "days"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Enabled = False
        Me.CheckBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox4.Location = New System.Drawing.Point(6, 65)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox4.TabIndex = 9
        Me.CheckBox4.Text = "Carpet No Wise"
        Me.CheckBox4.UseVisualStyleBackColor = True
        Me.CheckBox4.Visible = False
        '
        'txtLcno
        '
        Me.txtLcno.Location = New System.Drawing.Point(227, 82)
        Me.txtLcno.Name = "txtLcno"
        Me.txtLcno.Size = New System.Drawing.Size(82, 20)
        Me.txtLcno.TabIndex = 55
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(180, 85)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(46, 13)
        Me.Label27.TabIndex = 56
        Me.Label27.Text = "L C No"
        '
        'txtBaleNo
        '
        Me.txtBaleNo.Location = New System.Drawing.Point(76, 82)
        Me.txtBaleNo.Name = "txtBaleNo"
        Me.txtBaleNo.Size = New System.Drawing.Size(100, 20)
        Me.txtBaleNo.TabIndex = 53
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(2, 85)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(68, 13)
        Me.Label28.TabIndex = 54
        Me.Label28.Text = "Carpet No."
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(727, 1)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(73, 13)
        Me.Label25.TabIndex = 52
        Me.Label25.Text = "Select Add."
        '
        'ComboBox1
        '
        Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(716, 20)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(101, 23)
        Me.ComboBox1.TabIndex = 51
        '
        'txtSubJobOrder
        '
        Me.txtSubJobOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubJobOrder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtSubJobOrder.Location = New System.Drawing.Point(220, 19)
        Me.txtSubJobOrder.Name = "txtSubJobOrder"
        Me.txtSubJobOrder.Size = New System.Drawing.Size(131, 22)
        Me.txtSubJobOrder.TabIndex = 49
        '
        'cbSubJobOrder
        '
        Me.cbSubJobOrder.AutoSize = True
        Me.cbSubJobOrder.BackColor = System.Drawing.Color.Transparent
        Me.cbSubJobOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSubJobOrder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cbSubJobOrder.Location = New System.Drawing.Point(223, 0)
        Me.cbSubJobOrder.Name = "cbSubJobOrder"
        Me.cbSubJobOrder.Size = New System.Drawing.Size(134, 17)
        Me.cbSubJobOrder.TabIndex = 48
        Me.cbSubJobOrder.Text = "Trasfer Purja Order"
        Me.cbSubJobOrder.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBox1)
        Me.GroupBox3.Location = New System.Drawing.Point(4, -4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(196, 36)
        Me.GroupBox3.TabIndex = 26
        Me.GroupBox3.TabStop = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox1.Location = New System.Drawing.Point(12, 14)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(142, 17)
        Me.CheckBox1.TabIndex = 8
        Me.CheckBox1.Text = "Cm To Ft./ Ft To Cm"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(315, 80)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(55, 13)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "Short By"
        '
        'shtby
        '
        Me.shtby.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.shtby.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.shtby.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shtby.FormattingEnabled = True
        Me.shtby.Items.AddRange(New Object() {"Quality", "Design", "SKU"})
        Me.shtby.Location = New System.Drawing.Point(373, 73)
        Me.shtby.Name = "shtby"
        Me.shtby.Size = New System.Drawing.Size(84, 24)
        Me.shtby.TabIndex = 25
        Me.shtby.Text = "Quality"
        '
        'txtddt
        '
        Me.txtddt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtddt.Location = New System.Drawing.Point(617, 48)
        Me.txtddt.Name = "txtddt"
        Me.txtddt.Size = New System.Drawing.Size(90, 21)
        Me.txtddt.TabIndex = 7
        Me.txtddt.Visible = False
        '
        'txtdt
        '
        Me.txtdt.Location = New System.Drawing.Point(373, 47)
        Me.txtdt.Name = "txtdt"
        Me.txtdt.Size = New System.Drawing.Size(98, 20)
        Me.txtdt.TabIndex = 6
        Me.txtdt.Visible = False
        '
        'txtId
        '
        Me.txtId.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtId.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtId.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtId.FormattingEnabled = True
        Me.txtId.Location = New System.Drawing.Point(523, 20)
        Me.txtId.Name = "txtId"
        Me.txtId.Size = New System.Drawing.Size(184, 23)
        Me.txtId.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(537, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Issue To Weaver/Cont."
        '
        'btnadd
        '
        Me.btnadd.BackColor = System.Drawing.Color.MediumPurple
        Me.btnadd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnadd.Location = New System.Drawing.Point(215, 49)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(104, 25)
        Me.btnadd.TabIndex = 5
        Me.btnadd.Text = "Add For Issue"
        Me.btnadd.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblBuyerCode)
        Me.GroupBox2.Controls.Add(Me.lblPoNo)
        Me.GroupBox2.Controls.Add(Me.lblOrderDate)
        Me.GroupBox2.Location = New System.Drawing.Point(875, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(189, 93)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        '
        'lblBuyerCode
        '
        Me.lblBuyerCode.AutoSize = True
        Me.lblBuyerCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuyerCode.ForeColor = System.Drawing.Color.White
        Me.lblBuyerCode.Location = New System.Drawing.Point(6, 41)
        Me.lblBuyerCode.Name = "lblBuyerCode"
        Me.lblBuyerCode.Size = New System.Drawing.Size(84, 13)
        Me.lblBuyerCode.TabIndex = 16
        Me.lblBuyerCode.Text = "Buyer Code : "
        '
        'lblPoNo
        '
        Me.lblPoNo.AutoSize = True
        Me.lblPoNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoNo.ForeColor = System.Drawing.Color.White
        Me.lblPoNo.Location = New System.Drawing.Point(7, 12)
        Me.lblPoNo.Name = "lblPoNo"
        Me.lblPoNo.Size = New System.Drawing.Size(68, 13)
        Me.lblPoNo.TabIndex = 15
        Me.lblPoNo.Text = "P. O. No. :"
        '
        'lblOrderDate
        '
        Me.lblOrderDate.AutoSize = True
        Me.lblOrderDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderDate.ForeColor = System.Drawing.Color.White
        Me.lblOrderDate.Location = New System.Drawing.Point(7, 73)
        Me.lblOrderDate.Name = "lblOrderDate"
        Me.lblOrderDate.Size = New System.Drawing.Size(77, 13)
        Me.lblOrderDate.TabIndex = 17
        Me.lblOrderDate.Text = "Order Date :"
        '
        'txtSlipNo
        '
        Me.txtSlipNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSlipNo.Location = New System.Drawing.Point(373, 18)
        Me.txtSlipNo.Name = "txtSlipNo"
        Me.txtSlipNo.Size = New System.Drawing.Size(98, 22)
        Me.txtSlipNo.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(400, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Purja No"
        '
        'lblOsNo
        '
        Me.lblOsNo.AutoSize = True
        Me.lblOsNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOsNo.ForeColor = System.Drawing.Color.White
        Me.lblOsNo.Location = New System.Drawing.Point(461, 77)
        Me.lblOsNo.Name = "lblOsNo"
        Me.lblOsNo.Size = New System.Drawing.Size(58, 13)
        Me.lblOsNo.TabIndex = 11
        Me.lblOsNo.Text = "Order No"
        '
        'txtordersheet
        '
        Me.txtordersheet.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtordersheet.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtordersheet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtordersheet.FormattingEnabled = True
        Me.txtordersheet.Location = New System.Drawing.Point(523, 73)
        Me.txtordersheet.Name = "txtordersheet"
        Me.txtordersheet.Size = New System.Drawing.Size(184, 24)
        Me.txtordersheet.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton7)
        Me.GroupBox1.Controls.Add(Me.rdbtnNew)
        Me.GroupBox1.Controls.Add(Me.rdbtnAd)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 34)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(196, 29)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton7.ForeColor = System.Drawing.Color.Khaki
        Me.RadioButton7.Location = New System.Drawing.Point(97, 8)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(81, 17)
        Me.RadioButton7.TabIndex = 2
        Me.RadioButton7.Text = "No Check"
        Me.RadioButton7.UseVisualStyleBackColor = False
        '
        'rdbtnNew
        '
        Me.rdbtnNew.AutoSize = True
        Me.rdbtnNew.Checked = True
        Me.rdbtnNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbtnNew.ForeColor = System.Drawing.Color.Khaki
        Me.rdbtnNew.Location = New System.Drawing.Point(6, 8)
        Me.rdbtnNew.Name = "rdbtnNew"
        Me.rdbtnNew.Size = New System.Drawing.Size(93, 17)
        Me.rdbtnNew.TabIndex = 0
        Me.rdbtnNew.TabStop = True
        Me.rdbtnNew.Text = "Check C.No"
        Me.rdbtnNew.UseVisualStyleBackColor = False
        '
        'rdbtnAd
        '
        Me.rdbtnAd.AutoSize = True
        Me.rdbtnAd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbtnAd.ForeColor = System.Drawing.Color.Khaki
        Me.rdbtnAd.Location = New System.Drawing.Point(12, 37)
        Me.rdbtnAd.Name = "rdbtnAd"
        Me.rdbtnAd.Size = New System.Drawing.Size(173, 17)
        Me.rdbtnAd.TabIndex = 1
        Me.rdbtnAd.Text = "Add To Existing Issue Slip"
        Me.rdbtnAd.UseVisualStyleBackColor = False
        '
        'ddat
        '
        Me.ddat.CustomFormat = "dd/MM/yyyy"
        Me.ddat.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ddat.Location = New System.Drawing.Point(620, 49)
        Me.ddat.Name = "ddat"
        Me.ddat.Size = New System.Drawing.Size(87, 20)
        Me.ddat.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(569, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Del. Dt."
        '
        'dt
        '
        Me.dt.CustomFormat = "dd/MM/yyyy"
        Me.dt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dt.Location = New System.Drawing.Point(373, 47)
        Me.dt.Name = "dt"
        Me.dt.Size = New System.Drawing.Size(98, 20)
        Me.dt.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(333, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Date"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.LightSlateGray
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Button14)
        Me.Panel5.Controls.Add(Me.Button10)
        Me.Panel5.Controls.Add(Me.Button9)
        Me.Panel5.Controls.Add(Me.Button8)
        Me.Panel5.Controls.Add(Me.Button7)
        Me.Panel5.Controls.Add(Me.Button6)
        Me.Panel5.Controls.Add(Me.Button3)
        Me.Panel5.Controls.Add(Me.btnupdate)
        Me.Panel5.Controls.Add(Me.btnCancellation)
        Me.Panel5.Controls.Add(Me.Panel15)
        Me.Panel5.Controls.Add(Me.btnPrint)
        Me.Panel5.Controls.Add(Me.Button2)
        Me.Panel5.Controls.Add(Me.Button1)
        Me.Panel5.Controls.Add(Me.Panel10)
        Me.Panel5.Controls.Add(Me.Panel9)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 464)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(842, 68)
        Me.Panel5.TabIndex = 3
        '
        'Button14
        '
        Me.Button14.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Button14.Location = New System.Drawing.Point(646, 19)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(78, 33)
        Me.Button14.TabIndex = 69
        Me.Button14.Text = "Order/Mat."
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Button10.Location = New System.Drawing.Point(568, 19)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(78, 33)
        Me.Button10.TabIndex = 7
        Me.Button10.Text = "Data Entry"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Button9.Location = New System.Drawing.Point(490, 19)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(78, 33)
        Me.Button9.TabIndex = 68
        Me.Button9.Text = "Setup"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Button8.Location = New System.Drawing.Point(412, 19)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(78, 33)
        Me.Button8.TabIndex = 67
        Me.Button8.Text = "Report"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Button7.Location = New System.Drawing.Point(334, 19)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(78, 33)
        Me.Button7.TabIndex = 66
        Me.Button7.Text = "Issue Mat."
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Button6.Location = New System.Drawing.Point(247, 19)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(87, 33)
        Me.Button6.TabIndex = 65
        Me.Button6.Text = "Order Sheet"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button3.Location = New System.Drawing.Point(166, 19)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(81, 33)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Issued Report"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'btnupdate
        '
        Me.btnupdate.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnupdate.Enabled = False
        Me.btnupdate.Location = New System.Drawing.Point(633, 19)
        Me.btnupdate.Name = "btnupdate"
        Me.btnupdate.Size = New System.Drawing.Size(64, 33)
        Me.btnupdate.TabIndex = 2
        Me.btnupdate.Text = "Update"
        Me.btnupdate.UseVisualStyleBackColor = True
        '
        'btnCancellation
        '
        Me.btnCancellation.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCancellation.Location = New System.Drawing.Point(85, 19)
        Me.btnCancellation.Name = "btnCancellation"
        Me.btnCancellation.Size = New System.Drawing.Size(81, 33)
        Me.btnCancellation.TabIndex = 4
        Me.btnCancellation.Text = "&Cancellations"
        Me.btnCancellation.UseVisualStyleBackColor = True
        '
        'Panel15
        '
        Me.Panel15.Location = New System.Drawing.Point(85, 19)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(67, 33)
        Me.Panel15.TabIndex = 7
        '
        'btnPrint
        '
        Me.btnPrint.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnPrint.Location = New System.Drawing.Point(0, 19)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(85, 33)
        Me.btnPrint.TabIndex = 5
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(697, 19)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(58, 33)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "&Issue"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Location = New System.Drawing.Point(755, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(85, 33)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "&Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel10.Location = New System.Drawing.Point(0, 52)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(840, 14)
        Me.Panel10.TabIndex = 1
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.LightSlateGray
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(840, 19)
        Me.Panel9.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LightSlateGray
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.CheckBox11)
        Me.Panel3.Controls.Add(Me.CheckBox2)
        Me.Panel3.Controls.Add(Me.RadioButton4)
        Me.Panel3.Controls.Add(Me.rbPcs)
        Me.Panel3.Controls.Add(Me.Button4)
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.RadioButton5)
        Me.Panel3.Controls.Add(Me.btnShowId)
        Me.Panel3.Controls.Add(Me.RadioButton2)
        Me.Panel3.Controls.Add(Me.RadioButton1)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(842, 31)
        Me.Panel3.TabIndex = 2
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CheckBox11.Location = New System.Drawing.Point(839, 6)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(139, 17)
        Me.CheckBox11.TabIndex = 11
        Me.CheckBox11.Text = "Issue Without Order"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox2.Location = New System.Drawing.Point(529, 6)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(83, 17)
        Me.CheckBox2.TabIndex = 9
        Me.CheckBox2.Text = "Show ALL"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton4.ForeColor = System.Drawing.Color.LemonChiffon
        Me.RadioButton4.Location = New System.Drawing.Point(259, 6)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(50, 17)
        Me.RadioButton4.TabIndex = 6
        Me.RadioButton4.Text = "Inch"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'rbPcs
        '
        Me.rbPcs.AutoSize = True
        Me.rbPcs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPcs.ForeColor = System.Drawing.Color.LemonChiffon
        Me.rbPcs.Location = New System.Drawing.Point(315, 4)
        Me.rbPcs.Name = "rbPcs"
        Me.rbPcs.Size = New System.Drawing.Size(57, 17)
        Me.rbPcs.TabIndex = 1
        Me.rbPcs.Text = "Piece"
        Me.rbPcs.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(747, 2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(72, 22)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "&Refresh"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(636, 2)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(72, 22)
        Me.Button5.TabIndex = 1
        Me.Button5.Text = "&Size Seting"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton5.ForeColor = System.Drawing.Color.LemonChiffon
        Me.RadioButton5.Location = New System.Drawing.Point(202, 6)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(51, 17)
        Me.RadioButton5.TabIndex = 4
        Me.RadioButton5.Text = "Yard"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'btnShowId
        '
        Me.btnShowId.Location = New System.Drawing.Point(399, 3)
        Me.btnShowId.Name = "btnShowId"
        Me.btnShowId.Size = New System.Drawing.Size(112, 22)
        Me.btnShowId.TabIndex = 0
        Me.btnShowId.Text = "&Show ID/Rate Set"
        Me.btnShowId.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.Color.LemonChiffon
        Me.RadioButton2.Location = New System.Drawing.Point(150, 6)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(50, 17)
        Me.RadioButton2.TabIndex = 3
        Me.RadioButton2.Text = "Feet"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.ForeColor = System.Drawing.Color.LemonChiffon
        Me.RadioButton1.Location = New System.Drawing.Point(92, 6)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(57, 17)
        Me.RadioButton1.TabIndex = 2
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Meter"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(3, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Issue Order In"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Panel14)
        Me.Panel4.Controls.Add(Me.Panel13)
        Me.Panel4.Controls.Add(Me.Panel12)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(842, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(200, 532)
        Me.Panel4.TabIndex = 1
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.TabControl)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel14.Location = New System.Drawing.Point(0, 340)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(198, 190)
        Me.Panel14.TabIndex = 2
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.tabMaterials)
        Me.TabControl.Controls.Add(Me.tabGucchi)
        Me.TabControl.Controls.Add(Me.tabWeaversHistory)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.HotTrack = True
        Me.TabControl.Location = New System.Drawing.Point(0, 0)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(196, 188)
        Me.TabControl.TabIndex = 0
        '
        'tabMaterials
        '
        Me.tabMaterials.BackColor = System.Drawing.Color.Gray
        Me.tabMaterials.Controls.Add(Me.listMaterials)
        Me.tabMaterials.Controls.Add(Me.Panel16)
        Me.tabMaterials.Location = New System.Drawing.Point(4, 22)
        Me.tabMaterials.Name = "tabMaterials"
        Me.tabMaterials.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMaterials.Size = New System.Drawing.Size(188, 162)
        Me.tabMaterials.TabIndex = 0
        Me.tabMaterials.Text = "Materials"
        '
        'listMaterials
        '
        Me.listMaterials.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.listMaterials.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listMaterials.FullRowSelect = True
        Me.listMaterials.GridLines = True
        Me.listMaterials.Location = New System.Drawing.Point(3, 3)
        Me.listMaterials.MultiSelect = False
        Me.listMaterials.Name = "listMaterials"
        Me.listMaterials.Size = New System.Drawing.Size(182, 130)
        Me.listMaterials.TabIndex = 0
        Me.listMaterials.UseCompatibleStateImageBehavior = False
        Me.listMaterials.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Material"
        Me.ColumnHeader1.Width = 125
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Quantity"
        Me.ColumnHeader2.Width = 65
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.cbShowDetails)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel16.Location = New System.Drawing.Point(3, 133)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(182, 26)
        Me.Panel16.TabIndex = 1
        '
        'cbShowDetails
        '
        Me.cbShowDetails.AutoSize = True
        Me.cbShowDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbShowDetails.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cbShowDetails.Location = New System.Drawing.Point(3, 6)
        Me.cbShowDetails.Name = "cbShowDetails"
        Me.cbShowDetails.Size = New System.Drawing.Size(100, 17)
        Me.cbShowDetails.TabIndex = 0
        Me.cbShowDetails.Text = "Show Det&ails"
        Me.cbShowDetails.UseVisualStyleBackColor = True
        '
        'tabGucchi
        '
        Me.tabGucchi.BackColor = System.Drawing.Color.Gray
        Me.tabGucchi.Controls.Add(Me.listGucchi)
        Me.tabGucchi.Controls.Add(Me.Panel18)
        Me.tabGucchi.Controls.Add(Me.Panel17)
        Me.tabGucchi.Location = New System.Drawing.Point(4, 22)
        Me.tabGucchi.Name = "tabGucchi"
        Me.tabGucchi.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGucchi.Size = New System.Drawing.Size(188, 162)
        Me.tabGucchi.TabIndex = 1
        Me.tabGucchi.Text = "Gucchi"
        '
        'listGucchi
        '
        Me.listGucchi.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.listGucchi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listGucchi.FullRowSelect = True
        Me.listGucchi.GridLines = True
        Me.listGucchi.Location = New System.Drawing.Point(3, 31)
        Me.listGucchi.MultiSelect = False
        Me.listGucchi.Name = "listGucchi"
        Me.listGucchi.Size = New System.Drawing.Size(182, 100)
        Me.listGucchi.TabIndex = 2
        Me.listGucchi.UseCompatibleStateImageBehavior = False
        Me.listGucchi.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Material"
        Me.ColumnHeader3.Width = 127
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Rate"
        Me.ColumnHeader4.Width = 56
        '
        'Panel18
        '
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.btnValidate)
        Me.Panel18.Controls.Add(Me.txtGucchiRate)
        Me.Panel18.Controls.Add(Me.Label16)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel18.Location = New System.Drawing.Point(3, 131)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(182, 28)
        Me.Panel18.TabIndex = 1
        '
        'btnValidate
        '
        Me.btnValidate.Location = New System.Drawing.Point(123, 2)
        Me.btnValidate.Name = "btnValidate"
        Me.btnValidate.Size = New System.Drawing.Size(70, 21)
        Me.btnValidate.TabIndex = 8
        Me.btnValidate.Text = "&Validate"
        Me.btnValidate.UseVisualStyleBackColor = True
        '
        'txtGucchiRate
        '
        Me.txtGucchiRate.Location = New System.Drawing.Point(44, 3)
        Me.txtGucchiRate.Name = "txtGucchiRate"
        Me.txtGucchiRate.Size = New System.Drawing.Size(58, 20)
        Me.txtGucchiRate.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(4, 6)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Rate"
        '
        'Panel17
        '
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.txtTotalRate)
        Me.Panel17.Controls.Add(Me.Label15)
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel17.Location = New System.Drawing.Point(3, 3)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(182, 28)
        Me.Panel17.TabIndex = 0
        '
        'txtTotalRate
        '
        Me.txtTotalRate.Location = New System.Drawing.Point(77, 3)
        Me.txtTotalRate.Name = "txtTotalRate"
        Me.txtTotalRate.Size = New System.Drawing.Size(100, 20)
        Me.txtTotalRate.TabIndex = 1
        Me.txtTotalRate.Text = "0.00"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(4, 6)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(67, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Total Rate"
        '
        'tabWeaversHistory
        '
        Me.tabWeaversHistory.BackColor = System.Drawing.Color.Gray
        Me.tabWeaversHistory.Location = New System.Drawing.Point(4, 22)
        Me.tabWeaversHistory.Name = "tabWeaversHistory"
        Me.tabWeaversHistory.Size = New System.Drawing.Size(188, 162)
        Me.tabWeaversHistory.TabIndex = 2
        Me.tabWeaversHistory.Text = "Weaver History"
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.Button19)
        Me.Panel13.Controls.Add(Me.btnfulldetails)
        Me.Panel13.Controls.Add(Me.lblContact)
        Me.Panel13.Controls.Add(Me.lblAddrss)
        Me.Panel13.Controls.Add(Me.lblName)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel13.Location = New System.Drawing.Point(0, 182)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(198, 158)
        Me.Panel13.TabIndex = 1
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(-2, 122)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(20, 22)
        Me.Button19.TabIndex = 53
        Me.Button19.Text = ">"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'btnfulldetails
        '
        Me.btnfulldetails.Location = New System.Drawing.Point(69, 137)
        Me.btnfulldetails.Name = "btnfulldetails"
        Me.btnfulldetails.Size = New System.Drawing.Size(106, 20)
        Me.btnfulldetails.TabIndex = 0
        Me.btnfulldetails.Text = "Show Full Details"
        Me.btnfulldetails.UseVisualStyleBackColor = True
        '
        'lblContact
        '
        Me.lblContact.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblContact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContact.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblContact.Location = New System.Drawing.Point(0, 91)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(196, 22)
        Me.lblContact.TabIndex = 21
        Me.lblContact.Text = "Contact :"
        Me.lblContact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAddrss
        '
        Me.lblAddrss.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAddrss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddrss.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblAddrss.Location = New System.Drawing.Point(0, 22)
        Me.lblAddrss.Name = "lblAddrss"
        Me.lblAddrss.Size = New System.Drawing.Size(196, 69)
        Me.lblAddrss.TabIndex = 20
        Me.lblAddrss.Text = "O.S. Detail"
        '
        'lblName
        '
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblName.Location = New System.Drawing.Point(0, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(196, 22)
        Me.lblName.TabIndex = 19
        Me.lblName.Text = "Name :"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.TabControl1)
        Me.Panel12.Controls.Add(Me.PictureBox1)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel12.Location = New System.Drawing.Point(0, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(198, 182)
        Me.Panel12.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(2, 1)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(187, 181)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Gray
        Me.TabPage1.Controls.Add(Me.PictureBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(179, 155)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "C.Image"
        '
        'PictureBox2
        '
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(173, 149)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Gray
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(179, 155)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Contractor Image"
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(196, 180)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.head_blue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1044, 40)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Georgia", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Indigo
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1042, 38)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Issue Order"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Issueorder2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1044, 574)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Issueorder"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "sss"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Pnlissuorder.ResumeLayout(False)
        Me.Pnlissuorder.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.panelprint.ResumeLayout(False)
        Me.panelprint.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.TabControl.ResumeLayout(False)
        Me.tabMaterials.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.tabGucchi.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
