Partial Class recieve
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.panelID = New System.Windows.Forms.Panel
        Me.listID = New System.Windows.Forms.ListView
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Pnlissuorder = New System.Windows.Forms.Panel
        Me.txtono = New System.Windows.Forms.ComboBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.ostart = New System.Windows.Forms.DateTimePicker
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.txttds2 = New System.Windows.Forms.TextBox
        Me.txtsec2 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtcod = New System.Windows.Forms.ComboBox
        Me.txtcno = New System.Windows.Forms.TextBox
        Me.txtcomitn = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.txtremark2 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtpenolty2 = New System.Windows.Forms.TextBox
        Me.txtrecwt = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.endbal = New System.Windows.Forms.TextBox
        Me.txtdesign = New System.Windows.Forms.ComboBox
        Me.txttno = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtWeft = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtpht = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.txtWarp = New System.Windows.Forms.TextBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.txtply = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.cmbdispno = New System.Windows.Forms.ComboBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.txtgrswt = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtratt = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.txtweight = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.strtbal = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.txtqunt2 = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtshape = New System.Windows.Forms.ComboBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtcolor = New System.Windows.Forms.ComboBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtquality = New System.Windows.Forms.ComboBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.cmbsize = New System.Windows.Forms.ComboBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.cmbprodmangr = New System.Windows.Forms.ComboBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtbuyercode = New System.Windows.Forms.ComboBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.ocomp = New System.Windows.Forms.DateTimePicker
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtdd = New System.Windows.Forms.DateTimePicker
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtdate = New System.Windows.Forms.DateTimePicker
        Me.btnsav = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Panel24 = New System.Windows.Forms.Panel
        Me.Label43 = New System.Windows.Forms.Label
        Me.panelOrdersheet = New System.Windows.Forms.Panel
        Me.listOrdersheet = New System.Windows.Forms.ListView
        Me.ColumnHeader43 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader44 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader45 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader46 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader47 = New System.Windows.Forms.ColumnHeader
        Me.Label18 = New System.Windows.Forms.Label
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader25 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader50 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader51 = New System.Windows.Forms.ColumnHeader
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader27 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader28 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader29 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader30 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader31 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader32 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader33 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader34 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader35 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader36 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader37 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader38 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader39 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader40 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader41 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader42 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader48 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader49 = New System.Windows.Forms.ColumnHeader
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.txttds = New System.Windows.Forms.TextBox
        Me.txtsec = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.chkwithtcno = New System.Windows.Forms.CheckBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.chkfinsdstk = New System.Windows.Forms.CheckBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtcod2 = New System.Windows.Forms.ComboBox
        Me.txtcno2 = New System.Windows.Forms.TextBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtrat = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtcomm = New System.Windows.Forms.TextBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.rdbtnpnlt = New System.Windows.Forms.RadioButton
        Me.rbincntv = New System.Windows.Forms.RadioButton
        Me.Txtsiz2 = New System.Windows.Forms.TextBox
        Me.txtLcno = New System.Windows.Forms.TextBox
        Me.lblReject = New System.Windows.Forms.Label
        Me.txtRejectCarpet = New System.Windows.Forms.TextBox
        Me.cbReject = New System.Windows.Forms.CheckBox
        Me.lblArea = New System.Windows.Forms.Label
        Me.txtSize = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtRemarks = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtPenalty = New System.Windows.Forms.TextBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.txtRecievedWt = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtBaleNo = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtQnty = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnCancellation = New System.Windows.Forms.Button
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnShowId = New System.Windows.Forms.Button
        Me.btnRecieve = New System.Windows.Forms.Button
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Button2 = New System.Windows.Forms.Button
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.txtchng = New System.Windows.Forms.TextBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.btnShowData = New System.Windows.Forms.Button
        Me.rbPcs = New System.Windows.Forms.RadioButton
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblIssueDate = New System.Windows.Forms.Label
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpDD = New System.Windows.Forms.Label
        Me.txtChallanNo = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.txtdesgn = New System.Windows.Forms.ComboBox
        Me.chkwitout_cno = New System.Windows.Forms.CheckBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtId = New System.Windows.Forms.ComboBox
        Me.txtSlipNo = New System.Windows.Forms.ComboBox
        Me.txtqlity = New System.Windows.Forms.ComboBox
        Me.dtrtn = New System.Windows.Forms.TextBox
        Me.txtOrderSheet = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.lblOsNo = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.dtpDate = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.panelID.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Pnlissuorder.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.panelOrdersheet.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        'Panel2
        Me.Panel2.BackColor = System.Drawing.Color.DarkGray
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel7)
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.ForeColor = System.Drawing.Color.White
        Me.Panel2.Location = New System.Drawing.Point(0, 39)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1044, 537)
        Me.Panel2.TabIndex = 1
        'Panel7
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.panelID)
        Me.Panel7.Controls.Add(Me.Panel11)
        Me.Panel7.Controls.Add(Me.Panel10)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 104)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1042, 292)
        Me.Panel7.TabIndex = 4
        'panelID
        Me.panelID.Controls.Add(Me.listID)
        Me.panelID.Controls.Add(Me.Label12)
        Me.panelID.Location = New System.Drawing.Point(67, 268)
        Me.panelID.Name = "panelID"
        Me.panelID.Size = New System.Drawing.Size(502, 268)
        Me.panelID.TabIndex = 19
        'listID
        Me.listID.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.listID.FullRowSelect = True
        Me.listID.GridLines = True
        Me.listID.Location = New System.Drawing.Point(3, 25)
        Me.listID.MultiSelect = False
        Me.listID.Name = "listID"
        Me.listID.Size = New System.Drawing.Size(496, 240)
        Me.listID.TabIndex = 0
        Me.listID.UseCompatibleStateImageBehavior = False
        Me.listID.View = System.Windows.Forms.View.Details
        'ColumnHeader11
        Me.ColumnHeader11.Text = "Id"
        Me.ColumnHeader11.Width = 70
        'ColumnHeader12
        Me.ColumnHeader12.Text = "Name"
        Me.ColumnHeader12.Width = 101
        'ColumnHeader13
        Me.ColumnHeader13.Text = "Branch"
        Me.ColumnHeader13.Width = 117
        'ColumnHeader14
        Me.ColumnHeader14.Text = "Address"
        Me.ColumnHeader14.Width = 182
        'Label12
        Me.Label12.BackColor = System.Drawing.Color.Gainsboro
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(3, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(496, 17)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Select ID"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Panel11
        Me.Panel11.Controls.Add(Me.Pnlissuorder)
        Me.Panel11.Controls.Add(Me.panelOrdersheet)
        Me.Panel11.Controls.Add(Me.ListView1)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(1040, 151)
        Me.Panel11.TabIndex = 22
        'Pnlissuorder
        Me.Pnlissuorder.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Pnlissuorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnlissuorder.Controls.Add(Me.txtono)
        Me.Pnlissuorder.Controls.Add(Me.Label59)
        Me.Pnlissuorder.Controls.Add(Me.Label36)
        Me.Pnlissuorder.Controls.Add(Me.ostart)
        Me.Pnlissuorder.Controls.Add(Me.Label32)
        Me.Pnlissuorder.Controls.Add(Me.Label34)
        Me.Pnlissuorder.Controls.Add(Me.Label35)
        Me.Pnlissuorder.Controls.Add(Me.Label58)
        Me.Pnlissuorder.Controls.Add(Me.txttds2)
        Me.Pnlissuorder.Controls.Add(Me.txtsec2)
        Me.Pnlissuorder.Controls.Add(Me.Label17)
        Me.Pnlissuorder.Controls.Add(Me.TextBox2)
        Me.Pnlissuorder.Controls.Add(Me.Label23)
        Me.Pnlissuorder.Controls.Add(Me.txtcod)
        Me.Pnlissuorder.Controls.Add(Me.txtcno)
        Me.Pnlissuorder.Controls.Add(Me.txtcomitn)
        Me.Pnlissuorder.Controls.Add(Me.Label22)
        Me.Pnlissuorder.Controls.Add(Me.RadioButton7)
        Me.Pnlissuorder.Controls.Add(Me.txtremark2)
        Me.Pnlissuorder.Controls.Add(Me.Label20)
        Me.Pnlissuorder.Controls.Add(Me.txtpenolty2)
        Me.Pnlissuorder.Controls.Add(Me.txtrecwt)
        Me.Pnlissuorder.Controls.Add(Me.Label21)
        Me.Pnlissuorder.Controls.Add(Me.endbal)
        Me.Pnlissuorder.Controls.Add(Me.txtdesign)
        Me.Pnlissuorder.Controls.Add(Me.txttno)
        Me.Pnlissuorder.Controls.Add(Me.Label44)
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
        Me.Pnlissuorder.Controls.Add(Me.txtqunt2)
        Me.Pnlissuorder.Controls.Add(Me.Label54)
        Me.Pnlissuorder.Controls.Add(Me.TextBox1)
        Me.Pnlissuorder.Controls.Add(Me.Label47)
        Me.Pnlissuorder.Controls.Add(Me.txtshape)
        Me.Pnlissuorder.Controls.Add(Me.Label41)
        Me.Pnlissuorder.Controls.Add(Me.txtcolor)
        Me.Pnlissuorder.Controls.Add(Me.Label42)
        Me.Pnlissuorder.Controls.Add(Me.txtquality)
        Me.Pnlissuorder.Controls.Add(Me.Label45)
        Me.Pnlissuorder.Controls.Add(Me.cmbsize)
        Me.Pnlissuorder.Controls.Add(Me.Label46)
        Me.Pnlissuorder.Controls.Add(Me.cmbprodmangr)
        Me.Pnlissuorder.Controls.Add(Me.Label39)
        Me.Pnlissuorder.Controls.Add(Me.txtbuyercode)
        Me.Pnlissuorder.Controls.Add(Me.Label40)
        Me.Pnlissuorder.Controls.Add(Me.Label33)
        Me.Pnlissuorder.Controls.Add(Me.ocomp)
        Me.Pnlissuorder.Controls.Add(Me.Label37)
        Me.Pnlissuorder.Controls.Add(Me.txtdd)
        Me.Pnlissuorder.Controls.Add(Me.Label38)
        Me.Pnlissuorder.Controls.Add(Me.txtdate)
        Me.Pnlissuorder.Controls.Add(Me.btnsav)
        Me.Pnlissuorder.Controls.Add(Me.Button17)
        Me.Pnlissuorder.Controls.Add(Me.Panel24)
        Me.Pnlissuorder.Location = New System.Drawing.Point(4, 1)
        Me.Pnlissuorder.Name = "Pnlissuorder"
        Me.Pnlissuorder.Size = New System.Drawing.Size(1049, 150)
        Me.Pnlissuorder.TabIndex = 163
        Me.Pnlissuorder.Visible = False
        'txtono
        Me.txtono.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtono.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtono.FormattingEnabled = True
        Me.txtono.Location = New System.Drawing.Point(70, 72)
        Me.txtono.Name = "txtono"
        Me.txtono.Size = New System.Drawing.Size(107, 21)
        Me.txtono.TabIndex = 266
        Me.txtono.Text = "SELF"
        'Label59
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Black
        Me.Label59.Location = New System.Drawing.Point(4, 75)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(58, 13)
        Me.Label59.TabIndex = 267
        Me.Label59.Text = "Order No"
        'Label36
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(204, 55)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(63, 13)
        Me.Label36.TabIndex = 64
        Me.Label36.Text = "Ship Date"
        'ostart
        Me.ostart.CustomFormat = "dd/MM/yyyy"
        Me.ostart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ostart.Location = New System.Drawing.Point(270, 51)
        Me.ostart.Name = "ostart"
        Me.ostart.Size = New System.Drawing.Size(85, 20)
        Me.ostart.TabIndex = 2
        'Label32
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label32.Location = New System.Drawing.Point(96, 135)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(16, 13)
        Me.Label32.TabIndex = 265
        Me.Label32.Text = "%"
        Me.Label32.Visible = False
        'Label34
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label34.Location = New System.Drawing.Point(49, 135)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(16, 13)
        Me.Label34.TabIndex = 264
        Me.Label34.Text = "%"
        Me.Label34.Visible = False
        'Label35
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label35.Location = New System.Drawing.Point(62, 118)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(40, 13)
        Me.Label35.TabIndex = 263
        Me.Label35.Text = "SECU"
        'Label58
        Me.Label58.AutoSize = True
        Me.Label58.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label58.Location = New System.Drawing.Point(20, 117)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(32, 13)
        Me.Label58.TabIndex = 262
        Me.Label58.Text = "TDS"
        'txttds2
        Me.txttds2.Location = New System.Drawing.Point(23, 132)
        Me.txttds2.Name = "txttds2"
        Me.txttds2.Size = New System.Drawing.Size(25, 20)
        Me.txttds2.TabIndex = 261
        Me.txttds2.Text = ".75"
        'txtsec2
        Me.txtsec2.Location = New System.Drawing.Point(68, 132)
        Me.txtsec2.Name = "txtsec2"
        Me.txtsec2.Size = New System.Drawing.Size(28, 20)
        Me.txtsec2.TabIndex = 260
        Me.txtsec2.Text = "0"
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(560, 56)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(31, 13)
        Me.Label17.TabIndex = 246
        Me.Label17.Text = "Size"
        'TextBox2
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(602, 75)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(139, 21)
        Me.TextBox2.TabIndex = 16
        'Label23
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Maroon
        Me.Label23.Location = New System.Drawing.Point(595, 121)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(38, 15)
        Me.Label23.TabIndex = 28
        Me.Label23.Text = "C.No"
        'txtcod
        Me.txtcod.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtcod.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtcod.Enabled = False
        Me.txtcod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcod.FormattingEnabled = True
        Me.txtcod.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.txtcod.Location = New System.Drawing.Point(633, 118)
        Me.txtcod.Name = "txtcod"
        Me.txtcod.Size = New System.Drawing.Size(41, 23)
        Me.txtcod.TabIndex = 29
        'txtcno
        Me.txtcno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcno.Location = New System.Drawing.Point(672, 119)
        Me.txtcno.Name = "txtcno"
        Me.txtcno.Size = New System.Drawing.Size(70, 21)
        Me.txtcno.TabIndex = 22
        'txtcomitn
        Me.txtcomitn.Location = New System.Drawing.Point(961, 51)
        Me.txtcomitn.Name = "txtcomitn"
        Me.txtcomitn.Size = New System.Drawing.Size(65, 20)
        Me.txtcomitn.TabIndex = 22
        Me.txtcomitn.Text = "0.00"
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(910, 53)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(44, 13)
        Me.Label22.TabIndex = 111
        Me.Label22.Text = "Comm."
        'RadioButton7
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.ForeColor = System.Drawing.Color.MidnightBlue
        Me.RadioButton7.Location = New System.Drawing.Point(884, 72)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(90, 17)
        Me.RadioButton7.TabIndex = 24
        Me.RadioButton7.Text = "Penalty Rs."
        Me.RadioButton7.UseVisualStyleBackColor = True
        'txtremark2
        Me.txtremark2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtremark2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtremark2.Location = New System.Drawing.Point(411, 118)
        Me.txtremark2.Name = "txtremark2"
        Me.txtremark2.Size = New System.Drawing.Size(185, 20)
        Me.txtremark2.TabIndex = 18
        Me.txtremark2.Text = "-"
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label20.Location = New System.Drawing.Point(359, 123)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(50, 13)
        Me.Label20.TabIndex = 108
        Me.Label20.Text = "Remark"
        'txtpenolty2
        Me.txtpenolty2.Location = New System.Drawing.Point(979, 72)
        Me.txtpenolty2.Name = "txtpenolty2"
        Me.txtpenolty2.Size = New System.Drawing.Size(47, 20)
        Me.txtpenolty2.TabIndex = 25
        Me.txtpenolty2.Text = "0"
        'txtrecwt
        Me.txtrecwt.Location = New System.Drawing.Point(799, 120)
        Me.txtrecwt.Name = "txtrecwt"
        Me.txtrecwt.Size = New System.Drawing.Size(64, 20)
        Me.txtrecwt.TabIndex = 23
        Me.txtrecwt.Text = "0"
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label21.Location = New System.Drawing.Point(746, 123)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(47, 13)
        Me.Label21.TabIndex = 30
        Me.Label21.Text = "Weight"
        'endbal
        Me.endbal.Enabled = False
        Me.endbal.Location = New System.Drawing.Point(852, 97)
        Me.endbal.Name = "endbal"
        Me.endbal.Size = New System.Drawing.Size(37, 20)
        Me.endbal.TabIndex = 26
        'txtdesign
        Me.txtdesign.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtdesign.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtdesign.FormattingEnabled = True
        Me.txtdesign.Location = New System.Drawing.Point(602, 31)
        Me.txtdesign.Name = "txtdesign"
        Me.txtdesign.Size = New System.Drawing.Size(140, 21)
        Me.txtdesign.TabIndex = 12
        'txttno
        Me.txttno.Enabled = False
        Me.txttno.Location = New System.Drawing.Point(761, 98)
        Me.txttno.Name = "txttno"
        Me.txttno.Size = New System.Drawing.Size(42, 20)
        Me.txttno.TabIndex = 30
        Me.txttno.Text = "0"
        'Label44
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(550, 35)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(46, 13)
        Me.Label44.TabIndex = 77
        Me.Label44.Text = "Design"
        'txtWeft
        Me.txtWeft.Location = New System.Drawing.Point(155, 97)
        Me.txtWeft.Name = "txtWeft"
        Me.txtWeft.Size = New System.Drawing.Size(78, 20)
        Me.txtWeft.TabIndex = 8
        Me.txtWeft.Text = "N"
        'Label55
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Black
        Me.Label55.Location = New System.Drawing.Point(129, 98)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(26, 13)
        Me.Label55.TabIndex = 101
        Me.Label55.Text = "Tar"
        'txtpht
        Me.txtpht.Location = New System.Drawing.Point(279, 98)
        Me.txtpht.Name = "txtpht"
        Me.txtpht.Size = New System.Drawing.Size(78, 20)
        Me.txtpht.TabIndex = 9
        Me.txtpht.Text = "N"
        'Label56
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(233, 101)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(49, 13)
        Me.Label56.TabIndex = 100
        Me.Label56.Text = "Pile Ht."
        'txtWarp
        Me.txtWarp.Location = New System.Drawing.Point(53, 97)
        Me.txtWarp.Name = "txtWarp"
        Me.txtWarp.Size = New System.Drawing.Size(78, 20)
        Me.txtWarp.TabIndex = 7
        Me.txtWarp.Text = "N"
        'Label57
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Black
        Me.Label57.Location = New System.Drawing.Point(8, 98)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(42, 13)
        Me.Label57.TabIndex = 99
        Me.Label57.Text = "Sariya"
        'txtply
        Me.txtply.Location = New System.Drawing.Point(961, 94)
        Me.txtply.Name = "txtply"
        Me.txtply.Size = New System.Drawing.Size(66, 20)
        Me.txtply.TabIndex = 27
        Me.txtply.Text = "N"
        'Label48
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(900, 97)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(59, 13)
        Me.Label48.TabIndex = 95
        Me.Label48.Text = "No of Ply"
        'cmbdispno
        Me.cmbdispno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbdispno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbdispno.FormattingEnabled = True
        Me.cmbdispno.Location = New System.Drawing.Point(236, 120)
        Me.cmbdispno.Name = "cmbdispno"
        Me.cmbdispno.Size = New System.Drawing.Size(122, 21)
        Me.cmbdispno.TabIndex = 10
        'Label49
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(184, 124)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(47, 13)
        Me.Label49.TabIndex = 94
        Me.Label49.Text = "Art.No."
        'txtgrswt
        Me.txtgrswt.Location = New System.Drawing.Point(816, 74)
        Me.txtgrswt.Name = "txtgrswt"
        Me.txtgrswt.Size = New System.Drawing.Size(66, 20)
        Me.txtgrswt.TabIndex = 23
        Me.txtgrswt.Text = "0"
        'Label50
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(750, 77)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(63, 13)
        Me.Label50.TabIndex = 93
        Me.Label50.Text = "Gross Wt."
        'txtratt
        Me.txtratt.Location = New System.Drawing.Point(961, 29)
        Me.txtratt.Name = "txtratt"
        Me.txtratt.Size = New System.Drawing.Size(65, 20)
        Me.txtratt.TabIndex = 20
        Me.txtratt.Text = "0.00"
        'Label51
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(913, 30)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(34, 13)
        Me.Label51.TabIndex = 92
        Me.Label51.Text = "Rate"
        'txtweight
        Me.txtweight.Location = New System.Drawing.Point(817, 53)
        Me.txtweight.Name = "txtweight"
        Me.txtweight.Size = New System.Drawing.Size(64, 20)
        Me.txtweight.TabIndex = 21
        Me.txtweight.Text = "0"
        'Label52
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Location = New System.Drawing.Point(759, 56)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(55, 13)
        Me.Label52.TabIndex = 91
        Me.Label52.Text = "Nett.Wt."
        'strtbal
        Me.strtbal.Enabled = False
        Me.strtbal.Location = New System.Drawing.Point(817, 97)
        Me.strtbal.Name = "strtbal"
        Me.strtbal.Size = New System.Drawing.Size(34, 20)
        Me.strtbal.TabIndex = 20
        'Label53
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label53.Location = New System.Drawing.Point(757, 100)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(67, 13)
        Me.Label53.TabIndex = 90
        Me.Label53.Text = "Carp. Nos."
        'txtqunt2
        Me.txtqunt2.Location = New System.Drawing.Point(818, 32)
        Me.txtqunt2.Name = "txtqunt2"
        Me.txtqunt2.Size = New System.Drawing.Size(64, 20)
        Me.txtqunt2.TabIndex = 19
        'Label54
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Black
        Me.Label54.Location = New System.Drawing.Point(767, 31)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(37, 13)
        Me.Label54.TabIndex = 88
        Me.Label54.Text = "Qnty."
        'TextBox1
        Me.TextBox1.Location = New System.Drawing.Point(411, 97)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(330, 20)
        Me.TextBox1.TabIndex = 17
        Me.TextBox1.Text = "-"
        'Label47
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(365, 101)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(36, 13)
        Me.Label47.TabIndex = 81
        Me.Label47.Text = "Rem."
        'txtshape
        Me.txtshape.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtshape.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtshape.FormattingEnabled = True
        Me.txtshape.Location = New System.Drawing.Point(411, 75)
        Me.txtshape.Name = "txtshape"
        Me.txtshape.Size = New System.Drawing.Size(139, 21)
        Me.txtshape.TabIndex = 15
        'Label41
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(359, 78)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(43, 13)
        Me.Label41.TabIndex = 79
        Me.Label41.Text = "Shape"
        'txtcolor
        Me.txtcolor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtcolor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtcolor.FormattingEnabled = True
        Me.txtcolor.Location = New System.Drawing.Point(411, 53)
        Me.txtcolor.Name = "txtcolor"
        Me.txtcolor.Size = New System.Drawing.Size(139, 21)
        Me.txtcolor.TabIndex = 13
        'Label42
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(362, 57)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(36, 13)
        Me.Label42.TabIndex = 78
        Me.Label42.Text = "Color"
        'txtquality
        Me.txtquality.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtquality.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtquality.FormattingEnabled = True
        Me.txtquality.Location = New System.Drawing.Point(411, 31)
        Me.txtquality.Name = "txtquality"
        Me.txtquality.Size = New System.Drawing.Size(139, 21)
        Me.txtquality.TabIndex = 11
        'Label45
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(360, 33)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(46, 13)
        Me.Label45.TabIndex = 76
        Me.Label45.Text = "Quality"
        'cmbsize
        Me.cmbsize.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbsize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbsize.FormattingEnabled = True
        Me.cmbsize.Location = New System.Drawing.Point(603, 53)
        Me.cmbsize.Name = "cmbsize"
        Me.cmbsize.Size = New System.Drawing.Size(139, 21)
        Me.cmbsize.TabIndex = 14
        'Label46
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(548, 78)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(54, 13)
        Me.Label46.TabIndex = 75
        Me.Label46.Text = "Act.Size"
        'cmbprodmangr
        Me.cmbprodmangr.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbprodmangr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbprodmangr.FormattingEnabled = True
        Me.cmbprodmangr.Items.AddRange(New Object() {"Carpet", "Tufted", "Shaggy", "Other"})
        Me.cmbprodmangr.Location = New System.Drawing.Point(254, 74)
        Me.cmbprodmangr.Name = "cmbprodmangr"
        Me.cmbprodmangr.Size = New System.Drawing.Size(103, 21)
        Me.cmbprodmangr.TabIndex = 6
        Me.cmbprodmangr.Text = "Carpet"
        'Label39
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(185, 77)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(65, 13)
        Me.Label39.TabIndex = 5
        Me.Label39.Text = "Prod.Type"
        'txtbuyercode
        Me.txtbuyercode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtbuyercode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtbuyercode.FormattingEnabled = True
        Me.txtbuyercode.Location = New System.Drawing.Point(69, 48)
        Me.txtbuyercode.Name = "txtbuyercode"
        Me.txtbuyercode.Size = New System.Drawing.Size(107, 21)
        Me.txtbuyercode.TabIndex = 4
        Me.txtbuyercode.Text = "SELF"
        'Label40
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(4, 51)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(62, 13)
        Me.Label40.TabIndex = 68
        Me.Label40.Text = "Byr. Code"
        'Label33
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(182, 55)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(81, 13)
        Me.Label33.TabIndex = 65
        Me.Label33.Text = "Cancel  Date"
        Me.Label33.Visible = False
        'ocomp
        Me.ocomp.CustomFormat = "dd/MM/yyyy"
        Me.ocomp.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ocomp.Location = New System.Drawing.Point(272, 51)
        Me.ocomp.Name = "ocomp"
        Me.ocomp.Size = New System.Drawing.Size(85, 20)
        Me.ocomp.TabIndex = 3
        Me.ocomp.Visible = False
        'Label37
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(182, 31)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(84, 13)
        Me.Label37.TabIndex = 61
        Me.Label37.Text = "Delivery Date"
        'txtdd
        Me.txtdd.CustomFormat = "dd/MM/yyyy"
        Me.txtdd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtdd.Location = New System.Drawing.Point(272, 27)
        Me.txtdd.Name = "txtdd"
        Me.txtdd.Size = New System.Drawing.Size(85, 20)
        Me.txtdd.TabIndex = 1
        'Label38
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(10, 31)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(58, 13)
        Me.Label38.TabIndex = 60
        Me.Label38.Text = "Ord.Date"
        'txtdate
        Me.txtdate.CustomFormat = "dd/MM/yyyy"
        Me.txtdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtdate.Location = New System.Drawing.Point(72, 27)
        Me.txtdate.Name = "txtdate"
        Me.txtdate.Size = New System.Drawing.Size(85, 20)
        Me.txtdate.TabIndex = 0
        'btnsav
        Me.btnsav.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsav.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnsav.Location = New System.Drawing.Point(864, 119)
        Me.btnsav.Name = "btnsav"
        Me.btnsav.Size = New System.Drawing.Size(78, 25)
        Me.btnsav.TabIndex = 31
        Me.btnsav.Text = "S&ave"
        Me.btnsav.UseVisualStyleBackColor = True
        'Button17
        Me.Button17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button17.Location = New System.Drawing.Point(949, 118)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(78, 25)
        Me.Button17.TabIndex = 25
        Me.Button17.Text = "C&lose"
        Me.Button17.UseVisualStyleBackColor = True
        'Panel24
        Me.Panel24.BackgroundImage = My.Resources.Resources.head_blue
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.Label43)
        Me.Panel24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel24.Location = New System.Drawing.Point(0, 0)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(1047, 25)
        Me.Panel24.TabIndex = 57
        'Label43
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label43.Location = New System.Drawing.Point(0, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(1045, 23)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Receive Without Issue Order or Order Sheet"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'panelOrdersheet
        Me.panelOrdersheet.Controls.Add(Me.listOrdersheet)
        Me.panelOrdersheet.Controls.Add(Me.Label18)
        Me.panelOrdersheet.Location = New System.Drawing.Point(148, 18)
        Me.panelOrdersheet.Name = "panelOrdersheet"
        Me.panelOrdersheet.Size = New System.Drawing.Size(508, 268)
        Me.panelOrdersheet.TabIndex = 21
        'listOrdersheet
        Me.listOrdersheet.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader43, Me.ColumnHeader44, Me.ColumnHeader45, Me.ColumnHeader46, Me.ColumnHeader47})
        Me.listOrdersheet.FullRowSelect = True
        Me.listOrdersheet.GridLines = True
        Me.listOrdersheet.Location = New System.Drawing.Point(3, 25)
        Me.listOrdersheet.MultiSelect = False
        Me.listOrdersheet.Name = "listOrdersheet"
        Me.listOrdersheet.Size = New System.Drawing.Size(502, 240)
        Me.listOrdersheet.TabIndex = 1
        Me.listOrdersheet.UseCompatibleStateImageBehavior = False
        Me.listOrdersheet.View = System.Windows.Forms.View.Details
        'ColumnHeader43
        Me.ColumnHeader43.Text = "Issued Date"
        Me.ColumnHeader43.Width = 112
        'ColumnHeader44
        Me.ColumnHeader44.Text = "Slip No."
        Me.ColumnHeader44.Width = 69
        'ColumnHeader45
        Me.ColumnHeader45.Text = "P.O.No."
        Me.ColumnHeader45.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader45.Width = 109
        'ColumnHeader46
        Me.ColumnHeader46.Text = "Issued Qnty."
        Me.ColumnHeader46.Width = 95
        'ColumnHeader47
        Me.ColumnHeader47.Text = "Delivery Date"
        Me.ColumnHeader47.Width = 94
        'Label18
        Me.Label18.BackColor = System.Drawing.Color.Gainsboro
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(3, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(502, 17)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Select Ordersheet No. and Slip No."
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'ListView1
        Me.ListView1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader20, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader16, Me.ColumnHeader15, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader50, Me.ColumnHeader51})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(1040, 151)
        Me.ListView1.TabIndex = 1
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        'ColumnHeader1
        Me.ColumnHeader1.Text = "Quantity"
        Me.ColumnHeader1.Width = 68
        'ColumnHeader2
        Me.ColumnHeader2.Text = "Carpet No."
        Me.ColumnHeader2.Width = 109
        'ColumnHeader3
        Me.ColumnHeader3.Text = "Quality"
        Me.ColumnHeader3.Width = 113
        'ColumnHeader4
        Me.ColumnHeader4.Text = "Design"
        Me.ColumnHeader4.Width = 112
        'ColumnHeader5
        Me.ColumnHeader5.Text = "Color"
        Me.ColumnHeader5.Width = 105
        'ColumnHeader6
        Me.ColumnHeader6.Text = "Size"
        Me.ColumnHeader6.Width = 99
        'ColumnHeader7
        Me.ColumnHeader7.Text = "Ref No"
        'ColumnHeader20
        Me.ColumnHeader20.Text = "Length"
        Me.ColumnHeader20.Width = 0
        'ColumnHeader8
        Me.ColumnHeader8.Text = "Weight"
        'ColumnHeader9
        Me.ColumnHeader9.Text = "Penalty"
        'ColumnHeader10
        Me.ColumnHeader10.Text = "Remarks"
        Me.ColumnHeader10.Width = 50
        'ColumnHeader21
        Me.ColumnHeader21.Width = 0
        'ColumnHeader22
        Me.ColumnHeader22.Width = 0
        'ColumnHeader23
        Me.ColumnHeader23.Text = "Collection"
        Me.ColumnHeader23.Width = 0
        'ColumnHeader24
        Me.ColumnHeader24.Text = "Rej.C."
        Me.ColumnHeader24.Width = 30
        'ColumnHeader25
        Me.ColumnHeader25.Text = "OSNO"
        Me.ColumnHeader25.Width = 100
        'ColumnHeader16
        Me.ColumnHeader16.Text = "Iss.Date"
        'ColumnHeader15
        Me.ColumnHeader15.Text = "Delv.Date"
        Me.ColumnHeader15.Width = 85
        'ColumnHeader18
        Me.ColumnHeader18.Text = "Rate"
        'ColumnHeader19
        Me.ColumnHeader19.Text = "Incnt."
        Me.ColumnHeader19.Width = 40
        'ColumnHeader50
        Me.ColumnHeader50.Text = "Slipno"
        Me.ColumnHeader50.Width = 40
        'ColumnHeader51
        Me.ColumnHeader51.Text = "Len"
        Me.ColumnHeader51.Width = 15
        'Panel10
        Me.Panel10.Controls.Add(Me.ListView2)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel10.Location = New System.Drawing.Point(0, 151)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(1040, 139)
        Me.Panel10.TabIndex = 21
        'ListView2
        Me.ListView2.BackColor = System.Drawing.SystemColors.Info
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader26, Me.ColumnHeader27, Me.ColumnHeader28, Me.ColumnHeader29, Me.ColumnHeader30, Me.ColumnHeader31, Me.ColumnHeader32, Me.ColumnHeader33, Me.ColumnHeader34, Me.ColumnHeader35, Me.ColumnHeader36, Me.ColumnHeader37, Me.ColumnHeader38, Me.ColumnHeader39, Me.ColumnHeader40, Me.ColumnHeader41, Me.ColumnHeader42, Me.ColumnHeader17, Me.ColumnHeader48, Me.ColumnHeader49})
        Me.ListView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.Location = New System.Drawing.Point(0, 0)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(1040, 139)
        Me.ListView2.TabIndex = 2
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        'ColumnHeader26
        Me.ColumnHeader26.Text = "Quantity"
        Me.ColumnHeader26.Width = 68
        'ColumnHeader27
        Me.ColumnHeader27.Text = "Carpet No."
        Me.ColumnHeader27.Width = 109
        'ColumnHeader28
        Me.ColumnHeader28.Text = "Quality"
        Me.ColumnHeader28.Width = 113
        'ColumnHeader29
        Me.ColumnHeader29.Text = "Design"
        Me.ColumnHeader29.Width = 112
        'ColumnHeader30
        Me.ColumnHeader30.Text = "Color"
        Me.ColumnHeader30.Width = 105
        'ColumnHeader31
        Me.ColumnHeader31.Text = "Size"
        Me.ColumnHeader31.Width = 99
        'ColumnHeader32
        Me.ColumnHeader32.Text = "Ref No"
        Me.ColumnHeader32.Width = 100
        'ColumnHeader33
        Me.ColumnHeader33.Text = "Length"
        Me.ColumnHeader33.Width = 0
        'ColumnHeader34
        Me.ColumnHeader34.Text = "Weight"
        Me.ColumnHeader34.Width = 75
        'ColumnHeader35
        Me.ColumnHeader35.Text = "Penalty"
        Me.ColumnHeader35.Width = 75
        'ColumnHeader36
        Me.ColumnHeader36.Text = "Remarks"
        Me.ColumnHeader36.Width = 100
        'ColumnHeader37
        Me.ColumnHeader37.Text = "ColumnHeader"
        Me.ColumnHeader37.Width = 0
        'ColumnHeader38
        Me.ColumnHeader38.Width = 0
        'ColumnHeader39
        Me.ColumnHeader39.Text = "Del.Date"
        Me.ColumnHeader39.Width = 80
        'ColumnHeader40
        Me.ColumnHeader40.Text = "Rejected Carpet"
        Me.ColumnHeader40.Width = 140
        'ColumnHeader41
        Me.ColumnHeader41.Text = "OSNO"
        'ColumnHeader42
        Me.ColumnHeader42.Text = "Len"
        'ColumnHeader17
        Me.ColumnHeader17.Text = "Slipno"
        'ColumnHeader48
        Me.ColumnHeader48.Text = "Rate"
        'ColumnHeader49
        Me.ColumnHeader49.Text = "Incnt."
        'Panel6
        Me.Panel6.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Button1)
        Me.Panel6.Controls.Add(Me.Label31)
        Me.Panel6.Controls.Add(Me.Label30)
        Me.Panel6.Controls.Add(Me.Label29)
        Me.Panel6.Controls.Add(Me.Label28)
        Me.Panel6.Controls.Add(Me.txttds)
        Me.Panel6.Controls.Add(Me.txtsec)
        Me.Panel6.Controls.Add(Me.TextBox4)
        Me.Panel6.Controls.Add(Me.CheckBox7)
        Me.Panel6.Controls.Add(Me.chkwithtcno)
        Me.Panel6.Controls.Add(Me.Label27)
        Me.Panel6.Controls.Add(Me.TextBox3)
        Me.Panel6.Controls.Add(Me.chkfinsdstk)
        Me.Panel6.Controls.Add(Me.Label24)
        Me.Panel6.Controls.Add(Me.txtcod2)
        Me.Panel6.Controls.Add(Me.txtcno2)
        Me.Panel6.Controls.Add(Me.CheckBox5)
        Me.Panel6.Controls.Add(Me.Label19)
        Me.Panel6.Controls.Add(Me.txtrat)
        Me.Panel6.Controls.Add(Me.Label13)
        Me.Panel6.Controls.Add(Me.txtcomm)
        Me.Panel6.Controls.Add(Me.CheckBox3)
        Me.Panel6.Controls.Add(Me.rdbtnpnlt)
        Me.Panel6.Controls.Add(Me.rbincntv)
        Me.Panel6.Controls.Add(Me.Txtsiz2)
        Me.Panel6.Controls.Add(Me.txtLcno)
        Me.Panel6.Controls.Add(Me.lblReject)
        Me.Panel6.Controls.Add(Me.txtRejectCarpet)
        Me.Panel6.Controls.Add(Me.cbReject)
        Me.Panel6.Controls.Add(Me.lblArea)
        Me.Panel6.Controls.Add(Me.txtSize)
        Me.Panel6.Controls.Add(Me.Label14)
        Me.Panel6.Controls.Add(Me.txtRemarks)
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Controls.Add(Me.txtPenalty)
        Me.Panel6.Controls.Add(Me.RadioButton2)
        Me.Panel6.Controls.Add(Me.RadioButton1)
        Me.Panel6.Controls.Add(Me.txtRecievedWt)
        Me.Panel6.Controls.Add(Me.Label8)
        Me.Panel6.Controls.Add(Me.txtBaleNo)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.txtQnty)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 396)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1042, 94)
        Me.Panel6.TabIndex = 3
        'Button1
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Purple
        Me.Button1.Location = New System.Drawing.Point(757, 47)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(107, 39)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Add List for Rec"
        Me.Button1.UseVisualStyleBackColor = True
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label31.Location = New System.Drawing.Point(786, 67)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(16, 13)
        Me.Label31.TabIndex = 259
        Me.Label31.Text = "%"
        Me.Label31.Visible = False
        'Label30
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label30.Location = New System.Drawing.Point(739, 67)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(16, 13)
        Me.Label30.TabIndex = 258
        Me.Label30.Text = "%"
        Me.Label30.Visible = False
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label29.Location = New System.Drawing.Point(752, 43)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(40, 13)
        Me.Label29.TabIndex = 257
        Me.Label29.Text = "SECU"
        Me.Label29.Visible = False
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label28.Location = New System.Drawing.Point(710, 44)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(32, 13)
        Me.Label28.TabIndex = 256
        Me.Label28.Text = "TDS"
        Me.Label28.Visible = False
        'txttds
        Me.txttds.Location = New System.Drawing.Point(713, 64)
        Me.txttds.Name = "txttds"
        Me.txttds.Size = New System.Drawing.Size(25, 20)
        Me.txttds.TabIndex = 255
        Me.txttds.Text = "0"
        Me.txttds.Visible = False
        'txtsec
        Me.txtsec.Location = New System.Drawing.Point(758, 64)
        Me.txtsec.Name = "txtsec"
        Me.txtsec.Size = New System.Drawing.Size(28, 20)
        Me.txtsec.TabIndex = 254
        Me.txtsec.Text = "0"
        Me.txtsec.Visible = False
        'TextBox4
        Me.TextBox4.Location = New System.Drawing.Point(154, 9)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(31, 20)
        Me.TextBox4.TabIndex = 253
        'CheckBox7
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox7.ForeColor = System.Drawing.Color.Teal
        Me.CheckBox7.Location = New System.Drawing.Point(8, 29)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(94, 17)
        Me.CheckBox7.TabIndex = 252
        Me.CheckBox7.Text = "C.No Check"
        Me.CheckBox7.UseVisualStyleBackColor = True
        'chkwithtcno
        Me.chkwithtcno.AutoSize = True
        Me.chkwithtcno.ForeColor = System.Drawing.Color.Purple
        Me.chkwithtcno.Location = New System.Drawing.Point(934, 51)
        Me.chkwithtcno.Name = "chkwithtcno"
        Me.chkwithtcno.Size = New System.Drawing.Size(131, 17)
        Me.chkwithtcno.TabIndex = 251
        Me.chkwithtcno.Text = "Without Carpet No"
        Me.chkwithtcno.UseVisualStyleBackColor = True
        Me.chkwithtcno.Visible = False
        'Label27
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label27.Location = New System.Drawing.Point(9, 71)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(95, 13)
        Me.Label27.TabIndex = 250
        Me.Label27.Text = "Tot.Pcs.Weight"
        'TextBox3
        Me.TextBox3.Location = New System.Drawing.Point(114, 41)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(67, 20)
        Me.TextBox3.TabIndex = 1
        'chkfinsdstk
        Me.chkfinsdstk.AutoSize = True
        Me.chkfinsdstk.Checked = True
        Me.chkfinsdstk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkfinsdstk.ForeColor = System.Drawing.Color.MidnightBlue
        Me.chkfinsdstk.Location = New System.Drawing.Point(934, 70)
        Me.chkfinsdstk.Name = "chkfinsdstk"
        Me.chkfinsdstk.Size = New System.Drawing.Size(162, 17)
        Me.chkfinsdstk.TabIndex = 248
        Me.chkfinsdstk.Text = "Send To Finished Stock"
        Me.chkfinsdstk.UseVisualStyleBackColor = True
        Me.chkfinsdstk.Visible = False
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Maroon
        Me.Label24.Location = New System.Drawing.Point(187, 71)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(38, 15)
        Me.Label24.TabIndex = 245
        Me.Label24.Text = "C.No"
        'txtcod2
        Me.txtcod2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtcod2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtcod2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcod2.FormattingEnabled = True
        Me.txtcod2.Location = New System.Drawing.Point(225, 68)
        Me.txtcod2.Name = "txtcod2"
        Me.txtcod2.Size = New System.Drawing.Size(41, 23)
        Me.txtcod2.TabIndex = 7
        'txtcno2
        Me.txtcno2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcno2.Location = New System.Drawing.Point(264, 68)
        Me.txtcno2.Name = "txtcno2"
        Me.txtcno2.Size = New System.Drawing.Size(85, 21)
        Me.txtcno2.TabIndex = 8
        'CheckBox5
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox5.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox5.Location = New System.Drawing.Point(614, 67)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(100, 17)
        Me.CheckBox5.TabIndex = 52
        Me.CheckBox5.Text = "Change Rate"
        Me.CheckBox5.UseVisualStyleBackColor = True
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label19.Location = New System.Drawing.Point(365, 68)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(34, 13)
        Me.Label19.TabIndex = 51
        Me.Label19.Text = "Rate"
        'txtrat
        Me.txtrat.Enabled = False
        Me.txtrat.Location = New System.Drawing.Point(417, 64)
        Me.txtrat.Name = "txtrat"
        Me.txtrat.Size = New System.Drawing.Size(71, 20)
        Me.txtrat.TabIndex = 5
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label13.Location = New System.Drawing.Point(492, 67)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 13)
        Me.Label13.TabIndex = 49
        Me.Label13.Text = "Incnt."
        'txtcomm
        Me.txtcomm.Enabled = False
        Me.txtcomm.Location = New System.Drawing.Point(538, 64)
        Me.txtcomm.Name = "txtcomm"
        Me.txtcomm.Size = New System.Drawing.Size(67, 20)
        Me.txtcomm.TabIndex = 6
        'CheckBox3
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.Color.Teal
        Me.CheckBox3.Location = New System.Drawing.Point(9, 29)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(94, 17)
        Me.CheckBox3.TabIndex = 47
        Me.CheckBox3.Text = "C.No Check"
        Me.CheckBox3.UseVisualStyleBackColor = True
        Me.CheckBox3.Visible = False
        'rdbtnpnlt
        Me.rdbtnpnlt.AutoSize = True
        Me.rdbtnpnlt.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rdbtnpnlt.Location = New System.Drawing.Point(188, 32)
        Me.rdbtnpnlt.Name = "rdbtnpnlt"
        Me.rdbtnpnlt.Size = New System.Drawing.Size(90, 17)
        Me.rdbtnpnlt.TabIndex = 37
        Me.rdbtnpnlt.Text = "Penalty Rs."
        Me.rdbtnpnlt.UseVisualStyleBackColor = True
        'rbincntv
        Me.rbincntv.AutoSize = True
        Me.rbincntv.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbincntv.Location = New System.Drawing.Point(188, 51)
        Me.rbincntv.Name = "rbincntv"
        Me.rbincntv.Size = New System.Drawing.Size(78, 17)
        Me.rbincntv.TabIndex = 36
        Me.rbincntv.Text = "Incentive"
        Me.rbincntv.UseVisualStyleBackColor = True
        'Txtsiz2
        Me.Txtsiz2.Location = New System.Drawing.Point(687, 9)
        Me.Txtsiz2.Name = "Txtsiz2"
        Me.Txtsiz2.ReadOnly = True
        Me.Txtsiz2.Size = New System.Drawing.Size(100, 20)
        Me.Txtsiz2.TabIndex = 35
        'txtLcno
        Me.txtLcno.Location = New System.Drawing.Point(417, 9)
        Me.txtLcno.Name = "txtLcno"
        Me.txtLcno.Size = New System.Drawing.Size(108, 20)
        Me.txtLcno.TabIndex = 32
        Me.txtLcno.Visible = False
        'lblReject
        Me.lblReject.AutoSize = True
        Me.lblReject.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblReject.Location = New System.Drawing.Point(934, 25)
        Me.lblReject.Name = "lblReject"
        Me.lblReject.Size = New System.Drawing.Size(106, 13)
        Me.lblReject.TabIndex = 31
        Me.lblReject.Text = "Enter Carpet No.:"
        Me.lblReject.Visible = False
        'txtRejectCarpet
        Me.txtRejectCarpet.Location = New System.Drawing.Point(934, 30)
        Me.txtRejectCarpet.Name = "txtRejectCarpet"
        Me.txtRejectCarpet.Size = New System.Drawing.Size(175, 20)
        Me.txtRejectCarpet.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txtRejectCarpet, "Enter Rejected carpet no. seperated by comma(,)")
        Me.txtRejectCarpet.Visible = False
        'cbReject
        Me.cbReject.AutoSize = True
        Me.cbReject.ForeColor = System.Drawing.Color.MidnightBlue
        Me.cbReject.Location = New System.Drawing.Point(958, 3)
        Me.cbReject.Name = "cbReject"
        Me.cbReject.Size = New System.Drawing.Size(104, 17)
        Me.cbReject.TabIndex = 4
        Me.cbReject.Text = "Reject Carpet"
        Me.cbReject.UseVisualStyleBackColor = True
        Me.cbReject.Visible = False
        'lblArea
        Me.lblArea.AutoSize = True
        Me.lblArea.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblArea.Location = New System.Drawing.Point(611, 42)
        Me.lblArea.Name = "lblArea"
        Me.lblArea.Size = New System.Drawing.Size(45, 13)
        Me.lblArea.TabIndex = 28
        Me.lblArea.Text = "Area : "
        Me.lblArea.Visible = False
        'txtSize
        Me.txtSize.Location = New System.Drawing.Point(581, 9)
        Me.txtSize.Name = "txtSize"
        Me.txtSize.Size = New System.Drawing.Size(100, 20)
        Me.txtSize.TabIndex = 9
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label14.Location = New System.Drawing.Point(535, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(31, 13)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "Size"
        'txtRemarks
        Me.txtRemarks.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtRemarks.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtRemarks.Location = New System.Drawing.Point(417, 37)
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.Size = New System.Drawing.Size(188, 20)
        Me.txtRemarks.TabIndex = 4
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label10.Location = New System.Drawing.Point(355, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Remarks"
        'txtPenalty
        Me.txtPenalty.Location = New System.Drawing.Point(278, 39)
        Me.txtPenalty.Name = "txtPenalty"
        Me.txtPenalty.Size = New System.Drawing.Size(71, 20)
        Me.txtPenalty.TabIndex = 3
        'RadioButton2
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.RadioButton2.Location = New System.Drawing.Point(808, 19)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(94, 17)
        Me.RadioButton2.TabIndex = 4
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Bulk Weight"
        Me.RadioButton2.UseVisualStyleBackColor = True
        Me.RadioButton2.Visible = False
        'RadioButton1
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.RadioButton1.Location = New System.Drawing.Point(808, 3)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(133, 17)
        Me.RadioButton1.TabIndex = 3
        Me.RadioButton1.Text = "Single Pcs. Weight"
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.Visible = False
        'txtRecievedWt
        Me.txtRecievedWt.Location = New System.Drawing.Point(114, 64)
        Me.txtRecievedWt.Name = "txtRecievedWt"
        Me.txtRecievedWt.Size = New System.Drawing.Size(67, 20)
        Me.txtRecievedWt.TabIndex = 2
        Me.txtRecievedWt.Text = "0"
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label8.Location = New System.Drawing.Point(10, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "1 Pcs. Weight"
        'txtBaleNo
        Me.txtBaleNo.Enabled = False
        Me.txtBaleNo.Location = New System.Drawing.Point(255, 9)
        Me.txtBaleNo.Name = "txtBaleNo"
        Me.txtBaleNo.Size = New System.Drawing.Size(111, 20)
        Me.txtBaleNo.TabIndex = 1
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label7.Location = New System.Drawing.Point(187, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Carpet No."
        'txtQnty
        Me.txtQnty.Location = New System.Drawing.Point(117, 9)
        Me.txtQnty.Name = "txtQnty"
        Me.txtQnty.Size = New System.Drawing.Size(37, 20)
        Me.txtQnty.TabIndex = 0
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label6.Location = New System.Drawing.Point(10, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Quantity (Pcs.)"
        'Panel5
        Me.Panel5.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Button4)
        Me.Panel5.Controls.Add(Me.Button3)
        Me.Panel5.Controls.Add(Me.btnUpdate)
        Me.Panel5.Controls.Add(Me.btnCancellation)
        Me.Panel5.Controls.Add(Me.Panel15)
        Me.Panel5.Controls.Add(Me.btnPrint)
        Me.Panel5.Controls.Add(Me.btnShowId)
        Me.Panel5.Controls.Add(Me.btnRecieve)
        Me.Panel5.Controls.Add(Me.Panel9)
        Me.Panel5.Controls.Add(Me.Button2)
        Me.Panel5.Controls.Add(Me.Panel8)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 490)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1042, 45)
        Me.Panel5.TabIndex = 2
        'Button4
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(631, 0)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(95, 33)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Return Carpet"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        'Button3
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(726, 0)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(78, 33)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "&Delete"
        Me.Button3.UseVisualStyleBackColor = True
        'btnUpdate
        Me.btnUpdate.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnUpdate.Enabled = False
        Me.btnUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.Color.Black
        Me.btnUpdate.Location = New System.Drawing.Point(804, 0)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(78, 33)
        Me.btnUpdate.TabIndex = 1
        Me.btnUpdate.Text = "&Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        'btnCancellation
        Me.btnCancellation.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCancellation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancellation.ForeColor = System.Drawing.Color.Black
        Me.btnCancellation.Location = New System.Drawing.Point(237, 0)
        Me.btnCancellation.Name = "btnCancellation"
        Me.btnCancellation.Size = New System.Drawing.Size(91, 33)
        Me.btnCancellation.TabIndex = 4
        Me.btnCancellation.Text = "&Payment List"
        Me.btnCancellation.UseVisualStyleBackColor = True
        'Panel15
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel15.ForeColor = System.Drawing.Color.Black
        Me.Panel15.Location = New System.Drawing.Point(170, 0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(67, 33)
        Me.Panel15.TabIndex = 11
        'btnPrint
        Me.btnPrint.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.Black
        Me.btnPrint.Location = New System.Drawing.Point(85, 0)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(85, 33)
        Me.btnPrint.TabIndex = 5
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        'btnShowId
        Me.btnShowId.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnShowId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowId.ForeColor = System.Drawing.Color.Black
        Me.btnShowId.Location = New System.Drawing.Point(0, 0)
        Me.btnShowId.Name = "btnShowId"
        Me.btnShowId.Size = New System.Drawing.Size(85, 33)
        Me.btnShowId.TabIndex = 6
        Me.btnShowId.Text = "&Show ID"
        Me.btnShowId.UseVisualStyleBackColor = True
        'btnRecieve
        Me.btnRecieve.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnRecieve.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRecieve.ForeColor = System.Drawing.Color.Purple
        Me.btnRecieve.Location = New System.Drawing.Point(882, 0)
        Me.btnRecieve.Name = "btnRecieve"
        Me.btnRecieve.Size = New System.Drawing.Size(75, 33)
        Me.btnRecieve.TabIndex = 0
        Me.btnRecieve.Text = "&Save"
        Me.btnRecieve.UseVisualStyleBackColor = True
        'Panel9
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel9.Location = New System.Drawing.Point(957, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(8, 33)
        Me.Panel9.TabIndex = 2
        'Button2
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(965, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 33)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "&Close"
        Me.Button2.UseVisualStyleBackColor = True
        'Panel8
        Me.Panel8.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Location = New System.Drawing.Point(0, 33)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1040, 10)
        Me.Panel8.TabIndex = 0
        'Panel4
        Me.Panel4.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.CheckBox10)
        Me.Panel4.Controls.Add(Me.txtchng)
        Me.Panel4.Controls.Add(Me.Button5)
        Me.Panel4.Controls.Add(Me.RadioButton6)
        Me.Panel4.Controls.Add(Me.btnShowData)
        Me.Panel4.Controls.Add(Me.rbPcs)
        Me.Panel4.Controls.Add(Me.CheckBox1)
        Me.Panel4.Controls.Add(Me.CheckBox8)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.CheckBox9)
        Me.Panel4.Controls.Add(Me.CheckBox6)
        Me.Panel4.Controls.Add(Me.RadioButton5)
        Me.Panel4.Controls.Add(Me.CheckBox2)
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Controls.Add(Me.lblIssueDate)
        Me.Panel4.Controls.Add(Me.RadioButton3)
        Me.Panel4.Controls.Add(Me.RadioButton4)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.dtpDD)
        Me.Panel4.Controls.Add(Me.txtChallanNo)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 52)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1042, 52)
        Me.Panel4.TabIndex = 1
        'CheckBox10
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox10.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox10.Location = New System.Drawing.Point(1, 1)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(108, 17)
        Me.CheckBox10.TabIndex = 252
        Me.CheckBox10.Text = "Change Ch.No"
        Me.CheckBox10.UseVisualStyleBackColor = True
        'txtchng
        Me.txtchng.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtchng.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtchng.Location = New System.Drawing.Point(3, 18)
        Me.txtchng.Name = "txtchng"
        Me.txtchng.Size = New System.Drawing.Size(67, 20)
        Me.txtchng.TabIndex = 252
        Me.txtchng.Visible = False
        'Button5
        Me.Button5.ForeColor = System.Drawing.Color.Purple
        Me.Button5.Location = New System.Drawing.Point(307, 13)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(77, 25)
        Me.Button5.TabIndex = 250
        Me.Button5.Text = "Show Data"
        Me.Button5.UseVisualStyleBackColor = True
        'RadioButton6
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton6.ForeColor = System.Drawing.Color.Black
        Me.RadioButton6.Location = New System.Drawing.Point(764, 17)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(50, 17)
        Me.RadioButton6.TabIndex = 47
        Me.RadioButton6.Text = "Inch"
        Me.RadioButton6.UseVisualStyleBackColor = True
        'btnShowData
        Me.btnShowData.ForeColor = System.Drawing.Color.Purple
        Me.btnShowData.Location = New System.Drawing.Point(492, 13)
        Me.btnShowData.Name = "btnShowData"
        Me.btnShowData.Size = New System.Drawing.Size(77, 25)
        Me.btnShowData.TabIndex = 4
        Me.btnShowData.Text = "Refresh"
        Me.btnShowData.UseVisualStyleBackColor = True
        'rbPcs
        Me.rbPcs.AutoSize = True
        Me.rbPcs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPcs.ForeColor = System.Drawing.Color.Black
        Me.rbPcs.Location = New System.Drawing.Point(822, 17)
        Me.rbPcs.Name = "rbPcs"
        Me.rbPcs.Size = New System.Drawing.Size(63, 17)
        Me.rbPcs.TabIndex = 46
        Me.rbPcs.Text = "Pieces"
        Me.rbPcs.UseVisualStyleBackColor = True
        'CheckBox1
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.Yellow
        Me.CheckBox1.Location = New System.Drawing.Point(744, 34)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(91, 17)
        Me.CheckBox1.TabIndex = 45
        Me.CheckBox1.Text = "Cm To Feet"
        Me.CheckBox1.UseVisualStyleBackColor = True
        'CheckBox8
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Checked = True
        Me.CheckBox8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox8.Enabled = False
        Me.CheckBox8.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CheckBox8.Location = New System.Drawing.Point(919, 10)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(162, 17)
        Me.CheckBox8.TabIndex = 249
        Me.CheckBox8.Text = "Send To Finished Stock"
        Me.CheckBox8.UseVisualStyleBackColor = True
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Yellow
        Me.Label9.Location = New System.Drawing.Point(644, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(94, 13)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "Convert Length"
        'CheckBox9
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox9.ForeColor = System.Drawing.Color.Purple
        Me.CheckBox9.Location = New System.Drawing.Point(919, 29)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(190, 17)
        Me.CheckBox9.TabIndex = 11
        Me.CheckBox9.Text = "Receive Without Issue Order"
        Me.CheckBox9.UseVisualStyleBackColor = True
        'CheckBox6
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox6.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox6.Location = New System.Drawing.Point(807, 2)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(105, 17)
        Me.CheckBox6.TabIndex = 48
        Me.CheckBox6.Text = "Return Carpet"
        Me.CheckBox6.UseVisualStyleBackColor = True
        'RadioButton5
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Checked = True
        Me.RadioButton5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton5.ForeColor = System.Drawing.Color.Black
        Me.RadioButton5.Location = New System.Drawing.Point(709, 17)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(51, 17)
        Me.RadioButton5.TabIndex = 21
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "Yard"
        Me.RadioButton5.UseVisualStyleBackColor = True
        'CheckBox2
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox2.Location = New System.Drawing.Point(404, 17)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(75, 17)
        Me.CheckBox2.TabIndex = 46
        Me.CheckBox2.Text = "Show All"
        Me.CheckBox2.UseVisualStyleBackColor = True
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(294, 28)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 13)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Recieved Date :"
        Me.Label16.Visible = False
        'lblIssueDate
        Me.lblIssueDate.AutoSize = True
        Me.lblIssueDate.Location = New System.Drawing.Point(497, 24)
        Me.lblIssueDate.Name = "lblIssueDate"
        Me.lblIssueDate.Size = New System.Drawing.Size(0, 13)
        Me.lblIssueDate.TabIndex = 21
        'RadioButton3
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.ForeColor = System.Drawing.Color.Black
        Me.RadioButton3.Location = New System.Drawing.Point(656, 17)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(50, 17)
        Me.RadioButton3.TabIndex = 20
        Me.RadioButton3.Text = "Feet"
        Me.RadioButton3.UseVisualStyleBackColor = True
        'RadioButton4
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton4.ForeColor = System.Drawing.Color.Black
        Me.RadioButton4.Location = New System.Drawing.Point(595, 17)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(57, 17)
        Me.RadioButton4.TabIndex = 19
        Me.RadioButton4.Text = "Meter"
        Me.RadioButton4.UseVisualStyleBackColor = True
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(412, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Issue Date :"
        Me.Label3.Visible = False
        'dtpDD
        Me.dtpDD.AutoSize = True
        Me.dtpDD.Location = New System.Drawing.Point(301, 28)
        Me.dtpDD.Name = "dtpDD"
        Me.dtpDD.Size = New System.Drawing.Size(0, 13)
        Me.dtpDD.TabIndex = 19
        Me.dtpDD.Visible = False
        'txtChallanNo
        Me.txtChallanNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtChallanNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtChallanNo.Location = New System.Drawing.Point(118, 17)
        Me.txtChallanNo.Name = "txtChallanNo"
        Me.txtChallanNo.Size = New System.Drawing.Size(75, 20)
        Me.txtChallanNo.TabIndex = 0
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(72, 21)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 13)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "I R No"
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(202, 28)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(92, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Delivery Date :"
        Me.Label11.Visible = False
        'Panel3
        Me.Panel3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.txtdesgn)
        Me.Panel3.Controls.Add(Me.chkwitout_cno)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.txtId)
        Me.Panel3.Controls.Add(Me.txtSlipNo)
        Me.Panel3.Controls.Add(Me.txtqlity)
        Me.Panel3.Controls.Add(Me.dtrtn)
        Me.Panel3.Controls.Add(Me.txtOrderSheet)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Controls.Add(Me.lblOsNo)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.CheckBox4)
        Me.Panel3.Controls.Add(Me.dtpDate)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1042, 52)
        Me.Panel3.TabIndex = 0
        'txtdesgn
        Me.txtdesgn.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtdesgn.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtdesgn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdesgn.FormattingEnabled = True
        Me.txtdesgn.Location = New System.Drawing.Point(716, 21)
        Me.txtdesgn.Name = "txtdesgn"
        Me.txtdesgn.Size = New System.Drawing.Size(186, 24)
        Me.txtdesgn.TabIndex = 4
        'chkwitout_cno
        Me.chkwitout_cno.AutoSize = True
        Me.chkwitout_cno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkwitout_cno.ForeColor = System.Drawing.Color.Navy
        Me.chkwitout_cno.Location = New System.Drawing.Point(2, 1)
        Me.chkwitout_cno.Name = "chkwitout_cno"
        Me.chkwitout_cno.Size = New System.Drawing.Size(96, 17)
        Me.chkwitout_cno.TabIndex = 251
        Me.chkwitout_cno.Text = "Finished Pc."
        Me.chkwitout_cno.UseVisualStyleBackColor = True
        'Label26
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Purple
        Me.Label26.Location = New System.Drawing.Point(773, 2)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(52, 15)
        Me.Label26.TabIndex = 248
        Me.Label26.Text = "Design"
        'txtId
        Me.txtId.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtId.FormattingEnabled = True
        Me.txtId.Location = New System.Drawing.Point(304, 19)
        Me.txtId.Name = "txtId"
        Me.txtId.Size = New System.Drawing.Size(221, 24)
        Me.txtId.TabIndex = 2
        'txtSlipNo
        Me.txtSlipNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtSlipNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtSlipNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSlipNo.FormattingEnabled = True
        Me.txtSlipNo.Location = New System.Drawing.Point(164, 19)
        Me.txtSlipNo.Name = "txtSlipNo"
        Me.txtSlipNo.Size = New System.Drawing.Size(140, 24)
        Me.txtSlipNo.TabIndex = 1
        'txtqlity
        Me.txtqlity.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtqlity.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtqlity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtqlity.FormattingEnabled = True
        Me.txtqlity.Location = New System.Drawing.Point(525, 20)
        Me.txtqlity.Name = "txtqlity"
        Me.txtqlity.Size = New System.Drawing.Size(190, 24)
        Me.txtqlity.TabIndex = 3
        'dtrtn
        Me.dtrtn.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.dtrtn.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.dtrtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtrtn.Location = New System.Drawing.Point(52, 19)
        Me.dtrtn.Name = "dtrtn"
        Me.dtrtn.Size = New System.Drawing.Size(111, 22)
        Me.dtrtn.TabIndex = 0
        Me.dtrtn.Visible = False
        'txtOrderSheet
        Me.txtOrderSheet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderSheet.FormattingEnabled = True
        Me.txtOrderSheet.Location = New System.Drawing.Point(903, 21)
        Me.txtOrderSheet.Name = "txtOrderSheet"
        Me.txtOrderSheet.Size = New System.Drawing.Size(144, 24)
        Me.txtOrderSheet.TabIndex = 5
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(384, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 15)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Name"
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Purple
        Me.Label25.Location = New System.Drawing.Point(592, 2)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(51, 15)
        Me.Label25.TabIndex = 251
        Me.Label25.Text = "Quality"
        'lblOsNo
        Me.lblOsNo.AutoSize = True
        Me.lblOsNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOsNo.ForeColor = System.Drawing.Color.Purple
        Me.lblOsNo.Location = New System.Drawing.Point(929, 2)
        Me.lblOsNo.Name = "lblOsNo"
        Me.lblOsNo.Size = New System.Drawing.Size(65, 15)
        Me.lblOsNo.TabIndex = 15
        Me.lblOsNo.Text = "Order No"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(206, 2)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 15)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Folio No"
        'CheckBox4
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox4.Location = New System.Drawing.Point(445, 2)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(141, 17)
        Me.CheckBox4.TabIndex = 47
        Me.CheckBox4.Text = "Show By Ordersheet"
        Me.CheckBox4.UseVisualStyleBackColor = True
        Me.CheckBox4.Visible = False
        'dtpDate
        Me.dtpDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Location = New System.Drawing.Point(52, 21)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(110, 20)
        Me.dtpDate.TabIndex = 0
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(99, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Date"
        'ToolTip1
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.AutoPopDelay = 500
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 20
        Me.ToolTip1.ShowAlways = True
        'Panel1
        Me.Panel1.BackgroundImage = My.Resources.Resources.head1
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1044, 39)
        Me.Panel1.TabIndex = 0
        'Label5
        Me.Label5.BackColor = System.Drawing.Color.DarkGray
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(1042, 37)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Receive Carpet"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'recieve
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1044, 576)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "recieve"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Recieve Carpet"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.panelID.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Pnlissuorder.ResumeLayout(False)
        Me.Pnlissuorder.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.panelOrdersheet.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader25 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader26 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader27 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader28 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader29 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader30 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader31 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader32 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader33 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader34 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader35 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader36 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader37 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader38 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader39 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader40 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader41 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader42 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader43 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader44 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader45 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader46 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader47 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents dtrtn As System.Windows.Forms.TextBox
    Friend WithEvents rbPcs As System.Windows.Forms.RadioButton
End Class
