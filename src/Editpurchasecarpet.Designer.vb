Partial Class Editpurchasecarpet
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtrtlp = New System.Windows.Forms.TextBox
        Me.txtrtcut = New System.Windows.Forms.TextBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.txtnewnam = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtarea = New System.Windows.Forms.TextBox
        Me.cmbnam = New System.Windows.Forms.ComboBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.cmbcarpetno = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnupdate = New System.Windows.Forms.Button
        Me.btndelete = New System.Windows.Forms.Button
        Me.btnclose = New System.Windows.Forms.Button
        Me.cmbchallan = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtchno = New System.Windows.Forms.TextBox
        Me.Txtamt = New System.Windows.Forms.TextBox
        Me.txtpenalty = New System.Windows.Forms.TextBox
        Me.Paneldeletetype = New System.Windows.Forms.Panel
        Me.chkdelall = New System.Windows.Forms.CheckBox
        Me.chkdeltemp = New System.Windows.Forms.CheckBox
        Me.chkdelfinished = New System.Windows.Forms.CheckBox
        Me.chkdelraw = New System.Windows.Forms.CheckBox
        Me.btnpaneldelcalcel = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnpaneldelete = New System.Windows.Forms.Button
        Me.Paneltype = New System.Windows.Forms.Panel
        Me.chkall = New System.Windows.Forms.CheckBox
        Me.chktemp = New System.Windows.Forms.CheckBox
        Me.chkfinished = New System.Windows.Forms.CheckBox
        Me.chkraw = New System.Windows.Forms.CheckBox
        Me.btnpanelcancel = New System.Windows.Forms.Button
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label21 = New System.Windows.Forms.Label
        Me.btnpanelSave = New System.Windows.Forms.Button
        Me.txtlen = New System.Windows.Forms.TextBox
        Me.txtrate = New System.Windows.Forms.TextBox
        Me.txtcolor = New System.Windows.Forms.TextBox
        Me.txtsiz = New System.Windows.Forms.TextBox
        Me.txtdesign = New System.Windows.Forms.TextBox
        Me.txtquality = New System.Windows.Forms.TextBox
        Me.txtsid = New System.Windows.Forms.TextBox
        Me.txtosno = New System.Windows.Forms.TextBox
        Me.txtcarpno = New System.Windows.Forms.TextBox
        Me.txtdat = New System.Windows.Forms.TextBox
        Me.ListView1 = New System.Windows.Forms.ListView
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
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.txtlup = New System.Windows.Forms.TextBox
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Paneldeletetype.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Paneltype.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtlup)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.txtrtlp)
        Me.Panel2.Controls.Add(Me.txtrtcut)
        Me.Panel2.Controls.Add(Me.CheckBox4)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.CheckBox3)
        Me.Panel2.Controls.Add(Me.txtnewnam)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.txtarea)
        Me.Panel2.Controls.Add(Me.cmbnam)
        Me.Panel2.Controls.Add(Me.TextBox2)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.CheckBox2)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Controls.Add(Me.cmbcarpetno)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.btnupdate)
        Me.Panel2.Controls.Add(Me.btndelete)
        Me.Panel2.Controls.Add(Me.btnclose)
        Me.Panel2.Controls.Add(Me.cmbchallan)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 29)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1055, 656)
        Me.Panel2.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label10.Location = New System.Drawing.Point(187, 628)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 16)
        Me.Label10.TabIndex = 102
        Me.Label10.Text = "LOOP"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label9.Location = New System.Drawing.Point(88, 628)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 16)
        Me.Label9.TabIndex = 101
        Me.Label9.Text = "CUT"
        '
        'txtrtlp
        '
        Me.txtrtlp.Location = New System.Drawing.Point(231, 626)
        Me.txtrtlp.Name = "txtrtlp"
        Me.txtrtlp.Size = New System.Drawing.Size(53, 20)
        Me.txtrtlp.TabIndex = 100
        Me.txtrtlp.Visible = False
        '
        'txtrtcut
        '
        Me.txtrtcut.Location = New System.Drawing.Point(124, 626)
        Me.txtrtcut.Name = "txtrtcut"
        Me.txtrtcut.Size = New System.Drawing.Size(53, 20)
        Me.txtrtcut.TabIndex = 99
        Me.txtrtcut.Visible = False
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.ForeColor = System.Drawing.Color.Purple
        Me.CheckBox4.Location = New System.Drawing.Point(21, 626)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(70, 17)
        Me.CheckBox4.TabIndex = 87
        Me.CheckBox4.Text = "Edit Rate"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(396, 621)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(101, 28)
        Me.Button2.TabIndex = 98
        Me.Button2.Text = "&Delete All"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(813, 29)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(101, 27)
        Me.Button1.TabIndex = 58
        Me.Button1.Text = "&Show All"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.ForeColor = System.Drawing.Color.Purple
        Me.CheckBox3.Location = New System.Drawing.Point(150, 43)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(75, 17)
        Me.CheckBox3.TabIndex = 97
        Me.CheckBox3.Text = "Edit Name"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'txtnewnam
        '
        Me.txtnewnam.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnewnam.Location = New System.Drawing.Point(516, 40)
        Me.txtnewnam.Name = "txtnewnam"
        Me.txtnewnam.Size = New System.Drawing.Size(216, 22)
        Me.txtnewnam.TabIndex = 96
        Me.txtnewnam.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label8.Location = New System.Drawing.Point(438, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 16)
        Me.Label8.TabIndex = 95
        Me.Label8.Text = "New Name"
        Me.Label8.Visible = False
        '
        'txtarea
        '
        Me.txtarea.Location = New System.Drawing.Point(956, 612)
        Me.txtarea.Name = "txtarea"
        Me.txtarea.ReadOnly = True
        Me.txtarea.Size = New System.Drawing.Size(48, 20)
        Me.txtarea.TabIndex = 93
        '
        'cmbnam
        '
        Me.cmbnam.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbnam.FormattingEnabled = True
        Me.cmbnam.Location = New System.Drawing.Point(516, 15)
        Me.cmbnam.Name = "cmbnam"
        Me.cmbnam.Size = New System.Drawing.Size(216, 24)
        Me.cmbnam.TabIndex = 91
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(304, 40)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(121, 20)
        Me.TextBox2.TabIndex = 89
        Me.TextBox2.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label6.Location = New System.Drawing.Point(228, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 16)
        Me.Label6.TabIndex = 90
        Me.Label6.Text = "New Date"
        Me.Label6.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label7.Location = New System.Drawing.Point(457, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 16)
        Me.Label7.TabIndex = 92
        Me.Label7.Text = "Name"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.ForeColor = System.Drawing.Color.Purple
        Me.CheckBox2.Location = New System.Drawing.Point(80, 43)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(70, 17)
        Me.CheckBox2.TabIndex = 88
        Me.CheckBox2.Text = "Edit Date"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label5.Location = New System.Drawing.Point(222, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 16)
        Me.Label5.TabIndex = 87
        Me.Label5.Text = "New Bill No"
        Me.Label5.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.ForeColor = System.Drawing.Color.Purple
        Me.CheckBox1.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(77, 17)
        Me.CheckBox1.TabIndex = 86
        Me.CheckBox1.Text = "Edit Ch.No"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(304, 40)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(121, 20)
        Me.TextBox1.TabIndex = 15
        Me.TextBox1.Visible = False
        '
        'cmbcarpetno
        '
        Me.cmbcarpetno.FormattingEnabled = True
        Me.cmbcarpetno.Location = New System.Drawing.Point(304, 18)
        Me.cmbcarpetno.Name = "cmbcarpetno"
        Me.cmbcarpetno.Size = New System.Drawing.Size(121, 21)
        Me.cmbcarpetno.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label3.Location = New System.Drawing.Point(228, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 85
        Me.Label3.Text = "Carpet No."
        '
        'btnupdate
        '
        Me.btnupdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnupdate.Location = New System.Drawing.Point(610, 620)
        Me.btnupdate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnupdate.Name = "btnupdate"
        Me.btnupdate.Size = New System.Drawing.Size(101, 28)
        Me.btnupdate.TabIndex = 2
        Me.btnupdate.Text = "&Update"
        Me.btnupdate.UseVisualStyleBackColor = True
        '
        'btndelete
        '
        Me.btndelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndelete.Location = New System.Drawing.Point(503, 620)
        Me.btndelete.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(101, 28)
        Me.btndelete.TabIndex = 3
        Me.btndelete.Text = "&Delete"
        Me.btndelete.UseVisualStyleBackColor = True
        '
        'btnclose
        '
        Me.btnclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnclose.Location = New System.Drawing.Point(813, 618)
        Me.btnclose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(101, 28)
        Me.btnclose.TabIndex = 4
        Me.btnclose.Text = "&Close"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'cmbchallan
        '
        Me.cmbchallan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbchallan.FormattingEnabled = True
        Me.cmbchallan.Location = New System.Drawing.Point(90, 15)
        Me.cmbchallan.Name = "cmbchallan"
        Me.cmbchallan.Size = New System.Drawing.Size(131, 24)
        Me.cmbchallan.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(21, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 16)
        Me.Label2.TabIndex = 80
        Me.Label2.Text = "Order No"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtchno)
        Me.GroupBox2.Controls.Add(Me.Txtamt)
        Me.GroupBox2.Controls.Add(Me.txtpenalty)
        Me.GroupBox2.Controls.Add(Me.Paneldeletetype)
        Me.GroupBox2.Controls.Add(Me.Paneltype)
        Me.GroupBox2.Controls.Add(Me.txtlen)
        Me.GroupBox2.Controls.Add(Me.txtrate)
        Me.GroupBox2.Controls.Add(Me.txtcolor)
        Me.GroupBox2.Controls.Add(Me.txtsiz)
        Me.GroupBox2.Controls.Add(Me.txtdesign)
        Me.GroupBox2.Controls.Add(Me.txtquality)
        Me.GroupBox2.Controls.Add(Me.txtsid)
        Me.GroupBox2.Controls.Add(Me.txtosno)
        Me.GroupBox2.Controls.Add(Me.txtcarpno)
        Me.GroupBox2.Controls.Add(Me.txtdat)
        Me.GroupBox2.Controls.Add(Me.ListView1)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 65)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1042, 546)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Details"
        '
        'txtchno
        '
        Me.txtchno.Location = New System.Drawing.Point(1001, 520)
        Me.txtchno.Name = "txtchno"
        Me.txtchno.Size = New System.Drawing.Size(35, 20)
        Me.txtchno.TabIndex = 16
        '
        'Txtamt
        '
        Me.Txtamt.BackColor = System.Drawing.Color.Linen
        Me.Txtamt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtamt.Location = New System.Drawing.Point(913, 520)
        Me.Txtamt.Name = "Txtamt"
        Me.Txtamt.Size = New System.Drawing.Size(87, 20)
        Me.Txtamt.TabIndex = 15
        '
        'txtpenalty
        '
        Me.txtpenalty.BackColor = System.Drawing.Color.Linen
        Me.txtpenalty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpenalty.Location = New System.Drawing.Point(866, 520)
        Me.txtpenalty.Name = "txtpenalty"
        Me.txtpenalty.Size = New System.Drawing.Size(45, 20)
        Me.txtpenalty.TabIndex = 14
        '
        'Paneldeletetype
        '
        Me.Paneldeletetype.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Paneldeletetype.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Paneldeletetype.Controls.Add(Me.chkdelall)
        Me.Paneldeletetype.Controls.Add(Me.chkdeltemp)
        Me.Paneldeletetype.Controls.Add(Me.chkdelfinished)
        Me.Paneldeletetype.Controls.Add(Me.chkdelraw)
        Me.Paneldeletetype.Controls.Add(Me.btnpaneldelcalcel)
        Me.Paneldeletetype.Controls.Add(Me.Panel4)
        Me.Paneldeletetype.Controls.Add(Me.btnpaneldelete)
        Me.Paneldeletetype.Location = New System.Drawing.Point(421, 49)
        Me.Paneldeletetype.Name = "Paneldeletetype"
        Me.Paneldeletetype.Size = New System.Drawing.Size(242, 181)
        Me.Paneldeletetype.TabIndex = 13
        '
        'chkdelall
        '
        Me.chkdelall.AutoSize = True
        Me.chkdelall.Checked = True
        Me.chkdelall.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkdelall.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdelall.ForeColor = System.Drawing.Color.Purple
        Me.chkdelall.Location = New System.Drawing.Point(26, 38)
        Me.chkdelall.Name = "chkdelall"
        Me.chkdelall.Size = New System.Drawing.Size(134, 20)
        Me.chkdelall.TabIndex = 57
        Me.chkdelall.Text = "All Stock select"
        Me.chkdelall.UseVisualStyleBackColor = True
        '
        'chkdeltemp
        '
        Me.chkdeltemp.AutoSize = True
        Me.chkdeltemp.Enabled = False
        Me.chkdeltemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdeltemp.ForeColor = System.Drawing.Color.Purple
        Me.chkdeltemp.Location = New System.Drawing.Point(26, 107)
        Me.chkdeltemp.Name = "chkdeltemp"
        Me.chkdeltemp.Size = New System.Drawing.Size(146, 20)
        Me.chkdeltemp.TabIndex = 56
        Me.chkdeltemp.Text = "Temporary Stock"
        Me.chkdeltemp.UseVisualStyleBackColor = True
        '
        'chkdelfinished
        '
        Me.chkdelfinished.AutoSize = True
        Me.chkdelfinished.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdelfinished.ForeColor = System.Drawing.Color.Purple
        Me.chkdelfinished.Location = New System.Drawing.Point(26, 84)
        Me.chkdelfinished.Name = "chkdelfinished"
        Me.chkdelfinished.Size = New System.Drawing.Size(129, 20)
        Me.chkdelfinished.TabIndex = 55
        Me.chkdelfinished.Text = "Finished Stock"
        Me.chkdelfinished.UseVisualStyleBackColor = True
        '
        'chkdelraw
        '
        Me.chkdelraw.AutoSize = True
        Me.chkdelraw.Enabled = False
        Me.chkdelraw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdelraw.ForeColor = System.Drawing.Color.Purple
        Me.chkdelraw.Location = New System.Drawing.Point(26, 61)
        Me.chkdelraw.Name = "chkdelraw"
        Me.chkdelraw.Size = New System.Drawing.Size(100, 20)
        Me.chkdelraw.TabIndex = 54
        Me.chkdelraw.Text = "Raw Stock"
        Me.chkdelraw.UseVisualStyleBackColor = True
        '
        'btnpaneldelcalcel
        '
        Me.btnpaneldelcalcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnpaneldelcalcel.Location = New System.Drawing.Point(122, 135)
        Me.btnpaneldelcalcel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnpaneldelcalcel.Name = "btnpaneldelcalcel"
        Me.btnpaneldelcalcel.Size = New System.Drawing.Size(101, 27)
        Me.btnpaneldelcalcel.TabIndex = 1
        Me.btnpaneldelcalcel.Text = "&Cancel"
        Me.btnpaneldelcalcel.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = Global.TORVAVIK.My.Resources.Resources.head1
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(240, 25)
        Me.Panel4.TabIndex = 52
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(240, 25)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "Select Type"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnpaneldelete
        '
        Me.btnpaneldelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnpaneldelete.Location = New System.Drawing.Point(15, 135)
        Me.btnpaneldelete.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnpaneldelete.Name = "btnpaneldelete"
        Me.btnpaneldelete.Size = New System.Drawing.Size(101, 27)
        Me.btnpaneldelete.TabIndex = 0
        Me.btnpaneldelete.Text = "&Delete"
        Me.btnpaneldelete.UseVisualStyleBackColor = True
        '
        'Paneltype
        '
        Me.Paneltype.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Paneltype.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Paneltype.Controls.Add(Me.chkall)
        Me.Paneltype.Controls.Add(Me.chktemp)
        Me.Paneltype.Controls.Add(Me.chkfinished)
        Me.Paneltype.Controls.Add(Me.chkraw)
        Me.Paneltype.Controls.Add(Me.btnpanelcancel)
        Me.Paneltype.Controls.Add(Me.Panel5)
        Me.Paneltype.Controls.Add(Me.btnpanelSave)
        Me.Paneltype.Location = New System.Drawing.Point(173, 49)
        Me.Paneltype.Name = "Paneltype"
        Me.Paneltype.Size = New System.Drawing.Size(242, 181)
        Me.Paneltype.TabIndex = 12
        '
        'chkall
        '
        Me.chkall.AutoSize = True
        Me.chkall.Checked = True
        Me.chkall.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkall.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkall.ForeColor = System.Drawing.Color.Purple
        Me.chkall.Location = New System.Drawing.Point(26, 38)
        Me.chkall.Name = "chkall"
        Me.chkall.Size = New System.Drawing.Size(134, 20)
        Me.chkall.TabIndex = 57
        Me.chkall.Text = "All Stock select"
        Me.chkall.UseVisualStyleBackColor = True
        '
        'chktemp
        '
        Me.chktemp.AutoSize = True
        Me.chktemp.Enabled = False
        Me.chktemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chktemp.ForeColor = System.Drawing.Color.Purple
        Me.chktemp.Location = New System.Drawing.Point(26, 107)
        Me.chktemp.Name = "chktemp"
        Me.chktemp.Size = New System.Drawing.Size(146, 20)
        Me.chktemp.TabIndex = 56
        Me.chktemp.Text = "Temporary Stock"
        Me.chktemp.UseVisualStyleBackColor = True
        '
        'chkfinished
        '
        Me.chkfinished.AutoSize = True
        Me.chkfinished.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkfinished.ForeColor = System.Drawing.Color.Purple
        Me.chkfinished.Location = New System.Drawing.Point(26, 84)
        Me.chkfinished.Name = "chkfinished"
        Me.chkfinished.Size = New System.Drawing.Size(129, 20)
        Me.chkfinished.TabIndex = 55
        Me.chkfinished.Text = "Finished Stock"
        Me.chkfinished.UseVisualStyleBackColor = True
        '
        'chkraw
        '
        Me.chkraw.AutoSize = True
        Me.chkraw.Enabled = False
        Me.chkraw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkraw.ForeColor = System.Drawing.Color.Purple
        Me.chkraw.Location = New System.Drawing.Point(26, 61)
        Me.chkraw.Name = "chkraw"
        Me.chkraw.Size = New System.Drawing.Size(100, 20)
        Me.chkraw.TabIndex = 54
        Me.chkraw.Text = "Raw Stock"
        Me.chkraw.UseVisualStyleBackColor = True
        '
        'btnpanelcancel
        '
        Me.btnpanelcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnpanelcancel.Location = New System.Drawing.Point(122, 135)
        Me.btnpanelcancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnpanelcancel.Name = "btnpanelcancel"
        Me.btnpanelcancel.Size = New System.Drawing.Size(101, 27)
        Me.btnpanelcancel.TabIndex = 1
        Me.btnpanelcancel.Text = "&Cancel"
        Me.btnpanelcancel.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackgroundImage = Global.TORVAVIK.My.Resources.Resources.head1
        Me.Panel5.Controls.Add(Me.Label21)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(240, 25)
        Me.Panel5.TabIndex = 52
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(0, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(240, 25)
        Me.Label21.TabIndex = 51
        Me.Label21.Text = "Select Type"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnpanelSave
        '
        Me.btnpanelSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnpanelSave.Location = New System.Drawing.Point(15, 135)
        Me.btnpanelSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnpanelSave.Name = "btnpanelSave"
        Me.btnpanelSave.Size = New System.Drawing.Size(101, 27)
        Me.btnpanelSave.TabIndex = 0
        Me.btnpanelSave.Text = "&Update"
        Me.btnpanelSave.UseVisualStyleBackColor = True
        '
        'txtlen
        '
        Me.txtlen.Location = New System.Drawing.Point(837, 520)
        Me.txtlen.Name = "txtlen"
        Me.txtlen.Size = New System.Drawing.Size(27, 20)
        Me.txtlen.TabIndex = 11
        '
        'txtrate
        '
        Me.txtrate.BackColor = System.Drawing.Color.Azure
        Me.txtrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrate.Location = New System.Drawing.Point(758, 520)
        Me.txtrate.Name = "txtrate"
        Me.txtrate.Size = New System.Drawing.Size(77, 20)
        Me.txtrate.TabIndex = 10
        '
        'txtcolor
        '
        Me.txtcolor.Location = New System.Drawing.Point(678, 520)
        Me.txtcolor.Name = "txtcolor"
        Me.txtcolor.Size = New System.Drawing.Size(77, 20)
        Me.txtcolor.TabIndex = 9
        '
        'txtsiz
        '
        Me.txtsiz.Location = New System.Drawing.Point(599, 520)
        Me.txtsiz.Name = "txtsiz"
        Me.txtsiz.Size = New System.Drawing.Size(77, 20)
        Me.txtsiz.TabIndex = 8
        '
        'txtdesign
        '
        Me.txtdesign.Location = New System.Drawing.Point(519, 520)
        Me.txtdesign.Name = "txtdesign"
        Me.txtdesign.Size = New System.Drawing.Size(77, 20)
        Me.txtdesign.TabIndex = 7
        '
        'txtquality
        '
        Me.txtquality.Location = New System.Drawing.Point(441, 520)
        Me.txtquality.Name = "txtquality"
        Me.txtquality.Size = New System.Drawing.Size(77, 20)
        Me.txtquality.TabIndex = 6
        '
        'txtsid
        '
        Me.txtsid.Location = New System.Drawing.Point(253, 520)
        Me.txtsid.Name = "txtsid"
        Me.txtsid.Size = New System.Drawing.Size(187, 20)
        Me.txtsid.TabIndex = 5
        '
        'txtosno
        '
        Me.txtosno.Location = New System.Drawing.Point(174, 520)
        Me.txtosno.Name = "txtosno"
        Me.txtosno.Size = New System.Drawing.Size(77, 20)
        Me.txtosno.TabIndex = 4
        '
        'txtcarpno
        '
        Me.txtcarpno.Location = New System.Drawing.Point(96, 520)
        Me.txtcarpno.Name = "txtcarpno"
        Me.txtcarpno.Size = New System.Drawing.Size(77, 20)
        Me.txtcarpno.TabIndex = 3
        '
        'txtdat
        '
        Me.txtdat.Location = New System.Drawing.Point(6, 520)
        Me.txtdat.Name = "txtdat"
        Me.txtdat.Size = New System.Drawing.Size(88, 20)
        Me.txtdat.TabIndex = 2
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(5, 19)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(1033, 499)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Date"
        Me.ColumnHeader1.Width = 84
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Carpet No."
        Me.ColumnHeader2.Width = 76
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Order No."
        Me.ColumnHeader3.Width = 72
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Name"
        Me.ColumnHeader4.Width = 156
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Quality"
        Me.ColumnHeader5.Width = 78
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Design"
        Me.ColumnHeader6.Width = 78
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Size"
        Me.ColumnHeader7.Width = 77
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Color"
        Me.ColumnHeader8.Width = 96
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Rate"
        Me.ColumnHeader9.Width = 61
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Length"
        Me.ColumnHeader10.Width = 48
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "CUT RT"
        Me.ColumnHeader11.Width = 57
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Amount"
        Me.ColumnHeader12.Width = 70
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Chno"
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = Global.TORVAVIK.My.Resources.Resources.head1
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1055, 29)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Silver
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1055, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Edit Receive Order"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "LOOP Rate"
        '
        'txtlup
        '
        Me.txtlup.Location = New System.Drawing.Point(1007, 611)
        Me.txtlup.Name = "txtlup"
        Me.txtlup.Size = New System.Drawing.Size(35, 20)
        Me.txtlup.TabIndex = 17
        '
        'Editpurchasecarpet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(1055, 685)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "Editpurchasecarpet"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Editpurchasecarpet"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Paneldeletetype.ResumeLayout(False)
        Me.Paneldeletetype.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Paneltype.ResumeLayout(False)
        Me.Paneltype.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
