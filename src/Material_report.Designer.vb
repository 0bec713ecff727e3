<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Material_report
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Material_report))
        Me.ColumnHeader72 = New System.Windows.Forms.ColumnHeader()
        Me.ListView3 = New System.Windows.Forms.ListView()
        Me.ColumnHeader68 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader70 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader71 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader69 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Datto = New System.Windows.Forms.DateTimePicker()
        Me.Datfrom = New System.Windows.Forms.DateTimePicker()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.cmbodrno = New System.Windows.Forms.ComboBox()
        Me.chkDatail = New System.Windows.Forms.CheckBox()
        Me.Panel13.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColumnHeader72
        '
        Me.ColumnHeader72.Text = "Rec.Qnty"
        Me.ColumnHeader72.Width = 99
        '
        'ListView3
        '
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader68, Me.ColumnHeader70, Me.ColumnHeader71, Me.ColumnHeader69, Me.ColumnHeader1, Me.ColumnHeader72, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader2})
        Me.ListView3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView3.FullRowSelect = True
        Me.ListView3.GridLines = True
        Me.ListView3.Location = New System.Drawing.Point(1, 73)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(1024, 557)
        Me.ListView3.TabIndex = 124
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader68
        '
        Me.ColumnHeader68.Text = "Bill No."
        Me.ColumnHeader68.Width = 72
        '
        'ColumnHeader70
        '
        Me.ColumnHeader70.Text = "Date"
        Me.ColumnHeader70.Width = 113
        '
        'ColumnHeader71
        '
        Me.ColumnHeader71.Text = "Materials"
        Me.ColumnHeader71.Width = 172
        '
        'ColumnHeader69
        '
        Me.ColumnHeader69.Text = "Sub Materials"
        Me.ColumnHeader69.Width = 128
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Iss.Qnty"
        Me.ColumnHeader1.Width = 75
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Order No."
        Me.ColumnHeader4.Width = 101
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "I.D"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 174
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Slip No."
        Me.ColumnHeader2.Width = 80
        '
        'Panel13
        '
        Me.Panel13.BackgroundImage = My.Resources.Resources.head_telmetia
        Me.Panel13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel13.Controls.Add(Me.chkDatail)
        Me.Panel13.Controls.Add(Me.Label1)
        Me.Panel13.Controls.Add(Me.ComboBox1)
        Me.Panel13.Controls.Add(Me.Button31)
        Me.Panel13.Controls.Add(Me.Button20)
        Me.Panel13.Controls.Add(Me.Button19)
        Me.Panel13.Controls.Add(Me.Label46)
        Me.Panel13.Controls.Add(Me.Label45)
        Me.Panel13.Controls.Add(Me.Datto)
        Me.Panel13.Controls.Add(Me.Datfrom)
        Me.Panel13.Controls.Add(Me.Label44)
        Me.Panel13.Controls.Add(Me.ComboBox5)
        Me.Panel13.Controls.Add(Me.Label42)
        Me.Panel13.Controls.Add(Me.Button30)
        Me.Panel13.Controls.Add(Me.cmbodrno)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel13.Location = New System.Drawing.Point(0, 0)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(1028, 73)
        Me.Panel13.TabIndex = 123
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(509, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 15)
        Me.Label1.TabIndex = 134
        Me.Label1.Text = "Slip No."
        '
        'ComboBox1
        '
        Me.ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(570, 12)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(126, 21)
        Me.ComboBox1.TabIndex = 133
        '
        'Button31
        '
        Me.Button31.Location = New System.Drawing.Point(915, 33)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(50, 28)
        Me.Button31.TabIndex = 125
        Me.Button31.Text = "&Close"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(840, 33)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(59, 28)
        Me.Button20.TabIndex = 124
        Me.Button20.Text = "&Print"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.BackgroundImage = CType(resources.GetObject("Button19.BackgroundImage"), System.Drawing.Image)
        Me.Button19.Location = New System.Drawing.Point(837, 3)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(126, 24)
        Me.Button19.TabIndex = 0
        Me.Button19.Text = "Show Balance Report"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(378, 43)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(21, 15)
        Me.Label46.TabIndex = 131
        Me.Label46.Text = "To"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(242, 42)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(37, 15)
        Me.Label45.TabIndex = 130
        Me.Label45.Text = "Date"
        '
        'Datto
        '
        Me.Datto.CustomFormat = "dd/MM/yyyy"
        Me.Datto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datto.Location = New System.Drawing.Point(403, 41)
        Me.Datto.Name = "Datto"
        Me.Datto.Size = New System.Drawing.Size(84, 20)
        Me.Datto.TabIndex = 129
        '
        'Datfrom
        '
        Me.Datfrom.CustomFormat = "dd/MM/yyyy"
        Me.Datfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datfrom.Location = New System.Drawing.Point(291, 41)
        Me.Datfrom.Name = "Datfrom"
        Me.Datfrom.Size = New System.Drawing.Size(84, 20)
        Me.Datfrom.TabIndex = 128
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(228, 14)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(57, 15)
        Me.Label44.TabIndex = 127
        Me.Label44.Text = "Weav.Id"
        '
        'ComboBox5
        '
        Me.ComboBox5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(291, 12)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(196, 21)
        Me.ComboBox5.TabIndex = 126
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(17, 16)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(60, 15)
        Me.Label42.TabIndex = 116
        Me.Label42.Text = "Material"
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(706, 31)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(83, 28)
        Me.Button30.TabIndex = 123
        Me.Button30.Text = "Show"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'cmbodrno
        '
        Me.cmbodrno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbodrno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbodrno.FormattingEnabled = True
        Me.cmbodrno.Location = New System.Drawing.Point(87, 13)
        Me.cmbodrno.Name = "cmbodrno"
        Me.cmbodrno.Size = New System.Drawing.Size(126, 21)
        Me.cmbodrno.TabIndex = 11
        '
        'chkDatail
        '
        Me.chkDatail.AutoSize = True
        Me.chkDatail.Location = New System.Drawing.Point(87, 44)
        Me.chkDatail.Name = "chkDatail"
        Me.chkDatail.Size = New System.Drawing.Size(97, 17)
        Me.chkDatail.TabIndex = 160
        Me.chkDatail.Text = "Show by Detail"
        Me.chkDatail.UseVisualStyleBackColor = True
        '
        'Material_report
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 631)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.ListView3)
        Me.Name = "Material_report"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Material_report"
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Datto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Datfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents cmbodrno As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader72 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader68 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader70 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader71 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader69 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkDatail As System.Windows.Forms.CheckBox
End Class
