<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class printOrderSheet2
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
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.CheckBox1 = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Datto = New System.Windows.Forms.DateTimePicker
        Me.Datfrom = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbnam = New System.Windows.Forms.ComboBox
        Me.chkrt = New System.Windows.Forms.CheckBox
        Me.chkreg = New System.Windows.Forms.CheckBox
        Me.chkunreg = New System.Windows.Forms.CheckBox
        Me.cmbgst = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label3.Location = New System.Drawing.Point(0, 290)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(389, 37)
        Me.Label3.TabIndex = 11
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(225, 191)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 28)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "&Close"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(80, 191)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 28)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "&Print"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(389, 27)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Monthly GST Report"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(59, 35)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(136, 21)
        Me.RadioButton1.TabIndex = 13
        Me.RadioButton1.Text = "Purchase Report"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.Location = New System.Drawing.Point(239, 35)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(104, 21)
        Me.CheckBox1.TabIndex = 14
        Me.CheckBox1.TabStop = True
        Me.CheckBox1.Text = "Sale Report"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(48, 242)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(267, 44)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "-"
        Me.GroupBox1.Visible = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(38, 104)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(43, 18)
        Me.Label45.TabIndex = 138
        Me.Label45.Text = "Date"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(206, 105)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(28, 18)
        Me.Label46.TabIndex = 139
        Me.Label46.Text = "To"
        '
        'Datto
        '
        Me.Datto.CustomFormat = "dd/MM/yyyy"
        Me.Datto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datto.Location = New System.Drawing.Point(239, 102)
        Me.Datto.Margin = New System.Windows.Forms.Padding(4)
        Me.Datto.Name = "Datto"
        Me.Datto.Size = New System.Drawing.Size(111, 22)
        Me.Datto.TabIndex = 137
        '
        'Datfrom
        '
        Me.Datfrom.CustomFormat = "dd/MM/yyyy"
        Me.Datfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datfrom.Location = New System.Drawing.Point(86, 102)
        Me.Datfrom.Margin = New System.Windows.Forms.Padding(4)
        Me.Datfrom.Name = "Datfrom"
        Me.Datfrom.Size = New System.Drawing.Size(111, 22)
        Me.Datfrom.TabIndex = 136
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(13, 148)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 18)
        Me.Label4.TabIndex = 141
        Me.Label4.Text = "Name"
        '
        'cmbnam
        '
        Me.cmbnam.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbnam.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbnam.FormattingEnabled = True
        Me.cmbnam.Location = New System.Drawing.Point(74, 145)
        Me.cmbnam.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbnam.Name = "cmbnam"
        Me.cmbnam.Size = New System.Drawing.Size(276, 24)
        Me.cmbnam.TabIndex = 140
        '
        'chkrt
        '
        Me.chkrt.AutoSize = True
        Me.chkrt.Checked = True
        Me.chkrt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkrt.ForeColor = System.Drawing.Color.Teal
        Me.chkrt.Location = New System.Drawing.Point(4, 13)
        Me.chkrt.Margin = New System.Windows.Forms.Padding(4)
        Me.chkrt.Name = "chkrt"
        Me.chkrt.Size = New System.Drawing.Size(80, 21)
        Me.chkrt.TabIndex = 170
        Me.chkrt.Text = "By Rate"
        Me.chkrt.UseVisualStyleBackColor = True
        '
        'chkreg
        '
        Me.chkreg.AutoSize = True
        Me.chkreg.ForeColor = System.Drawing.Color.Teal
        Me.chkreg.Location = New System.Drawing.Point(93, 64)
        Me.chkreg.Margin = New System.Windows.Forms.Padding(4)
        Me.chkreg.Name = "chkreg"
        Me.chkreg.Size = New System.Drawing.Size(91, 21)
        Me.chkreg.TabIndex = 171
        Me.chkreg.Text = "Registerd"
        Me.chkreg.UseVisualStyleBackColor = True
        '
        'chkunreg
        '
        Me.chkunreg.AutoSize = True
        Me.chkunreg.ForeColor = System.Drawing.Color.Teal
        Me.chkunreg.Location = New System.Drawing.Point(183, 64)
        Me.chkunreg.Margin = New System.Windows.Forms.Padding(4)
        Me.chkunreg.Name = "chkunreg"
        Me.chkunreg.Size = New System.Drawing.Size(104, 21)
        Me.chkunreg.TabIndex = 172
        Me.chkunreg.Text = "Unregisterd"
        Me.chkunreg.UseVisualStyleBackColor = True
        '
        'cmbgst
        '
        Me.cmbgst.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbgst.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbgst.FormattingEnabled = True
        Me.cmbgst.Location = New System.Drawing.Point(296, 62)
        Me.cmbgst.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbgst.Name = "cmbgst"
        Me.cmbgst.Size = New System.Drawing.Size(54, 24)
        Me.cmbgst.TabIndex = 173
        Me.cmbgst.Text = "5"
        '
        'printOrderSheet2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 327)
        Me.Controls.Add(Me.cmbgst)
        Me.Controls.Add(Me.chkunreg)
        Me.Controls.Add(Me.chkreg)
        Me.Controls.Add(Me.chkrt)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbnam)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Datto)
        Me.Controls.Add(Me.Datfrom)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "printOrderSheet2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Datto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Datfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbnam As System.Windows.Forms.ComboBox
    Friend WithEvents chkrt As System.Windows.Forms.CheckBox
    Friend WithEvents chkreg As System.Windows.Forms.CheckBox
    Friend WithEvents chkunreg As System.Windows.Forms.CheckBox
    Friend WithEvents cmbgst As System.Windows.Forms.ComboBox
End Class
