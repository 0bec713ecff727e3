Partial Class ordersheet
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Label15 = New System.Windows.Forms.Label
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.lblBuyerName = New System.Windows.Forms.Label
        Me.btnBuyerFullDetails = New System.Windows.Forms.Button
        Me.lblContact = New System.Windows.Forms.Label
        Me.lblAddress = New System.Windows.Forms.Label
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Button19 = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.odcmpdt = New System.Windows.Forms.TextBox
        Me.ddt = New System.Windows.Forms.TextBox
        Me.ordstrtdt = New System.Windows.Forms.TextBox
        Me.dt = New System.Windows.Forms.TextBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Label18 = New System.Windows.Forms.Label
        Me.ocomp = New System.Windows.Forms.DateTimePicker
        Me.Label32 = New System.Windows.Forms.Label
        Me.ostart = New System.Windows.Forms.DateTimePicker
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtdd = New System.Windows.Forms.DateTimePicker
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtdate = New System.Windows.Forms.DateTimePicker
        Me.rdFeet = New System.Windows.Forms.RadioButton
        Me.rdMeter = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.cmbprodmangr = New System.Windows.Forms.ComboBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtbuyercode = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtpono = New System.Windows.Forms.TextBox
        Me.lblPoNo = New System.Windows.Forms.Label
        Me.txtordersheet = New System.Windows.Forms.TextBox
        Me.lblOsNo = New System.Windows.Forms.Label
        Me.Button8 = New System.Windows.Forms.Button
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtWeft = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtpht = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtWarp = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtgrswt = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Button15 = New System.Windows.Forms.Button
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblArea = New System.Windows.Forms.Label
        Me.txtweight = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtBales = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtremarks = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtquantity = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtshape = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtcolor = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtdesign = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtquality = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtsize = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtCollectionNo = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Label61 = New System.Windows.Forms.Label
        Me.txtpassword = New System.Windows.Forms.TextBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.txtusername = New System.Windows.Forms.TextBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.lenth = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Byrcodchng = New System.Windows.Forms.CheckBox
        Me.Btnpdelt2 = New System.Windows.Forms.Button
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.strpono = New System.Windows.Forms.Label
        Me.strosno = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.btnPdelete = New System.Windows.Forms.Button
        Me.btnPupdate = New System.Windows.Forms.Button
        Me.btnPclose = New System.Windows.Forms.Button
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.txtPrate = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbPcollection = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPwaight = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.cmbPbale = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtPremarks = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtPqnty = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.cmbPshape = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.cmbPcolor = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.cmbPdesign = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.cmbPquality = New System.Windows.Forms.ComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.cmbPsize = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.list = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lod = New System.ComponentModel.BackgroundWorker
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.btnCreateCollection = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Button14)
        Me.Panel2.Controls.Add(Me.Button10)
        Me.Panel2.Controls.Add(Me.Button9)
        Me.Panel2.Controls.Add(Me.Button11)
        Me.Panel2.Controls.Add(Me.Button12)
        Me.Panel2.Controls.Add(Me.Button13)
        Me.Panel2.Controls.Add(Me.CheckBox2)
        Me.Panel2.Controls.Add(Me.Button5)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 536)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1044, 38)
        Me.Panel2.TabIndex = 1
        '
        'Button14
        '
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(806, 5)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(83, 25)
        Me.Button14.TabIndex = 5
        Me.Button14.Text = "Cal.Materiel"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Button10.Location = New System.Drawing.Point(679, 6)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(78, 25)
        Me.Button10.TabIndex = 4
        Me.Button10.Text = "Data Entry"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Button9.Location = New System.Drawing.Point(596, 6)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(78, 25)
        Me.Button9.TabIndex = 3
        Me.Button9.Text = "Setup"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Button11.Location = New System.Drawing.Point(512, 6)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(78, 25)
        Me.Button11.TabIndex = 2
        Me.Button11.Text = "Report"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Button12.Location = New System.Drawing.Point(428, 6)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(78, 25)
        Me.Button12.TabIndex = 1
        Me.Button12.Text = "Issue Mat."
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Button13.Location = New System.Drawing.Point(335, 6)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(87, 25)
        Me.Button13.TabIndex = 0
        Me.Button13.Text = "Issue Order"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.Gainsboro
        Me.CheckBox2.Location = New System.Drawing.Point(24, 19)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(271, 17)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.Text = "Automaticaly Save To Temporary Database"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'Button5
        '
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button5.Location = New System.Drawing.Point(927, 0)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(115, 36)
        Me.Button5.TabIndex = 6
        Me.Button5.Text = "&Close"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Panel11)
        Me.Panel3.Controls.Add(Me.Panel10)
        Me.Panel3.Controls.Add(Me.Panel9)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(794, 29)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(250, 507)
        Me.Panel3.TabIndex = 2
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.ListView2)
        Me.Panel11.Controls.Add(Me.Label15)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(0, 312)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(248, 193)
        Me.Panel11.TabIndex = 2
        '
        'ListView2
        '
        Me.ListView2.BackColor = System.Drawing.Color.Silver
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12})
        Me.ListView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView2.ForeColor = System.Drawing.Color.Navy
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.Location = New System.Drawing.Point(0, 23)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(246, 168)
        Me.ListView2.TabIndex = 1
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = ""
        Me.ColumnHeader12.Width = 239
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.SlateGray
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.PaleGreen
        Me.Label15.Location = New System.Drawing.Point(0, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(246, 23)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Buyer History"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.lblBuyerName)
        Me.Panel10.Controls.Add(Me.btnBuyerFullDetails)
        Me.Panel10.Controls.Add(Me.lblContact)
        Me.Panel10.Controls.Add(Me.lblAddress)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(0, 183)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(248, 129)
        Me.Panel10.TabIndex = 1
        '
        'lblBuyerName
        '
        Me.lblBuyerName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblBuyerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuyerName.ForeColor = System.Drawing.Color.White
        Me.lblBuyerName.Location = New System.Drawing.Point(0, 69)
        Me.lblBuyerName.Name = "lblBuyerName"
        Me.lblBuyerName.Size = New System.Drawing.Size(246, 29)
        Me.lblBuyerName.TabIndex = 0
        Me.lblBuyerName.Text = "Buyer Name :"
        '
        'btnBuyerFullDetails
        '
        Me.btnBuyerFullDetails.Location = New System.Drawing.Point(156, 101)
        Me.btnBuyerFullDetails.Name = "btnBuyerFullDetails"
        Me.btnBuyerFullDetails.Size = New System.Drawing.Size(76, 21)
        Me.btnBuyerFullDetails.TabIndex = 3
        Me.btnBuyerFullDetails.Text = "Full Details"
        Me.btnBuyerFullDetails.UseVisualStyleBackColor = True
        '
        'lblContact
        '
        Me.lblContact.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblContact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContact.ForeColor = System.Drawing.Color.White
        Me.lblContact.Location = New System.Drawing.Point(0, 45)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(246, 24)
        Me.lblContact.TabIndex = 2
        Me.lblContact.Text = "Contact :"
        '
        'lblAddress
        '
        Me.lblAddress.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress.ForeColor = System.Drawing.Color.White
        Me.lblAddress.Location = New System.Drawing.Point(0, 0)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(246, 45)
        Me.lblAddress.TabIndex = 1
        Me.lblAddress.Text = "Address :"
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Button19)
        Me.Panel9.Controls.Add(Me.PictureBox2)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(248, 183)
        Me.Panel9.TabIndex = 0
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(-2, -1)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(20, 22)
        Me.Button19.TabIndex = 51
        Me.Button19.Text = ">"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(246, 181)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.RadioButton3)
        Me.Panel4.Controls.Add(Me.RadioButton2)
        Me.Panel4.Controls.Add(Me.CheckBox1)
        Me.Panel4.Controls.Add(Me.odcmpdt)
        Me.Panel4.Controls.Add(Me.ddt)
        Me.Panel4.Controls.Add(Me.ordstrtdt)
        Me.Panel4.Controls.Add(Me.dt)
        Me.Panel4.Controls.Add(Me.RadioButton1)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Controls.Add(Me.ocomp)
        Me.Panel4.Controls.Add(Me.Label32)
        Me.Panel4.Controls.Add(Me.ostart)
        Me.Panel4.Controls.Add(Me.Label21)
        Me.Panel4.Controls.Add(Me.txtdd)
        Me.Panel4.Controls.Add(Me.Label20)
        Me.Panel4.Controls.Add(Me.txtdate)
        Me.Panel4.Controls.Add(Me.rdFeet)
        Me.Panel4.Controls.Add(Me.rdMeter)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 29)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(794, 56)
        Me.Panel4.TabIndex = 3
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(228, 29)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(57, 17)
        Me.RadioButton3.TabIndex = 4
        Me.RadioButton3.Text = "Piece"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(174, 29)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(50, 17)
        Me.RadioButton2.TabIndex = 3
        Me.RadioButton2.Text = "Inch"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.Maroon
        Me.CheckBox1.Location = New System.Drawing.Point(227, 6)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(121, 17)
        Me.CheckBox1.TabIndex = 17
        Me.CheckBox1.Text = "Add to Old Order"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'odcmpdt
        '
        Me.odcmpdt.Location = New System.Drawing.Point(679, 30)
        Me.odcmpdt.Name = "odcmpdt"
        Me.odcmpdt.Size = New System.Drawing.Size(69, 20)
        Me.odcmpdt.TabIndex = 1
        Me.odcmpdt.Visible = False
        '
        'ddt
        '
        Me.ddt.Location = New System.Drawing.Point(679, 6)
        Me.ddt.Name = "ddt"
        Me.ddt.Size = New System.Drawing.Size(69, 20)
        Me.ddt.TabIndex = 15
        Me.ddt.Visible = False
        '
        'ordstrtdt
        '
        Me.ordstrtdt.Location = New System.Drawing.Point(479, 30)
        Me.ordstrtdt.Name = "ordstrtdt"
        Me.ordstrtdt.Size = New System.Drawing.Size(69, 20)
        Me.ordstrtdt.TabIndex = 0
        Me.ordstrtdt.Visible = False
        '
        'dt
        '
        Me.dt.Location = New System.Drawing.Point(479, 5)
        Me.dt.Name = "dt"
        Me.dt.Size = New System.Drawing.Size(69, 20)
        Me.dt.TabIndex = 13
        Me.dt.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(117, 29)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(51, 17)
        Me.RadioButton1.TabIndex = 2
        Me.RadioButton1.Text = "Yard"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label18.Location = New System.Drawing.Point(573, 33)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(81, 13)
        Me.Label18.TabIndex = 11
        Me.Label18.Text = "Cancel  Date"
        '
        'ocomp
        '
        Me.ocomp.CustomFormat = "dd/MM/yyyy"
        Me.ocomp.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ocomp.Location = New System.Drawing.Point(663, 29)
        Me.ocomp.Name = "ocomp"
        Me.ocomp.Size = New System.Drawing.Size(85, 20)
        Me.ocomp.TabIndex = 9
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label32.Location = New System.Drawing.Point(390, 34)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(63, 13)
        Me.Label32.TabIndex = 10
        Me.Label32.Text = "Ship Date"
        '
        'ostart
        '
        Me.ostart.CustomFormat = "dd/MM/yyyy"
        Me.ostart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ostart.Location = New System.Drawing.Point(463, 30)
        Me.ostart.Name = "ostart"
        Me.ostart.Size = New System.Drawing.Size(85, 20)
        Me.ostart.TabIndex = 8
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label21.Location = New System.Drawing.Point(573, 9)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(84, 13)
        Me.Label21.TabIndex = 7
        Me.Label21.Text = "Delivery Date"
        '
        'txtdd
        '
        Me.txtdd.CustomFormat = "dd/MM/yyyy"
        Me.txtdd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtdd.Location = New System.Drawing.Point(663, 5)
        Me.txtdd.Name = "txtdd"
        Me.txtdd.Size = New System.Drawing.Size(85, 20)
        Me.txtdd.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label20.Location = New System.Drawing.Point(418, 9)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(34, 13)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "Date"
        '
        'txtdate
        '
        Me.txtdate.CustomFormat = "dd/MM/yyyy"
        Me.txtdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtdate.Location = New System.Drawing.Point(463, 5)
        Me.txtdate.Name = "txtdate"
        Me.txtdate.Size = New System.Drawing.Size(85, 20)
        Me.txtdate.TabIndex = 0
        '
        'rdFeet
        '
        Me.rdFeet.AutoSize = True
        Me.rdFeet.Checked = True
        Me.rdFeet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdFeet.Location = New System.Drawing.Point(66, 29)
        Me.rdFeet.Name = "rdFeet"
        Me.rdFeet.Size = New System.Drawing.Size(50, 17)
        Me.rdFeet.TabIndex = 1
        Me.rdFeet.TabStop = True
        Me.rdFeet.Text = "Feet"
        Me.rdFeet.UseVisualStyleBackColor = True
        '
        'rdMeter
        '
        Me.rdMeter.AutoSize = True
        Me.rdMeter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdMeter.Location = New System.Drawing.Point(9, 29)
        Me.rdMeter.Name = "rdMeter"
        Me.rdMeter.Size = New System.Drawing.Size(57, 17)
        Me.rdMeter.TabIndex = 0
        Me.rdMeter.Text = "Meter"
        Me.rdMeter.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label4.Location = New System.Drawing.Point(14, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Order Sheet In"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.Pink
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(144, 18)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(418, 387)
        Me.ListView1.TabIndex = 1
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.Visible = False
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Quality"
        Me.ColumnHeader16.Width = 80
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Design"
        Me.ColumnHeader17.Width = 80
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.DisplayIndex = 3
        Me.ColumnHeader18.Text = "Size"
        Me.ColumnHeader18.Width = 75
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.DisplayIndex = 2
        Me.ColumnHeader19.Text = "Color"
        Me.ColumnHeader19.Width = 85
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Ref.No"
        Me.ColumnHeader20.Width = 80
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.cmbprodmangr)
        Me.Panel5.Controls.Add(Me.Label37)
        Me.Panel5.Controls.Add(Me.txtbuyercode)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Controls.Add(Me.txtpono)
        Me.Panel5.Controls.Add(Me.lblPoNo)
        Me.Panel5.Controls.Add(Me.txtordersheet)
        Me.Panel5.Controls.Add(Me.lblOsNo)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 85)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(794, 44)
        Me.Panel5.TabIndex = 4
        '
        'cmbprodmangr
        '
        Me.cmbprodmangr.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbprodmangr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbprodmangr.FormattingEnabled = True
        Me.cmbprodmangr.Items.AddRange(New Object() {"Wool", "Staple", "Silk", "Polyester", "Carpet", "Tufted", "Shaggy", "Other"})
        Me.cmbprodmangr.Location = New System.Drawing.Point(668, 10)
        Me.cmbprodmangr.Name = "cmbprodmangr"
        Me.cmbprodmangr.Size = New System.Drawing.Size(97, 21)
        Me.cmbprodmangr.TabIndex = 3
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label37.Location = New System.Drawing.Point(599, 13)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(65, 13)
        Me.Label37.TabIndex = 6
        Me.Label37.Text = "Prod.Type"
        '
        'txtbuyercode
        '
        Me.txtbuyercode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtbuyercode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtbuyercode.FormattingEnabled = True
        Me.txtbuyercode.Location = New System.Drawing.Point(482, 10)
        Me.txtbuyercode.Name = "txtbuyercode"
        Me.txtbuyercode.Size = New System.Drawing.Size(107, 21)
        Me.txtbuyercode.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label7.Location = New System.Drawing.Point(405, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Buyer Code"
        '
        'txtpono
        '
        Me.txtpono.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtpono.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtpono.Location = New System.Drawing.Point(277, 11)
        Me.txtpono.Name = "txtpono"
        Me.txtpono.Size = New System.Drawing.Size(122, 20)
        Me.txtpono.TabIndex = 1
        '
        'lblPoNo
        '
        Me.lblPoNo.AutoSize = True
        Me.lblPoNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoNo.ForeColor = System.Drawing.Color.AliceBlue
        Me.lblPoNo.Location = New System.Drawing.Point(31, 14)
        Me.lblPoNo.Name = "lblPoNo"
        Me.lblPoNo.Size = New System.Drawing.Size(58, 13)
        Me.lblPoNo.TabIndex = 2
        Me.lblPoNo.Text = "Order No"
        '
        'txtordersheet
        '
        Me.txtordersheet.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtordersheet.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtordersheet.Location = New System.Drawing.Point(99, 11)
        Me.txtordersheet.Name = "txtordersheet"
        Me.txtordersheet.Size = New System.Drawing.Size(92, 20)
        Me.txtordersheet.TabIndex = 0
        '
        'lblOsNo
        '
        Me.lblOsNo.AutoSize = True
        Me.lblOsNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOsNo.ForeColor = System.Drawing.Color.AliceBlue
        Me.lblOsNo.Location = New System.Drawing.Point(208, 14)
        Me.lblOsNo.Name = "lblOsNo"
        Me.lblOsNo.Size = New System.Drawing.Size(60, 13)
        Me.lblOsNo.TabIndex = 0
        Me.lblOsNo.Text = "Merchant"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(284, 1)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(78, 34)
        Me.Button8.TabIndex = 2
        Me.Button8.Text = "Refresh"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.ComboBox1)
        Me.Panel6.Controls.Add(Me.Label38)
        Me.Panel6.Controls.Add(Me.txtWeft)
        Me.Panel6.Controls.Add(Me.Label39)
        Me.Panel6.Controls.Add(Me.txtpht)
        Me.Panel6.Controls.Add(Me.Label40)
        Me.Panel6.Controls.Add(Me.txtWarp)
        Me.Panel6.Controls.Add(Me.Label41)
        Me.Panel6.Controls.Add(Me.txtgrswt)
        Me.Panel6.Controls.Add(Me.Label36)
        Me.Panel6.Controls.Add(Me.Button15)
        Me.Panel6.Controls.Add(Me.txtRate)
        Me.Panel6.Controls.Add(Me.Label17)
        Me.Panel6.Controls.Add(Me.lblArea)
        Me.Panel6.Controls.Add(Me.txtweight)
        Me.Panel6.Controls.Add(Me.Label22)
        Me.Panel6.Controls.Add(Me.txtBales)
        Me.Panel6.Controls.Add(Me.Label19)
        Me.Panel6.Controls.Add(Me.Button1)
        Me.Panel6.Controls.Add(Me.txtremarks)
        Me.Panel6.Controls.Add(Me.Label14)
        Me.Panel6.Controls.Add(Me.txtquantity)
        Me.Panel6.Controls.Add(Me.Label13)
        Me.Panel6.Controls.Add(Me.txtshape)
        Me.Panel6.Controls.Add(Me.Label12)
        Me.Panel6.Controls.Add(Me.txtcolor)
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Controls.Add(Me.txtdesign)
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Controls.Add(Me.txtquality)
        Me.Panel6.Controls.Add(Me.Label9)
        Me.Panel6.Controls.Add(Me.txtsize)
        Me.Panel6.Controls.Add(Me.Label8)
        Me.Panel6.Controls.Add(Me.txtCollectionNo)
        Me.Panel6.Controls.Add(Me.Label16)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 129)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(794, 108)
        Me.Panel6.TabIndex = 5
        '
        'ComboBox1
        '
        Me.ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(483, 80)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(139, 21)
        Me.ComboBox1.TabIndex = 42
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label38.Location = New System.Drawing.Point(415, 84)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(71, 13)
        Me.Label38.TabIndex = 43
        Me.Label38.Text = "Disp.AirNo."
        '
        'txtWeft
        '
        Me.txtWeft.Location = New System.Drawing.Point(741, 26)
        Me.txtWeft.Name = "txtWeft"
        Me.txtWeft.Size = New System.Drawing.Size(78, 20)
        Me.txtWeft.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.txtWeft, "Enter the average weight of the single carpet.")
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label39.Location = New System.Drawing.Point(701, 29)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(26, 13)
        Me.Label39.TabIndex = 41
        Me.Label39.Text = "Tar"
        '
        'txtpht
        '
        Me.txtpht.Location = New System.Drawing.Point(741, 50)
        Me.txtpht.Name = "txtpht"
        Me.txtpht.Size = New System.Drawing.Size(78, 20)
        Me.txtpht.TabIndex = 13
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label40.Location = New System.Drawing.Point(691, 53)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(49, 13)
        Me.Label40.TabIndex = 40
        Me.Label40.Text = "Pile Ht."
        '
        'txtWarp
        '
        Me.txtWarp.Location = New System.Drawing.Point(742, 2)
        Me.txtWarp.Name = "txtWarp"
        Me.txtWarp.Size = New System.Drawing.Size(78, 20)
        Me.txtWarp.TabIndex = 11
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label41.Location = New System.Drawing.Point(697, 5)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(42, 13)
        Me.Label41.TabIndex = 39
        Me.Label41.Text = "Sariya"
        '
        'txtgrswt
        '
        Me.txtgrswt.Location = New System.Drawing.Point(626, 30)
        Me.txtgrswt.Name = "txtgrswt"
        Me.txtgrswt.Size = New System.Drawing.Size(66, 20)
        Me.txtgrswt.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtgrswt, "Enter the average weight of the single carpet.")
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label36.Location = New System.Drawing.Point(560, 33)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(63, 13)
        Me.Label36.TabIndex = 35
        Me.Label36.Text = "Gross Wt."
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(729, 76)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(78, 25)
        Me.Button15.TabIndex = 16
        Me.Button15.Text = "Add Image"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'txtRate
        '
        Me.txtRate.Location = New System.Drawing.Point(626, 6)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.Size = New System.Drawing.Size(65, 20)
        Me.txtRate.TabIndex = 7
        Me.txtRate.Text = "0.00"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label17.Location = New System.Drawing.Point(578, 7)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 13)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "Rate"
        '
        'lblArea
        '
        Me.lblArea.AutoSize = True
        Me.lblArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArea.ForeColor = System.Drawing.Color.White
        Me.lblArea.Location = New System.Drawing.Point(568, 58)
        Me.lblArea.Name = "lblArea"
        Me.lblArea.Size = New System.Drawing.Size(45, 13)
        Me.lblArea.TabIndex = 27
        Me.lblArea.Text = "Area : "
        '
        'txtweight
        '
        Me.txtweight.Location = New System.Drawing.Point(482, 30)
        Me.txtweight.Name = "txtweight"
        Me.txtweight.Size = New System.Drawing.Size(75, 20)
        Me.txtweight.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txtweight, "Enter the average weight of the single carpet.")
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label22.Location = New System.Drawing.Point(424, 33)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(55, 13)
        Me.Label22.TabIndex = 26
        Me.Label22.Text = "Nett.Wt."
        '
        'txtBales
        '
        Me.txtBales.Location = New System.Drawing.Point(482, 54)
        Me.txtBales.Name = "txtBales"
        Me.txtBales.Size = New System.Drawing.Size(75, 20)
        Me.txtBales.TabIndex = 10
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label19.Location = New System.Drawing.Point(418, 57)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(67, 13)
        Me.Label19.TabIndex = 24
        Me.Label19.Text = "Carp. Nos."
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(635, 78)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(78, 25)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Add To List"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtremarks
        '
        Me.txtremarks.Location = New System.Drawing.Point(62, 83)
        Me.txtremarks.Name = "txtremarks"
        Me.txtremarks.Size = New System.Drawing.Size(354, 20)
        Me.txtremarks.TabIndex = 14
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label14.Location = New System.Drawing.Point(0, 86)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(56, 13)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "Remarks"
        '
        'txtquantity
        '
        Me.txtquantity.Location = New System.Drawing.Point(483, 6)
        Me.txtquantity.Name = "txtquantity"
        Me.txtquantity.Size = New System.Drawing.Size(75, 20)
        Me.txtquantity.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label13.Location = New System.Drawing.Point(423, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(54, 13)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Quantity"
        '
        'txtshape
        '
        Me.txtshape.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtshape.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtshape.FormattingEnabled = True
        Me.txtshape.Location = New System.Drawing.Point(62, 57)
        Me.txtshape.Name = "txtshape"
        Me.txtshape.Size = New System.Drawing.Size(354, 21)
        Me.txtshape.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label12.Location = New System.Drawing.Point(0, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 13)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "SP/Ref."
        '
        'txtcolor
        '
        Me.txtcolor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtcolor.FormattingEnabled = True
        Me.txtcolor.Location = New System.Drawing.Point(270, 33)
        Me.txtcolor.Name = "txtcolor"
        Me.txtcolor.Size = New System.Drawing.Size(146, 21)
        Me.txtcolor.TabIndex = 4
        Me.txtcolor.Text = "N/A"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label11.Location = New System.Drawing.Point(225, 37)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 13)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Color"
        '
        'txtdesign
        '
        Me.txtdesign.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtdesign.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtdesign.FormattingEnabled = True
        Me.txtdesign.Location = New System.Drawing.Point(270, 5)
        Me.txtdesign.Name = "txtdesign"
        Me.txtdesign.Size = New System.Drawing.Size(146, 21)
        Me.txtdesign.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label10.Location = New System.Drawing.Point(218, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Design"
        '
        'txtquality
        '
        Me.txtquality.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtquality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtquality.FormattingEnabled = True
        Me.txtquality.Location = New System.Drawing.Point(63, 5)
        Me.txtquality.Name = "txtquality"
        Me.txtquality.Size = New System.Drawing.Size(145, 21)
        Me.txtquality.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label9.Location = New System.Drawing.Point(8, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Quality"
        '
        'txtsize
        '
        Me.txtsize.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtsize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtsize.FormattingEnabled = True
        Me.txtsize.Location = New System.Drawing.Point(63, 31)
        Me.txtsize.Name = "txtsize"
        Me.txtsize.Size = New System.Drawing.Size(145, 21)
        Me.txtsize.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label8.Location = New System.Drawing.Point(26, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Size"
        '
        'txtCollectionNo
        '
        Me.txtCollectionNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtCollectionNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtCollectionNo.FormattingEnabled = True
        Me.txtCollectionNo.Location = New System.Drawing.Point(94, 6)
        Me.txtCollectionNo.Name = "txtCollectionNo"
        Me.txtCollectionNo.Size = New System.Drawing.Size(114, 21)
        Me.txtCollectionNo.TabIndex = 0
        Me.txtCollectionNo.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label16.Location = New System.Drawing.Point(3, 11)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(87, 13)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "Collection No."
        Me.Label16.Visible = False
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Panel14)
        Me.Panel8.Controls.Add(Me.Panel12)
        Me.Panel8.Controls.Add(Me.ListView1)
        Me.Panel8.Controls.Add(Me.list)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(0, 237)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(794, 260)
        Me.Panel8.TabIndex = 7
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.Button18)
        Me.Panel14.Controls.Add(Me.Button17)
        Me.Panel14.Controls.Add(Me.Label61)
        Me.Panel14.Controls.Add(Me.txtpassword)
        Me.Panel14.Controls.Add(Me.Label60)
        Me.Panel14.Controls.Add(Me.txtusername)
        Me.Panel14.Controls.Add(Me.Label59)
        Me.Panel14.Location = New System.Drawing.Point(335, 35)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(251, 130)
        Me.Panel14.TabIndex = 4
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
        Me.Label61.Text = "Enter The User Name And Password"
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
        Me.Label60.ForeColor = System.Drawing.Color.AliceBlue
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
        Me.Label59.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label59.Location = New System.Drawing.Point(11, 41)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(69, 13)
        Me.Label59.TabIndex = 52
        Me.Label59.Text = "User Name"
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.lenth)
        Me.Panel12.Controls.Add(Me.Label42)
        Me.Panel12.Controls.Add(Me.Byrcodchng)
        Me.Panel12.Controls.Add(Me.Btnpdelt2)
        Me.Panel12.Controls.Add(Me.TextBox4)
        Me.Panel12.Controls.Add(Me.strpono)
        Me.Panel12.Controls.Add(Me.strosno)
        Me.Panel12.Controls.Add(Me.TextBox3)
        Me.Panel12.Controls.Add(Me.Label35)
        Me.Panel12.Controls.Add(Me.TextBox2)
        Me.Panel12.Controls.Add(Me.Label34)
        Me.Panel12.Controls.Add(Me.TextBox1)
        Me.Panel12.Controls.Add(Me.Label33)
        Me.Panel12.Controls.Add(Me.btnPdelete)
        Me.Panel12.Controls.Add(Me.btnPupdate)
        Me.Panel12.Controls.Add(Me.btnPclose)
        Me.Panel12.Controls.Add(Me.Panel13)
        Me.Panel12.Controls.Add(Me.txtPrate)
        Me.Panel12.Controls.Add(Me.Label5)
        Me.Panel12.Controls.Add(Me.cmbPcollection)
        Me.Panel12.Controls.Add(Me.Label6)
        Me.Panel12.Controls.Add(Me.txtPwaight)
        Me.Panel12.Controls.Add(Me.Label23)
        Me.Panel12.Controls.Add(Me.cmbPbale)
        Me.Panel12.Controls.Add(Me.Label24)
        Me.Panel12.Controls.Add(Me.txtPremarks)
        Me.Panel12.Controls.Add(Me.Label25)
        Me.Panel12.Controls.Add(Me.txtPqnty)
        Me.Panel12.Controls.Add(Me.Label26)
        Me.Panel12.Controls.Add(Me.cmbPshape)
        Me.Panel12.Controls.Add(Me.Label27)
        Me.Panel12.Controls.Add(Me.cmbPcolor)
        Me.Panel12.Controls.Add(Me.Label28)
        Me.Panel12.Controls.Add(Me.cmbPdesign)
        Me.Panel12.Controls.Add(Me.Label29)
        Me.Panel12.Controls.Add(Me.cmbPquality)
        Me.Panel12.Controls.Add(Me.Label30)
        Me.Panel12.Controls.Add(Me.cmbPsize)
        Me.Panel12.Controls.Add(Me.Label31)
        Me.Panel12.Location = New System.Drawing.Point(57, 35)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(618, 216)
        Me.Panel12.TabIndex = 1
        Me.Panel12.Visible = False
        '
        'lenth
        '
        Me.lenth.Location = New System.Drawing.Point(244, 167)
        Me.lenth.Name = "lenth"
        Me.lenth.Size = New System.Drawing.Size(62, 20)
        Me.lenth.TabIndex = 141
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label42.Location = New System.Drawing.Point(207, 171)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(30, 13)
        Me.Label42.TabIndex = 142
        Me.Label42.Text = "Unit"
        '
        'Byrcodchng
        '
        Me.Byrcodchng.AutoSize = True
        Me.Byrcodchng.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Byrcodchng.Location = New System.Drawing.Point(8, 167)
        Me.Byrcodchng.Name = "Byrcodchng"
        Me.Byrcodchng.Size = New System.Drawing.Size(87, 17)
        Me.Byrcodchng.TabIndex = 74
        Me.Byrcodchng.Text = "Change All"
        Me.Byrcodchng.UseVisualStyleBackColor = True
        '
        'Btnpdelt2
        '
        Me.Btnpdelt2.Location = New System.Drawing.Point(365, 175)
        Me.Btnpdelt2.Name = "Btnpdelt2"
        Me.Btnpdelt2.Size = New System.Drawing.Size(78, 25)
        Me.Btnpdelt2.TabIndex = 71
        Me.Btnpdelt2.Text = "Delete"
        Me.Btnpdelt2.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.TextBox4.Location = New System.Drawing.Point(560, 38)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(53, 20)
        Me.TextBox4.TabIndex = 70
        Me.TextBox4.Visible = False
        '
        'strpono
        '
        Me.strpono.AutoSize = True
        Me.strpono.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.strpono.ForeColor = System.Drawing.Color.AliceBlue
        Me.strpono.Location = New System.Drawing.Point(194, 194)
        Me.strpono.Name = "strpono"
        Me.strpono.Size = New System.Drawing.Size(0, 13)
        Me.strpono.TabIndex = 68
        Me.strpono.Visible = False
        '
        'strosno
        '
        Me.strosno.AutoSize = True
        Me.strosno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.strosno.ForeColor = System.Drawing.Color.AliceBlue
        Me.strosno.Location = New System.Drawing.Point(80, 200)
        Me.strosno.Name = "strosno"
        Me.strosno.Size = New System.Drawing.Size(0, 13)
        Me.strosno.TabIndex = 67
        Me.strosno.Visible = False
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(435, 141)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(119, 20)
        Me.TextBox3.TabIndex = 65
        Me.TextBox3.Visible = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label35.Location = New System.Drawing.Point(357, 145)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(72, 13)
        Me.Label35.TabIndex = 66
        Me.Label35.Text = "Buyer Code"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(61, 139)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(99, 20)
        Me.TextBox2.TabIndex = 63
        Me.TextBox2.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label34.Location = New System.Drawing.Point(183, 145)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(60, 13)
        Me.Label34.TabIndex = 64
        Me.Label34.Text = "Merchant"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(244, 140)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(97, 20)
        Me.TextBox1.TabIndex = 61
        Me.TextBox1.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label33.Location = New System.Drawing.Point(-1, 143)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(60, 13)
        Me.Label33.TabIndex = 62
        Me.Label33.Text = "I.P.O.No."
        '
        'btnPdelete
        '
        Me.btnPdelete.Location = New System.Drawing.Point(367, 175)
        Me.btnPdelete.Name = "btnPdelete"
        Me.btnPdelete.Size = New System.Drawing.Size(78, 25)
        Me.btnPdelete.TabIndex = 60
        Me.btnPdelete.Text = "Delete"
        Me.btnPdelete.UseVisualStyleBackColor = True
        Me.btnPdelete.Visible = False
        '
        'btnPupdate
        '
        Me.btnPupdate.Location = New System.Drawing.Point(451, 175)
        Me.btnPupdate.Name = "btnPupdate"
        Me.btnPupdate.Size = New System.Drawing.Size(78, 25)
        Me.btnPupdate.TabIndex = 59
        Me.btnPupdate.Text = "Update"
        Me.btnPupdate.UseVisualStyleBackColor = True
        '
        'btnPclose
        '
        Me.btnPclose.Location = New System.Drawing.Point(535, 175)
        Me.btnPclose.Name = "btnPclose"
        Me.btnPclose.Size = New System.Drawing.Size(78, 25)
        Me.btnPclose.TabIndex = 58
        Me.btnPclose.Text = "Close"
        Me.btnPclose.UseVisualStyleBackColor = True
        '
        'Panel13
        '
        Me.Panel13.BackgroundImage = My.Resources.Resources.head_blue
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel13.Location = New System.Drawing.Point(0, 0)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(616, 25)
        Me.Panel13.TabIndex = 0
        '
        'txtPrate
        '
        Me.txtPrate.Location = New System.Drawing.Point(434, 63)
        Me.txtPrate.Name = "txtPrate"
        Me.txtPrate.Size = New System.Drawing.Size(120, 20)
        Me.txtPrate.TabIndex = 44
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label5.Location = New System.Drawing.Point(357, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 56
        Me.Label5.Text = "Rate"
        '
        'cmbPcollection
        '
        Me.cmbPcollection.FormattingEnabled = True
        Me.cmbPcollection.Location = New System.Drawing.Point(256, 88)
        Me.cmbPcollection.Name = "cmbPcollection"
        Me.cmbPcollection.Size = New System.Drawing.Size(85, 21)
        Me.cmbPcollection.TabIndex = 38
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label6.Location = New System.Drawing.Point(170, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 13)
        Me.Label6.TabIndex = 55
        Me.Label6.Text = "Collection No."
        '
        'txtPwaight
        '
        Me.txtPwaight.Location = New System.Drawing.Point(435, 89)
        Me.txtPwaight.Name = "txtPwaight"
        Me.txtPwaight.Size = New System.Drawing.Size(119, 20)
        Me.txtPwaight.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.txtPwaight, "Enter the average weight of the single carpet.")
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label23.Location = New System.Drawing.Point(355, 92)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(71, 13)
        Me.Label23.TabIndex = 53
        Me.Label23.Text = "Net.Weight"
        '
        'cmbPbale
        '
        Me.cmbPbale.Location = New System.Drawing.Point(434, 115)
        Me.cmbPbale.Name = "cmbPbale"
        Me.cmbPbale.ReadOnly = True
        Me.cmbPbale.Size = New System.Drawing.Size(121, 20)
        Me.cmbPbale.TabIndex = 43
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label24.Location = New System.Drawing.Point(357, 118)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(67, 13)
        Me.Label24.TabIndex = 52
        Me.Label24.Text = "Carp. Nos."
        '
        'txtPremarks
        '
        Me.txtPremarks.Location = New System.Drawing.Point(63, 115)
        Me.txtPremarks.Name = "txtPremarks"
        Me.txtPremarks.Size = New System.Drawing.Size(278, 20)
        Me.txtPremarks.TabIndex = 45
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label25.Location = New System.Drawing.Point(1, 118)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(56, 13)
        Me.Label25.TabIndex = 51
        Me.Label25.Text = "Remarks"
        '
        'txtPqnty
        '
        Me.txtPqnty.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtPqnty.Location = New System.Drawing.Point(434, 37)
        Me.txtPqnty.Name = "txtPqnty"
        Me.txtPqnty.ReadOnly = True
        Me.txtPqnty.Size = New System.Drawing.Size(120, 20)
        Me.txtPqnty.TabIndex = 39
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label26.Location = New System.Drawing.Point(357, 39)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(54, 13)
        Me.Label26.TabIndex = 50
        Me.Label26.Text = "Quantity"
        '
        'cmbPshape
        '
        Me.cmbPshape.FormattingEnabled = True
        Me.cmbPshape.Location = New System.Drawing.Point(63, 90)
        Me.cmbPshape.Name = "cmbPshape"
        Me.cmbPshape.Size = New System.Drawing.Size(97, 21)
        Me.cmbPshape.TabIndex = 37
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label27.Location = New System.Drawing.Point(11, 93)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(47, 13)
        Me.Label27.TabIndex = 49
        Me.Label27.Text = "Ref.No"
        '
        'cmbPcolor
        '
        Me.cmbPcolor.FormattingEnabled = True
        Me.cmbPcolor.Location = New System.Drawing.Point(63, 63)
        Me.cmbPcolor.Name = "cmbPcolor"
        Me.cmbPcolor.Size = New System.Drawing.Size(97, 21)
        Me.cmbPcolor.TabIndex = 35
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label28.Location = New System.Drawing.Point(21, 66)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(36, 13)
        Me.Label28.TabIndex = 48
        Me.Label28.Text = "Color"
        '
        'cmbPdesign
        '
        Me.cmbPdesign.FormattingEnabled = True
        Me.cmbPdesign.Location = New System.Drawing.Point(244, 35)
        Me.cmbPdesign.Name = "cmbPdesign"
        Me.cmbPdesign.Size = New System.Drawing.Size(97, 21)
        Me.cmbPdesign.TabIndex = 34
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label29.Location = New System.Drawing.Point(179, 39)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(46, 13)
        Me.Label29.TabIndex = 46
        Me.Label29.Text = "Design"
        '
        'cmbPquality
        '
        Me.cmbPquality.FormattingEnabled = True
        Me.cmbPquality.Location = New System.Drawing.Point(63, 36)
        Me.cmbPquality.Name = "cmbPquality"
        Me.cmbPquality.Size = New System.Drawing.Size(97, 21)
        Me.cmbPquality.TabIndex = 33
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label30.Location = New System.Drawing.Point(11, 39)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(46, 13)
        Me.Label30.TabIndex = 42
        Me.Label30.Text = "Quality"
        '
        'cmbPsize
        '
        Me.cmbPsize.FormattingEnabled = True
        Me.cmbPsize.Location = New System.Drawing.Point(244, 62)
        Me.cmbPsize.Name = "cmbPsize"
        Me.cmbPsize.Size = New System.Drawing.Size(97, 21)
        Me.cmbPsize.TabIndex = 36
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label31.Location = New System.Drawing.Point(194, 66)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(31, 13)
        Me.Label31.TabIndex = 40
        Me.Label31.Text = "Size"
        '
        'list
        '
        Me.list.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader13, Me.ColumnHeader15, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader14})
        Me.list.Dock = System.Windows.Forms.DockStyle.Fill
        Me.list.FullRowSelect = True
        Me.list.GridLines = True
        Me.list.Location = New System.Drawing.Point(0, 0)
        Me.list.Name = "list"
        Me.list.Size = New System.Drawing.Size(792, 258)
        Me.list.TabIndex = 0
        Me.list.UseCompatibleStateImageBehavior = False
        Me.list.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Quality"
        Me.ColumnHeader1.Width = 78
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Design"
        Me.ColumnHeader2.Width = 81
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Color"
        Me.ColumnHeader3.Width = 120
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Size"
        Me.ColumnHeader4.Width = 80
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Ref.No"
        Me.ColumnHeader5.Width = 82
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Quantity"
        Me.ColumnHeader6.Width = 66
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.DisplayIndex = 10
        Me.ColumnHeader7.Text = "Remarks"
        Me.ColumnHeader7.Width = 100
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Bale Nos."
        Me.ColumnHeader8.Width = 30
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.DisplayIndex = 6
        Me.ColumnHeader9.Text = "Avg. Weight"
        Me.ColumnHeader9.Width = 80
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.DisplayIndex = 8
        Me.ColumnHeader10.Text = "Collection No."
        Me.ColumnHeader10.Width = 84
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.DisplayIndex = 9
        Me.ColumnHeader11.Text = "Rate"
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = ""
        Me.ColumnHeader13.Width = 0
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Warp"
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Weft"
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Pile Ht."
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Gr. Weight"
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Air No"
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button2.Location = New System.Drawing.Point(714, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(78, 37)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "Save"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button3.Location = New System.Drawing.Point(636, 0)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(78, 37)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "&Print"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button4.Location = New System.Drawing.Point(0, 0)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(99, 37)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "Save Temporary"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button6.Location = New System.Drawing.Point(99, 0)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(84, 37)
        Me.Button6.TabIndex = 4
        Me.Button6.Text = "Creat Byer"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Button16)
        Me.Panel7.Controls.Add(Me.Button8)
        Me.Panel7.Controls.Add(Me.Button7)
        Me.Panel7.Controls.Add(Me.btnCreateCollection)
        Me.Panel7.Controls.Add(Me.Button6)
        Me.Panel7.Controls.Add(Me.Button4)
        Me.Panel7.Controls.Add(Me.Button3)
        Me.Panel7.Controls.Add(Me.Button2)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(0, 497)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(794, 39)
        Me.Panel7.TabIndex = 6
        '
        'Button16
        '
        Me.Button16.BackgroundImage = My.Resources.Resources.head_asphalt
        Me.Button16.Location = New System.Drawing.Point(382, 1)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(78, 34)
        Me.Button16.TabIndex = 6
        Me.Button16.Text = "Auth.Ord.St."
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button7.Location = New System.Drawing.Point(558, 0)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(78, 37)
        Me.Button7.TabIndex = 2
        Me.Button7.Text = "&Delete"
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        'btnCreateCollection
        '
        Me.btnCreateCollection.Location = New System.Drawing.Point(183, 0)
        Me.btnCreateCollection.Name = "btnCreateCollection"
        Me.btnCreateCollection.Size = New System.Drawing.Size(95, 36)
        Me.btnCreateCollection.TabIndex = 3
        Me.btnCreateCollection.Text = "Create Collection"
        Me.btnCreateCollection.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.head1
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1044, 29)
        Me.Panel1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label3.Location = New System.Drawing.Point(990, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 29)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "_"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label3.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(1017, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 29)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "X"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1044, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Order Sheet"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ordersheet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(1044, 574)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "ordersheet"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Order Sheet"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
