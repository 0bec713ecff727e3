<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Wizard4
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.btnDone = New System.Windows.Forms.Button
        Me.rbQuality = New System.Windows.Forms.RadioButton
        Me.rbColor = New System.Windows.Forms.RadioButton
        Me.rbDesign = New System.Windows.Forms.RadioButton
        Me.rbSize = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnDeSelectAll = New System.Windows.Forms.Button
        Me.btnDeSelectOne = New System.Windows.Forms.Button
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.btnSelectOne = New System.Windows.Forms.Button
        Me.btnFinish = New System.Windows.Forms.Button
        Me.lblSelected = New System.Windows.Forms.Label
        Me.lblAll = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.lbSelected = New System.Windows.Forms.ListBox
        Me.lbAll = New System.Windows.Forms.ListBox
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(454, 108)
        Me.Panel1.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.btnDone)
        Me.GroupBox1.Controls.Add(Me.rbQuality)
        Me.GroupBox1.Controls.Add(Me.rbColor)
        Me.GroupBox1.Controls.Add(Me.rbDesign)
        Me.GroupBox1.Controls.Add(Me.rbSize)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(11, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(438, 79)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Parent Category"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(204, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 15)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Order No."
        Me.Label1.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(266, 19)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(138, 23)
        Me.ComboBox1.TabIndex = 13
        Me.ComboBox1.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(288, 0)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(92, 19)
        Me.CheckBox1.TabIndex = 12
        Me.CheckBox1.Text = "By Order No"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'btnDone
        '
        Me.btnDone.Location = New System.Drawing.Point(229, 50)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(128, 23)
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
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.btnDeSelectAll)
        Me.Panel2.Controls.Add(Me.btnDeSelectOne)
        Me.Panel2.Controls.Add(Me.btnSelectAll)
        Me.Panel2.Controls.Add(Me.btnSelectOne)
        Me.Panel2.Controls.Add(Me.btnFinish)
        Me.Panel2.Controls.Add(Me.lblSelected)
        Me.Panel2.Controls.Add(Me.lblAll)
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.btnBack)
        Me.Panel2.Controls.Add(Me.btnNext)
        Me.Panel2.Controls.Add(Me.lbSelected)
        Me.Panel2.Controls.Add(Me.lbAll)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 108)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(454, 409)
        Me.Panel2.TabIndex = 5
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(255, 374)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 41
        Me.Button1.Text = "&Show"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnDeSelectAll
        '
        Me.btnDeSelectAll.Location = New System.Drawing.Point(158, 175)
        Me.btnDeSelectAll.Name = "btnDeSelectAll"
        Me.btnDeSelectAll.Size = New System.Drawing.Size(134, 23)
        Me.btnDeSelectAll.TabIndex = 40
        Me.btnDeSelectAll.Text = "<< Remove All"
        Me.btnDeSelectAll.UseVisualStyleBackColor = True
        '
        'btnDeSelectOne
        '
        Me.btnDeSelectOne.Location = New System.Drawing.Point(158, 137)
        Me.btnDeSelectOne.Name = "btnDeSelectOne"
        Me.btnDeSelectOne.Size = New System.Drawing.Size(134, 23)
        Me.btnDeSelectOne.TabIndex = 39
        Me.btnDeSelectOne.Text = "< &Remove Selected"
        Me.btnDeSelectOne.UseVisualStyleBackColor = True
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Location = New System.Drawing.Point(158, 97)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(134, 23)
        Me.btnSelectAll.TabIndex = 38
        Me.btnSelectAll.Text = "Add &All >>"
        Me.btnSelectAll.UseVisualStyleBackColor = True
        '
        'btnSelectOne
        '
        Me.btnSelectOne.Location = New System.Drawing.Point(158, 57)
        Me.btnSelectOne.Name = "btnSelectOne"
        Me.btnSelectOne.Size = New System.Drawing.Size(134, 23)
        Me.btnSelectOne.TabIndex = 37
        Me.btnSelectOne.Text = "Add &Selected >"
        Me.btnSelectOne.UseVisualStyleBackColor = True
        '
        'btnFinish
        '
        Me.btnFinish.Enabled = False
        Me.btnFinish.Location = New System.Drawing.Point(174, 374)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.Size = New System.Drawing.Size(75, 23)
        Me.btnFinish.TabIndex = 36
        Me.btnFinish.Text = "&Print"
        Me.btnFinish.UseVisualStyleBackColor = True
        '
        'lblSelected
        '
        Me.lblSelected.AutoSize = True
        Me.lblSelected.Location = New System.Drawing.Point(297, 16)
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.Size = New System.Drawing.Size(49, 13)
        Me.lblSelected.TabIndex = 35
        Me.lblSelected.Text = "Selected"
        '
        'lblAll
        '
        Me.lblAll.AutoSize = True
        Me.lblAll.Location = New System.Drawing.Point(20, 16)
        Me.lblAll.Name = "lblAll"
        Me.lblAll.Size = New System.Drawing.Size(21, 13)
        Me.lblAll.TabIndex = 34
        Me.lblAll.Text = "All "
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(357, 374)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 33
        Me.btnClose.Text = "C&lose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Location = New System.Drawing.Point(8, 374)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(75, 23)
        Me.btnBack.TabIndex = 32
        Me.btnBack.Text = "&Back"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Enabled = False
        Me.btnNext.Location = New System.Drawing.Point(93, 374)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 23)
        Me.btnNext.TabIndex = 31
        Me.btnNext.Text = "&Next"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'lbSelected
        '
        Me.lbSelected.FormattingEnabled = True
        Me.lbSelected.Location = New System.Drawing.Point(300, 35)
        Me.lbSelected.Name = "lbSelected"
        Me.lbSelected.Size = New System.Drawing.Size(132, 329)
        Me.lbSelected.TabIndex = 28
        '
        'lbAll
        '
        Me.lbAll.FormattingEnabled = True
        Me.lbAll.Location = New System.Drawing.Point(20, 35)
        Me.lbAll.Name = "lbAll"
        Me.lbAll.Size = New System.Drawing.Size(132, 329)
        Me.lbAll.TabIndex = 25
        '
        'Wizard4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AntiqueWhite
        Me.ClientSize = New System.Drawing.Size(454, 517)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Wizard4"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Wizard4"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents rbQuality As System.Windows.Forms.RadioButton
    Friend WithEvents rbColor As System.Windows.Forms.RadioButton
    Friend WithEvents rbDesign As System.Windows.Forms.RadioButton
    Friend WithEvents rbSize As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnFinish As System.Windows.Forms.Button
    Friend WithEvents lblSelected As System.Windows.Forms.Label
    Friend WithEvents lblAll As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents lbSelected As System.Windows.Forms.ListBox
    Friend WithEvents lbAll As System.Windows.Forms.ListBox
    Friend WithEvents btnDeSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnDeSelectOne As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnSelectOne As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
End Class
