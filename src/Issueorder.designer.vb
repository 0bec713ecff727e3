Partial Class Issueorder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Issueorder))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.panelprint = New System.Windows.Forms.Panel()
        Me.cmbid = New System.Windows.Forms.ComboBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmbchallan = New System.Windows.Forms.ComboBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.txtexp = New System.Windows.Forms.TextBox()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.Pnlissuorder = New System.Windows.Forms.Panel()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.txtratt = New System.Windows.Forms.TextBox()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.cmbtyp = New System.Windows.Forms.ComboBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txttharra = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.txttharrarat = New System.Windows.Forms.TextBox()
        Me.cmbthrra = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.txtwoolrat = New System.Windows.Forms.TextBox()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.txttanirat = New System.Windows.Forms.TextBox()
        Me.txttani = New System.Windows.Forms.TextBox()
        Me.txtlachhirat = New System.Windows.Forms.TextBox()
        Me.txtlachhi = New System.Windows.Forms.TextBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.cmbtani = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.cmbsubmaterial2 = New System.Windows.Forms.ComboBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.txtwool = New System.Windows.Forms.TextBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cmblucchi = New System.Windows.Forms.ComboBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.txtmatrat = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.cmbmaterial = New System.Windows.Forms.ComboBox()
        Me.txtqnty = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.cmbsubmaterial = New System.Windows.Forms.ComboBox()
        Me.btnsav = New System.Windows.Forms.Button()
        Me.cmbmapsiz = New System.Windows.Forms.ComboBox()
        Me.txtsize = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtremarks = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtdesign = New System.Windows.Forms.ComboBox()
        Me.txtordersheet2 = New System.Windows.Forms.ComboBox()
        Me.txtbuyercode = New System.Windows.Forms.ComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.txtSlipNo2 = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtid2 = New System.Windows.Forms.ComboBox()
        Me.endbal = New System.Windows.Forms.TextBox()
        Me.txtWeft = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtshape = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtcolor = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtquality = New System.Windows.Forms.ComboBox()
        Me.cmbprodmangr = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtdd = New System.Windows.Forms.DateTimePicker()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtdate = New System.Windows.Forms.DateTimePicker()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.ocomp = New System.Windows.Forms.DateTimePicker()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.ostart = New System.Windows.Forms.DateTimePicker()
        Me.txtWarp = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtpht = New System.Windows.Forms.TextBox()
        Me.txtweight = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txttno = New System.Windows.Forms.TextBox()
        Me.txtply = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.strtbal = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtmapsad = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtpattboli = New System.Windows.Forms.ComboBox()
        Me.txtqunt = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtgrswt = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblInvoice = New System.Windows.Forms.Label()
        Me.txtinvoice = New System.Windows.Forms.TextBox()
        Me.chk_matret = New System.Windows.Forms.CheckBox()
        Me.chkmatsetg = New System.Windows.Forms.CheckBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.RadioButton()
        Me.CheckBox3 = New System.Windows.Forms.RadioButton()
        Me.Button4 = New System.Windows.Forms.Button()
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
        Me.Button32 = New System.Windows.Forms.Button()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.rbPcs = New System.Windows.Forms.RadioButton()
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
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.cbShowDetails = New System.Windows.Forms.CheckBox()
        Me.listMaterials = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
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
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.btnfulldetails = New System.Windows.Forms.Button()
        Me.lblContact = New System.Windows.Forms.Label()
        Me.lblAddrss = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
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
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.ListView1save = New System.Windows.Forms.ListView()
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Rate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Txttotissu = New System.Windows.Forms.TextBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.txtnam = New System.Windows.Forms.ComboBox()
        Me.txtslp = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.chgsiz = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lenth = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.datfrom = New System.Windows.Forms.TextBox()
        Me.datto = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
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
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.listGuchhiHidden = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.list = New System.Windows.Forms.ListView()
        Me.List1 = New System.Windows.Forms.ListView()
        Me.Panel2.SuspendLayout()
        Me.panelprint.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.Pnlissuorder.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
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
        Me.Panel12.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.panelprint)
        Me.Panel2.Controls.Add(Me.Pnlissuorder)
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Panel7)
        Me.Panel2.Controls.Add(Me.Panel8)
        Me.Panel2.Controls.Add(Me.List1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1044, 574)
        Me.Panel2.TabIndex = 1
        '
        'panelprint
        '
        Me.panelprint.BackColor = System.Drawing.Color.SeaGreen
        Me.panelprint.Controls.Add(Me.cmbid)
        Me.panelprint.Controls.Add(Me.GroupBox12)
        Me.panelprint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.panelprint.Location = New System.Drawing.Point(413, 301)
        Me.panelprint.Name = "panelprint"
        Me.panelprint.Size = New System.Drawing.Size(255, 165)
        Me.panelprint.TabIndex = 139
        '
        'cmbid
        '
        Me.cmbid.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbid.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbid.FormattingEnabled = True
        Me.cmbid.Location = New System.Drawing.Point(57, 38)
        Me.cmbid.Name = "cmbid"
        Me.cmbid.Size = New System.Drawing.Size(179, 21)
        Me.cmbid.TabIndex = 6
        '
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox12.Controls.Add(Me.Button12)
        Me.GroupBox12.Controls.Add(Me.Button11)
        Me.GroupBox12.Controls.Add(Me.CheckBox12)
        Me.GroupBox12.Controls.Add(Me.Label24)
        Me.GroupBox12.Controls.Add(Me.cmbchallan)
        Me.GroupBox12.Controls.Add(Me.Label77)
        Me.GroupBox12.Controls.Add(Me.txtexp)
        Me.GroupBox12.Controls.Add(Me.RadioButton6)
        Me.GroupBox12.Controls.Add(Me.RadioButton8)
        Me.GroupBox12.Controls.Add(Me.Label23)
        Me.GroupBox12.Controls.Add(Me.Label1)
        Me.GroupBox12.Controls.Add(Me.CheckBox7)
        Me.GroupBox12.Location = New System.Drawing.Point(9, 6)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(241, 152)
        Me.GroupBox12.TabIndex = 185
        Me.GroupBox12.TabStop = False
        '
        'Button12
        '
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(144, 97)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(75, 23)
        Me.Button12.TabIndex = 10
        Me.Button12.Text = "Print"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(15, 97)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(75, 23)
        Me.Button11.TabIndex = 11
        Me.Button11.Text = "Cancel"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Checked = True
        Me.CheckBox12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox12.ForeColor = System.Drawing.Color.Purple
        Me.CheckBox12.Location = New System.Drawing.Point(108, 132)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(120, 17)
        Me.CheckBox12.TabIndex = 191
        Me.CheckBox12.Text = "Yarn Requirment"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.ForeColor = System.Drawing.Color.Navy
        Me.Label24.Location = New System.Drawing.Point(85, 132)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(15, 13)
        Me.Label24.TabIndex = 190
        Me.Label24.Text = "%"
        '
        'cmbchallan
        '
        Me.cmbchallan.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbchallan.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbchallan.FormattingEnabled = True
        Me.cmbchallan.Location = New System.Drawing.Point(80, 64)
        Me.cmbchallan.Name = "cmbchallan"
        Me.cmbchallan.Size = New System.Drawing.Size(147, 21)
        Me.cmbchallan.TabIndex = 8
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.ForeColor = System.Drawing.Color.Navy
        Me.Label77.Location = New System.Drawing.Point(1, 132)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(53, 13)
        Me.Label77.TabIndex = 189
        Me.Label77.Text = "Expenses"
        '
        'txtexp
        '
        Me.txtexp.Location = New System.Drawing.Point(60, 129)
        Me.txtexp.Name = "txtexp"
        Me.txtexp.Size = New System.Drawing.Size(23, 20)
        Me.txtexp.TabIndex = 188
        Me.txtexp.Text = "0"
        Me.txtexp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Checked = True
        Me.RadioButton6.Location = New System.Drawing.Point(124, 10)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(109, 17)
        Me.RadioButton6.TabIndex = 186
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "Print Weaver A/C"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(14, 9)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(91, 17)
        Me.RadioButton8.TabIndex = 186
        Me.RadioButton8.Text = "Print Job Card"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Purple
        Me.Label23.Location = New System.Drawing.Point(5, 34)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(39, 13)
        Me.Label23.TabIndex = 186
        Me.Label23.Text = "Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(12, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 186
        Me.Label1.Text = "Slip No"
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox7.ForeColor = System.Drawing.Color.Purple
        Me.CheckBox7.Location = New System.Drawing.Point(88, 12)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(94, 17)
        Me.CheckBox7.TabIndex = 186
        Me.CheckBox7.Text = "Shade Wise"
        Me.CheckBox7.UseVisualStyleBackColor = True
        Me.CheckBox7.Visible = False
        '
        'Pnlissuorder
        '
        Me.Pnlissuorder.BackColor = System.Drawing.Color.Silver
        Me.Pnlissuorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnlissuorder.Controls.Add(Me.Label83)
        Me.Pnlissuorder.Controls.Add(Me.Label64)
        Me.Pnlissuorder.Controls.Add(Me.Label80)
        Me.Pnlissuorder.Controls.Add(Me.txtratt)
        Me.Pnlissuorder.Controls.Add(Me.Button34)
        Me.Pnlissuorder.Controls.Add(Me.Button33)
        Me.Pnlissuorder.Controls.Add(Me.Label79)
        Me.Pnlissuorder.Controls.Add(Me.cmbtyp)
        Me.Pnlissuorder.Controls.Add(Me.GroupBox11)
        Me.Pnlissuorder.Controls.Add(Me.Button26)
        Me.Pnlissuorder.Controls.Add(Me.Button25)
        Me.Pnlissuorder.Controls.Add(Me.Button21)
        Me.Pnlissuorder.Controls.Add(Me.Button16)
        Me.Pnlissuorder.Controls.Add(Me.GroupBox5)
        Me.Pnlissuorder.Controls.Add(Me.Button24)
        Me.Pnlissuorder.Controls.Add(Me.txtmatrat)
        Me.Pnlissuorder.Controls.Add(Me.Label65)
        Me.Pnlissuorder.Controls.Add(Me.Button20)
        Me.Pnlissuorder.Controls.Add(Me.TextBox3)
        Me.Pnlissuorder.Controls.Add(Me.Label66)
        Me.Pnlissuorder.Controls.Add(Me.cmbmaterial)
        Me.Pnlissuorder.Controls.Add(Me.txtqnty)
        Me.Pnlissuorder.Controls.Add(Me.Label67)
        Me.Pnlissuorder.Controls.Add(Me.Label68)
        Me.Pnlissuorder.Controls.Add(Me.Label69)
        Me.Pnlissuorder.Controls.Add(Me.cmbsubmaterial)
        Me.Pnlissuorder.Controls.Add(Me.btnsav)
        Me.Pnlissuorder.Controls.Add(Me.cmbmapsiz)
        Me.Pnlissuorder.Controls.Add(Me.txtsize)
        Me.Pnlissuorder.Controls.Add(Me.Label46)
        Me.Pnlissuorder.Controls.Add(Me.Label49)
        Me.Pnlissuorder.Controls.Add(Me.Button18)
        Me.Pnlissuorder.Controls.Add(Me.Label54)
        Me.Pnlissuorder.Controls.Add(Me.txtremarks)
        Me.Pnlissuorder.Controls.Add(Me.Label47)
        Me.Pnlissuorder.Controls.Add(Me.Label63)
        Me.Pnlissuorder.Controls.Add(Me.Label45)
        Me.Pnlissuorder.Controls.Add(Me.Label61)
        Me.Pnlissuorder.Controls.Add(Me.Label44)
        Me.Pnlissuorder.Controls.Add(Me.txtdesign)
        Me.Pnlissuorder.Controls.Add(Me.txtordersheet2)
        Me.Pnlissuorder.Controls.Add(Me.txtbuyercode)
        Me.Pnlissuorder.Controls.Add(Me.Label60)
        Me.Pnlissuorder.Controls.Add(Me.Button17)
        Me.Pnlissuorder.Controls.Add(Me.txtSlipNo2)
        Me.Pnlissuorder.Controls.Add(Me.Label59)
        Me.Pnlissuorder.Controls.Add(Me.Label58)
        Me.Pnlissuorder.Controls.Add(Me.txtid2)
        Me.Pnlissuorder.Controls.Add(Me.endbal)
        Me.Pnlissuorder.Controls.Add(Me.txtWeft)
        Me.Pnlissuorder.Controls.Add(Me.Label55)
        Me.Pnlissuorder.Controls.Add(Me.Label56)
        Me.Pnlissuorder.Controls.Add(Me.txtshape)
        Me.Pnlissuorder.Controls.Add(Me.Label41)
        Me.Pnlissuorder.Controls.Add(Me.txtcolor)
        Me.Pnlissuorder.Controls.Add(Me.Label42)
        Me.Pnlissuorder.Controls.Add(Me.txtquality)
        Me.Pnlissuorder.Controls.Add(Me.cmbprodmangr)
        Me.Pnlissuorder.Controls.Add(Me.Label39)
        Me.Pnlissuorder.Controls.Add(Me.Label40)
        Me.Pnlissuorder.Controls.Add(Me.Label37)
        Me.Pnlissuorder.Controls.Add(Me.txtdd)
        Me.Pnlissuorder.Controls.Add(Me.Label38)
        Me.Pnlissuorder.Controls.Add(Me.txtdate)
        Me.Pnlissuorder.Controls.Add(Me.Panel24)
        Me.Pnlissuorder.Controls.Add(Me.Label33)
        Me.Pnlissuorder.Controls.Add(Me.ocomp)
        Me.Pnlissuorder.Controls.Add(Me.Label36)
        Me.Pnlissuorder.Controls.Add(Me.ostart)
        Me.Pnlissuorder.Controls.Add(Me.txtWarp)
        Me.Pnlissuorder.Controls.Add(Me.Label57)
        Me.Pnlissuorder.Controls.Add(Me.txtpht)
        Me.Pnlissuorder.Controls.Add(Me.txtweight)
        Me.Pnlissuorder.Controls.Add(Me.Label52)
        Me.Pnlissuorder.Controls.Add(Me.txttno)
        Me.Pnlissuorder.Controls.Add(Me.txtply)
        Me.Pnlissuorder.Controls.Add(Me.Label48)
        Me.Pnlissuorder.Controls.Add(Me.Label50)
        Me.Pnlissuorder.Controls.Add(Me.strtbal)
        Me.Pnlissuorder.Controls.Add(Me.Label53)
        Me.Pnlissuorder.Controls.Add(Me.txtmapsad)
        Me.Pnlissuorder.Controls.Add(Me.Label51)
        Me.Pnlissuorder.Controls.Add(Me.txtpattboli)
        Me.Pnlissuorder.Controls.Add(Me.txtqunt)
        Me.Pnlissuorder.Controls.Add(Me.Label62)
        Me.Pnlissuorder.Controls.Add(Me.txtgrswt)
        Me.Pnlissuorder.Controls.Add(Me.GroupBox4)
        Me.Pnlissuorder.Controls.Add(Me.chk_matret)
        Me.Pnlissuorder.Controls.Add(Me.chkmatsetg)
        Me.Pnlissuorder.Location = New System.Drawing.Point(17, 27)
        Me.Pnlissuorder.Name = "Pnlissuorder"
        Me.Pnlissuorder.Size = New System.Drawing.Size(1161, 246)
        Me.Pnlissuorder.TabIndex = 162
        Me.Pnlissuorder.Visible = False
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.Purple
        Me.Label83.Location = New System.Drawing.Point(808, 85)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(31, 13)
        Me.Label83.TabIndex = 190
        Me.Label83.Text = "C No"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label64.Location = New System.Drawing.Point(574, 81)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(62, 13)
        Me.Label64.TabIndex = 114
        Me.Label64.Text = "Map Shade"
        Me.Label64.Visible = False
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.Purple
        Me.Label80.Location = New System.Drawing.Point(807, 56)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(30, 13)
        Me.Label80.TabIndex = 189
        Me.Label80.Text = "Rate"
        '
        'txtratt
        '
        Me.txtratt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtratt.Location = New System.Drawing.Point(841, 54)
        Me.txtratt.Name = "txtratt"
        Me.txtratt.Size = New System.Drawing.Size(47, 22)
        Me.txtratt.TabIndex = 15
        Me.txtratt.Text = "0"
        '
        'Button34
        '
        Me.Button34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button34.Location = New System.Drawing.Point(880, 150)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(87, 25)
        Me.Button34.TabIndex = 185
        Me.Button34.Text = "Refresh"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Button33
        '
        Me.Button33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button33.Image = CType(resources.GetObject("Button33.Image"), System.Drawing.Image)
        Me.Button33.Location = New System.Drawing.Point(718, 108)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(114, 26)
        Me.Button33.TabIndex = 188
        Me.Button33.Text = "Edit Isu. Order"
        Me.Button33.UseVisualStyleBackColor = True
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Maroon
        Me.Label79.Location = New System.Drawing.Point(153, 33)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(63, 13)
        Me.Label79.TabIndex = 187
        Me.Label79.Text = "Weav.Type"
        '
        'cmbtyp
        '
        Me.cmbtyp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbtyp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbtyp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtyp.FormattingEnabled = True
        Me.cmbtyp.Items.AddRange(New Object() {"Weaving", "Contract"})
        Me.cmbtyp.Location = New System.Drawing.Point(225, 26)
        Me.cmbtyp.Name = "cmbtyp"
        Me.cmbtyp.Size = New System.Drawing.Size(98, 24)
        Me.cmbtyp.TabIndex = 186
        Me.cmbtyp.Text = "Contract"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Button28)
        Me.GroupBox11.Controls.Add(Me.Button27)
        Me.GroupBox11.Controls.Add(Me.Button31)
        Me.GroupBox11.Controls.Add(Me.Button30)
        Me.GroupBox11.Controls.Add(Me.Button29)
        Me.GroupBox11.Location = New System.Drawing.Point(973, 26)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(128, 205)
        Me.GroupBox11.TabIndex = 185
        Me.GroupBox11.TabStop = False
        '
        'Button28
        '
        Me.Button28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button28.Image = My.Resources.Resources.head_black
        Me.Button28.Location = New System.Drawing.Point(7, 14)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(115, 30)
        Me.Button28.TabIndex = 186
        Me.Button28.Text = "Payment"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Me.Button27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button27.Image = CType(resources.GetObject("Button27.Image"), System.Drawing.Image)
        Me.Button27.Location = New System.Drawing.Point(6, 166)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(117, 30)
        Me.Button27.TabIndex = 190
        Me.Button27.Text = "All Issued Ord."
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Button31
        '
        Me.Button31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button31.ForeColor = System.Drawing.Color.Navy
        Me.Button31.Image = CType(resources.GetObject("Button31.Image"), System.Drawing.Image)
        Me.Button31.Location = New System.Drawing.Point(6, 51)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(117, 30)
        Me.Button31.TabIndex = 189
        Me.Button31.Text = "Bazar Reg."
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button30
        '
        Me.Button30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button30.ForeColor = System.Drawing.Color.Green
        Me.Button30.Image = CType(resources.GetObject("Button30.Image"), System.Drawing.Image)
        Me.Button30.Location = New System.Drawing.Point(5, 127)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(117, 30)
        Me.Button30.TabIndex = 188
        Me.Button30.Text = "Order Tally"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button29.Image = CType(resources.GetObject("Button29.Image"), System.Drawing.Image)
        Me.Button29.Location = New System.Drawing.Point(5, 89)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(117, 30)
        Me.Button29.TabIndex = 187
        Me.Button29.Text = "Print Receive"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button26.ForeColor = System.Drawing.Color.Maroon
        Me.Button26.Image = CType(resources.GetObject("Button26.Image"), System.Drawing.Image)
        Me.Button26.Location = New System.Drawing.Point(553, 109)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(124, 25)
        Me.Button26.TabIndex = 170
        Me.Button26.Text = "Receive Carpet"
        Me.Button26.UseVisualStyleBackColor = False
        '
        'Button25
        '
        Me.Button25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button25.Location = New System.Drawing.Point(335, 110)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(170, 25)
        Me.Button25.TabIndex = 169
        Me.Button25.Text = "Show / Material Seting"
        Me.Button25.UseVisualStyleBackColor = True
        Me.Button25.Visible = False
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.ForeColor = System.Drawing.Color.Maroon
        Me.Button21.Location = New System.Drawing.Point(173, 110)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(147, 25)
        Me.Button21.TabIndex = 168
        Me.Button21.Text = "Show / Return Yarn"
        Me.Button21.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.ForeColor = System.Drawing.Color.Teal
        Me.Button16.Image = My.Resources.Resources.head_black
        Me.Button16.Location = New System.Drawing.Point(880, 193)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(88, 30)
        Me.Button16.TabIndex = 11
        Me.Button16.Text = "&Print Job"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.GroupBox5.Controls.Add(Me.GroupBox7)
        Me.GroupBox5.Controls.Add(Me.txtwoolrat)
        Me.GroupBox5.Controls.Add(Me.Button22)
        Me.GroupBox5.Controls.Add(Me.Button23)
        Me.GroupBox5.Controls.Add(Me.txttanirat)
        Me.GroupBox5.Controls.Add(Me.txttani)
        Me.GroupBox5.Controls.Add(Me.txtlachhirat)
        Me.GroupBox5.Controls.Add(Me.txtlachhi)
        Me.GroupBox5.Controls.Add(Me.GroupBox9)
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Controls.Add(Me.CheckBox13)
        Me.GroupBox5.Controls.Add(Me.GroupBox8)
        Me.GroupBox5.Location = New System.Drawing.Point(7, 139)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(862, 103)
        Me.GroupBox5.TabIndex = 167
        Me.GroupBox5.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox7.Controls.Add(Me.Label70)
        Me.GroupBox7.Controls.Add(Me.txttharra)
        Me.GroupBox7.Controls.Add(Me.Label82)
        Me.GroupBox7.Controls.Add(Me.txttharrarat)
        Me.GroupBox7.Controls.Add(Me.cmbthrra)
        Me.GroupBox7.Controls.Add(Me.Label71)
        Me.GroupBox7.Location = New System.Drawing.Point(10, 58)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(501, 37)
        Me.GroupBox7.TabIndex = 182
        Me.GroupBox7.TabStop = False
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label70.Location = New System.Drawing.Point(388, 11)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(41, 16)
        Me.Label70.TabIndex = 185
        Me.Label70.Text = "Rate"
        '
        'txttharra
        '
        Me.txttharra.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttharra.Location = New System.Drawing.Point(302, 11)
        Me.txttharra.Name = "txttharra"
        Me.txttharra.Size = New System.Drawing.Size(78, 22)
        Me.txttharra.TabIndex = 167
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label82.Location = New System.Drawing.Point(236, 15)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(54, 13)
        Me.Label82.TabIndex = 190
        Me.Label82.Text = "Quantity"
        '
        'txttharrarat
        '
        Me.txttharrarat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttharrarat.Location = New System.Drawing.Point(428, 8)
        Me.txttharrarat.Name = "txttharrarat"
        Me.txttharrarat.Size = New System.Drawing.Size(60, 22)
        Me.txttharrarat.TabIndex = 169
        Me.txttharrarat.Text = "0"
        '
        'cmbthrra
        '
        Me.cmbthrra.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbthrra.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbthrra.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbthrra.FormattingEnabled = True
        Me.cmbthrra.Location = New System.Drawing.Point(48, 10)
        Me.cmbthrra.Name = "cmbthrra"
        Me.cmbthrra.Size = New System.Drawing.Size(182, 23)
        Me.cmbthrra.TabIndex = 189
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label71.Location = New System.Drawing.Point(3, 14)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(36, 13)
        Me.Label71.TabIndex = 185
        Me.Label71.Text = "Cloth"
        '
        'txtwoolrat
        '
        Me.txtwoolrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtwoolrat.Location = New System.Drawing.Point(438, 24)
        Me.txtwoolrat.Name = "txtwoolrat"
        Me.txtwoolrat.Size = New System.Drawing.Size(60, 22)
        Me.txtwoolrat.TabIndex = 165
        Me.txtwoolrat.Text = "0"
        '
        'Button22
        '
        Me.Button22.Enabled = False
        Me.Button22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button22.Location = New System.Drawing.Point(660, 19)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(133, 30)
        Me.Button22.TabIndex = 180
        Me.Button22.Text = "Save Yarn"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.Location = New System.Drawing.Point(660, 60)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(133, 30)
        Me.Button23.TabIndex = 179
        Me.Button23.Text = "C&lose"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'txttanirat
        '
        Me.txttanirat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttanirat.Location = New System.Drawing.Point(649, 67)
        Me.txttanirat.Name = "txttanirat"
        Me.txttanirat.Size = New System.Drawing.Size(60, 22)
        Me.txttanirat.TabIndex = 177
        Me.txttanirat.Text = "36"
        Me.txttanirat.Visible = False
        '
        'txttani
        '
        Me.txttani.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttani.Location = New System.Drawing.Point(548, 68)
        Me.txttani.Name = "txttani"
        Me.txttani.Size = New System.Drawing.Size(52, 22)
        Me.txttani.TabIndex = 175
        Me.txttani.Visible = False
        '
        'txtlachhirat
        '
        Me.txtlachhirat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlachhirat.Location = New System.Drawing.Point(649, 23)
        Me.txtlachhirat.Name = "txtlachhirat"
        Me.txtlachhirat.Size = New System.Drawing.Size(60, 22)
        Me.txtlachhirat.TabIndex = 173
        Me.txtlachhirat.Text = "195"
        Me.txtlachhirat.Visible = False
        '
        'txtlachhi
        '
        Me.txtlachhi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlachhi.Location = New System.Drawing.Point(548, 23)
        Me.txtlachhi.Name = "txtlachhi"
        Me.txtlachhi.Size = New System.Drawing.Size(52, 22)
        Me.txtlachhi.TabIndex = 171
        Me.txtlachhi.Visible = False
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox9.Controls.Add(Me.Label76)
        Me.GroupBox9.Controls.Add(Me.Label74)
        Me.GroupBox9.Controls.Add(Me.cmbtani)
        Me.GroupBox9.Location = New System.Drawing.Point(368, 58)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(349, 37)
        Me.GroupBox9.TabIndex = 183
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Visible = False
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label76.Location = New System.Drawing.Point(1, 13)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(39, 16)
        Me.Label76.TabIndex = 186
        Me.Label76.Text = "Tani"
        Me.Label76.Visible = False
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label74.Location = New System.Drawing.Point(239, 13)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(41, 16)
        Me.Label74.TabIndex = 185
        Me.Label74.Text = "Rate"
        Me.Label74.Visible = False
        '
        'cmbtani
        '
        Me.cmbtani.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbtani.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbtani.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtani.FormattingEnabled = True
        Me.cmbtani.Location = New System.Drawing.Point(46, 10)
        Me.cmbtani.Name = "cmbtani"
        Me.cmbtani.Size = New System.Drawing.Size(129, 23)
        Me.cmbtani.TabIndex = 190
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox6.Controls.Add(Me.Label81)
        Me.GroupBox6.Controls.Add(Me.cmbsubmaterial2)
        Me.GroupBox6.Controls.Add(Me.Label73)
        Me.GroupBox6.Controls.Add(Me.Label78)
        Me.GroupBox6.Controls.Add(Me.txtwool)
        Me.GroupBox6.Location = New System.Drawing.Point(11, 12)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(500, 39)
        Me.GroupBox6.TabIndex = 181
        Me.GroupBox6.TabStop = False
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label81.Location = New System.Drawing.Point(235, 16)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(59, 15)
        Me.Label81.TabIndex = 189
        Me.Label81.Text = "Quantity"
        '
        'cmbsubmaterial2
        '
        Me.cmbsubmaterial2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbsubmaterial2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbsubmaterial2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbsubmaterial2.FormattingEnabled = True
        Me.cmbsubmaterial2.Location = New System.Drawing.Point(49, 11)
        Me.cmbsubmaterial2.Name = "cmbsubmaterial2"
        Me.cmbsubmaterial2.Size = New System.Drawing.Size(180, 23)
        Me.cmbsubmaterial2.TabIndex = 188
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label73.Location = New System.Drawing.Point(388, 13)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(41, 16)
        Me.Label73.TabIndex = 185
        Me.Label73.Text = "Rate"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label78.Location = New System.Drawing.Point(3, 14)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(40, 16)
        Me.Label78.TabIndex = 165
        Me.Label78.Text = "Yarn"
        '
        'txtwool
        '
        Me.txtwool.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtwool.Location = New System.Drawing.Point(301, 12)
        Me.txtwool.Name = "txtwool"
        Me.txtwool.Size = New System.Drawing.Size(81, 22)
        Me.txtwool.TabIndex = 163
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox13.ForeColor = System.Drawing.Color.Purple
        Me.CheckBox13.Location = New System.Drawing.Point(723, 68)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(64, 17)
        Me.CheckBox13.TabIndex = 192
        Me.CheckBox13.Text = "Prnttru"
        Me.CheckBox13.UseVisualStyleBackColor = True
        Me.CheckBox13.Visible = False
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox8.Controls.Add(Me.cmblucchi)
        Me.GroupBox8.Controls.Add(Me.Label75)
        Me.GroupBox8.Controls.Add(Me.Label72)
        Me.GroupBox8.Location = New System.Drawing.Point(367, 14)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(349, 37)
        Me.GroupBox8.TabIndex = 183
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Visible = False
        '
        'cmblucchi
        '
        Me.cmblucchi.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmblucchi.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmblucchi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmblucchi.FormattingEnabled = True
        Me.cmblucchi.Location = New System.Drawing.Point(53, 10)
        Me.cmblucchi.Name = "cmblucchi"
        Me.cmblucchi.Size = New System.Drawing.Size(123, 23)
        Me.cmblucchi.TabIndex = 189
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Green
        Me.Label75.Location = New System.Drawing.Point(1, 11)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(52, 16)
        Me.Label75.TabIndex = 186
        Me.Label75.Text = "Lucchi"
        Me.Label75.Visible = False
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label72.Location = New System.Drawing.Point(239, 13)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(41, 16)
        Me.Label72.TabIndex = 185
        Me.Label72.Text = "Rate"
        Me.Label72.Visible = False
        '
        'Button24
        '
        Me.Button24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button24.Location = New System.Drawing.Point(8, 109)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(148, 25)
        Me.Button24.TabIndex = 167
        Me.Button24.Text = "Show / Issued Yarn"
        Me.Button24.UseVisualStyleBackColor = False
        '
        'txtmatrat
        '
        Me.txtmatrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmatrat.Location = New System.Drawing.Point(509, 188)
        Me.txtmatrat.Name = "txtmatrat"
        Me.txtmatrat.Size = New System.Drawing.Size(75, 22)
        Me.txtmatrat.TabIndex = 161
        Me.txtmatrat.Text = "0"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label65.Location = New System.Drawing.Point(462, 191)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(41, 16)
        Me.Label65.TabIndex = 162
        Me.Label65.Text = "Rate"
        '
        'Button20
        '
        Me.Button20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.Location = New System.Drawing.Point(644, 186)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(86, 25)
        Me.Button20.TabIndex = 156
        Me.Button20.Text = "&Add"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TextBox3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(644, 146)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(139, 22)
        Me.TextBox3.TabIndex = 154
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label66.Location = New System.Drawing.Point(578, 148)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(62, 16)
        Me.Label66.TabIndex = 159
        Me.Label66.Text = "Remark"
        '
        'cmbmaterial
        '
        Me.cmbmaterial.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbmaterial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmaterial.FormattingEnabled = True
        Me.cmbmaterial.Location = New System.Drawing.Point(69, 146)
        Me.cmbmaterial.Name = "cmbmaterial"
        Me.cmbmaterial.Size = New System.Drawing.Size(239, 24)
        Me.cmbmaterial.TabIndex = 152
        '
        'txtqnty
        '
        Me.txtqnty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtqnty.Location = New System.Drawing.Point(377, 187)
        Me.txtqnty.Name = "txtqnty"
        Me.txtqnty.Size = New System.Drawing.Size(85, 22)
        Me.txtqnty.TabIndex = 155
        Me.txtqnty.Text = "0"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label67.Location = New System.Drawing.Point(309, 191)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(64, 16)
        Me.Label67.TabIndex = 158
        Me.Label67.Text = "Quantity"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label68.Location = New System.Drawing.Point(311, 148)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(72, 16)
        Me.Label68.TabIndex = 160
        Me.Label68.Text = "Sub Iteml"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label69.Location = New System.Drawing.Point(30, 149)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(37, 16)
        Me.Label69.TabIndex = 157
        Me.Label69.Text = "Item"
        '
        'cmbsubmaterial
        '
        Me.cmbsubmaterial.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbsubmaterial.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbsubmaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbsubmaterial.FormattingEnabled = True
        Me.cmbsubmaterial.Location = New System.Drawing.Point(386, 145)
        Me.cmbsubmaterial.Name = "cmbsubmaterial"
        Me.cmbsubmaterial.Size = New System.Drawing.Size(186, 24)
        Me.cmbsubmaterial.TabIndex = 153
        '
        'btnsav
        '
        Me.btnsav.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsav.ForeColor = System.Drawing.Color.Maroon
        Me.btnsav.Image = CType(resources.GetObject("btnsav.Image"), System.Drawing.Image)
        Me.btnsav.Location = New System.Drawing.Point(873, 104)
        Me.btnsav.Name = "btnsav"
        Me.btnsav.Size = New System.Drawing.Size(97, 30)
        Me.btnsav.TabIndex = 9
        Me.btnsav.Text = "S&ave Order"
        Me.btnsav.UseVisualStyleBackColor = True
        '
        'cmbmapsiz
        '
        Me.cmbmapsiz.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbmapsiz.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbmapsiz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmapsiz.FormattingEnabled = True
        Me.cmbmapsiz.Location = New System.Drawing.Point(642, 53)
        Me.cmbmapsiz.Name = "cmbmapsiz"
        Me.cmbmapsiz.Size = New System.Drawing.Size(157, 23)
        Me.cmbmapsiz.TabIndex = 7
        '
        'txtsize
        '
        Me.txtsize.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtsize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtsize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsize.FormattingEnabled = True
        Me.txtsize.Location = New System.Drawing.Point(642, 26)
        Me.txtsize.Name = "txtsize"
        Me.txtsize.Size = New System.Drawing.Size(156, 23)
        Me.txtsize.TabIndex = 6
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Purple
        Me.Label46.Location = New System.Drawing.Point(582, 56)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(55, 13)
        Me.Label46.TabIndex = 75
        Me.Label46.Text = "Khap Size"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Purple
        Me.Label49.Location = New System.Drawing.Point(579, 30)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(30, 13)
        Me.Label49.TabIndex = 94
        Me.Label49.Text = " Size"
        '
        'Button18
        '
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button18.Location = New System.Drawing.Point(778, 185)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(91, 30)
        Me.Button18.TabIndex = 12
        Me.Button18.Text = "Save Yarn"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Purple
        Me.Label54.Location = New System.Drawing.Point(807, 31)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(32, 13)
        Me.Label54.TabIndex = 88
        Me.Label54.Text = "Qnty."
        '
        'txtremarks
        '
        Me.txtremarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtremarks.Location = New System.Drawing.Point(642, 80)
        Me.txtremarks.Name = "txtremarks"
        Me.txtremarks.Size = New System.Drawing.Size(157, 21)
        Me.txtremarks.TabIndex = 10
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label47.Location = New System.Drawing.Point(616, 82)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(37, 15)
        Me.Label47.TabIndex = 81
        Me.Label47.Text = "Rem."
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label63.Location = New System.Drawing.Point(585, 111)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(80, 16)
        Me.Label63.TabIndex = 112
        Me.Label63.Text = "Patta /Boli"
        Me.Label63.Visible = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Purple
        Me.Label45.Location = New System.Drawing.Point(330, 58)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(40, 13)
        Me.Label45.TabIndex = 110
        Me.Label45.Text = "Design"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label61.Location = New System.Drawing.Point(11, 108)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(42, 13)
        Me.Label61.TabIndex = 107
        Me.Label61.Text = "B.Code"
        Me.Label61.Visible = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Purple
        Me.Label44.Location = New System.Drawing.Point(328, 31)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(39, 13)
        Me.Label44.TabIndex = 77
        Me.Label44.Text = "Quality"
        '
        'txtdesign
        '
        Me.txtdesign.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtdesign.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtdesign.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdesign.FormattingEnabled = True
        Me.txtdesign.Location = New System.Drawing.Point(372, 53)
        Me.txtdesign.Name = "txtdesign"
        Me.txtdesign.Size = New System.Drawing.Size(198, 23)
        Me.txtdesign.TabIndex = 4
        '
        'txtordersheet2
        '
        Me.txtordersheet2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtordersheet2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtordersheet2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtordersheet2.FormattingEnabled = True
        Me.txtordersheet2.Location = New System.Drawing.Point(222, 77)
        Me.txtordersheet2.Name = "txtordersheet2"
        Me.txtordersheet2.Size = New System.Drawing.Size(99, 24)
        Me.txtordersheet2.TabIndex = 69
        '
        'txtbuyercode
        '
        Me.txtbuyercode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtbuyercode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtbuyercode.Enabled = False
        Me.txtbuyercode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbuyercode.FormattingEnabled = True
        Me.txtbuyercode.Location = New System.Drawing.Point(65, 102)
        Me.txtbuyercode.Name = "txtbuyercode"
        Me.txtbuyercode.Size = New System.Drawing.Size(255, 24)
        Me.txtbuyercode.TabIndex = 4
        Me.txtbuyercode.Text = "Self"
        Me.txtbuyercode.Visible = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Purple
        Me.Label60.Location = New System.Drawing.Point(157, 82)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(50, 13)
        Me.Label60.TabIndex = 69
        Me.Label60.Text = "Order No"
        '
        'Button17
        '
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.Location = New System.Drawing.Point(787, 144)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(82, 30)
        Me.Button17.TabIndex = 10
        Me.Button17.Text = "C&lose"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'txtSlipNo2
        '
        Me.txtSlipNo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSlipNo2.Location = New System.Drawing.Point(68, 78)
        Me.txtSlipNo2.Name = "txtSlipNo2"
        Me.txtSlipNo2.Size = New System.Drawing.Size(83, 22)
        Me.txtSlipNo2.TabIndex = 2
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Purple
        Me.Label59.Location = New System.Drawing.Point(14, 55)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(35, 13)
        Me.Label59.TabIndex = 106
        Me.Label59.Text = "Name"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Purple
        Me.Label58.Location = New System.Drawing.Point(7, 80)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(41, 13)
        Me.Label58.TabIndex = 105
        Me.Label58.Text = "Slip No"
        '
        'txtid2
        '
        Me.txtid2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtid2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtid2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtid2.FormattingEnabled = True
        Me.txtid2.Location = New System.Drawing.Point(67, 51)
        Me.txtid2.Name = "txtid2"
        Me.txtid2.Size = New System.Drawing.Size(256, 24)
        Me.txtid2.TabIndex = 1
        '
        'endbal
        '
        Me.endbal.Location = New System.Drawing.Point(906, 80)
        Me.endbal.Name = "endbal"
        Me.endbal.ReadOnly = True
        Me.endbal.Size = New System.Drawing.Size(42, 20)
        Me.endbal.TabIndex = 103
        '
        'txtWeft
        '
        Me.txtWeft.Location = New System.Drawing.Point(155, 95)
        Me.txtWeft.Name = "txtWeft"
        Me.txtWeft.Size = New System.Drawing.Size(78, 20)
        Me.txtWeft.TabIndex = 7
        Me.txtWeft.Text = "N"
        Me.txtWeft.Visible = False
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
        Me.Label55.Visible = False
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
        Me.Label56.Visible = False
        '
        'txtshape
        '
        Me.txtshape.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtshape.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtshape.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtshape.FormattingEnabled = True
        Me.txtshape.Location = New System.Drawing.Point(644, 27)
        Me.txtshape.Name = "txtshape"
        Me.txtshape.Size = New System.Drawing.Size(156, 23)
        Me.txtshape.TabIndex = 9
        Me.txtshape.Text = "Rect"
        Me.txtshape.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label41.Location = New System.Drawing.Point(594, 29)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(43, 15)
        Me.Label41.TabIndex = 79
        Me.Label41.Text = "Shape"
        Me.Label41.Visible = False
        '
        'txtcolor
        '
        Me.txtcolor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtcolor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtcolor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcolor.FormattingEnabled = True
        Me.txtcolor.Location = New System.Drawing.Point(372, 80)
        Me.txtcolor.Name = "txtcolor"
        Me.txtcolor.Size = New System.Drawing.Size(199, 23)
        Me.txtcolor.TabIndex = 5
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Purple
        Me.Label42.Location = New System.Drawing.Point(337, 85)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(31, 13)
        Me.Label42.TabIndex = 78
        Me.Label42.Text = "Color"
        '
        'txtquality
        '
        Me.txtquality.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtquality.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtquality.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtquality.FormattingEnabled = True
        Me.txtquality.Location = New System.Drawing.Point(371, 27)
        Me.txtquality.Name = "txtquality"
        Me.txtquality.Size = New System.Drawing.Size(200, 23)
        Me.txtquality.TabIndex = 3
        '
        'cmbprodmangr
        '
        Me.cmbprodmangr.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbprodmangr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbprodmangr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbprodmangr.FormattingEnabled = True
        Me.cmbprodmangr.Items.AddRange(New Object() {"Punja", "Pitloom", "Cut satul", "Shaggy", "Other"})
        Me.cmbprodmangr.Location = New System.Drawing.Point(223, 76)
        Me.cmbprodmangr.Name = "cmbprodmangr"
        Me.cmbprodmangr.Size = New System.Drawing.Size(103, 23)
        Me.cmbprodmangr.TabIndex = 5
        Me.cmbprodmangr.Text = "Carpet"
        Me.cmbprodmangr.Visible = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label39.Location = New System.Drawing.Point(155, 79)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(65, 13)
        Me.Label39.TabIndex = 69
        Me.Label39.Text = "Prod.Type"
        Me.Label39.Visible = False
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
        Me.Label40.Visible = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(155, 31)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(81, 16)
        Me.Label37.TabIndex = 61
        Me.Label37.Text = "Delv. Date"
        Me.Label37.Visible = False
        '
        'txtdd
        '
        Me.txtdd.CustomFormat = "dd/MM/yyyy"
        Me.txtdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtdd.Location = New System.Drawing.Point(237, 27)
        Me.txtdd.Name = "txtdd"
        Me.txtdd.Size = New System.Drawing.Size(83, 22)
        Me.txtdd.TabIndex = 1
        Me.txtdd.Visible = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Purple
        Me.Label38.Location = New System.Drawing.Point(21, 29)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(30, 13)
        Me.Label38.TabIndex = 60
        Me.Label38.Text = "Date"
        '
        'txtdate
        '
        Me.txtdate.CustomFormat = "dd/MM/yyyy"
        Me.txtdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtdate.Location = New System.Drawing.Point(68, 27)
        Me.txtdate.Name = "txtdate"
        Me.txtdate.Size = New System.Drawing.Size(85, 22)
        Me.txtdate.TabIndex = 0
        '
        'Panel24
        '
        Me.Panel24.BackgroundImage = My.Resources.Resources.head_blue
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.Label43)
        Me.Panel24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel24.Location = New System.Drawing.Point(0, 0)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(1159, 25)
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
        Me.Label43.Size = New System.Drawing.Size(1157, 23)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Issue Order and Job Card"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label33.Location = New System.Drawing.Point(178, 31)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(81, 13)
        Me.Label33.TabIndex = 65
        Me.Label33.Text = "Cancel  Date"
        Me.Label33.Visible = False
        '
        'ocomp
        '
        Me.ocomp.CustomFormat = "dd/MM/yyyy"
        Me.ocomp.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ocomp.Location = New System.Drawing.Point(242, 27)
        Me.ocomp.Name = "ocomp"
        Me.ocomp.Size = New System.Drawing.Size(85, 20)
        Me.ocomp.TabIndex = 3
        Me.ocomp.Visible = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label36.Location = New System.Drawing.Point(2, 32)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(63, 13)
        Me.Label36.TabIndex = 64
        Me.Label36.Text = "Ship Date"
        Me.Label36.Visible = False
        '
        'ostart
        '
        Me.ostart.CustomFormat = "dd/MM/yyyy"
        Me.ostart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ostart.Location = New System.Drawing.Point(68, 28)
        Me.ostart.Name = "ostart"
        Me.ostart.Size = New System.Drawing.Size(85, 20)
        Me.ostart.TabIndex = 2
        Me.ostart.Visible = False
        '
        'txtWarp
        '
        Me.txtWarp.Location = New System.Drawing.Point(53, 95)
        Me.txtWarp.Name = "txtWarp"
        Me.txtWarp.Size = New System.Drawing.Size(78, 20)
        Me.txtWarp.TabIndex = 6
        Me.txtWarp.Text = "N"
        Me.txtWarp.Visible = False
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
        Me.Label57.Visible = False
        '
        'txtpht
        '
        Me.txtpht.Location = New System.Drawing.Point(245, 98)
        Me.txtpht.Name = "txtpht"
        Me.txtpht.Size = New System.Drawing.Size(78, 20)
        Me.txtpht.TabIndex = 8
        Me.txtpht.Text = "N"
        Me.txtpht.Visible = False
        '
        'txtweight
        '
        Me.txtweight.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtweight.Location = New System.Drawing.Point(776, 105)
        Me.txtweight.Name = "txtweight"
        Me.txtweight.Size = New System.Drawing.Size(56, 22)
        Me.txtweight.TabIndex = 18
        Me.txtweight.Text = "0"
        Me.txtweight.Visible = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label52.Location = New System.Drawing.Point(718, 108)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(56, 16)
        Me.Label52.TabIndex = 91
        Me.Label52.Text = "Weight"
        Me.Label52.Visible = False
        '
        'txttno
        '
        Me.txttno.Location = New System.Drawing.Point(906, 29)
        Me.txttno.Name = "txttno"
        Me.txttno.ReadOnly = True
        Me.txttno.Size = New System.Drawing.Size(42, 20)
        Me.txttno.TabIndex = 102
        Me.txttno.Text = "0"
        '
        'txtply
        '
        Me.txtply.Location = New System.Drawing.Point(882, 55)
        Me.txtply.Name = "txtply"
        Me.txtply.Size = New System.Drawing.Size(66, 20)
        Me.txtply.TabIndex = 21
        Me.txtply.Text = "N"
        Me.txtply.Visible = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label48.Location = New System.Drawing.Point(868, 58)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(59, 13)
        Me.Label48.TabIndex = 95
        Me.Label48.Text = "No of Ply"
        Me.Label48.Visible = False
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label50.Location = New System.Drawing.Point(922, 35)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(63, 13)
        Me.Label50.TabIndex = 93
        Me.Label50.Text = "Gross Wt."
        Me.Label50.Visible = False
        '
        'strtbal
        '
        Me.strtbal.Location = New System.Drawing.Point(841, 80)
        Me.strtbal.Name = "strtbal"
        Me.strtbal.Size = New System.Drawing.Size(47, 20)
        Me.strtbal.TabIndex = 20
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label53.Location = New System.Drawing.Point(877, 80)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(67, 13)
        Me.Label53.TabIndex = 90
        Me.Label53.Text = "Carp. Nos."
        Me.Label53.Visible = False
        '
        'txtmapsad
        '
        Me.txtmapsad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmapsad.Location = New System.Drawing.Point(665, 79)
        Me.txtmapsad.Name = "txtmapsad"
        Me.txtmapsad.Size = New System.Drawing.Size(135, 22)
        Me.txtmapsad.TabIndex = 8
        Me.txtmapsad.Visible = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label51.Location = New System.Drawing.Point(723, 105)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(41, 16)
        Me.Label51.TabIndex = 92
        Me.Label51.Text = "Rate"
        Me.Label51.Visible = False
        '
        'txtpattboli
        '
        Me.txtpattboli.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtpattboli.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtpattboli.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpattboli.FormattingEnabled = True
        Me.txtpattboli.Location = New System.Drawing.Point(674, 104)
        Me.txtpattboli.Name = "txtpattboli"
        Me.txtpattboli.Size = New System.Drawing.Size(160, 24)
        Me.txtpattboli.TabIndex = 13
        Me.txtpattboli.Visible = False
        '
        'txtqunt
        '
        Me.txtqunt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtqunt.Location = New System.Drawing.Point(841, 28)
        Me.txtqunt.Name = "txtqunt"
        Me.txtqunt.Size = New System.Drawing.Size(45, 22)
        Me.txtqunt.TabIndex = 14
        Me.txtqunt.Text = "1"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label62.Location = New System.Drawing.Point(622, 107)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(56, 16)
        Me.Label62.TabIndex = 108
        Me.Label62.Text = "Quality"
        Me.Label62.Visible = False
        '
        'txtgrswt
        '
        Me.txtgrswt.Location = New System.Drawing.Point(686, 106)
        Me.txtgrswt.Name = "txtgrswt"
        Me.txtgrswt.Size = New System.Drawing.Size(93, 20)
        Me.txtgrswt.TabIndex = 19
        Me.txtgrswt.Text = "0"
        Me.txtgrswt.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.LightGray
        Me.GroupBox4.Controls.Add(Me.lblInvoice)
        Me.GroupBox4.Controls.Add(Me.txtinvoice)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 142)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(866, 99)
        Me.GroupBox4.TabIndex = 166
        Me.GroupBox4.TabStop = False
        '
        'lblInvoice
        '
        Me.lblInvoice.AutoSize = True
        Me.lblInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvoice.ForeColor = System.Drawing.Color.White
        Me.lblInvoice.Location = New System.Drawing.Point(15, 58)
        Me.lblInvoice.Name = "lblInvoice"
        Me.lblInvoice.Size = New System.Drawing.Size(69, 13)
        Me.lblInvoice.TabIndex = 164
        Me.lblInvoice.Text = "Challan No"
        '
        'txtinvoice
        '
        Me.txtinvoice.Location = New System.Drawing.Point(87, 54)
        Me.txtinvoice.Name = "txtinvoice"
        Me.txtinvoice.ReadOnly = True
        Me.txtinvoice.Size = New System.Drawing.Size(70, 20)
        Me.txtinvoice.TabIndex = 163
        '
        'chk_matret
        '
        Me.chk_matret.AutoSize = True
        Me.chk_matret.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_matret.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chk_matret.Location = New System.Drawing.Point(869, 47)
        Me.chk_matret.Name = "chk_matret"
        Me.chk_matret.Size = New System.Drawing.Size(67, 17)
        Me.chk_matret.TabIndex = 172
        Me.chk_matret.Text = "RetMat"
        Me.chk_matret.UseVisualStyleBackColor = True
        Me.chk_matret.Visible = False
        '
        'chkmatsetg
        '
        Me.chkmatsetg.AutoSize = True
        Me.chkmatsetg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkmatsetg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkmatsetg.Location = New System.Drawing.Point(869, 29)
        Me.chkmatsetg.Name = "chkmatsetg"
        Me.chkmatsetg.Size = New System.Drawing.Size(52, 17)
        Me.chkmatsetg.TabIndex = 171
        Me.chkmatsetg.Text = "MST"
        Me.chkmatsetg.UseVisualStyleBackColor = True
        Me.chkmatsetg.Visible = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.LightSlateGray
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.CheckBox8)
        Me.Panel6.Controls.Add(Me.CheckBox6)
        Me.Panel6.Controls.Add(Me.CheckBox5)
        Me.Panel6.Controls.Add(Me.CheckBox3)
        Me.Panel6.Controls.Add(Me.Button4)
        Me.Panel6.Controls.Add(Me.TextBox1)
        Me.Panel6.Controls.Add(Me.Label32)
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
        Me.Panel6.Size = New System.Drawing.Size(1020, 112)
        Me.Panel6.TabIndex = 4
        Me.Panel6.Visible = False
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
        Me.CheckBox8.Visible = False
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox6.Location = New System.Drawing.Point(716, 86)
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
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button4.Location = New System.Drawing.Point(444, 18)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(72, 22)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "&Refresh"
        Me.Button4.UseVisualStyleBackColor = True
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
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(483, 51)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(33, 13)
        Me.Label32.TabIndex = 64
        Me.Label32.Text = "days"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox4.Location = New System.Drawing.Point(892, 0)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(89, 16)
        Me.CheckBox4.TabIndex = 9
        Me.CheckBox4.Text = "Carpet No Wise"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'txtLcno
        '
        Me.txtLcno.Location = New System.Drawing.Point(227, 82)
        Me.txtLcno.Name = "txtLcno"
        Me.txtLcno.Size = New System.Drawing.Size(82, 20)
        Me.txtLcno.TabIndex = 55
        Me.txtLcno.Visible = False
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
        Me.Label27.Visible = False
        '
        'txtBaleNo
        '
        Me.txtBaleNo.Location = New System.Drawing.Point(76, 82)
        Me.txtBaleNo.Name = "txtBaleNo"
        Me.txtBaleNo.Size = New System.Drawing.Size(100, 20)
        Me.txtBaleNo.TabIndex = 53
        Me.txtBaleNo.Visible = False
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
        Me.Label28.Visible = False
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
        Me.txtSubJobOrder.Visible = False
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
        Me.cbSubJobOrder.Visible = False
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
        Me.shtby.Items.AddRange(New Object() {"Quality", "Design", "Size"})
        Me.shtby.Location = New System.Drawing.Point(373, 73)
        Me.shtby.Name = "shtby"
        Me.shtby.Size = New System.Drawing.Size(84, 24)
        Me.shtby.TabIndex = 25
        Me.shtby.Text = "Design"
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
        Me.txtdt.Location = New System.Drawing.Point(372, 47)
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
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(537, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Issue To Weaver/Cont."
        '
        'btnadd
        '
        Me.btnadd.BackColor = System.Drawing.Color.Transparent
        Me.btnadd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnadd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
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
        Me.txtSlipNo.Size = New System.Drawing.Size(67, 22)
        Me.txtSlipNo.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(380, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Job No"
        '
        'lblOsNo
        '
        Me.lblOsNo.AutoSize = True
        Me.lblOsNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOsNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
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
        Me.GroupBox1.Visible = False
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
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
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
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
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
        Me.Panel5.Location = New System.Drawing.Point(0, 537)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1020, 35)
        Me.Panel5.TabIndex = 3
        '
        'Button14
        '
        Me.Button14.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button14.Location = New System.Drawing.Point(700, 0)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(97, 33)
        Me.Button14.TabIndex = 69
        Me.Button14.Text = "Issu.Ord Rep."
        Me.Button14.UseVisualStyleBackColor = True
        Me.Button14.Visible = False
        '
        'Button10
        '
        Me.Button10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button10.Location = New System.Drawing.Point(613, 0)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(87, 33)
        Me.Button10.TabIndex = 7
        Me.Button10.Text = "Bazar Reg."
        Me.Button10.UseVisualStyleBackColor = True
        Me.Button10.Visible = False
        '
        'Button9
        '
        Me.Button9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Button9.Location = New System.Drawing.Point(535, 0)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(78, 33)
        Me.Button9.TabIndex = 68
        Me.Button9.Text = "Setup"
        Me.Button9.UseVisualStyleBackColor = True
        Me.Button9.Visible = False
        '
        'Button8
        '
        Me.Button8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Button8.Location = New System.Drawing.Point(457, 0)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(78, 33)
        Me.Button8.TabIndex = 67
        Me.Button8.Text = "Report"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'Button7
        '
        Me.Button7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.Navy
        Me.Button7.Location = New System.Drawing.Point(351, 0)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(106, 33)
        Me.Button7.TabIndex = 66
        Me.Button7.Text = "Edit Issue Mat."
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Navy
        Me.Button6.Location = New System.Drawing.Point(247, 0)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(104, 33)
        Me.Button6.TabIndex = 65
        Me.Button6.Text = "Edit Retrn Mat."
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button3.Location = New System.Drawing.Point(166, 0)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(81, 33)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Issued Report"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'btnupdate
        '
        Me.btnupdate.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnupdate.Enabled = False
        Me.btnupdate.Location = New System.Drawing.Point(811, 0)
        Me.btnupdate.Name = "btnupdate"
        Me.btnupdate.Size = New System.Drawing.Size(64, 33)
        Me.btnupdate.TabIndex = 2
        Me.btnupdate.Text = "Update"
        Me.btnupdate.UseVisualStyleBackColor = True
        '
        'btnCancellation
        '
        Me.btnCancellation.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCancellation.Location = New System.Drawing.Point(85, 0)
        Me.btnCancellation.Name = "btnCancellation"
        Me.btnCancellation.Size = New System.Drawing.Size(81, 33)
        Me.btnCancellation.TabIndex = 4
        Me.btnCancellation.Text = "&Cancellations"
        Me.btnCancellation.UseVisualStyleBackColor = True
        Me.btnCancellation.Visible = False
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
        Me.btnPrint.Location = New System.Drawing.Point(0, 0)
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
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.Location = New System.Drawing.Point(875, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(58, 33)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "&Save"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Location = New System.Drawing.Point(933, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(85, 33)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "&Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.Location = New System.Drawing.Point(0, 52)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(997, 14)
        Me.Panel10.TabIndex = 1
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.LightSlateGray
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(997, 19)
        Me.Panel9.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LightSlateGray
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Button32)
        Me.Panel3.Controls.Add(Me.CheckBox11)
        Me.Panel3.Controls.Add(Me.Button15)
        Me.Panel3.Controls.Add(Me.CheckBox9)
        Me.Panel3.Controls.Add(Me.CheckBox2)
        Me.Panel3.Controls.Add(Me.RadioButton4)
        Me.Panel3.Controls.Add(Me.rbPcs)
        Me.Panel3.Controls.Add(Me.CheckBox4)
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.RadioButton5)
        Me.Panel3.Controls.Add(Me.btnShowId)
        Me.Panel3.Controls.Add(Me.RadioButton2)
        Me.Panel3.Controls.Add(Me.RadioButton1)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1020, 31)
        Me.Panel3.TabIndex = 2
        '
        'Button32
        '
        Me.Button32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button32.Location = New System.Drawing.Point(556, 0)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(89, 26)
        Me.Button32.TabIndex = 13
        Me.Button32.Text = "Edit Item"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Checked = True
        Me.CheckBox11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox11.ForeColor = System.Drawing.Color.Purple
        Me.CheckBox11.Location = New System.Drawing.Point(770, 4)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(75, 17)
        Me.CheckBox11.TabIndex = 12
        Me.CheckBox11.Text = "Fix Wool"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button15.Location = New System.Drawing.Point(461, 0)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(89, 26)
        Me.Button15.TabIndex = 11
        Me.Button15.Text = "Create Item"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Enabled = False
        Me.CheckBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CheckBox9.Location = New System.Drawing.Point(846, 12)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(106, 16)
        Me.CheckBox9.TabIndex = 10
        Me.CheckBox9.Text = "Issue Without Order"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox2.Location = New System.Drawing.Point(981, 5)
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
        'Button5
        '
        Me.Button5.Enabled = False
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button5.Location = New System.Drawing.Point(650, 0)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(114, 26)
        Me.Button5.TabIndex = 1
        Me.Button5.Text = "Return Item"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Checked = True
        Me.RadioButton5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton5.ForeColor = System.Drawing.Color.LemonChiffon
        Me.RadioButton5.Location = New System.Drawing.Point(202, 6)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(51, 17)
        Me.RadioButton5.TabIndex = 4
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "Yard"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'btnShowId
        '
        Me.btnShowId.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnShowId.Location = New System.Drawing.Point(380, 0)
        Me.btnShowId.Name = "btnShowId"
        Me.btnShowId.Size = New System.Drawing.Size(75, 26)
        Me.btnShowId.TabIndex = 0
        Me.btnShowId.Text = "Create ID"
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
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.ForeColor = System.Drawing.Color.LemonChiffon
        Me.RadioButton1.Location = New System.Drawing.Point(92, 6)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(57, 17)
        Me.RadioButton1.TabIndex = 2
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
        Me.Panel4.Controls.Add(Me.Panel12)
        Me.Panel4.Controls.Add(Me.Panel13)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1020, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(22, 572)
        Me.Panel4.TabIndex = 1
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.TabControl)
        Me.Panel14.Location = New System.Drawing.Point(7, 340)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(191, 186)
        Me.Panel14.TabIndex = 2
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.tabMaterials)
        Me.TabControl.Controls.Add(Me.tabGucchi)
        Me.TabControl.Controls.Add(Me.tabWeaversHistory)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TabControl.HotTrack = True
        Me.TabControl.Location = New System.Drawing.Point(0, 0)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(189, 184)
        Me.TabControl.TabIndex = 0
        '
        'tabMaterials
        '
        Me.tabMaterials.BackColor = System.Drawing.Color.Gray
        Me.tabMaterials.Controls.Add(Me.Panel16)
        Me.tabMaterials.Controls.Add(Me.listMaterials)
        Me.tabMaterials.Location = New System.Drawing.Point(4, 22)
        Me.tabMaterials.Name = "tabMaterials"
        Me.tabMaterials.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMaterials.Size = New System.Drawing.Size(181, 158)
        Me.tabMaterials.TabIndex = 0
        Me.tabMaterials.Text = "Materials"
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.cbShowDetails)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel16.Location = New System.Drawing.Point(3, 129)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(175, 26)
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
        'listMaterials
        '
        Me.listMaterials.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.listMaterials.FullRowSelect = True
        Me.listMaterials.GridLines = True
        Me.listMaterials.Location = New System.Drawing.Point(3, -41)
        Me.listMaterials.MultiSelect = False
        Me.listMaterials.Name = "listMaterials"
        Me.listMaterials.Size = New System.Drawing.Size(182, 170)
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
        'tabGucchi
        '
        Me.tabGucchi.BackColor = System.Drawing.Color.Gray
        Me.tabGucchi.Controls.Add(Me.listGucchi)
        Me.tabGucchi.Controls.Add(Me.Panel18)
        Me.tabGucchi.Controls.Add(Me.Panel17)
        Me.tabGucchi.Location = New System.Drawing.Point(4, 22)
        Me.tabGucchi.Name = "tabGucchi"
        Me.tabGucchi.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGucchi.Size = New System.Drawing.Size(181, 158)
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
        Me.listGucchi.Size = New System.Drawing.Size(175, 96)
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
        Me.Panel18.Location = New System.Drawing.Point(3, 127)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(175, 28)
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
        Me.Panel17.Size = New System.Drawing.Size(175, 28)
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
        Me.tabWeaversHistory.Size = New System.Drawing.Size(181, 158)
        Me.tabWeaversHistory.TabIndex = 2
        Me.tabWeaversHistory.Text = "Weaver History"
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.TabControl1)
        Me.Panel12.Controls.Add(Me.PictureBox1)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel12.Location = New System.Drawing.Point(0, 158)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(20, 182)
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
        Me.PictureBox1.Location = New System.Drawing.Point(3, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(193, 180)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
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
        Me.Panel13.Location = New System.Drawing.Point(0, 0)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(20, 158)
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
        Me.lblContact.Size = New System.Drawing.Size(18, 22)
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
        Me.lblAddrss.Size = New System.Drawing.Size(18, 69)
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
        Me.lblName.Size = New System.Drawing.Size(18, 22)
        Me.lblName.TabIndex = 19
        Me.lblName.Text = "Name :"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1199, 44)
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
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.ListView1save)
        Me.Panel8.Controls.Add(Me.Panel22)
        Me.Panel8.Controls.Add(Me.Panel21)
        Me.Panel8.Location = New System.Drawing.Point(17, 272)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1162, 301)
        Me.Panel8.TabIndex = 6
        '
        'ListView1save
        '
        Me.ListView1save.BackColor = System.Drawing.Color.White
        Me.ListView1save.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.Rate})
        Me.ListView1save.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1save.FullRowSelect = True
        Me.ListView1save.GridLines = True
        Me.ListView1save.Location = New System.Drawing.Point(-1, -1)
        Me.ListView1save.Name = "ListView1save"
        Me.ListView1save.Size = New System.Drawing.Size(1165, 289)
        Me.ListView1save.TabIndex = 115
        Me.ListView1save.UseCompatibleStateImageBehavior = False
        Me.ListView1save.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Material"
        Me.ColumnHeader15.Width = 148
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Sub material"
        Me.ColumnHeader16.Width = 140
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Quantity"
        Me.ColumnHeader17.Width = 138
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Remarks"
        Me.ColumnHeader18.Width = 173
        '
        'Rate
        '
        Me.Rate.Text = "Rate /Date"
        Me.Rate.Width = 167
        '
        'Panel22
        '
        Me.Panel22.Location = New System.Drawing.Point(0, 287)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(997, 24)
        Me.Panel22.TabIndex = 6
        Me.Panel22.Visible = False
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.Panel19)
        Me.Panel21.Controls.Add(Me.Panel11)
        Me.Panel21.Controls.Add(Me.listGuchhiHidden)
        Me.Panel21.Controls.Add(Me.list)
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel21.Location = New System.Drawing.Point(0, 0)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(1160, 112)
        Me.Panel21.TabIndex = 4
        '
        'Panel19
        '
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.Txttotissu)
        Me.Panel19.Controls.Add(Me.CheckBox10)
        Me.Panel19.Controls.Add(Me.txtnam)
        Me.Panel19.Controls.Add(Me.txtslp)
        Me.Panel19.Controls.Add(Me.Label34)
        Me.Panel19.Controls.Add(Me.Label35)
        Me.Panel19.Controls.Add(Me.chgsiz)
        Me.Panel19.Controls.Add(Me.Label31)
        Me.Panel19.Controls.Add(Me.lenth)
        Me.Panel19.Controls.Add(Me.Label30)
        Me.Panel19.Controls.Add(Me.datfrom)
        Me.Panel19.Controls.Add(Me.datto)
        Me.Panel19.Controls.Add(Me.Label22)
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
        Me.Panel19.Location = New System.Drawing.Point(8, 29)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(495, 178)
        Me.Panel19.TabIndex = 2
        Me.Panel19.Visible = False
        '
        'Txttotissu
        '
        Me.Txttotissu.Enabled = False
        Me.Txttotissu.Location = New System.Drawing.Point(118, 36)
        Me.Txttotissu.Name = "Txttotissu"
        Me.Txttotissu.Size = New System.Drawing.Size(48, 20)
        Me.Txttotissu.TabIndex = 161
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox10.Location = New System.Drawing.Point(8, 146)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(201, 17)
        Me.CheckBox10.TabIndex = 160
        Me.CheckBox10.Text = "Change Name / Date/ Material"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'txtnam
        '
        Me.txtnam.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtnam.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtnam.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnam.FormattingEnabled = True
        Me.txtnam.Location = New System.Drawing.Point(63, 112)
        Me.txtnam.Name = "txtnam"
        Me.txtnam.Size = New System.Drawing.Size(277, 23)
        Me.txtnam.TabIndex = 159
        Me.txtnam.Visible = False
        '
        'txtslp
        '
        Me.txtslp.Location = New System.Drawing.Point(397, 113)
        Me.txtslp.Name = "txtslp"
        Me.txtslp.Size = New System.Drawing.Size(82, 20)
        Me.txtslp.TabIndex = 158
        Me.txtslp.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label34.Location = New System.Drawing.Point(343, 115)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(48, 13)
        Me.Label34.TabIndex = 157
        Me.Label34.Text = "Slip No"
        Me.Label34.Visible = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label35.Location = New System.Drawing.Point(8, 117)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(39, 13)
        Me.Label35.TabIndex = 156
        Me.Label35.Text = "Name"
        Me.Label35.Visible = False
        '
        'chgsiz
        '
        Me.chgsiz.Location = New System.Drawing.Point(232, 61)
        Me.chgsiz.Name = "chgsiz"
        Me.chgsiz.Size = New System.Drawing.Size(108, 20)
        Me.chgsiz.TabIndex = 142
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label31.Location = New System.Drawing.Point(175, 67)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(31, 13)
        Me.Label31.TabIndex = 141
        Me.Label31.Text = "Size"
        '
        'lenth
        '
        Me.lenth.Location = New System.Drawing.Point(395, 85)
        Me.lenth.Name = "lenth"
        Me.lenth.Size = New System.Drawing.Size(62, 20)
        Me.lenth.TabIndex = 139
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label30.Location = New System.Drawing.Point(350, 88)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(30, 13)
        Me.Label30.TabIndex = 140
        Me.Label30.Text = "Unit"
        '
        'datfrom
        '
        Me.datfrom.Location = New System.Drawing.Point(63, 87)
        Me.datfrom.Name = "datfrom"
        Me.datfrom.Size = New System.Drawing.Size(105, 20)
        Me.datfrom.TabIndex = 138
        '
        'datto
        '
        Me.datto.Location = New System.Drawing.Point(232, 86)
        Me.datto.Name = "datto"
        Me.datto.Size = New System.Drawing.Size(108, 20)
        Me.datto.TabIndex = 137
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label22.Location = New System.Drawing.Point(168, 92)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(61, 13)
        Me.Label22.TabIndex = 136
        Me.Label22.Text = "Del. Date"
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
        Me.btnPdelete.Location = New System.Drawing.Point(233, 142)
        Me.btnPdelete.Name = "btnPdelete"
        Me.btnPdelete.Size = New System.Drawing.Size(78, 25)
        Me.btnPdelete.TabIndex = 4
        Me.btnPdelete.Text = "Delete"
        Me.btnPdelete.UseVisualStyleBackColor = True
        '
        'btnPupdate
        '
        Me.btnPupdate.Location = New System.Drawing.Point(317, 142)
        Me.btnPupdate.Name = "btnPupdate"
        Me.btnPupdate.Size = New System.Drawing.Size(78, 25)
        Me.btnPupdate.TabIndex = 5
        Me.btnPupdate.Text = "Update"
        Me.btnPupdate.UseVisualStyleBackColor = True
        '
        'btnPclose
        '
        Me.btnPclose.Location = New System.Drawing.Point(401, 142)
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
        Me.Panel20.Size = New System.Drawing.Size(493, 25)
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
        Me.Label13.Size = New System.Drawing.Size(491, 23)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Editing"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPrate
        '
        Me.txtPrate.Location = New System.Drawing.Point(386, 36)
        Me.txtPrate.Name = "txtPrate"
        Me.txtPrate.Size = New System.Drawing.Size(93, 20)
        Me.txtPrate.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label6.Location = New System.Drawing.Point(346, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 56
        Me.Label6.Text = "Rate"
        '
        'txtPqnty
        '
        Me.txtPqnty.Location = New System.Drawing.Point(63, 36)
        Me.txtPqnty.Name = "txtPqnty"
        Me.txtPqnty.Size = New System.Drawing.Size(53, 20)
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
        Me.ListView1.Size = New System.Drawing.Size(209, 182)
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
        'listGuchhiHidden
        '
        Me.listGuchhiHidden.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13})
        Me.listGuchhiHidden.FullRowSelect = True
        Me.listGuchhiHidden.GridLines = True
        Me.listGuchhiHidden.Location = New System.Drawing.Point(150, 0)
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
        Me.list.FullRowSelect = True
        Me.list.GridLines = True
        Me.list.Location = New System.Drawing.Point(0, 0)
        Me.list.Name = "list"
        Me.list.Size = New System.Drawing.Size(997, 119)
        Me.list.TabIndex = 0
        Me.list.UseCompatibleStateImageBehavior = False
        Me.list.View = System.Windows.Forms.View.Details
        '
        'List1
        '
        Me.List1.Alignment = System.Windows.Forms.ListViewAlignment.Default
        Me.List1.FullRowSelect = True
        Me.List1.GridLines = True
        Me.List1.Location = New System.Drawing.Point(0, 531)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(950, 26)
        Me.List1.TabIndex = 3
        Me.List1.UseCompatibleStateImageBehavior = False
        Me.List1.View = System.Windows.Forms.View.Details
        Me.List1.Visible = False
        '
        'Issueorder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1044, 574)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Issueorder"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "sss"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        Me.panelprint.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.Pnlissuorder.ResumeLayout(False)
        Me.Pnlissuorder.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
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
        Me.Panel12.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
