<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DirectStockEntry
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DirectStockEntry))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.totpc = New System.Windows.Forms.Label()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmbcol = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rbFinishedStock = New System.Windows.Forms.RadioButton()
        Me.rbRawStock = New System.Windows.Forms.RadioButton()
        Me.cbRejected = New System.Windows.Forms.CheckBox()
        Me.lblArea = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnAddList = New System.Windows.Forms.Button()
        Me.cbShape = New System.Windows.Forms.ComboBox()
        Me.cbSize = New System.Windows.Forms.ComboBox()
        Me.cbDesign = New System.Windows.Forms.ComboBox()
        Me.cbColor = New System.Windows.Forms.ComboBox()
        Me.cbQuality = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtBaleNo = New System.Windows.Forms.TextBox()
        Me.txtRemarks = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbyard = New System.Windows.Forms.RadioButton()
        Me.rbFeet = New System.Windows.Forms.RadioButton()
        Me.rbMeter = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbOrdNo = New System.Windows.Forms.ComboBox()
        Me.lblCarpet = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Labtot = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.totpc)
        Me.Panel2.Controls.Add(Me.ListView2)
        Me.Panel2.Controls.Add(Me.cmbcol)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.DateTimePicker2)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.rbFinishedStock)
        Me.Panel2.Controls.Add(Me.rbRawStock)
        Me.Panel2.Controls.Add(Me.cbRejected)
        Me.Panel2.Controls.Add(Me.lblArea)
        Me.Panel2.Controls.Add(Me.ListView1)
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.btnAddList)
        Me.Panel2.Controls.Add(Me.cbShape)
        Me.Panel2.Controls.Add(Me.cbSize)
        Me.Panel2.Controls.Add(Me.cbDesign)
        Me.Panel2.Controls.Add(Me.cbColor)
        Me.Panel2.Controls.Add(Me.cbQuality)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.txtBaleNo)
        Me.Panel2.Controls.Add(Me.txtRemarks)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.cbOrdNo)
        Me.Panel2.Controls.Add(Me.lblCarpet)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Labtot)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 27)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(716, 531)
        Me.Panel2.TabIndex = 0
        '
        'totpc
        '
        Me.totpc.AutoSize = True
        Me.totpc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totpc.ForeColor = System.Drawing.Color.Maroon
        Me.totpc.Location = New System.Drawing.Point(414, 199)
        Me.totpc.Name = "totpc"
        Me.totpc.Size = New System.Drawing.Size(0, 13)
        Me.totpc.TabIndex = 30
        '
        'ListView2
        '
        Me.ListView2.BackColor = System.Drawing.Color.LavenderBlush
        Me.ListView2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20})
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.Location = New System.Drawing.Point(142, 183)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(418, 291)
        Me.ListView2.TabIndex = 12
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        Me.ListView2.Visible = False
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
        Me.ColumnHeader20.Text = "Ref No"
        Me.ColumnHeader20.Width = 80
        '
        'cmbcol
        '
        Me.cmbcol.FormattingEnabled = True
        Me.cmbcol.Location = New System.Drawing.Point(299, 69)
        Me.cmbcol.Name = "cmbcol"
        Me.cmbcol.Size = New System.Drawing.Size(147, 21)
        Me.cmbcol.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(332, 49)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 13)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Colection No"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(588, 65)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(90, 20)
        Me.DateTimePicker2.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(548, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Date"
        '
        'rbFinishedStock
        '
        Me.rbFinishedStock.AutoSize = True
        Me.rbFinishedStock.Checked = True
        Me.rbFinishedStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbFinishedStock.ForeColor = System.Drawing.Color.Navy
        Me.rbFinishedStock.Location = New System.Drawing.Point(128, 68)
        Me.rbFinishedStock.Name = "rbFinishedStock"
        Me.rbFinishedStock.Size = New System.Drawing.Size(109, 17)
        Me.rbFinishedStock.TabIndex = 1
        Me.rbFinishedStock.TabStop = True
        Me.rbFinishedStock.Text = "Finished Stoc&k"
        Me.rbFinishedStock.UseVisualStyleBackColor = True
        '
        'rbRawStock
        '
        Me.rbRawStock.AutoSize = True
        Me.rbRawStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbRawStock.ForeColor = System.Drawing.Color.Maroon
        Me.rbRawStock.Location = New System.Drawing.Point(32, 68)
        Me.rbRawStock.Name = "rbRawStock"
        Me.rbRawStock.Size = New System.Drawing.Size(87, 17)
        Me.rbRawStock.TabIndex = 0
        Me.rbRawStock.Text = "&Raw Stock"
        Me.rbRawStock.UseVisualStyleBackColor = True
        '
        'cbRejected
        '
        Me.cbRejected.AutoSize = True
        Me.cbRejected.Location = New System.Drawing.Point(31, 196)
        Me.cbRejected.Name = "cbRejected"
        Me.cbRejected.Size = New System.Drawing.Size(69, 17)
        Me.cbRejected.TabIndex = 19
        Me.cbRejected.Text = "Rejected"
        Me.cbRejected.UseVisualStyleBackColor = True
        '
        'lblArea
        '
        Me.lblArea.AutoSize = True
        Me.lblArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArea.Location = New System.Drawing.Point(159, 199)
        Me.lblArea.Name = "lblArea"
        Me.lblArea.Size = New System.Drawing.Size(45, 13)
        Me.lblArea.TabIndex = 18
        Me.lblArea.Text = "Area : "
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(3, 233)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(708, 241)
        Me.ListView1.TabIndex = 17
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "OS No."
        Me.ColumnHeader1.Width = 70
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Carpet No."
        Me.ColumnHeader2.Width = 70
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Quality"
        Me.ColumnHeader3.Width = 77
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Design"
        Me.ColumnHeader4.Width = 75
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Size"
        Me.ColumnHeader5.Width = 75
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Color"
        Me.ColumnHeader6.Width = 91
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Ref No"
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Length"
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Remarks"
        Me.ColumnHeader9.Width = 109
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(628, 487)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnAddList
        '
        Me.btnAddList.Location = New System.Drawing.Point(588, 194)
        Me.btnAddList.Name = "btnAddList"
        Me.btnAddList.Size = New System.Drawing.Size(90, 23)
        Me.btnAddList.TabIndex = 10
        Me.btnAddList.Text = "&Add To Stock"
        Me.btnAddList.UseVisualStyleBackColor = True
        '
        'cbShape
        '
        Me.cbShape.FormattingEnabled = True
        Me.cbShape.Location = New System.Drawing.Point(533, 140)
        Me.cbShape.Name = "cbShape"
        Me.cbShape.Size = New System.Drawing.Size(145, 21)
        Me.cbShape.TabIndex = 8
        '
        'cbSize
        '
        Me.cbSize.FormattingEnabled = True
        Me.cbSize.Location = New System.Drawing.Point(299, 143)
        Me.cbSize.Name = "cbSize"
        Me.cbSize.Size = New System.Drawing.Size(147, 21)
        Me.cbSize.TabIndex = 7
        '
        'cbDesign
        '
        Me.cbDesign.FormattingEnabled = True
        Me.cbDesign.Location = New System.Drawing.Point(533, 114)
        Me.cbDesign.Name = "cbDesign"
        Me.cbDesign.Size = New System.Drawing.Size(145, 21)
        Me.cbDesign.TabIndex = 5
        '
        'cbColor
        '
        Me.cbColor.FormattingEnabled = True
        Me.cbColor.Location = New System.Drawing.Point(81, 140)
        Me.cbColor.Name = "cbColor"
        Me.cbColor.Size = New System.Drawing.Size(152, 21)
        Me.cbColor.TabIndex = 6
        '
        'cbQuality
        '
        Me.cbQuality.FormattingEnabled = True
        Me.cbQuality.Location = New System.Drawing.Point(299, 114)
        Me.cbQuality.Name = "cbQuality"
        Me.cbQuality.Size = New System.Drawing.Size(147, 21)
        Me.cbQuality.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(488, 143)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Ref No"
        '
        'txtBaleNo
        '
        Me.txtBaleNo.Location = New System.Drawing.Point(81, 114)
        Me.txtBaleNo.Name = "txtBaleNo"
        Me.txtBaleNo.Size = New System.Drawing.Size(152, 20)
        Me.txtBaleNo.TabIndex = 3
        '
        'txtRemarks
        '
        Me.txtRemarks.Location = New System.Drawing.Point(81, 168)
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.Size = New System.Drawing.Size(597, 20)
        Me.txtRemarks.TabIndex = 9
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.rbyard)
        Me.GroupBox1.Controls.Add(Me.rbFeet)
        Me.GroupBox1.Controls.Add(Me.rbMeter)
        Me.GroupBox1.Location = New System.Drawing.Point(31, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(313, 38)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Length In"
        '
        'rbyard
        '
        Me.rbyard.AutoSize = True
        Me.rbyard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbyard.Location = New System.Drawing.Point(142, 15)
        Me.rbyard.Name = "rbyard"
        Me.rbyard.Size = New System.Drawing.Size(51, 17)
        Me.rbyard.TabIndex = 2
        Me.rbyard.TabStop = True
        Me.rbyard.Text = "Yard"
        Me.rbyard.UseVisualStyleBackColor = True
        '
        'rbFeet
        '
        Me.rbFeet.AutoSize = True
        Me.rbFeet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbFeet.Location = New System.Drawing.Point(81, 15)
        Me.rbFeet.Name = "rbFeet"
        Me.rbFeet.Size = New System.Drawing.Size(50, 17)
        Me.rbFeet.TabIndex = 1
        Me.rbFeet.TabStop = True
        Me.rbFeet.Text = "Feet"
        Me.rbFeet.UseVisualStyleBackColor = True
        '
        'rbMeter
        '
        Me.rbMeter.AutoSize = True
        Me.rbMeter.Checked = True
        Me.rbMeter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbMeter.Location = New System.Drawing.Point(21, 15)
        Me.rbMeter.Name = "rbMeter"
        Me.rbMeter.Size = New System.Drawing.Size(57, 17)
        Me.rbMeter.TabIndex = 0
        Me.rbMeter.TabStop = True
        Me.rbMeter.Text = "Meter"
        Me.rbMeter.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(28, 171)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Remarks"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(34, 143)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Color"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(255, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Size"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(488, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Design"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(252, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Quality"
        '
        'cbOrdNo
        '
        Me.cbOrdNo.FormattingEnabled = True
        Me.cbOrdNo.Location = New System.Drawing.Point(533, 17)
        Me.cbOrdNo.Name = "cbOrdNo"
        Me.cbOrdNo.Size = New System.Drawing.Size(145, 21)
        Me.cbOrdNo.TabIndex = 0
        Me.cbOrdNo.Text = "0"
        '
        'lblCarpet
        '
        Me.lblCarpet.AutoSize = True
        Me.lblCarpet.Location = New System.Drawing.Point(28, 117)
        Me.lblCarpet.Name = "lblCarpet"
        Me.lblCarpet.Size = New System.Drawing.Size(55, 13)
        Me.lblCarpet.TabIndex = 2
        Me.lblCarpet.Text = "Carpet No"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(414, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Byer Code/Order No"
        '
        'Labtot
        '
        Me.Labtot.AutoSize = True
        Me.Labtot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labtot.Location = New System.Drawing.Point(348, 199)
        Me.Labtot.Name = "Labtot"
        Me.Labtot.Size = New System.Drawing.Size(51, 13)
        Me.Labtot.TabIndex = 29
        Me.Labtot.Text = "Tot.Pcs"
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(716, 27)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(714, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Direct Stock Entry"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(256, 15)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(57, 17)
        Me.RadioButton1.TabIndex = 4
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Piece"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(195, 15)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(50, 17)
        Me.RadioButton2.TabIndex = 3
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Inch"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'DirectStockEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(716, 558)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "DirectStockEntry"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DirectStockEntry"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbOrdNo As System.Windows.Forms.ComboBox
    Friend WithEvents lblCarpet As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbFeet As System.Windows.Forms.RadioButton
    Friend WithEvents rbMeter As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBaleNo As System.Windows.Forms.TextBox
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents cbShape As System.Windows.Forms.ComboBox
    Friend WithEvents cbSize As System.Windows.Forms.ComboBox
    Friend WithEvents cbDesign As System.Windows.Forms.ComboBox
    Friend WithEvents cbColor As System.Windows.Forms.ComboBox
    Friend WithEvents cbQuality As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnAddList As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblArea As System.Windows.Forms.Label
    Friend WithEvents cbRejected As System.Windows.Forms.CheckBox
    Friend WithEvents rbFinishedStock As System.Windows.Forms.RadioButton
    Friend WithEvents rbRawStock As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rbyard As System.Windows.Forms.RadioButton
    Friend WithEvents cmbcol As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Labtot As System.Windows.Forms.Label
    Friend WithEvents totpc As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
End Class
