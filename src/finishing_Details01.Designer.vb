<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class finishing_Details01
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ListViewGroup6 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("abc", System.Windows.Forms.HorizontalAlignment.Right)
        Dim ListViewGroup7 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("ListViewGroup", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup8 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("hghg", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup9 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("ListViewGroup", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup5 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("ListViewGroup", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewItem24 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {""}, -1, System.Drawing.Color.Empty, System.Drawing.SystemColors.Info, Nothing)
        Dim ListViewItem25 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {""}, -1, System.Drawing.Color.Empty, System.Drawing.SystemColors.Info, Nothing)
        Dim ListViewItem26 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {""}, -1, System.Drawing.Color.Empty, System.Drawing.SystemColors.Info, Nothing)
        Dim ListViewItem27 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {""}, -1, System.Drawing.Color.Empty, System.Drawing.SystemColors.Info, Nothing)
        Dim ListViewItem28 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem29 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {""}, -1, System.Drawing.Color.Empty, System.Drawing.SystemColors.Info, Nothing)
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.cmbdate = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.listview1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.txtqnty = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbqlty = New System.Windows.Forms.ComboBox()
        Me.btnremove = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnadd = New System.Windows.Forms.Button()
        Me.lbltype = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtbilto = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtrent = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbstt = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtcocod = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.chdt = New System.Windows.Forms.DateTimePicker()
        Me.cmborder = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.txtdisamt = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmbgst = New System.Windows.Forms.ComboBox()
        Me.txtamt = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtdisc = New System.Windows.Forms.TextBox()
        Me.cmbqlt2 = New System.Windows.Forms.ComboBox()
        Me.btnbil = New System.Windows.Forms.Button()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.cmbclr = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbinvc = New System.Windows.Forms.ComboBox()
        Me.txtbinding = New System.Windows.Forms.TextBox()
        Me.txtknoting = New System.Windows.Forms.TextBox()
        Me.txtstreching = New System.Windows.Forms.TextBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.txtid = New System.Windows.Forms.ComboBox()
        Me.btnentry = New System.Windows.Forms.Button()
        Me.orddt = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbratin = New System.Windows.Forms.ComboBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtaddrs = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtremrk = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbrat = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbsize = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmbodno = New System.Windows.Forms.ComboBox()
        Me.txtchallan = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbcno = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbdsgn = New System.Windows.Forms.ComboBox()
        Me.cmbtype = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = ""
        Me.ColumnHeader3.Width = 0
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "L No"
        Me.ColumnHeader8.Width = 85
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Qntity"
        Me.ColumnHeader6.Width = 52
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Pack Type"
        Me.ColumnHeader2.Width = 127
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Item"
        Me.ColumnHeader1.Width = 119
        '
        'cmbdate
        '
        Me.cmbdate.CustomFormat = "dd/MM/yyyy"
        Me.cmbdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmbdate.Location = New System.Drawing.Point(895, 34)
        Me.cmbdate.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbdate.Name = "cmbdate"
        Me.cmbdate.Size = New System.Drawing.Size(94, 23)
        Me.cmbdate.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label6.Location = New System.Drawing.Point(32, 73)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 17)
        Me.Label6.TabIndex = 194
        Me.Label6.Text = "Name"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Veh.No"
        Me.ColumnHeader4.Width = 79
        '
        'listview1
        '
        Me.listview1.BackColor = System.Drawing.SystemColors.Info
        Me.listview1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader8, Me.ColumnHeader6, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader7, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13})
        Me.listview1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listview1.FullRowSelect = True
        Me.listview1.GridLines = True
        ListViewGroup6.Header = "abc"
        ListViewGroup6.HeaderAlignment = System.Windows.Forms.HorizontalAlignment.Right
        ListViewGroup6.Name = "bbb"
        ListViewGroup6.Tag = "bvbvb"
        ListViewGroup7.Header = "ListViewGroup"
        ListViewGroup7.Name = "ListViewGroup2"
        ListViewGroup8.Header = "hghg"
        ListViewGroup8.Name = "hhhh"
        ListViewGroup9.Header = "ListViewGroup"
        ListViewGroup9.Name = "ListViewGroup4"
        ListViewGroup5.Header = "ListViewGroup"
        ListViewGroup5.Name = "ListViewGroup5"
        Me.listview1.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup6, ListViewGroup7, ListViewGroup8, ListViewGroup9, ListViewGroup5})
        Me.listview1.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem24, ListViewItem25, ListViewItem26, ListViewItem27, ListViewItem28, ListViewItem29})
        Me.listview1.Location = New System.Drawing.Point(0, 247)
        Me.listview1.Margin = New System.Windows.Forms.Padding(4)
        Me.listview1.Name = "listview1"
        Me.listview1.Size = New System.Drawing.Size(1444, 583)
        Me.listview1.TabIndex = 19
        Me.listview1.UseCompatibleStateImageBehavior = False
        Me.listview1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Remark"
        Me.ColumnHeader5.Width = 68
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Tno"
        Me.ColumnHeader7.Width = 0
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Rate"
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Rate In"
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "HSN"
        Me.ColumnHeader11.Width = 64
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "B No"
        Me.ColumnHeader12.Width = 61
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Amt"
        Me.ColumnHeader13.Width = 90
        '
        'txtqnty
        '
        Me.txtqnty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtqnty.Location = New System.Drawing.Point(665, 170)
        Me.txtqnty.Margin = New System.Windows.Forms.Padding(4)
        Me.txtqnty.Name = "txtqnty"
        Me.txtqnty.Size = New System.Drawing.Size(47, 23)
        Me.txtqnty.TabIndex = 15
        Me.txtqnty.Text = "1"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label11.Location = New System.Drawing.Point(208, 141)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(38, 17)
        Me.Label11.TabIndex = 163
        Me.Label11.Text = "Item"
        '
        'cmbqlty
        '
        Me.cmbqlty.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbqlty.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbqlty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbqlty.FormattingEnabled = True
        Me.cmbqlty.Location = New System.Drawing.Point(349, 136)
        Me.cmbqlty.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbqlty.Name = "cmbqlty"
        Me.cmbqlty.Size = New System.Drawing.Size(193, 25)
        Me.cmbqlty.TabIndex = 8
        '
        'btnremove
        '
        Me.btnremove.BackColor = System.Drawing.Color.LavenderBlush
        Me.btnremove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnremove.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnremove.ForeColor = System.Drawing.Color.DarkRed
        Me.btnremove.Location = New System.Drawing.Point(876, 203)
        Me.btnremove.Margin = New System.Windows.Forms.Padding(4)
        Me.btnremove.Name = "btnremove"
        Me.btnremove.Size = New System.Drawing.Size(92, 30)
        Me.btnremove.TabIndex = 23
        Me.btnremove.Text = "&Edit"
        Me.btnremove.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label3.Location = New System.Drawing.Point(591, 174)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 17)
        Me.Label3.TabIndex = 167
        Me.Label3.Text = "Quantity"
        '
        'btnadd
        '
        Me.btnadd.BackColor = System.Drawing.Color.LavenderBlush
        Me.btnadd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnadd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnadd.ForeColor = System.Drawing.Color.Black
        Me.btnadd.Location = New System.Drawing.Point(1274, 171)
        Me.btnadd.Margin = New System.Windows.Forms.Padding(4)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(92, 30)
        Me.btnadd.TabIndex = 27
        Me.btnadd.Text = "&Add"
        Me.btnadd.UseVisualStyleBackColor = False
        Me.btnadd.Visible = False
        '
        'lbltype
        '
        Me.lbltype.AutoSize = True
        Me.lbltype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltype.ForeColor = System.Drawing.Color.White
        Me.lbltype.Location = New System.Drawing.Point(820, 139)
        Me.lbltype.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbltype.Name = "lbltype"
        Me.lbltype.Size = New System.Drawing.Size(0, 17)
        Me.lbltype.TabIndex = 168
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label5.Location = New System.Drawing.Point(846, 39)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 17)
        Me.Label5.TabIndex = 171
        Me.Label5.Text = " Date"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MintCream
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtbilto)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.txtrent)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.cmbstt)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.txtcocod)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.chdt)
        Me.Panel2.Controls.Add(Me.cmborder)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Button5)
        Me.Panel2.Controls.Add(Me.txtdisamt)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.cmbgst)
        Me.Panel2.Controls.Add(Me.txtamt)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.txtdisc)
        Me.Panel2.Controls.Add(Me.cmbqlt2)
        Me.Panel2.Controls.Add(Me.btnbil)
        Me.Panel2.Controls.Add(Me.RadioButton5)
        Me.Panel2.Controls.Add(Me.cmbclr)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.cmbinvc)
        Me.Panel2.Controls.Add(Me.txtbinding)
        Me.Panel2.Controls.Add(Me.txtknoting)
        Me.Panel2.Controls.Add(Me.txtstreching)
        Me.Panel2.Controls.Add(Me.CheckBox4)
        Me.Panel2.Controls.Add(Me.CheckBox3)
        Me.Panel2.Controls.Add(Me.CheckBox2)
        Me.Panel2.Controls.Add(Me.txtid)
        Me.Panel2.Controls.Add(Me.btnentry)
        Me.Panel2.Controls.Add(Me.orddt)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.RadioButton4)
        Me.Panel2.Controls.Add(Me.RadioButton3)
        Me.Panel2.Controls.Add(Me.RadioButton2)
        Me.Panel2.Controls.Add(Me.RadioButton1)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Button6)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.cmbratin)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.txtaddrs)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txtremrk)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.cmbrat)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.cmbsize)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.cmbodno)
        Me.Panel2.Controls.Add(Me.txtchallan)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.cmbcno)
        Me.Panel2.Controls.Add(Me.cmbdate)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.listview1)
        Me.Panel2.Controls.Add(Me.txtqnty)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.cmbqlty)
        Me.Panel2.Controls.Add(Me.btnremove)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.btnadd)
        Me.Panel2.Controls.Add(Me.lbltype)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.cmbdsgn)
        Me.Panel2.Controls.Add(Me.cmbtype)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Panel2.Location = New System.Drawing.Point(0, 41)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1446, 832)
        Me.Panel2.TabIndex = 4
        '
        'txtbilto
        '
        Me.txtbilto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbilto.ForeColor = System.Drawing.Color.SaddleBrown
        Me.txtbilto.Location = New System.Drawing.Point(99, 102)
        Me.txtbilto.Margin = New System.Windows.Forms.Padding(4)
        Me.txtbilto.Name = "txtbilto"
        Me.txtbilto.Size = New System.Drawing.Size(1265, 23)
        Me.txtbilto.TabIndex = 275
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label26.Location = New System.Drawing.Point(27, 102)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(54, 17)
        Me.Label26.TabIndex = 276
        Me.Label26.Text = "Bill To"
        '
        'txtrent
        '
        Me.txtrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrent.ForeColor = System.Drawing.Color.SaddleBrown
        Me.txtrent.Location = New System.Drawing.Point(609, 210)
        Me.txtrent.Margin = New System.Windows.Forms.Padding(4)
        Me.txtrent.Name = "txtrent"
        Me.txtrent.Size = New System.Drawing.Size(76, 23)
        Me.txtrent.TabIndex = 21
        Me.txtrent.Text = "0"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label25.Location = New System.Drawing.Point(488, 214)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(108, 17)
        Me.Label25.TabIndex = 274
        Me.Label25.Text = "Rent / Freight"
        '
        'cmbstt
        '
        Me.cmbstt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbstt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbstt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbstt.ForeColor = System.Drawing.Color.Maroon
        Me.cmbstt.FormattingEnabled = True
        Me.cmbstt.Items.AddRange(New Object() {"09", "011", "022", "033"})
        Me.cmbstt.Location = New System.Drawing.Point(511, 4)
        Me.cmbstt.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbstt.Name = "cmbstt"
        Me.cmbstt.Size = New System.Drawing.Size(127, 25)
        Me.cmbstt.TabIndex = 0
        Me.cmbstt.Text = "09 U.P."
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Maroon
        Me.Label24.Location = New System.Drawing.Point(425, 9)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(72, 17)
        Me.Label24.TabIndex = 272
        Me.Label24.Text = "State CD"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.LavenderBlush
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Maroon
        Me.Button2.Location = New System.Drawing.Point(1139, 202)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(126, 30)
        Me.Button2.TabIndex = 25
        Me.Button2.Text = "&Payment"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'txtcocod
        '
        Me.txtcocod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcocod.Location = New System.Drawing.Point(96, 36)
        Me.txtcocod.Margin = New System.Windows.Forms.Padding(4)
        Me.txtcocod.Name = "txtcocod"
        Me.txtcocod.Size = New System.Drawing.Size(26, 24)
        Me.txtcocod.TabIndex = 269
        Me.txtcocod.Tag = ""
        Me.txtcocod.Text = "KT-"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label23.Location = New System.Drawing.Point(421, 41)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(71, 17)
        Me.Label23.TabIndex = 268
        Me.Label23.Text = "Ch. Date"
        '
        'chdt
        '
        Me.chdt.CustomFormat = "dd/MM/yyyy"
        Me.chdt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chdt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.chdt.Location = New System.Drawing.Point(513, 35)
        Me.chdt.Margin = New System.Windows.Forms.Padding(4)
        Me.chdt.Name = "chdt"
        Me.chdt.Size = New System.Drawing.Size(95, 23)
        Me.chdt.TabIndex = 267
        '
        'cmborder
        '
        Me.cmborder.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmborder.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmborder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmborder.FormattingEnabled = True
        Me.cmborder.Location = New System.Drawing.Point(1079, 33)
        Me.cmborder.Margin = New System.Windows.Forms.Padding(4)
        Me.cmborder.Name = "cmborder"
        Me.cmborder.Size = New System.Drawing.Size(97, 25)
        Me.cmborder.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label16.Location = New System.Drawing.Point(998, 38)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 17)
        Me.Label16.TabIndex = 266
        Me.Label16.Text = "Order No."
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.LavenderBlush
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Purple
        Me.Button5.Location = New System.Drawing.Point(1273, 139)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(94, 30)
        Me.Button5.TabIndex = 28
        Me.Button5.Text = "&Refresh"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'txtdisamt
        '
        Me.txtdisamt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdisamt.Location = New System.Drawing.Point(240, 209)
        Me.txtdisamt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdisamt.Name = "txtdisamt"
        Me.txtdisamt.Size = New System.Drawing.Size(55, 23)
        Me.txtdisamt.TabIndex = 19
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label22.Location = New System.Drawing.Point(162, 213)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(76, 17)
        Me.Label22.TabIndex = 264
        Me.Label22.Text = "Disc.Amt."
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label20.Location = New System.Drawing.Point(37, 212)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 17)
        Me.Label20.TabIndex = 263
        Me.Label20.Text = "GST%"
        '
        'cmbgst
        '
        Me.cmbgst.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbgst.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbgst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbgst.FormattingEnabled = True
        Me.cmbgst.Location = New System.Drawing.Point(98, 208)
        Me.cmbgst.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbgst.Name = "cmbgst"
        Me.cmbgst.Size = New System.Drawing.Size(48, 25)
        Me.cmbgst.TabIndex = 18
        Me.cmbgst.Text = "18"
        '
        'txtamt
        '
        Me.txtamt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtamt.Location = New System.Drawing.Point(352, 211)
        Me.txtamt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtamt.Name = "txtamt"
        Me.txtamt.Size = New System.Drawing.Size(110, 23)
        Me.txtamt.TabIndex = 20
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label18.Location = New System.Drawing.Point(306, 215)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 17)
        Me.Label18.TabIndex = 260
        Me.Label18.Text = "Amt."
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.LavenderBlush
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Purple
        Me.Button1.Location = New System.Drawing.Point(1157, 139)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(108, 30)
        Me.Button1.TabIndex = 29
        Me.Button1.Text = "&Create Item"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label21.Location = New System.Drawing.Point(849, 174)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(52, 17)
        Me.Label21.TabIndex = 256
        Me.Label21.Text = "Disc%"
        '
        'txtdisc
        '
        Me.txtdisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdisc.Location = New System.Drawing.Point(906, 170)
        Me.txtdisc.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdisc.Name = "txtdisc"
        Me.txtdisc.Size = New System.Drawing.Size(32, 23)
        Me.txtdisc.TabIndex = 15
        '
        'cmbqlt2
        '
        Me.cmbqlt2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbqlt2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbqlt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbqlt2.FormattingEnabled = True
        Me.cmbqlt2.Location = New System.Drawing.Point(258, 136)
        Me.cmbqlt2.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbqlt2.Name = "cmbqlt2"
        Me.cmbqlt2.Size = New System.Drawing.Size(371, 25)
        Me.cmbqlt2.TabIndex = 10
        Me.cmbqlt2.Visible = False
        '
        'btnbil
        '
        Me.btnbil.BackColor = System.Drawing.Color.LavenderBlush
        Me.btnbil.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnbil.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnbil.ForeColor = System.Drawing.Color.Navy
        Me.btnbil.Location = New System.Drawing.Point(985, 203)
        Me.btnbil.Margin = New System.Windows.Forms.Padding(4)
        Me.btnbil.Name = "btnbil"
        Me.btnbil.Size = New System.Drawing.Size(126, 30)
        Me.btnbil.TabIndex = 24
        Me.btnbil.Text = "&Print Bill"
        Me.btnbil.UseVisualStyleBackColor = False
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.ForeColor = System.Drawing.Color.BlueViolet
        Me.RadioButton5.Location = New System.Drawing.Point(118, 6)
        Me.RadioButton5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(96, 21)
        Me.RadioButton5.TabIndex = 247
        Me.RadioButton5.Text = "Sale Item"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'cmbclr
        '
        Me.cmbclr.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbclr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbclr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbclr.FormattingEnabled = True
        Me.cmbclr.Location = New System.Drawing.Point(99, 172)
        Me.cmbclr.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbclr.Name = "cmbclr"
        Me.cmbclr.Size = New System.Drawing.Size(164, 25)
        Me.cmbclr.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label14.Location = New System.Drawing.Point(32, 36)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(55, 17)
        Me.Label14.TabIndex = 244
        Me.Label14.Text = "Bill No"
        '
        'cmbinvc
        '
        Me.cmbinvc.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbinvc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbinvc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbinvc.FormattingEnabled = True
        Me.cmbinvc.Location = New System.Drawing.Point(316, 38)
        Me.cmbinvc.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbinvc.Name = "cmbinvc"
        Me.cmbinvc.Size = New System.Drawing.Size(97, 25)
        Me.cmbinvc.TabIndex = 2
        '
        'txtbinding
        '
        Me.txtbinding.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbinding.Location = New System.Drawing.Point(869, 2)
        Me.txtbinding.Margin = New System.Windows.Forms.Padding(4)
        Me.txtbinding.Name = "txtbinding"
        Me.txtbinding.Size = New System.Drawing.Size(60, 24)
        Me.txtbinding.TabIndex = 242
        Me.txtbinding.Text = "50.00"
        Me.txtbinding.Visible = False
        '
        'txtknoting
        '
        Me.txtknoting.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtknoting.Location = New System.Drawing.Point(690, 2)
        Me.txtknoting.Margin = New System.Windows.Forms.Padding(4)
        Me.txtknoting.Name = "txtknoting"
        Me.txtknoting.Size = New System.Drawing.Size(60, 24)
        Me.txtknoting.TabIndex = 241
        Me.txtknoting.Text = "45.00"
        Me.txtknoting.Visible = False
        '
        'txtstreching
        '
        Me.txtstreching.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstreching.Location = New System.Drawing.Point(516, 2)
        Me.txtstreching.Margin = New System.Windows.Forms.Padding(4)
        Me.txtstreching.Name = "txtstreching"
        Me.txtstreching.Size = New System.Drawing.Size(60, 24)
        Me.txtstreching.TabIndex = 240
        Me.txtstreching.Text = "60.00"
        Me.txtstreching.Visible = False
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.ForeColor = System.Drawing.Color.Purple
        Me.CheckBox4.Location = New System.Drawing.Point(763, 2)
        Me.CheckBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(94, 24)
        Me.CheckBox4.TabIndex = 239
        Me.CheckBox4.Text = "Binding"
        Me.CheckBox4.UseVisualStyleBackColor = True
        Me.CheckBox4.Visible = False
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.Color.Purple
        Me.CheckBox3.Location = New System.Drawing.Point(587, 2)
        Me.CheckBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(94, 24)
        Me.CheckBox3.TabIndex = 0
        Me.CheckBox3.Text = "Knoting"
        Me.CheckBox3.UseVisualStyleBackColor = True
        Me.CheckBox3.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.Purple
        Me.CheckBox2.Location = New System.Drawing.Point(395, 2)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(111, 24)
        Me.CheckBox2.TabIndex = 237
        Me.CheckBox2.Text = "Streching"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'txtid
        '
        Me.txtid.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtid.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtid.FormattingEnabled = True
        Me.txtid.Location = New System.Drawing.Point(99, 69)
        Me.txtid.Margin = New System.Windows.Forms.Padding(4)
        Me.txtid.Name = "txtid"
        Me.txtid.Size = New System.Drawing.Size(488, 25)
        Me.txtid.TabIndex = 7
        '
        'btnentry
        '
        Me.btnentry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnentry.ForeColor = System.Drawing.Color.Navy
        Me.btnentry.Location = New System.Drawing.Point(847, 202)
        Me.btnentry.Margin = New System.Windows.Forms.Padding(4)
        Me.btnentry.Name = "btnentry"
        Me.btnentry.Size = New System.Drawing.Size(126, 30)
        Me.btnentry.TabIndex = 18
        Me.btnentry.Text = "&Show Entry"
        Me.btnentry.UseVisualStyleBackColor = True
        '
        'orddt
        '
        Me.orddt.CustomFormat = "dd/MM/yyyy"
        Me.orddt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.orddt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.orddt.Location = New System.Drawing.Point(1260, 33)
        Me.orddt.Margin = New System.Windows.Forms.Padding(4)
        Me.orddt.Name = "orddt"
        Me.orddt.Size = New System.Drawing.Size(100, 23)
        Me.orddt.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label13.Location = New System.Drawing.Point(1180, 37)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 17)
        Me.Label13.TabIndex = 236
        Me.Label13.Text = "Ord.Date"
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Enabled = False
        Me.RadioButton4.ForeColor = System.Drawing.Color.DarkRed
        Me.RadioButton4.Location = New System.Drawing.Point(1048, 4)
        Me.RadioButton4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(173, 21)
        Me.RadioButton4.TabIndex = 22
        Me.RadioButton4.Text = "Map Return Weaver"
        Me.RadioButton4.UseVisualStyleBackColor = True
        Me.RadioButton4.Visible = False
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.ForeColor = System.Drawing.Color.DarkRed
        Me.RadioButton3.Location = New System.Drawing.Point(1059, 4)
        Me.RadioButton3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(162, 21)
        Me.RadioButton3.TabIndex = 233
        Me.RadioButton3.Text = "Map Issue Weaver"
        Me.RadioButton3.UseVisualStyleBackColor = True
        Me.RadioButton3.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.ForeColor = System.Drawing.Color.BlueViolet
        Me.RadioButton2.Location = New System.Drawing.Point(210, 4)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(139, 21)
        Me.RadioButton2.TabIndex = 232
        Me.RadioButton2.Text = "Weaving LOOP"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.ForeColor = System.Drawing.Color.Maroon
        Me.RadioButton1.Location = New System.Drawing.Point(19, 4)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(97, 21)
        Me.RadioButton1.TabIndex = 5
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Purchase"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label12.Location = New System.Drawing.Point(894, 139)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 17)
        Me.Label12.TabIndex = 231
        Me.Label12.Text = "Lot No"
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Purple
        Me.Button6.Location = New System.Drawing.Point(1274, 201)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(92, 30)
        Me.Button6.TabIndex = 26
        Me.Button6.Text = "&Close"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label10.Location = New System.Drawing.Point(942, 174)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 17)
        Me.Label10.TabIndex = 227
        Me.Label10.Text = "Rate In"
        '
        'cmbratin
        '
        Me.cmbratin.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbratin.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbratin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbratin.FormattingEnabled = True
        Me.cmbratin.Items.AddRange(New Object() {"Yard", "Feet", "Meter", "Kg", "Pcs", "Ltr.", "Pkt.", "Box", "Dzn.", "Bund.", "Qnt.", "Trip", "Drum"})
        Me.cmbratin.Location = New System.Drawing.Point(1007, 170)
        Me.cmbratin.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbratin.Name = "cmbratin"
        Me.cmbratin.Size = New System.Drawing.Size(108, 25)
        Me.cmbratin.TabIndex = 17
        Me.cmbratin.Text = "Kg."
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.LavenderBlush
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Green
        Me.Button3.Location = New System.Drawing.Point(735, 204)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(92, 30)
        Me.Button3.TabIndex = 22
        Me.Button3.Text = "&Save"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'txtaddrs
        '
        Me.txtaddrs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtaddrs.Location = New System.Drawing.Point(679, 70)
        Me.txtaddrs.Margin = New System.Windows.Forms.Padding(4)
        Me.txtaddrs.Name = "txtaddrs"
        Me.txtaddrs.Size = New System.Drawing.Size(685, 23)
        Me.txtaddrs.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label2.Location = New System.Drawing.Point(601, 70)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 17)
        Me.Label2.TabIndex = 224
        Me.Label2.Text = "Address"
        '
        'txtremrk
        '
        Me.txtremrk.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtremrk.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtremrk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtremrk.Location = New System.Drawing.Point(358, 171)
        Me.txtremrk.Margin = New System.Windows.Forms.Padding(4)
        Me.txtremrk.Name = "txtremrk"
        Me.txtremrk.Size = New System.Drawing.Size(227, 24)
        Me.txtremrk.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label7.Location = New System.Drawing.Point(277, 178)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 17)
        Me.Label7.TabIndex = 221
        Me.Label7.Text = "Remark"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label8.Location = New System.Drawing.Point(714, 172)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 17)
        Me.Label8.TabIndex = 220
        Me.Label8.Text = "Rate"
        '
        'cmbrat
        '
        Me.cmbrat.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbrat.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbrat.FormattingEnabled = True
        Me.cmbrat.Location = New System.Drawing.Point(764, 169)
        Me.cmbrat.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbrat.Name = "cmbrat"
        Me.cmbrat.Size = New System.Drawing.Size(82, 25)
        Me.cmbrat.TabIndex = 16
        Me.cmbrat.Text = "0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label9.Location = New System.Drawing.Point(12, 176)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 17)
        Me.Label9.TabIndex = 219
        Me.Label9.Text = "Batch No"
        '
        'cmbsize
        '
        Me.cmbsize.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbsize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbsize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbsize.FormattingEnabled = True
        Me.cmbsize.Location = New System.Drawing.Point(967, 136)
        Me.cmbsize.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbsize.Name = "cmbsize"
        Me.cmbsize.Size = New System.Drawing.Size(148, 25)
        Me.cmbsize.TabIndex = 12
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label19.Location = New System.Drawing.Point(620, 38)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(86, 17)
        Me.Label19.TabIndex = 209
        Me.Label19.Text = "Vehicle No"
        '
        'cmbodno
        '
        Me.cmbodno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbodno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbodno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbodno.FormattingEnabled = True
        Me.cmbodno.Location = New System.Drawing.Point(712, 34)
        Me.cmbodno.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbodno.Name = "cmbodno"
        Me.cmbodno.Size = New System.Drawing.Size(127, 25)
        Me.cmbodno.TabIndex = 3
        '
        'txtchallan
        '
        Me.txtchallan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtchallan.Location = New System.Drawing.Point(123, 36)
        Me.txtchallan.Margin = New System.Windows.Forms.Padding(4)
        Me.txtchallan.Name = "txtchallan"
        Me.txtchallan.Size = New System.Drawing.Size(83, 23)
        Me.txtchallan.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label15.Location = New System.Drawing.Point(218, 39)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(92, 17)
        Me.Label15.TabIndex = 201
        Me.Label15.Text = "Challan No."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(11, 139)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 17)
        Me.Label4.TabIndex = 199
        Me.Label4.Text = "HSN Code"
        '
        'cmbcno
        '
        Me.cmbcno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbcno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbcno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcno.FormattingEnabled = True
        Me.cmbcno.Location = New System.Drawing.Point(99, 134)
        Me.cmbcno.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbcno.Name = "cmbcno"
        Me.cmbcno.Size = New System.Drawing.Size(107, 25)
        Me.cmbcno.TabIndex = 9
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label17.Location = New System.Drawing.Point(635, 139)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(75, 17)
        Me.Label17.TabIndex = 203
        Me.Label17.Text = "Pack.Typ"
        '
        'cmbdsgn
        '
        Me.cmbdsgn.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbdsgn.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbdsgn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbdsgn.FormattingEnabled = True
        Me.cmbdsgn.Location = New System.Drawing.Point(718, 134)
        Me.cmbdsgn.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbdsgn.Name = "cmbdsgn"
        Me.cmbdsgn.Size = New System.Drawing.Size(163, 25)
        Me.cmbdsgn.TabIndex = 11
        '
        'cmbtype
        '
        Me.cmbtype.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbtype.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtype.FormattingEnabled = True
        Me.cmbtype.Items.AddRange(New Object() {"MAP FULL", "MAP HALF", "MAP QUERTER", "TRACE FULL", "TRACE HALF", "TRACE QUERTER", "PLATE"})
        Me.cmbtype.Location = New System.Drawing.Point(1250, 66)
        Me.cmbtype.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbtype.Name = "cmbtype"
        Me.cmbtype.Size = New System.Drawing.Size(111, 26)
        Me.cmbtype.TabIndex = 11
        Me.cmbtype.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.BackgroundImage = My.Resources.Resources.head1
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1446, 41)
        Me.Panel1.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1446, 41)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Sale Item"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'finishing_Details01
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1446, 873)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "finishing_Details01"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents btnremove As System.Windows.Forms.Button
    Friend WithEvents cmbdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbtype As System.Windows.Forms.ComboBox
    Friend WithEvents lbltype As System.Windows.Forms.Label
    Friend WithEvents txtaddrs As System.Windows.Forms.TextBox
    Friend WithEvents txtchallan As System.Windows.Forms.TextBox
End Class
