Partial Class PakingList
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.btnNextGen = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cmbPackingInfo = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbBuyerCode = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtfinaldestination = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtportofdischarge = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtportofloading = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtvesselfilghtno = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtCountryOfFinal = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtCountryOfOrgin = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtPlaceOfReceipt = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtPreCarriageBy = New System.Windows.Forms.TextBox()
        Me.txtNotifyAddress = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.btnNextPacking = New System.Windows.Forms.Button()
        Me.btnPrevPacking = New System.Windows.Forms.Button()
        Me.btnSaveBuyerInfo = New System.Windows.Forms.Button()
        Me.btnShowBuyerInfo = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtKindsOfPackage = New System.Windows.Forms.TextBox()
        Me.txtDescriptionOfGoods = New System.Windows.Forms.TextBox()
        Me.txtMarksNo = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtTermOfPayment = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtExporterRef = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtBuyerIfOther = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtConsignee = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtExporter = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.LoadPacking = New System.Windows.Forms.ListView()
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PackingList = New System.Windows.Forms.ListView()
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader25 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader27 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Labeltno = New System.Windows.Forms.Label()
        Me.Txtchgordr = New System.Windows.Forms.TextBox()
        Me.txtshape = New System.Windows.Forms.ComboBox()
        Me.txtsize = New System.Windows.Forms.ComboBox()
        Me.txtcolor = New System.Windows.Forms.ComboBox()
        Me.txtdesign = New System.Windows.Forms.ComboBox()
        Me.txtquality = New System.Windows.Forms.ComboBox()
        Me.txtcarpetno = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Onlysiz = New System.Windows.Forms.CheckBox()
        Me.Panellable = New System.Windows.Forms.Panel()
        Me.lblsize = New System.Windows.Forms.Label()
        Me.lblcolor = New System.Windows.Forms.Label()
        Me.lbldsg = New System.Windows.Forms.Label()
        Me.lblqlty = New System.Windows.Forms.Label()
        Me.labLengthType = New System.Windows.Forms.Label()
        Me.txtOrderNo = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.LabelQuantity = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.labelNoOfCarton = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtWt = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtGrWt = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtBaleNo = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.stocks = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader26 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader28 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.labTotalPcs = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.labTotalNoOfCartons = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.currat = New System.Windows.Forms.TextBox()
        Me.rbpcs = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.byrcod = New System.Windows.Forms.ComboBox()
        Me.rbMeter = New System.Windows.Forms.RadioButton()
        Me.rbFeet = New System.Windows.Forms.RadioButton()
        Me.cmbEURO = New System.Windows.Forms.ComboBox()
        Me.cmbFOB = New System.Windows.Forms.ComboBox()
        Me.dtpOrderDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpPackingDate = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbOrderSheetNo = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtInvoiceNo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPackingListno = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.chbCreateProformaInvoiceOnly = New System.Windows.Forms.CheckBox()
        Me.rbnWithoutStock = New System.Windows.Forms.RadioButton()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.rbnRawStock = New System.Windows.Forms.RadioButton()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cmbSelectedOrderNo = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.rbnSelectedOrderNo = New System.Windows.Forms.RadioButton()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.rdFinishedStock = New System.Windows.Forms.RadioButton()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.btnPrev = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panellable.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = My.Resources.Resources.head_lilian
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 27)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1101, 665)
        Me.Panel2.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1099, 663)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackgroundImage = My.Resources.Resources.head_asphalt
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage1.Controls.Add(Me.Panel4)
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1091, 637)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1085, 606)
        Me.Panel4.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Button20)
        Me.Panel3.Controls.Add(Me.Button19)
        Me.Panel3.Controls.Add(Me.Button18)
        Me.Panel3.Controls.Add(Me.Button17)
        Me.Panel3.Controls.Add(Me.Button12)
        Me.Panel3.Controls.Add(Me.Button9)
        Me.Panel3.Controls.Add(Me.btnNextGen)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(3, 609)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1085, 25)
        Me.Panel3.TabIndex = 0
        '
        'Button20
        '
        Me.Button20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.Location = New System.Drawing.Point(485, 1)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(116, 23)
        Me.Button20.TabIndex = 7
        Me.Button20.Text = "&Edit Packing Det."
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.Location = New System.Drawing.Point(716, 1)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(114, 23)
        Me.Button19.TabIndex = 6
        Me.Button19.Text = "&Edit Packing Gen"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.Location = New System.Drawing.Point(600, 1)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(117, 23)
        Me.Button18.TabIndex = 5
        Me.Button18.Text = "&Edit Packing Inf."
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.Location = New System.Drawing.Point(340, 0)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(109, 23)
        Me.Button17.TabIndex = 4
        Me.Button17.Text = "&Edit Invoice"
        Me.Button17.UseVisualStyleBackColor = True
        Me.Button17.Visible = False
        '
        'Button12
        '
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(193, 0)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(109, 23)
        Me.Button12.TabIndex = 3
        Me.Button12.Text = "&Invoice"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(75, 0)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(75, 23)
        Me.Button9.TabIndex = 2
        Me.Button9.Text = "Next >>"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'btnNextGen
        '
        Me.btnNextGen.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnNextGen.Enabled = False
        Me.btnNextGen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNextGen.Location = New System.Drawing.Point(0, 0)
        Me.btnNextGen.Name = "btnNextGen"
        Me.btnNextGen.Size = New System.Drawing.Size(75, 23)
        Me.btnNextGen.TabIndex = 1
        Me.btnNextGen.Text = "<< Prev"
        Me.btnNextGen.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(1008, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackgroundImage = My.Resources.Resources.head_asphalt
        Me.TabPage2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage2.Controls.Add(Me.Label37)
        Me.TabPage2.Controls.Add(Me.cmbPackingInfo)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.cmbBuyerCode)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.txtfinaldestination)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.txtportofdischarge)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.txtportofloading)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.txtvesselfilghtno)
        Me.TabPage2.Controls.Add(Me.Label46)
        Me.TabPage2.Controls.Add(Me.txtCountryOfFinal)
        Me.TabPage2.Controls.Add(Me.Label47)
        Me.TabPage2.Controls.Add(Me.txtCountryOfOrgin)
        Me.TabPage2.Controls.Add(Me.Label48)
        Me.TabPage2.Controls.Add(Me.txtPlaceOfReceipt)
        Me.TabPage2.Controls.Add(Me.Label49)
        Me.TabPage2.Controls.Add(Me.txtPreCarriageBy)
        Me.TabPage2.Controls.Add(Me.txtNotifyAddress)
        Me.TabPage2.Controls.Add(Me.Label45)
        Me.TabPage2.Controls.Add(Me.Panel5)
        Me.TabPage2.Controls.Add(Me.txtKindsOfPackage)
        Me.TabPage2.Controls.Add(Me.txtDescriptionOfGoods)
        Me.TabPage2.Controls.Add(Me.txtMarksNo)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.txtTermOfPayment)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.txtExporterRef)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.txtBuyerIfOther)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.txtConsignee)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.txtExporter)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1091, 637)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Packing Info"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(485, 19)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(82, 13)
        Me.Label37.TabIndex = 89
        Me.Label37.Text = "Packing List No"
        '
        'cmbPackingInfo
        '
        Me.cmbPackingInfo.FormattingEnabled = True
        Me.cmbPackingInfo.Location = New System.Drawing.Point(572, 16)
        Me.cmbPackingInfo.Name = "cmbPackingInfo"
        Me.cmbPackingInfo.Size = New System.Drawing.Size(183, 21)
        Me.cmbPackingInfo.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(63, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 13)
        Me.Label13.TabIndex = 87
        Me.Label13.Text = "Buyer Code"
        '
        'cmbBuyerCode
        '
        Me.cmbBuyerCode.FormattingEnabled = True
        Me.cmbBuyerCode.Location = New System.Drawing.Point(131, 16)
        Me.cmbBuyerCode.Name = "cmbBuyerCode"
        Me.cmbBuyerCode.Size = New System.Drawing.Size(178, 21)
        Me.cmbBuyerCode.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(481, 299)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(85, 13)
        Me.Label15.TabIndex = 85
        Me.Label15.Text = "Final Destination"
        '
        'txtfinaldestination
        '
        Me.txtfinaldestination.Location = New System.Drawing.Point(573, 296)
        Me.txtfinaldestination.Name = "txtfinaldestination"
        Me.txtfinaldestination.Size = New System.Drawing.Size(213, 20)
        Me.txtfinaldestination.TabIndex = 15
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(45, 299)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(91, 13)
        Me.Label14.TabIndex = 84
        Me.Label14.Text = "Port Of Discharge"
        '
        'txtportofdischarge
        '
        Me.txtportofdischarge.Location = New System.Drawing.Point(147, 296)
        Me.txtportofdischarge.Name = "txtportofdischarge"
        Me.txtportofdischarge.Size = New System.Drawing.Size(208, 20)
        Me.txtportofdischarge.TabIndex = 10
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(486, 273)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(81, 13)
        Me.Label18.TabIndex = 83
        Me.Label18.Text = "Port Of Loading"
        '
        'txtportofloading
        '
        Me.txtportofloading.Location = New System.Drawing.Point(573, 270)
        Me.txtportofloading.Name = "txtportofloading"
        Me.txtportofloading.Size = New System.Drawing.Size(213, 20)
        Me.txtportofloading.TabIndex = 14
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(48, 273)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(88, 13)
        Me.Label20.TabIndex = 82
        Me.Label20.Text = "Vessel/Flight No."
        '
        'txtvesselfilghtno
        '
        Me.txtvesselfilghtno.Location = New System.Drawing.Point(147, 270)
        Me.txtvesselfilghtno.Name = "txtvesselfilghtno"
        Me.txtvesselfilghtno.Size = New System.Drawing.Size(208, 20)
        Me.txtvesselfilghtno.TabIndex = 9
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(429, 247)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(138, 13)
        Me.Label46.TabIndex = 81
        Me.Label46.Text = "Country Of Final Destination"
        '
        'txtCountryOfFinal
        '
        Me.txtCountryOfFinal.Location = New System.Drawing.Point(573, 244)
        Me.txtCountryOfFinal.Name = "txtCountryOfFinal"
        Me.txtCountryOfFinal.Size = New System.Drawing.Size(213, 20)
        Me.txtCountryOfFinal.TabIndex = 13
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(17, 247)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(119, 13)
        Me.Label47.TabIndex = 80
        Me.Label47.Text = "Cntry Of Orgn Of Goods"
        '
        'txtCountryOfOrgin
        '
        Me.txtCountryOfOrgin.Location = New System.Drawing.Point(147, 244)
        Me.txtCountryOfOrgin.Name = "txtCountryOfOrgin"
        Me.txtCountryOfOrgin.Size = New System.Drawing.Size(208, 20)
        Me.txtCountryOfOrgin.TabIndex = 8
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(412, 221)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(155, 13)
        Me.Label48.TabIndex = 79
        Me.Label48.Text = "Place Of Receipt By Pre-Carrier"
        '
        'txtPlaceOfReceipt
        '
        Me.txtPlaceOfReceipt.Location = New System.Drawing.Point(573, 218)
        Me.txtPlaceOfReceipt.Name = "txtPlaceOfReceipt"
        Me.txtPlaceOfReceipt.Size = New System.Drawing.Size(213, 20)
        Me.txtPlaceOfReceipt.TabIndex = 12
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(56, 221)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(80, 13)
        Me.Label49.TabIndex = 75
        Me.Label49.Text = "Pre-Carriage By"
        '
        'txtPreCarriageBy
        '
        Me.txtPreCarriageBy.Location = New System.Drawing.Point(147, 218)
        Me.txtPreCarriageBy.Name = "txtPreCarriageBy"
        Me.txtPreCarriageBy.Size = New System.Drawing.Size(208, 20)
        Me.txtPreCarriageBy.TabIndex = 7
        '
        'txtNotifyAddress
        '
        Me.txtNotifyAddress.Location = New System.Drawing.Point(573, 173)
        Me.txtNotifyAddress.Multiline = True
        Me.txtNotifyAddress.Name = "txtNotifyAddress"
        Me.txtNotifyAddress.Size = New System.Drawing.Size(265, 34)
        Me.txtNotifyAddress.TabIndex = 6
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(468, 176)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(75, 13)
        Me.Label45.TabIndex = 67
        Me.Label45.Text = "Notify Address"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Button21)
        Me.Panel5.Controls.Add(Me.Button16)
        Me.Panel5.Controls.Add(Me.btnNextPacking)
        Me.Panel5.Controls.Add(Me.btnPrevPacking)
        Me.Panel5.Controls.Add(Me.btnSaveBuyerInfo)
        Me.Panel5.Controls.Add(Me.btnShowBuyerInfo)
        Me.Panel5.Controls.Add(Me.Button2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(3, 609)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1085, 25)
        Me.Panel5.TabIndex = 66
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(488, 0)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(102, 23)
        Me.Button21.TabIndex = 2
        Me.Button21.Text = "Rate Setting"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(808, 0)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(102, 23)
        Me.Button16.TabIndex = 3
        Me.Button16.Text = "Save Packinglist"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'btnNextPacking
        '
        Me.btnNextPacking.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnNextPacking.Location = New System.Drawing.Point(75, 0)
        Me.btnNextPacking.Name = "btnNextPacking"
        Me.btnNextPacking.Size = New System.Drawing.Size(75, 23)
        Me.btnNextPacking.TabIndex = 5
        Me.btnNextPacking.Text = "Next >>"
        Me.btnNextPacking.UseVisualStyleBackColor = True
        '
        'btnPrevPacking
        '
        Me.btnPrevPacking.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnPrevPacking.Location = New System.Drawing.Point(0, 0)
        Me.btnPrevPacking.Name = "btnPrevPacking"
        Me.btnPrevPacking.Size = New System.Drawing.Size(75, 23)
        Me.btnPrevPacking.TabIndex = 6
        Me.btnPrevPacking.Text = "<< Prev"
        Me.btnPrevPacking.UseVisualStyleBackColor = True
        '
        'btnSaveBuyerInfo
        '
        Me.btnSaveBuyerInfo.Location = New System.Drawing.Point(315, 0)
        Me.btnSaveBuyerInfo.Name = "btnSaveBuyerInfo"
        Me.btnSaveBuyerInfo.Size = New System.Drawing.Size(102, 23)
        Me.btnSaveBuyerInfo.TabIndex = 0
        Me.btnSaveBuyerInfo.Text = "Save Buyer Info"
        Me.btnSaveBuyerInfo.UseVisualStyleBackColor = True
        '
        'btnShowBuyerInfo
        '
        Me.btnShowBuyerInfo.Location = New System.Drawing.Point(207, 0)
        Me.btnShowBuyerInfo.Name = "btnShowBuyerInfo"
        Me.btnShowBuyerInfo.Size = New System.Drawing.Size(102, 23)
        Me.btnShowBuyerInfo.TabIndex = 1
        Me.btnShowBuyerInfo.Text = "Show Buyer Info"
        Me.btnShowBuyerInfo.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button2.Location = New System.Drawing.Point(1008, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtKindsOfPackage
        '
        Me.txtKindsOfPackage.Location = New System.Drawing.Point(304, 375)
        Me.txtKindsOfPackage.Multiline = True
        Me.txtKindsOfPackage.Name = "txtKindsOfPackage"
        Me.txtKindsOfPackage.Size = New System.Drawing.Size(218, 45)
        Me.txtKindsOfPackage.TabIndex = 17
        '
        'txtDescriptionOfGoods
        '
        Me.txtDescriptionOfGoods.Location = New System.Drawing.Point(566, 375)
        Me.txtDescriptionOfGoods.Multiline = True
        Me.txtDescriptionOfGoods.Name = "txtDescriptionOfGoods"
        Me.txtDescriptionOfGoods.Size = New System.Drawing.Size(218, 45)
        Me.txtDescriptionOfGoods.TabIndex = 18
        '
        'txtMarksNo
        '
        Me.txtMarksNo.Location = New System.Drawing.Point(38, 375)
        Me.txtMarksNo.Multiline = True
        Me.txtMarksNo.Name = "txtMarksNo"
        Me.txtMarksNo.Size = New System.Drawing.Size(218, 45)
        Me.txtMarksNo.TabIndex = 16
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(304, 359)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(99, 13)
        Me.Label23.TabIndex = 62
        Me.Label23.Text = " Kinds of Packages"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(566, 359)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(108, 13)
        Me.Label22.TabIndex = 61
        Me.Label22.Text = "Description Of Goods"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(38, 359)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(67, 13)
        Me.Label21.TabIndex = 60
        Me.Label21.Text = "Marks && Nos"
        '
        'txtTermOfPayment
        '
        Me.txtTermOfPayment.Location = New System.Drawing.Point(178, 322)
        Me.txtTermOfPayment.Name = "txtTermOfPayment"
        Me.txtTermOfPayment.Size = New System.Drawing.Size(608, 20)
        Me.txtTermOfPayment.TabIndex = 11
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(28, 325)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(144, 13)
        Me.Label16.TabIndex = 49
        Me.Label16.Text = "Terms Of Delivery && Payment"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(493, -199)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 13)
        Me.Label12.TabIndex = 45
        Me.Label12.Text = "Vessel/Flight No."
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(493, -231)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(138, 13)
        Me.Label17.TabIndex = 44
        Me.Label17.Text = "Country Of Final Destination"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(493, -167)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(155, 13)
        Me.Label19.TabIndex = 42
        Me.Label19.Text = "Place Of Receipt By Pre-Carrier"
        '
        'txtExporterRef
        '
        Me.txtExporterRef.Location = New System.Drawing.Point(572, 136)
        Me.txtExporterRef.Multiline = True
        Me.txtExporterRef.Name = "txtExporterRef"
        Me.txtExporterRef.Size = New System.Drawing.Size(265, 34)
        Me.txtExporterRef.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(468, 139)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Exporter Reference"
        '
        'txtBuyerIfOther
        '
        Me.txtBuyerIfOther.Location = New System.Drawing.Point(572, 69)
        Me.txtBuyerIfOther.Multiline = True
        Me.txtBuyerIfOther.Name = "txtBuyerIfOther"
        Me.txtBuyerIfOther.Size = New System.Drawing.Size(265, 61)
        Me.txtBuyerIfOther.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(438, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(129, 26)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Buyer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(If Other Than Consignee)"
        '
        'txtConsignee
        '
        Me.txtConsignee.Location = New System.Drawing.Point(131, 136)
        Me.txtConsignee.Multiline = True
        Me.txtConsignee.Name = "txtConsignee"
        Me.txtConsignee.Size = New System.Drawing.Size(260, 61)
        Me.txtConsignee.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(68, 139)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Consignee"
        '
        'txtExporter
        '
        Me.txtExporter.Location = New System.Drawing.Point(131, 69)
        Me.txtExporter.Multiline = True
        Me.txtExporter.Name = "txtExporter"
        Me.txtExporter.Size = New System.Drawing.Size(260, 61)
        Me.txtExporter.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(79, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Exporter"
        '
        'TabPage3
        '
        Me.TabPage3.BackgroundImage = My.Resources.Resources.head_asphalt
        Me.TabPage3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage3.Controls.Add(Me.Panel11)
        Me.TabPage3.Controls.Add(Me.Panel10)
        Me.TabPage3.Controls.Add(Me.Panel9)
        Me.TabPage3.Controls.Add(Me.Panel8)
        Me.TabPage3.Controls.Add(Me.Panel7)
        Me.TabPage3.Controls.Add(Me.Panel6)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1091, 637)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Packing Details"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Panel14)
        Me.Panel11.Controls.Add(Me.Panel13)
        Me.Panel11.Controls.Add(Me.PackingList)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(0, 376)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(1091, 213)
        Me.Panel11.TabIndex = 15
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.AntiqueWhite
        Me.Panel14.Controls.Add(Me.Button14)
        Me.Panel14.Controls.Add(Me.Button13)
        Me.Panel14.Controls.Add(Me.GroupBox1)
        Me.Panel14.Location = New System.Drawing.Point(636, 3)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(227, 199)
        Me.Panel14.TabIndex = 119
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(14, 172)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(54, 21)
        Me.Button14.TabIndex = 109
        Me.Button14.Text = "Print"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(158, 172)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(55, 21)
        Me.Button13.TabIndex = 108
        Me.Button13.Text = "Cancel"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton6)
        Me.GroupBox1.Controls.Add(Me.RadioButton5)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(14, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(199, 155)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Print By :"
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(26, 135)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(95, 17)
        Me.RadioButton6.TabIndex = 5
        Me.RadioButton6.Text = "Weight Print"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(26, 19)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(95, 17)
        Me.RadioButton5.TabIndex = 4
        Me.RadioButton5.Text = "Packing List"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(26, 112)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(95, 17)
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.Text = "II Type Print"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(26, 65)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(109, 17)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.Text = "With Bell Total"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(26, 42)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(109, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Serial No.Wise"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(26, 88)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(114, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.Text = "Carpet No.Wise"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.LoadPacking)
        Me.Panel13.Location = New System.Drawing.Point(336, -13)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(276, 250)
        Me.Panel13.TabIndex = 118
        Me.Panel13.Visible = False
        '
        'LoadPacking
        '
        Me.LoadPacking.BackColor = System.Drawing.Color.PaleTurquoise
        Me.LoadPacking.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader21, Me.ColumnHeader23})
        Me.LoadPacking.FullRowSelect = True
        Me.LoadPacking.Location = New System.Drawing.Point(9, 7)
        Me.LoadPacking.Name = "LoadPacking"
        Me.LoadPacking.Size = New System.Drawing.Size(258, 239)
        Me.LoadPacking.TabIndex = 1
        Me.LoadPacking.UseCompatibleStateImageBehavior = False
        Me.LoadPacking.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Packing List No."
        Me.ColumnHeader21.Width = 153
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Order Sheet No."
        Me.ColumnHeader23.Width = 109
        '
        'PackingList
        '
        Me.PackingList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader25, Me.ColumnHeader27})
        Me.PackingList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PackingList.FullRowSelect = True
        Me.PackingList.GridLines = True
        Me.PackingList.Location = New System.Drawing.Point(0, 0)
        Me.PackingList.MultiSelect = False
        Me.PackingList.Name = "PackingList"
        Me.PackingList.Size = New System.Drawing.Size(1091, 213)
        Me.PackingList.TabIndex = 35
        Me.PackingList.UseCompatibleStateImageBehavior = False
        Me.PackingList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Bale No."
        Me.ColumnHeader6.Width = 79
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Quality"
        Me.ColumnHeader7.Width = 86
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Design"
        Me.ColumnHeader8.Width = 66
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Color"
        Me.ColumnHeader9.Width = 73
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Size"
        Me.ColumnHeader10.Width = 72
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Carpet No."
        Me.ColumnHeader11.Width = 89
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Length"
        Me.ColumnHeader12.Width = 72
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Quantity"
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Shape"
        Me.ColumnHeader14.Width = 73
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Chg.Order"
        Me.ColumnHeader15.Width = 71
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Gross Wt."
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Net Wt."
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Rate"
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Order No"
        Me.ColumnHeader19.Width = 100
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "LengthType"
        Me.ColumnHeader25.Width = 0
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "tno"
        Me.ColumnHeader27.Width = 10
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.TextBox2)
        Me.Panel10.Controls.Add(Me.Label54)
        Me.Panel10.Controls.Add(Me.Label53)
        Me.Panel10.Controls.Add(Me.TextBox1)
        Me.Panel10.Controls.Add(Me.Label52)
        Me.Panel10.Controls.Add(Me.Labeltno)
        Me.Panel10.Controls.Add(Me.Txtchgordr)
        Me.Panel10.Controls.Add(Me.txtshape)
        Me.Panel10.Controls.Add(Me.txtsize)
        Me.Panel10.Controls.Add(Me.txtcolor)
        Me.Panel10.Controls.Add(Me.txtdesign)
        Me.Panel10.Controls.Add(Me.txtquality)
        Me.Panel10.Controls.Add(Me.txtcarpetno)
        Me.Panel10.Controls.Add(Me.Label38)
        Me.Panel10.Controls.Add(Me.Onlysiz)
        Me.Panel10.Controls.Add(Me.Panellable)
        Me.Panel10.Controls.Add(Me.labLengthType)
        Me.Panel10.Controls.Add(Me.txtOrderNo)
        Me.Panel10.Controls.Add(Me.Label25)
        Me.Panel10.Controls.Add(Me.txtRate)
        Me.Panel10.Controls.Add(Me.Label44)
        Me.Panel10.Controls.Add(Me.LabelQuantity)
        Me.Panel10.Controls.Add(Me.Label42)
        Me.Panel10.Controls.Add(Me.labelNoOfCarton)
        Me.Panel10.Controls.Add(Me.Label40)
        Me.Panel10.Controls.Add(Me.txtDescription)
        Me.Panel10.Controls.Add(Me.Button8)
        Me.Panel10.Controls.Add(Me.Button7)
        Me.Panel10.Controls.Add(Me.Label35)
        Me.Panel10.Controls.Add(Me.Label34)
        Me.Panel10.Controls.Add(Me.txtWt)
        Me.Panel10.Controls.Add(Me.Label32)
        Me.Panel10.Controls.Add(Me.txtGrWt)
        Me.Panel10.Controls.Add(Me.Label31)
        Me.Panel10.Controls.Add(Me.txtBaleNo)
        Me.Panel10.Controls.Add(Me.Label30)
        Me.Panel10.Controls.Add(Me.Label29)
        Me.Panel10.Controls.Add(Me.Label28)
        Me.Panel10.Controls.Add(Me.Label26)
        Me.Panel10.Controls.Add(Me.Label27)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(0, 287)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(1091, 89)
        Me.Panel10.TabIndex = 14
        '
        'TextBox2
        '
        Me.TextBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TextBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TextBox2.Location = New System.Drawing.Point(932, 62)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(35, 20)
        Me.TextBox2.TabIndex = 12
        Me.TextBox2.Visible = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(880, 66)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(48, 13)
        Me.Label54.TabIndex = 133
        Me.Label54.Text = "Pcs/Roll"
        Me.Label54.Visible = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(883, 38)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(50, 13)
        Me.Label53.TabIndex = 131
        Me.Label53.Text = "Order No"
        '
        'TextBox1
        '
        Me.TextBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TextBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TextBox1.Location = New System.Drawing.Point(999, 62)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(32, 20)
        Me.TextBox1.TabIndex = 13
        Me.TextBox1.Visible = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(968, 65)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(29, 13)
        Me.Label52.TabIndex = 130
        Me.Label52.Text = "Qnty"
        Me.Label52.Visible = False
        '
        'Labeltno
        '
        Me.Labeltno.AutoSize = True
        Me.Labeltno.Location = New System.Drawing.Point(919, 38)
        Me.Labeltno.Name = "Labeltno"
        Me.Labeltno.Size = New System.Drawing.Size(0, 13)
        Me.Labeltno.TabIndex = 129
        Me.Labeltno.Visible = False
        '
        'Txtchgordr
        '
        Me.Txtchgordr.Enabled = False
        Me.Txtchgordr.Location = New System.Drawing.Point(934, 35)
        Me.Txtchgordr.Name = "Txtchgordr"
        Me.Txtchgordr.Size = New System.Drawing.Size(95, 20)
        Me.Txtchgordr.TabIndex = 7
        '
        'txtshape
        '
        Me.txtshape.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtshape.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtshape.FormattingEnabled = True
        Me.txtshape.Location = New System.Drawing.Point(934, 9)
        Me.txtshape.Name = "txtshape"
        Me.txtshape.Size = New System.Drawing.Size(95, 21)
        Me.txtshape.TabIndex = 6
        '
        'txtsize
        '
        Me.txtsize.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtsize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtsize.FormattingEnabled = True
        Me.txtsize.Location = New System.Drawing.Point(804, 8)
        Me.txtsize.Name = "txtsize"
        Me.txtsize.Size = New System.Drawing.Size(87, 21)
        Me.txtsize.TabIndex = 5
        '
        'txtcolor
        '
        Me.txtcolor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtcolor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtcolor.FormattingEnabled = True
        Me.txtcolor.Location = New System.Drawing.Point(649, 8)
        Me.txtcolor.Name = "txtcolor"
        Me.txtcolor.Size = New System.Drawing.Size(122, 21)
        Me.txtcolor.TabIndex = 4
        '
        'txtdesign
        '
        Me.txtdesign.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtdesign.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtdesign.FormattingEnabled = True
        Me.txtdesign.Location = New System.Drawing.Point(506, 9)
        Me.txtdesign.Name = "txtdesign"
        Me.txtdesign.Size = New System.Drawing.Size(106, 21)
        Me.txtdesign.TabIndex = 3
        '
        'txtquality
        '
        Me.txtquality.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtquality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtquality.FormattingEnabled = True
        Me.txtquality.Location = New System.Drawing.Point(336, 9)
        Me.txtquality.Name = "txtquality"
        Me.txtquality.Size = New System.Drawing.Size(120, 21)
        Me.txtquality.TabIndex = 2
        '
        'txtcarpetno
        '
        Me.txtcarpetno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtcarpetno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtcarpetno.FormattingEnabled = True
        Me.txtcarpetno.Location = New System.Drawing.Point(162, 39)
        Me.txtcarpetno.Name = "txtcarpetno"
        Me.txtcarpetno.Size = New System.Drawing.Size(121, 21)
        Me.txtcarpetno.TabIndex = 1
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(897, 11)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(38, 13)
        Me.Label38.TabIndex = 120
        Me.Label38.Text = "Shape"
        '
        'Onlysiz
        '
        Me.Onlysiz.AutoSize = True
        Me.Onlysiz.Location = New System.Drawing.Point(21, 11)
        Me.Onlysiz.Name = "Onlysiz"
        Me.Onlysiz.Size = New System.Drawing.Size(98, 17)
        Me.Onlysiz.TabIndex = 4
        Me.Onlysiz.Text = "Only Carpet No"
        Me.Onlysiz.UseVisualStyleBackColor = True
        '
        'Panellable
        '
        Me.Panellable.BackColor = System.Drawing.Color.LightCyan
        Me.Panellable.Controls.Add(Me.lblsize)
        Me.Panellable.Controls.Add(Me.lblcolor)
        Me.Panellable.Controls.Add(Me.lbldsg)
        Me.Panellable.Controls.Add(Me.lblqlty)
        Me.Panellable.Location = New System.Drawing.Point(369, 34)
        Me.Panellable.Name = "Panellable"
        Me.Panellable.Size = New System.Drawing.Size(496, 25)
        Me.Panellable.TabIndex = 118
        Me.Panellable.Visible = False
        '
        'lblsize
        '
        Me.lblsize.AutoSize = True
        Me.lblsize.Location = New System.Drawing.Point(382, 5)
        Me.lblsize.Name = "lblsize"
        Me.lblsize.Size = New System.Drawing.Size(45, 13)
        Me.lblsize.TabIndex = 3
        Me.lblsize.Text = "Label35"
        '
        'lblcolor
        '
        Me.lblcolor.AutoSize = True
        Me.lblcolor.Location = New System.Drawing.Point(264, 6)
        Me.lblcolor.Name = "lblcolor"
        Me.lblcolor.Size = New System.Drawing.Size(45, 13)
        Me.lblcolor.TabIndex = 2
        Me.lblcolor.Text = "Label36"
        '
        'lbldsg
        '
        Me.lbldsg.AutoSize = True
        Me.lbldsg.Location = New System.Drawing.Point(145, 6)
        Me.lbldsg.Name = "lbldsg"
        Me.lbldsg.Size = New System.Drawing.Size(45, 13)
        Me.lbldsg.TabIndex = 1
        Me.lbldsg.Text = "Label35"
        '
        'lblqlty
        '
        Me.lblqlty.AutoSize = True
        Me.lblqlty.Location = New System.Drawing.Point(8, 7)
        Me.lblqlty.Name = "lblqlty"
        Me.lblqlty.Size = New System.Drawing.Size(45, 13)
        Me.lblqlty.TabIndex = 0
        Me.lblqlty.Text = "Label34"
        '
        'labLengthType
        '
        Me.labLengthType.AutoSize = True
        Me.labLengthType.Location = New System.Drawing.Point(1044, 34)
        Me.labLengthType.Name = "labLengthType"
        Me.labLengthType.Size = New System.Drawing.Size(21, 13)
        Me.labLengthType.TabIndex = 117
        Me.labLengthType.Text = "len"
        Me.labLengthType.Visible = False
        '
        'txtOrderNo
        '
        Me.txtOrderNo.Location = New System.Drawing.Point(463, 61)
        Me.txtOrderNo.Name = "txtOrderNo"
        Me.txtOrderNo.Size = New System.Drawing.Size(113, 20)
        Me.txtOrderNo.TabIndex = 8
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(357, 64)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(105, 13)
        Me.Label25.TabIndex = 115
        Me.Label25.Text = "Change Order No"
        '
        'txtRate
        '
        Me.txtRate.Location = New System.Drawing.Point(618, 61)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.Size = New System.Drawing.Size(77, 20)
        Me.txtRate.TabIndex = 9
        Me.txtRate.Text = "0"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(582, 64)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(30, 13)
        Me.Label44.TabIndex = 113
        Me.Label44.Text = "Rate"
        '
        'LabelQuantity
        '
        Me.LabelQuantity.AutoSize = True
        Me.LabelQuantity.Location = New System.Drawing.Point(342, 66)
        Me.LabelQuantity.Name = "LabelQuantity"
        Me.LabelQuantity.Size = New System.Drawing.Size(0, 13)
        Me.LabelQuantity.TabIndex = 112
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(287, 66)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(49, 13)
        Me.Label42.TabIndex = 111
        Me.Label42.Text = "Quantity:"
        '
        'labelNoOfCarton
        '
        Me.labelNoOfCarton.AutoSize = True
        Me.labelNoOfCarton.Location = New System.Drawing.Point(213, 66)
        Me.labelNoOfCarton.Name = "labelNoOfCarton"
        Me.labelNoOfCarton.Size = New System.Drawing.Size(0, 13)
        Me.labelNoOfCarton.TabIndex = 110
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(138, 66)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(78, 13)
        Me.Label40.TabIndex = 109
        Me.Label40.Text = "No. of Cartons:"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(369, 35)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(237, 20)
        Me.txtDescription.TabIndex = 108
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(798, 61)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 23)
        Me.Button8.TabIndex = 10
        Me.Button8.Text = "&Add"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(717, 61)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.TabIndex = 11
        Me.Button7.Text = "Remove"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(757, 38)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(44, 13)
        Me.Label35.TabIndex = 105
        Me.Label35.Text = "Net Wt."
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(615, 38)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(41, 13)
        Me.Label34.TabIndex = 104
        Me.Label34.Text = "Gr. Wt."
        '
        'txtWt
        '
        Me.txtWt.Location = New System.Drawing.Point(807, 35)
        Me.txtWt.Name = "txtWt"
        Me.txtWt.Size = New System.Drawing.Size(70, 20)
        Me.txtWt.TabIndex = 103
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(293, 38)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(60, 13)
        Me.Label32.TabIndex = 100
        Me.Label32.Text = "Description"
        '
        'txtGrWt
        '
        Me.txtGrWt.Location = New System.Drawing.Point(662, 35)
        Me.txtGrWt.Name = "txtGrWt"
        Me.txtGrWt.Size = New System.Drawing.Size(87, 20)
        Me.txtGrWt.TabIndex = 99
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(105, 44)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(58, 13)
        Me.Label31.TabIndex = 98
        Me.Label31.Text = "Carpet No."
        '
        'txtBaleNo
        '
        Me.txtBaleNo.Location = New System.Drawing.Point(183, 9)
        Me.txtBaleNo.Name = "txtBaleNo"
        Me.txtBaleNo.Size = New System.Drawing.Size(100, 20)
        Me.txtBaleNo.TabIndex = 0
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(774, 12)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(27, 13)
        Me.Label30.TabIndex = 96
        Me.Label30.Text = "Size"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(612, 12)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(31, 13)
        Me.Label29.TabIndex = 94
        Me.Label29.Text = "Color"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(460, 12)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(40, 13)
        Me.Label28.TabIndex = 92
        Me.Label28.Text = "Design"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(294, 12)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(39, 13)
        Me.Label26.TabIndex = 87
        Me.Label26.Text = "Quality"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(129, 12)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(48, 13)
        Me.Label27.TabIndex = 86
        Me.Label27.Text = "Bale No."
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.stocks)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 93)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(1091, 194)
        Me.Panel9.TabIndex = 13
        '
        'stocks
        '
        Me.stocks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader5, Me.ColumnHeader4, Me.ColumnHeader22, Me.ColumnHeader20, Me.ColumnHeader24, Me.ColumnHeader26, Me.ColumnHeader28})
        Me.stocks.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.stocks.FullRowSelect = True
        Me.stocks.GridLines = True
        Me.stocks.Location = New System.Drawing.Point(0, 3)
        Me.stocks.Name = "stocks"
        Me.stocks.Size = New System.Drawing.Size(1091, 191)
        Me.stocks.TabIndex = 34
        Me.stocks.UseCompatibleStateImageBehavior = False
        Me.stocks.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "CarpetNo"
        Me.ColumnHeader1.Width = 100
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Quality"
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Design"
        Me.ColumnHeader3.Width = 100
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Color"
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Size"
        Me.ColumnHeader4.Width = 100
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Quantity"
        Me.ColumnHeader22.Width = 100
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Order No."
        Me.ColumnHeader20.Width = 100
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "LengthType"
        Me.ColumnHeader24.Width = 0
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "Shape"
        Me.ColumnHeader26.Width = 81
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Width = 0
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.labTotalPcs)
        Me.Panel8.Controls.Add(Me.Label39)
        Me.Panel8.Controls.Add(Me.labTotalNoOfCartons)
        Me.Panel8.Controls.Add(Me.Label36)
        Me.Panel8.Controls.Add(Me.Label33)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Location = New System.Drawing.Point(0, 589)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1091, 23)
        Me.Panel8.TabIndex = 12
        '
        'labTotalPcs
        '
        Me.labTotalPcs.AutoSize = True
        Me.labTotalPcs.Location = New System.Drawing.Point(188, 12)
        Me.labTotalPcs.Name = "labTotalPcs"
        Me.labTotalPcs.Size = New System.Drawing.Size(0, 13)
        Me.labTotalPcs.TabIndex = 103
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(101, 5)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(58, 13)
        Me.Label39.TabIndex = 102
        Me.Label39.Text = "Total Pcs.:"
        '
        'labTotalNoOfCartons
        '
        Me.labTotalNoOfCartons.AutoSize = True
        Me.labTotalNoOfCartons.Location = New System.Drawing.Point(369, 12)
        Me.labTotalNoOfCartons.Name = "labTotalNoOfCartons"
        Me.labTotalNoOfCartons.Size = New System.Drawing.Size(15, 13)
        Me.labTotalNoOfCartons.TabIndex = 101
        Me.labTotalNoOfCartons.Text = "lb"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(245, 6)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(105, 13)
        Me.Label36.TabIndex = 100
        Me.Label36.Text = "Tota No. of lCartons:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(7, 8)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(45, 13)
        Me.Label33.TabIndex = 99
        Me.Label33.Text = "Details:-"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.CheckBox2)
        Me.Panel7.Controls.Add(Me.RadioButton7)
        Me.Panel7.Controls.Add(Me.ComboBox4)
        Me.Panel7.Controls.Add(Me.ComboBox1)
        Me.Panel7.Controls.Add(Me.Panel12)
        Me.Panel7.Controls.Add(Me.ComboBox2)
        Me.Panel7.Controls.Add(Me.ComboBox3)
        Me.Panel7.Controls.Add(Me.chbCreateProformaInvoiceOnly)
        Me.Panel7.Controls.Add(Me.rbnWithoutStock)
        Me.Panel7.Controls.Add(Me.Label41)
        Me.Panel7.Controls.Add(Me.rbnRawStock)
        Me.Panel7.Controls.Add(Me.Label43)
        Me.Panel7.Controls.Add(Me.cmbSelectedOrderNo)
        Me.Panel7.Controls.Add(Me.Label50)
        Me.Panel7.Controls.Add(Me.rbnSelectedOrderNo)
        Me.Panel7.Controls.Add(Me.Label51)
        Me.Panel7.Controls.Add(Me.rdFinishedStock)
        Me.Panel7.Controls.Add(Me.Label24)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1091, 93)
        Me.Panel7.TabIndex = 11
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.CheckBox2.Location = New System.Drawing.Point(134, 13)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(142, 17)
        Me.CheckBox2.TabIndex = 6
        Me.CheckBox2.Text = "Cm To Ft./ Ft To Cm"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(32, 78)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(79, 17)
        Me.RadioButton7.TabIndex = 5
        Me.RadioButton7.Text = "By Quantity"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'ComboBox4
        '
        Me.ComboBox4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(302, 72)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox4.TabIndex = 138
        Me.ComboBox4.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(770, 72)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(87, 21)
        Me.ComboBox1.TabIndex = 137
        Me.ComboBox1.Visible = False
        '
        'Panel12
        '
        Me.Panel12.BackgroundImage = My.Resources.Resources.head_asphalt
        Me.Panel12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.currat)
        Me.Panel12.Controls.Add(Me.rbpcs)
        Me.Panel12.Controls.Add(Me.Label7)
        Me.Panel12.Controls.Add(Me.byrcod)
        Me.Panel12.Controls.Add(Me.rbMeter)
        Me.Panel12.Controls.Add(Me.rbFeet)
        Me.Panel12.Controls.Add(Me.cmbEURO)
        Me.Panel12.Controls.Add(Me.cmbFOB)
        Me.Panel12.Controls.Add(Me.dtpOrderDate)
        Me.Panel12.Controls.Add(Me.dtpPackingDate)
        Me.Panel12.Controls.Add(Me.Label6)
        Me.Panel12.Controls.Add(Me.Label4)
        Me.Panel12.Controls.Add(Me.cmbOrderSheetNo)
        Me.Panel12.Controls.Add(Me.Label5)
        Me.Panel12.Controls.Add(Me.txtInvoiceNo)
        Me.Panel12.Controls.Add(Me.Label3)
        Me.Panel12.Controls.Add(Me.txtPackingListno)
        Me.Panel12.Controls.Add(Me.Label2)
        Me.Panel12.Location = New System.Drawing.Point(291, 1)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(793, 68)
        Me.Panel12.TabIndex = 34
        '
        'currat
        '
        Me.currat.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.currat.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.currat.Location = New System.Drawing.Point(700, 7)
        Me.currat.Name = "currat"
        Me.currat.Size = New System.Drawing.Size(43, 20)
        Me.currat.TabIndex = 91
        Me.currat.Text = "0.0"
        '
        'rbpcs
        '
        Me.rbpcs.AutoSize = True
        Me.rbpcs.Location = New System.Drawing.Point(713, 41)
        Me.rbpcs.Name = "rbpcs"
        Me.rbpcs.Size = New System.Drawing.Size(43, 17)
        Me.rbpcs.TabIndex = 90
        Me.rbpcs.Text = "Pcs"
        Me.rbpcs.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(418, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 89
        Me.Label7.Text = "Buyer Code"
        '
        'byrcod
        '
        Me.byrcod.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.byrcod.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.byrcod.FormattingEnabled = True
        Me.byrcod.Location = New System.Drawing.Point(483, 38)
        Me.byrcod.Name = "byrcod"
        Me.byrcod.Size = New System.Drawing.Size(116, 21)
        Me.byrcod.TabIndex = 3
        '
        'rbMeter
        '
        Me.rbMeter.AutoSize = True
        Me.rbMeter.Checked = True
        Me.rbMeter.Location = New System.Drawing.Point(662, 41)
        Me.rbMeter.Name = "rbMeter"
        Me.rbMeter.Size = New System.Drawing.Size(52, 17)
        Me.rbMeter.TabIndex = 8
        Me.rbMeter.TabStop = True
        Me.rbMeter.Text = "Meter"
        Me.rbMeter.UseVisualStyleBackColor = True
        '
        'rbFeet
        '
        Me.rbFeet.AutoSize = True
        Me.rbFeet.Location = New System.Drawing.Point(614, 41)
        Me.rbFeet.Name = "rbFeet"
        Me.rbFeet.Size = New System.Drawing.Size(46, 17)
        Me.rbFeet.TabIndex = 46
        Me.rbFeet.Text = "Feet"
        Me.rbFeet.UseVisualStyleBackColor = True
        '
        'cmbEURO
        '
        Me.cmbEURO.FormattingEnabled = True
        Me.cmbEURO.Items.AddRange(New Object() {"EURO", "US$", "Rs."})
        Me.cmbEURO.Location = New System.Drawing.Point(638, 8)
        Me.cmbEURO.Name = "cmbEURO"
        Me.cmbEURO.Size = New System.Drawing.Size(56, 21)
        Me.cmbEURO.TabIndex = 7
        Me.cmbEURO.Text = "EURO"
        '
        'cmbFOB
        '
        Me.cmbFOB.FormattingEnabled = True
        Me.cmbFOB.Items.AddRange(New Object() {"FOB", "CIF", "C&F", "Rs."})
        Me.cmbFOB.Location = New System.Drawing.Point(578, 9)
        Me.cmbFOB.Name = "cmbFOB"
        Me.cmbFOB.Size = New System.Drawing.Size(50, 21)
        Me.cmbFOB.TabIndex = 6
        Me.cmbFOB.Text = "FOB"
        '
        'dtpOrderDate
        '
        Me.dtpOrderDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpOrderDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOrderDate.Location = New System.Drawing.Point(483, 10)
        Me.dtpOrderDate.Name = "dtpOrderDate"
        Me.dtpOrderDate.Size = New System.Drawing.Size(88, 20)
        Me.dtpOrderDate.TabIndex = 5
        '
        'dtpPackingDate
        '
        Me.dtpPackingDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpPackingDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPackingDate.Location = New System.Drawing.Point(303, 10)
        Me.dtpPackingDate.Name = "dtpPackingDate"
        Me.dtpPackingDate.Size = New System.Drawing.Size(88, 20)
        Me.dtpPackingDate.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(416, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "Order Date"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(225, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Packing Date"
        '
        'cmbOrderSheetNo
        '
        Me.cmbOrderSheetNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbOrderSheetNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbOrderSheetNo.FormattingEnabled = True
        Me.cmbOrderSheetNo.Location = New System.Drawing.Point(283, 39)
        Me.cmbOrderSheetNo.Name = "cmbOrderSheetNo"
        Me.cmbOrderSheetNo.Size = New System.Drawing.Size(129, 21)
        Me.cmbOrderSheetNo.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(226, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 13)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "Order  No."
        '
        'txtInvoiceNo
        '
        Me.txtInvoiceNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtInvoiceNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtInvoiceNo.Location = New System.Drawing.Point(87, 41)
        Me.txtInvoiceNo.Name = "txtInvoiceNo"
        Me.txtInvoiceNo.Size = New System.Drawing.Size(122, 20)
        Me.txtInvoiceNo.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Invoice No."
        '
        'txtPackingListno
        '
        Me.txtPackingListno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtPackingListno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtPackingListno.Location = New System.Drawing.Point(87, 11)
        Me.txtPackingListno.Name = "txtPackingListno"
        Me.txtPackingListno.Size = New System.Drawing.Size(122, 20)
        Me.txtPackingListno.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Packing List No."
        '
        'ComboBox2
        '
        Me.ComboBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(615, 72)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(122, 21)
        Me.ComboBox2.TabIndex = 136
        Me.ComboBox2.Visible = False
        '
        'ComboBox3
        '
        Me.ComboBox3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(472, 72)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(106, 21)
        Me.ComboBox3.TabIndex = 135
        Me.ComboBox3.Visible = False
        '
        'chbCreateProformaInvoiceOnly
        '
        Me.chbCreateProformaInvoiceOnly.AutoSize = True
        Me.chbCreateProformaInvoiceOnly.Location = New System.Drawing.Point(911, 70)
        Me.chbCreateProformaInvoiceOnly.Name = "chbCreateProformaInvoiceOnly"
        Me.chbCreateProformaInvoiceOnly.Size = New System.Drawing.Size(164, 17)
        Me.chbCreateProformaInvoiceOnly.TabIndex = 28
        Me.chbCreateProformaInvoiceOnly.Text = "Create Proforma Invoice Only"
        Me.chbCreateProformaInvoiceOnly.UseVisualStyleBackColor = True
        '
        'rbnWithoutStock
        '
        Me.rbnWithoutStock.AutoSize = True
        Me.rbnWithoutStock.Location = New System.Drawing.Point(33, 62)
        Me.rbnWithoutStock.Name = "rbnWithoutStock"
        Me.rbnWithoutStock.Size = New System.Drawing.Size(93, 17)
        Me.rbnWithoutStock.TabIndex = 4
        Me.rbnWithoutStock.Text = "Without Stock"
        Me.rbnWithoutStock.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(740, 75)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(27, 13)
        Me.Label41.TabIndex = 133
        Me.Label41.Text = "Size"
        Me.Label41.Visible = False
        '
        'rbnRawStock
        '
        Me.rbnRawStock.AutoSize = True
        Me.rbnRawStock.Location = New System.Drawing.Point(33, 29)
        Me.rbnRawStock.Name = "rbnRawStock"
        Me.rbnRawStock.Size = New System.Drawing.Size(78, 17)
        Me.rbnRawStock.TabIndex = 2
        Me.rbnRawStock.Text = "Raw Stock"
        Me.rbnRawStock.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(578, 75)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(31, 13)
        Me.Label43.TabIndex = 132
        Me.Label43.Text = "Color"
        Me.Label43.Visible = False
        '
        'cmbSelectedOrderNo
        '
        Me.cmbSelectedOrderNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbSelectedOrderNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbSelectedOrderNo.Enabled = False
        Me.cmbSelectedOrderNo.FormattingEnabled = True
        Me.cmbSelectedOrderNo.Location = New System.Drawing.Point(151, 44)
        Me.cmbSelectedOrderNo.Name = "cmbSelectedOrderNo"
        Me.cmbSelectedOrderNo.Size = New System.Drawing.Size(121, 21)
        Me.cmbSelectedOrderNo.TabIndex = 7
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(426, 75)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(40, 13)
        Me.Label50.TabIndex = 131
        Me.Label50.Text = "Design"
        Me.Label50.Visible = False
        '
        'rbnSelectedOrderNo
        '
        Me.rbnSelectedOrderNo.AutoSize = True
        Me.rbnSelectedOrderNo.Location = New System.Drawing.Point(33, 46)
        Me.rbnSelectedOrderNo.Name = "rbnSelectedOrderNo"
        Me.rbnSelectedOrderNo.Size = New System.Drawing.Size(116, 17)
        Me.rbnSelectedOrderNo.TabIndex = 3
        Me.rbnSelectedOrderNo.Text = "Selected Order No."
        Me.rbnSelectedOrderNo.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(260, 75)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(39, 13)
        Me.Label51.TabIndex = 130
        Me.Label51.Text = "Quality"
        Me.Label51.Visible = False
        '
        'rdFinishedStock
        '
        Me.rdFinishedStock.AutoSize = True
        Me.rdFinishedStock.Location = New System.Drawing.Point(33, 13)
        Me.rdFinishedStock.Name = "rdFinishedStock"
        Me.rdFinishedStock.Size = New System.Drawing.Size(95, 17)
        Me.rdFinishedStock.TabIndex = 1
        Me.rdFinishedStock.Text = "Finished Stock"
        Me.rdFinishedStock.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(42, 1)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(86, 13)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Show Stock of :-"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Button15)
        Me.Panel6.Controls.Add(Me.Button11)
        Me.Panel6.Controls.Add(Me.Button10)
        Me.Panel6.Controls.Add(Me.btnPrev)
        Me.Panel6.Controls.Add(Me.Button6)
        Me.Panel6.Controls.Add(Me.Button5)
        Me.Panel6.Controls.Add(Me.Button4)
        Me.Panel6.Controls.Add(Me.Button3)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 612)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1091, 25)
        Me.Panel6.TabIndex = 0
        '
        'Button15
        '
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Location = New System.Drawing.Point(431, 1)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(109, 23)
        Me.Button15.TabIndex = 5
        Me.Button15.Text = "&Invoice"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button11.Location = New System.Drawing.Point(668, 0)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(123, 25)
        Me.Button11.TabIndex = 4
        Me.Button11.Text = "Load Packing List"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button10.Enabled = False
        Me.Button10.Location = New System.Drawing.Point(75, 0)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 25)
        Me.Button10.TabIndex = 6
        Me.Button10.Text = "Next >>"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'btnPrev
        '
        Me.btnPrev.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnPrev.Location = New System.Drawing.Point(0, 0)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(75, 25)
        Me.btnPrev.TabIndex = 7
        Me.btnPrev.Text = "<< Prev"
        Me.btnPrev.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button6.Location = New System.Drawing.Point(791, 0)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 25)
        Me.Button6.TabIndex = 2
        Me.Button6.Text = "Clear"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button5.Location = New System.Drawing.Point(866, 0)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 25)
        Me.Button5.TabIndex = 1
        Me.Button5.Text = "&Print"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button4.Location = New System.Drawing.Point(941, 0)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 25)
        Me.Button4.TabIndex = 0
        Me.Button4.Text = "&Save"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button3.Location = New System.Drawing.Point(1016, 0)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 25)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Close"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.head_asphalt
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1101, 27)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1095, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Packing List"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PakingList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1101, 692)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "PakingList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Packing List"
        Me.Panel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panellable.ResumeLayout(False)
        Me.Panellable.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
