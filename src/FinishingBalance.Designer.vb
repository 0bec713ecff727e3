<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FinishingBalance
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
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmbfromdat = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbtodat = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbdatupto = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.radfromdattodat = New System.Windows.Forms.RadioButton()
        Me.cmbid = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.raddat = New System.Windows.Forms.RadioButton()
        Me.radid = New System.Windows.Forms.RadioButton()
        Me.radall = New System.Windows.Forms.RadioButton()
        Me.cmbfinishingtype = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnall = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.head_lilian
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1015, 27)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1015, 27)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Finishing Balance"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = My.Resources.Resources.head_lilian
        Me.Panel2.Controls.Add(Me.btnexcel)
        Me.Panel2.Controls.Add(Me.btnclose)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 587)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1015, 31)
        Me.Panel2.TabIndex = 1
        '
        'btnexcel
        '
        Me.btnexcel.BackgroundImage = My.Resources.Resources.head_black
        Me.btnexcel.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnexcel.Location = New System.Drawing.Point(0, 0)
        Me.btnexcel.Name = "btnexcel"
        Me.btnexcel.Size = New System.Drawing.Size(97, 31)
        Me.btnexcel.TabIndex = 6
        Me.btnexcel.Text = "&Send To Excel"
        Me.btnexcel.UseVisualStyleBackColor = True
        '
        'btnclose
        '
        Me.btnclose.BackgroundImage = My.Resources.Resources.head_black
        Me.btnclose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnclose.Location = New System.Drawing.Point(923, 0)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(92, 31)
        Me.btnclose.TabIndex = 5
        Me.btnclose.Text = "&Close"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ListView1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 144)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1015, 443)
        Me.Panel3.TabIndex = 2
        '
        'ListView1
        '
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(1015, 443)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Carpet No."
        Me.ColumnHeader1.Width = 80
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "ID"
        Me.ColumnHeader2.Width = 80
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "OSNO"
        Me.ColumnHeader3.Width = 80
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Challan"
        Me.ColumnHeader4.Width = 80
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Quality"
        Me.ColumnHeader5.Width = 80
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Design"
        Me.ColumnHeader6.Width = 80
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Color"
        Me.ColumnHeader7.Width = 80
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Size"
        Me.ColumnHeader8.Width = 80
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Shape"
        Me.ColumnHeader9.Width = 80
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Area"
        Me.ColumnHeader10.Width = 69
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Issue Dat"
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Due Date"
        Me.ColumnHeader12.Width = 80
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Remarks"
        Me.ColumnHeader13.Width = 80
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = My.Resources.Resources.head_lilian
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.Controls.Add(Me.cmbfromdat)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.cmbtodat)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.cmbdatupto)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.radfromdattodat)
        Me.Panel4.Controls.Add(Me.cmbid)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.raddat)
        Me.Panel4.Controls.Add(Me.radid)
        Me.Panel4.Controls.Add(Me.radall)
        Me.Panel4.Controls.Add(Me.cmbfinishingtype)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.btnall)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 27)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1015, 117)
        Me.Panel4.TabIndex = 3
        '
        'cmbfromdat
        '
        Me.cmbfromdat.CustomFormat = "dd/MM/yyyy"
        Me.cmbfromdat.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmbfromdat.Location = New System.Drawing.Point(412, 75)
        Me.cmbfromdat.Name = "cmbfromdat"
        Me.cmbfromdat.Size = New System.Drawing.Size(106, 20)
        Me.cmbfromdat.TabIndex = 16
        Me.cmbfromdat.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(347, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = " From Date"
        Me.Label4.Visible = False
        '
        'cmbtodat
        '
        Me.cmbtodat.CustomFormat = "dd/MM/yyyy"
        Me.cmbtodat.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmbtodat.Location = New System.Drawing.Point(578, 75)
        Me.cmbtodat.Name = "cmbtodat"
        Me.cmbtodat.Size = New System.Drawing.Size(86, 20)
        Me.cmbtodat.TabIndex = 18
        Me.cmbtodat.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(531, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "To Date"
        Me.Label5.Visible = False
        '
        'cmbdatupto
        '
        Me.cmbdatupto.CustomFormat = "dd/MM/yyyy"
        Me.cmbdatupto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmbdatupto.Location = New System.Drawing.Point(412, 49)
        Me.cmbdatupto.Name = "cmbdatupto"
        Me.cmbdatupto.Size = New System.Drawing.Size(106, 20)
        Me.cmbdatupto.TabIndex = 20
        Me.cmbdatupto.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(349, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Date Up To"
        Me.Label6.Visible = False
        '
        'radfromdattodat
        '
        Me.radfromdattodat.AutoSize = True
        Me.radfromdattodat.BackColor = System.Drawing.Color.Transparent
        Me.radfromdattodat.Enabled = False
        Me.radfromdattodat.Location = New System.Drawing.Point(196, 72)
        Me.radfromdattodat.Name = "radfromdattodat"
        Me.radfromdattodat.Size = New System.Drawing.Size(116, 17)
        Me.radfromdattodat.TabIndex = 12
        Me.radfromdattodat.TabStop = True
        Me.radfromdattodat.Text = "From Date To Date"
        Me.radfromdattodat.UseVisualStyleBackColor = False
        '
        'cmbid
        '
        Me.cmbid.FormattingEnabled = True
        Me.cmbid.Location = New System.Drawing.Point(412, 22)
        Me.cmbid.Name = "cmbid"
        Me.cmbid.Size = New System.Drawing.Size(106, 21)
        Me.cmbid.TabIndex = 10
        Me.cmbid.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(351, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Finisher Id"
        Me.Label3.Visible = False
        '
        'raddat
        '
        Me.raddat.AutoSize = True
        Me.raddat.BackColor = System.Drawing.Color.Transparent
        Me.raddat.Enabled = False
        Me.raddat.Location = New System.Drawing.Point(196, 49)
        Me.raddat.Name = "raddat"
        Me.raddat.Size = New System.Drawing.Size(81, 17)
        Me.raddat.TabIndex = 8
        Me.raddat.TabStop = True
        Me.raddat.Text = "Date Up To"
        Me.raddat.UseVisualStyleBackColor = False
        '
        'radid
        '
        Me.radid.AutoSize = True
        Me.radid.BackColor = System.Drawing.Color.Transparent
        Me.radid.Enabled = False
        Me.radid.Location = New System.Drawing.Point(196, 26)
        Me.radid.Name = "radid"
        Me.radid.Size = New System.Drawing.Size(94, 17)
        Me.radid.TabIndex = 7
        Me.radid.TabStop = True
        Me.radid.Text = "By Selected Id"
        Me.radid.UseVisualStyleBackColor = False
        '
        'radall
        '
        Me.radall.AutoSize = True
        Me.radall.BackColor = System.Drawing.Color.Transparent
        Me.radall.Enabled = False
        Me.radall.Location = New System.Drawing.Point(196, 5)
        Me.radall.Name = "radall"
        Me.radall.Size = New System.Drawing.Size(149, 17)
        Me.radall.TabIndex = 6
        Me.radall.TabStop = True
        Me.radall.Text = "All Finishing Type Balance"
        Me.radall.UseVisualStyleBackColor = False
        '
        'cmbfinishingtype
        '
        Me.cmbfinishingtype.FormattingEnabled = True
        Me.cmbfinishingtype.Location = New System.Drawing.Point(84, 16)
        Me.cmbfinishingtype.Name = "cmbfinishingtype"
        Me.cmbfinishingtype.Size = New System.Drawing.Size(106, 21)
        Me.cmbfinishingtype.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(9, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Finishing Type"
        '
        'btnall
        '
        Me.btnall.BackgroundImage = My.Resources.Resources.head_black
        Me.btnall.Location = New System.Drawing.Point(688, 69)
        Me.btnall.Name = "btnall"
        Me.btnall.Size = New System.Drawing.Size(97, 34)
        Me.btnall.TabIndex = 3
        Me.btnall.Text = "&Show"
        Me.btnall.UseVisualStyleBackColor = True
        '
        'FinishingBalance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1015, 618)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FinishingBalance"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Finishing Balence"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmbfinishingtype As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnall As System.Windows.Forms.Button
    Friend WithEvents btnexcel As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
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
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents raddat As System.Windows.Forms.RadioButton
    Friend WithEvents radid As System.Windows.Forms.RadioButton
    Friend WithEvents radall As System.Windows.Forms.RadioButton
    Friend WithEvents cmbid As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents radfromdattodat As System.Windows.Forms.RadioButton
    Friend WithEvents cmbfromdat As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbtodat As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbdatupto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
