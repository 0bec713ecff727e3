<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OrderNotRecoeved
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnexcel = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmbfromdat = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbtodat = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbdatupto = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.radfromdattodat = New System.Windows.Forms.RadioButton()
        Me.raddat = New System.Windows.Forms.RadioButton()
        Me.radallosno = New System.Windows.Forms.RadioButton()
        Me.radselectosno = New System.Windows.Forms.RadioButton()
        Me.cmbosno = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnall = New System.Windows.Forms.Button()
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
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Panel1.SuspendLayout
        Me.Panel2.SuspendLayout
        Me.Panel3.SuspendLayout
        Me.Panel4.SuspendLayout
        Me.SuspendLayout
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.head_lilian
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(921, 32)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(919, 30)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Order Not Recieved"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = My.Resources.Resources.head_lilian
        Me.Panel2.Controls.Add(Me.btnexcel)
        Me.Panel2.Controls.Add(Me.btnclose)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 490)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(921, 26)
        Me.Panel2.TabIndex = 1
        '
        'btnexcel
        '
        Me.btnexcel.BackColor = System.Drawing.Color.MistyRose
        Me.btnexcel.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnexcel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.btnexcel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.btnexcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnexcel.Location = New System.Drawing.Point(0, 0)
        Me.btnexcel.Name = "btnexcel"
        Me.btnexcel.Size = New System.Drawing.Size(94, 26)
        Me.btnexcel.TabIndex = 2
        Me.btnexcel.Text = "&Send To Excel"
        Me.btnexcel.UseVisualStyleBackColor = false
        '
        'btnclose
        '
        Me.btnclose.BackColor = System.Drawing.Color.MistyRose
        Me.btnclose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnclose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.btnclose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.btnclose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnclose.Location = New System.Drawing.Point(846, 0)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(75, 26)
        Me.btnclose.TabIndex = 1
        Me.btnclose.Text = "&Close"
        Me.btnclose.UseVisualStyleBackColor = false
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = My.Resources.Resources.head_lilian
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Controls.Add(Me.ComboBox1)
        Me.Panel3.Controls.Add(Me.RadioButton1)
        Me.Panel3.Controls.Add(Me.cmbfromdat)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.cmbtodat)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.cmbdatupto)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.radfromdattodat)
        Me.Panel3.Controls.Add(Me.raddat)
        Me.Panel3.Controls.Add(Me.radallosno)
        Me.Panel3.Controls.Add(Me.radselectosno)
        Me.Panel3.Controls.Add(Me.cmbosno)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.btnall)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 32)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(921, 109)
        Me.Panel3.TabIndex = 2
        '
        'cmbfromdat
        '
        Me.cmbfromdat.CustomFormat = "dd/MM/yyyy"
        Me.cmbfromdat.Enabled = false
        Me.cmbfromdat.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmbfromdat.Location = New System.Drawing.Point(216, 80)
        Me.cmbfromdat.Name = "cmbfromdat"
        Me.cmbfromdat.Size = New System.Drawing.Size(121, 20)
        Me.cmbfromdat.TabIndex = 24
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Enabled = false
        Me.Label4.Location = New System.Drawing.Point(151, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = " From Date"
        '
        'cmbtodat
        '
        Me.cmbtodat.CustomFormat = "dd/MM/yyyy"
        Me.cmbtodat.Enabled = false
        Me.cmbtodat.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmbtodat.Location = New System.Drawing.Point(389, 80)
        Me.cmbtodat.Name = "cmbtodat"
        Me.cmbtodat.Size = New System.Drawing.Size(86, 20)
        Me.cmbtodat.TabIndex = 26
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Enabled = false
        Me.Label5.Location = New System.Drawing.Point(342, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "To Date"
        '
        'cmbdatupto
        '
        Me.cmbdatupto.CustomFormat = "dd/MM/yyyy"
        Me.cmbdatupto.Enabled = false
        Me.cmbdatupto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmbdatupto.Location = New System.Drawing.Point(216, 53)
        Me.cmbdatupto.Name = "cmbdatupto"
        Me.cmbdatupto.Size = New System.Drawing.Size(121, 20)
        Me.cmbdatupto.TabIndex = 28
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Enabled = false
        Me.Label6.Location = New System.Drawing.Point(153, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Date Up To"
        '
        'radfromdattodat
        '
        Me.radfromdattodat.AutoSize = true
        Me.radfromdattodat.BackColor = System.Drawing.Color.Transparent
        Me.radfromdattodat.Location = New System.Drawing.Point(24, 82)
        Me.radfromdattodat.Name = "radfromdattodat"
        Me.radfromdattodat.Size = New System.Drawing.Size(116, 17)
        Me.radfromdattodat.TabIndex = 23
        Me.radfromdattodat.TabStop = true
        Me.radfromdattodat.Text = "From Date To Date"
        Me.radfromdattodat.UseVisualStyleBackColor = false
        '
        'raddat
        '
        Me.raddat.AutoSize = true
        Me.raddat.BackColor = System.Drawing.Color.Transparent
        Me.raddat.Location = New System.Drawing.Point(24, 57)
        Me.raddat.Name = "raddat"
        Me.raddat.Size = New System.Drawing.Size(81, 17)
        Me.raddat.TabIndex = 22
        Me.raddat.TabStop = true
        Me.raddat.Text = "Date Up To"
        Me.raddat.UseVisualStyleBackColor = false
        '
        'radallosno
        '
        Me.radallosno.AutoSize = true
        Me.radallosno.BackColor = System.Drawing.Color.Transparent
        Me.radallosno.Location = New System.Drawing.Point(24, 8)
        Me.radallosno.Name = "radallosno"
        Me.radallosno.Size = New System.Drawing.Size(85, 17)
        Me.radallosno.TabIndex = 4
        Me.radallosno.TabStop = true
        Me.radallosno.Text = "All Order No."
        Me.radallosno.UseVisualStyleBackColor = false
        '
        'radselectosno
        '
        Me.radselectosno.AutoSize = true
        Me.radselectosno.BackColor = System.Drawing.Color.Transparent
        Me.radselectosno.Location = New System.Drawing.Point(24, 32)
        Me.radselectosno.Name = "radselectosno"
        Me.radselectosno.Size = New System.Drawing.Size(131, 17)
        Me.radselectosno.TabIndex = 3
        Me.radselectosno.TabStop = true
        Me.radselectosno.Text = "By Selected Order No."
        Me.radselectosno.UseVisualStyleBackColor = false
        '
        'cmbosno
        '
        Me.cmbosno.Enabled = false
        Me.cmbosno.FormattingEnabled = true
        Me.cmbosno.Location = New System.Drawing.Point(216, 27)
        Me.cmbosno.Name = "cmbosno"
        Me.cmbosno.Size = New System.Drawing.Size(121, 21)
        Me.cmbosno.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Enabled = false
        Me.Label2.Location = New System.Drawing.Point(164, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Order No."
        '
        'btnall
        '
        Me.btnall.BackgroundImage = My.Resources.Resources.head_black
        Me.btnall.Location = New System.Drawing.Point(493, 69)
        Me.btnall.Name = "btnall"
        Me.btnall.Size = New System.Drawing.Size(97, 34)
        Me.btnall.TabIndex = 0
        Me.btnall.Text = "&Show"
        Me.btnall.UseVisualStyleBackColor = true
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = true
        Me.ListView1.GridLines = true
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(921, 349)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = false
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "ID"
        Me.ColumnHeader1.Width = 80
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "OSNO"
        Me.ColumnHeader2.Width = 90
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "slipno"
        Me.ColumnHeader3.Width = 80
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Issue Date"
        Me.ColumnHeader4.Width = 80
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "DD"
        Me.ColumnHeader5.Width = 80
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Quality"
        Me.ColumnHeader6.Width = 90
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Design"
        Me.ColumnHeader7.Width = 90
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Color"
        Me.ColumnHeader8.Width = 90
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Size"
        Me.ColumnHeader9.Width = 90
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Area"
        Me.ColumnHeader10.Width = 90
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Quantity"
        Me.ColumnHeader11.Width = 90
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Remarks"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.ListView1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 141)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(921, 349)
        Me.Panel4.TabIndex = 3
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = true
        Me.RadioButton1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton1.Location = New System.Drawing.Point(154, 6)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(51, 17)
        Me.RadioButton1.TabIndex = 30
        Me.RadioButton1.TabStop = true
        Me.RadioButton1.Text = "By ID"
        Me.RadioButton1.UseVisualStyleBackColor = false
        '
        'ComboBox1
        '
        Me.ComboBox1.Enabled = false
        Me.ComboBox1.FormattingEnabled = true
        Me.ComboBox1.Location = New System.Drawing.Point(216, 2)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 31
        '
        'OrderNotRecoeved
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(921, 516)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "OrderNotRecoeved"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "OrderNotRecoeved"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(false)
        Me.Panel2.ResumeLayout(false)
        Me.Panel3.ResumeLayout(false)
        Me.Panel3.PerformLayout
        Me.Panel4.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnall As System.Windows.Forms.Button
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
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents cmbosno As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents radallosno As System.Windows.Forms.RadioButton
    Friend WithEvents radselectosno As System.Windows.Forms.RadioButton
    Friend WithEvents btnexcel As System.Windows.Forms.Button
    Friend WithEvents cmbfromdat As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbtodat As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbdatupto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents radfromdattodat As System.Windows.Forms.RadioButton
    Friend WithEvents raddat As System.Windows.Forms.RadioButton
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
End Class
