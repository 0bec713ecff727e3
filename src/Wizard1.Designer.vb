<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Wizard1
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnDone = New System.Windows.Forms.Button
        Me.rbQuality = New System.Windows.Forms.RadioButton
        Me.rbColor = New System.Windows.Forms.RadioButton
        Me.rbDesign = New System.Windows.Forms.RadioButton
        Me.rbSize = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Button2 = New System.Windows.Forms.Button
        Me.btnFinish = New System.Windows.Forms.Button
        Me.lblSelected = New System.Windows.Forms.Label
        Me.lblAll = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnDeSelectAll = New System.Windows.Forms.Button
        Me.btnDeSelectOne = New System.Windows.Forms.Button
        Me.lbSelected = New System.Windows.Forms.ListBox
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.btnSelectOne = New System.Windows.Forms.Button
        Me.lbAll = New System.Windows.Forms.ListBox
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(456, 108)
        Me.Panel1.TabIndex = 0
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(341, 1)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(84, 17)
        Me.CheckBox1.TabIndex = 6
        Me.CheckBox1.Text = "By Order No"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        Me.GroupBox2.Controls.Add(Me.RadioButton2)
        Me.GroupBox2.Controls.Add(Me.RadioButton3)
        Me.GroupBox2.Controls.Add(Me.RadioButton4)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(11, 14)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(440, 79)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Select Parent Category"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(220, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 15)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Order No."
        Me.Label1.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(282, 17)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(138, 23)
        Me.ComboBox1.TabIndex = 7
        Me.ComboBox1.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(284, 50)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(101, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "&Load Data"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(11, 23)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(62, 19)
        Me.RadioButton1.TabIndex = 4
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "&Quality"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(134, 46)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(54, 19)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "&Color"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(11, 46)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(64, 19)
        Me.RadioButton3.TabIndex = 3
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "&Design"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(134, 23)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(49, 19)
        Me.RadioButton4.TabIndex = 2
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "&Size"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnDone)
        Me.GroupBox1.Controls.Add(Me.rbQuality)
        Me.GroupBox1.Controls.Add(Me.rbColor)
        Me.GroupBox1.Controls.Add(Me.rbDesign)
        Me.GroupBox1.Controls.Add(Me.rbSize)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(11, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(366, 79)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Parent Category"
        '
        'btnDone
        '
        Me.btnDone.Location = New System.Drawing.Point(229, 50)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(101, 23)
        Me.btnDone.TabIndex = 6
        Me.btnDone.Text = "&Load Data"
        Me.btnDone.UseVisualStyleBackColor = True
        '
        'rbQuality
        '
        Me.rbQuality.AutoSize = True
        Me.rbQuality.Checked = True
        Me.rbQuality.Location = New System.Drawing.Point(11, 23)
        Me.rbQuality.Name = "rbQuality"
        Me.rbQuality.Size = New System.Drawing.Size(62, 19)
        Me.rbQuality.TabIndex = 4
        Me.rbQuality.TabStop = True
        Me.rbQuality.Text = "&Quality"
        Me.rbQuality.UseVisualStyleBackColor = True
        '
        'rbColor
        '
        Me.rbColor.AutoSize = True
        Me.rbColor.Location = New System.Drawing.Point(134, 46)
        Me.rbColor.Name = "rbColor"
        Me.rbColor.Size = New System.Drawing.Size(54, 19)
        Me.rbColor.TabIndex = 1
        Me.rbColor.TabStop = True
        Me.rbColor.Text = "&Color"
        Me.rbColor.UseVisualStyleBackColor = True
        '
        'rbDesign
        '
        Me.rbDesign.AutoSize = True
        Me.rbDesign.Location = New System.Drawing.Point(11, 46)
        Me.rbDesign.Name = "rbDesign"
        Me.rbDesign.Size = New System.Drawing.Size(64, 19)
        Me.rbDesign.TabIndex = 3
        Me.rbDesign.TabStop = True
        Me.rbDesign.Text = "&Design"
        Me.rbDesign.UseVisualStyleBackColor = True
        '
        'rbSize
        '
        Me.rbSize.AutoSize = True
        Me.rbSize.Location = New System.Drawing.Point(134, 23)
        Me.rbSize.Name = "rbSize"
        Me.rbSize.Size = New System.Drawing.Size(49, 19)
        Me.rbSize.TabIndex = 2
        Me.rbSize.TabStop = True
        Me.rbSize.Text = "&Size"
        Me.rbSize.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.btnFinish)
        Me.Panel2.Controls.Add(Me.lblSelected)
        Me.Panel2.Controls.Add(Me.lblAll)
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.btnBack)
        Me.Panel2.Controls.Add(Me.btnNext)
        Me.Panel2.Controls.Add(Me.btnDeSelectAll)
        Me.Panel2.Controls.Add(Me.btnDeSelectOne)
        Me.Panel2.Controls.Add(Me.lbSelected)
        Me.Panel2.Controls.Add(Me.btnSelectAll)
        Me.Panel2.Controls.Add(Me.btnSelectOne)
        Me.Panel2.Controls.Add(Me.lbAll)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 108)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(456, 406)
        Me.Panel2.TabIndex = 1
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(238, 372)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(69, 22)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "&Show"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btnFinish
        '
        Me.btnFinish.Enabled = False
        Me.btnFinish.Location = New System.Drawing.Point(162, 372)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.Size = New System.Drawing.Size(69, 22)
        Me.btnFinish.TabIndex = 12
        Me.btnFinish.Text = "&Print"
        Me.btnFinish.UseVisualStyleBackColor = True
        '
        'lblSelected
        '
        Me.lblSelected.AutoSize = True
        Me.lblSelected.Location = New System.Drawing.Point(285, 21)
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.Size = New System.Drawing.Size(49, 13)
        Me.lblSelected.TabIndex = 11
        Me.lblSelected.Text = "Selected"
        '
        'lblAll
        '
        Me.lblAll.AutoSize = True
        Me.lblAll.Location = New System.Drawing.Point(23, 21)
        Me.lblAll.Name = "lblAll"
        Me.lblAll.Size = New System.Drawing.Size(21, 13)
        Me.lblAll.TabIndex = 10
        Me.lblAll.Text = "All "
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(357, 371)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 9
        Me.btnClose.Text = "C&lose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Enabled = False
        Me.btnBack.Location = New System.Drawing.Point(12, 372)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(69, 23)
        Me.btnBack.TabIndex = 8
        Me.btnBack.Text = "&Back"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(87, 372)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(69, 23)
        Me.btnNext.TabIndex = 7
        Me.btnNext.Text = "&Next"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnDeSelectAll
        '
        Me.btnDeSelectAll.Location = New System.Drawing.Point(155, 181)
        Me.btnDeSelectAll.Name = "btnDeSelectAll"
        Me.btnDeSelectAll.Size = New System.Drawing.Size(134, 23)
        Me.btnDeSelectAll.TabIndex = 6
        Me.btnDeSelectAll.Text = "<< Remove All"
        Me.btnDeSelectAll.UseVisualStyleBackColor = True
        '
        'btnDeSelectOne
        '
        Me.btnDeSelectOne.Location = New System.Drawing.Point(155, 143)
        Me.btnDeSelectOne.Name = "btnDeSelectOne"
        Me.btnDeSelectOne.Size = New System.Drawing.Size(134, 23)
        Me.btnDeSelectOne.TabIndex = 5
        Me.btnDeSelectOne.Text = "< &Remove Selected"
        Me.btnDeSelectOne.UseVisualStyleBackColor = True
        '
        'lbSelected
        '
        Me.lbSelected.FormattingEnabled = True
        Me.lbSelected.Location = New System.Drawing.Point(300, 40)
        Me.lbSelected.Name = "lbSelected"
        Me.lbSelected.Size = New System.Drawing.Size(132, 316)
        Me.lbSelected.TabIndex = 4
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Location = New System.Drawing.Point(155, 103)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(134, 23)
        Me.btnSelectAll.TabIndex = 3
        Me.btnSelectAll.Text = "Add &All >>"
        Me.btnSelectAll.UseVisualStyleBackColor = True
        '
        'btnSelectOne
        '
        Me.btnSelectOne.Location = New System.Drawing.Point(155, 62)
        Me.btnSelectOne.Name = "btnSelectOne"
        Me.btnSelectOne.Size = New System.Drawing.Size(134, 23)
        Me.btnSelectOne.TabIndex = 1
        Me.btnSelectOne.Text = "Add &Selected >"
        Me.btnSelectOne.UseVisualStyleBackColor = True
        '
        'lbAll
        '
        Me.lbAll.FormattingEnabled = True
        Me.lbAll.Location = New System.Drawing.Point(12, 40)
        Me.lbAll.Name = "lbAll"
        Me.lbAll.Size = New System.Drawing.Size(132, 316)
        Me.lbAll.TabIndex = 0
        '
        'Wizard1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AntiqueWhite
        Me.ClientSize = New System.Drawing.Size(456, 514)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Wizard1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Wizard1"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbQuality As System.Windows.Forms.RadioButton
    Friend WithEvents rbDesign As System.Windows.Forms.RadioButton
    Friend WithEvents rbSize As System.Windows.Forms.RadioButton
    Friend WithEvents rbColor As System.Windows.Forms.RadioButton
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lbAll As System.Windows.Forms.ListBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnDeSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnDeSelectOne As System.Windows.Forms.Button
    Friend WithEvents lbSelected As System.Windows.Forms.ListBox
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnSelectOne As System.Windows.Forms.Button
    Friend WithEvents lblSelected As System.Windows.Forms.Label
    Friend WithEvents lblAll As System.Windows.Forms.Label
    Friend WithEvents btnFinish As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
End Class
