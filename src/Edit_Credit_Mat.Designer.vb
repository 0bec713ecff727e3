<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Edit_Credit_Mat
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtsubmat = New System.Windows.Forms.TextBox()
        Me.cmbchn = New System.Windows.Forms.ComboBox()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmbslip = New System.Windows.Forms.ComboBox()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmbid = New System.Windows.Forms.ComboBox()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtremarks = New System.Windows.Forms.TextBox()
        Me.txtdate = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtpassword = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtusername = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtqnty = New System.Windows.Forms.TextBox()
        Me.txtmaterial = New System.Windows.Forms.TextBox()
        Me.btndelete = New System.Windows.Forms.Button()
        Me.btnissue = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.ListView1save = New System.Windows.Forms.ListView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtsubmat
        '
        Me.txtsubmat.Location = New System.Drawing.Point(148, 308)
        Me.txtsubmat.Name = "txtsubmat"
        Me.txtsubmat.Size = New System.Drawing.Size(123, 20)
        Me.txtsubmat.TabIndex = 7
        '
        'cmbchn
        '
        Me.cmbchn.FormattingEnabled = True
        Me.cmbchn.Location = New System.Drawing.Point(555, 9)
        Me.cmbchn.Name = "cmbchn"
        Me.cmbchn.Size = New System.Drawing.Size(131, 21)
        Me.cmbchn.TabIndex = 4
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Quantity"
        Me.ColumnHeader3.Width = 118
        '
        'cmbslip
        '
        Me.cmbslip.FormattingEnabled = True
        Me.cmbslip.Location = New System.Drawing.Point(316, 9)
        Me.cmbslip.Name = "cmbslip"
        Me.cmbslip.Size = New System.Drawing.Size(125, 21)
        Me.cmbslip.TabIndex = 3
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Sub material"
        Me.ColumnHeader2.Width = 128
        '
        'cmbid
        '
        Me.cmbid.FormattingEnabled = True
        Me.cmbid.Location = New System.Drawing.Point(54, 9)
        Me.cmbid.Name = "cmbid"
        Me.cmbid.Size = New System.Drawing.Size(186, 21)
        Me.cmbid.TabIndex = 1
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Date"
        Me.ColumnHeader4.Width = 114
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Remarks"
        Me.ColumnHeader5.Width = 148
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(488, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 75
        Me.Label4.Text = "Challan No"
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Material"
        Me.ColumnHeader1.Width = 121
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(6, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 72
        Me.Label2.Text = "Issue To"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(266, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 13)
        Me.Label7.TabIndex = 73
        Me.Label7.Text = "Slip No."
        '
        'txtremarks
        '
        Me.txtremarks.Location = New System.Drawing.Point(507, 308)
        Me.txtremarks.Name = "txtremarks"
        Me.txtremarks.Size = New System.Drawing.Size(179, 20)
        Me.txtremarks.TabIndex = 10
        '
        'txtdate
        '
        Me.txtdate.Location = New System.Drawing.Point(392, 308)
        Me.txtdate.Name = "txtdate"
        Me.txtdate.Size = New System.Drawing.Size(114, 20)
        Me.txtdate.TabIndex = 9
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Panel14)
        Me.Panel2.Controls.Add(Me.txtsubmat)
        Me.Panel2.Controls.Add(Me.cmbchn)
        Me.Panel2.Controls.Add(Me.cmbslip)
        Me.Panel2.Controls.Add(Me.cmbid)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.txtremarks)
        Me.Panel2.Controls.Add(Me.txtdate)
        Me.Panel2.Controls.Add(Me.txtqnty)
        Me.Panel2.Controls.Add(Me.txtmaterial)
        Me.Panel2.Controls.Add(Me.btndelete)
        Me.Panel2.Controls.Add(Me.btnissue)
        Me.Panel2.Controls.Add(Me.btnclose)
        Me.Panel2.Controls.Add(Me.ListView1save)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 34)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(699, 366)
        Me.Panel2.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(406, 334)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(68, 25)
        Me.Button1.TabIndex = 82
        Me.Button1.Text = "&Modify"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.Button18)
        Me.Panel14.Controls.Add(Me.Button17)
        Me.Panel14.Controls.Add(Me.Label61)
        Me.Panel14.Controls.Add(Me.txtpassword)
        Me.Panel14.Controls.Add(Me.Label60)
        Me.Panel14.Controls.Add(Me.txtusername)
        Me.Panel14.Controls.Add(Me.Label59)
        Me.Panel14.Location = New System.Drawing.Point(223, 117)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(251, 130)
        Me.Panel14.TabIndex = 81
        Me.Panel14.Visible = False
        '
        'Button18
        '
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Button18.Location = New System.Drawing.Point(160, 97)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(57, 21)
        Me.Button18.TabIndex = 56
        Me.Button18.Text = "Cancel"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Button17.Location = New System.Drawing.Point(82, 97)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(51, 21)
        Me.Button17.TabIndex = 7
        Me.Button17.Text = "LogIn"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Black
        Me.Label61.Location = New System.Drawing.Point(20, 8)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(213, 13)
        Me.Label61.TabIndex = 55
        Me.Label61.Text = "Enetr The User Name And Password"
        '
        'txtpassword
        '
        Me.txtpassword.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtpassword.Location = New System.Drawing.Point(83, 66)
        Me.txtpassword.Name = "txtpassword"
        Me.txtpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpassword.Size = New System.Drawing.Size(144, 20)
        Me.txtpassword.TabIndex = 53
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label60.Location = New System.Drawing.Point(11, 68)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(61, 13)
        Me.Label60.TabIndex = 54
        Me.Label60.Text = "Password"
        '
        'txtusername
        '
        Me.txtusername.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtusername.Location = New System.Drawing.Point(83, 39)
        Me.txtusername.Name = "txtusername"
        Me.txtusername.Size = New System.Drawing.Size(144, 20)
        Me.txtusername.TabIndex = 51
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label59.Location = New System.Drawing.Point(11, 41)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(69, 13)
        Me.Label59.TabIndex = 52
        Me.Label59.Text = "User Name"
        '
        'txtqnty
        '
        Me.txtqnty.Location = New System.Drawing.Point(272, 308)
        Me.txtqnty.Name = "txtqnty"
        Me.txtqnty.Size = New System.Drawing.Size(119, 20)
        Me.txtqnty.TabIndex = 8
        '
        'txtmaterial
        '
        Me.txtmaterial.Location = New System.Drawing.Point(11, 308)
        Me.txtmaterial.Name = "txtmaterial"
        Me.txtmaterial.Size = New System.Drawing.Size(136, 20)
        Me.txtmaterial.TabIndex = 6
        '
        'btndelete
        '
        Me.btndelete.Enabled = False
        Me.btndelete.Location = New System.Drawing.Point(10, 334)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(68, 25)
        Me.btndelete.TabIndex = 11
        Me.btndelete.Text = "&Delete"
        Me.btndelete.UseVisualStyleBackColor = True
        '
        'btnissue
        '
        Me.btnissue.Enabled = False
        Me.btnissue.Location = New System.Drawing.Point(532, 334)
        Me.btnissue.Name = "btnissue"
        Me.btnissue.Size = New System.Drawing.Size(68, 25)
        Me.btnissue.TabIndex = 12
        Me.btnissue.Text = "&Update"
        Me.btnissue.UseVisualStyleBackColor = True
        '
        'btnclose
        '
        Me.btnclose.Location = New System.Drawing.Point(618, 334)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(68, 25)
        Me.btnclose.TabIndex = 13
        Me.btnclose.Text = "&Close"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'ListView1save
        '
        Me.ListView1save.BackColor = System.Drawing.Color.Beige
        Me.ListView1save.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListView1save.FullRowSelect = True
        Me.ListView1save.GridLines = True
        Me.ListView1save.Location = New System.Drawing.Point(10, 36)
        Me.ListView1save.Name = "ListView1save"
        Me.ListView1save.Size = New System.Drawing.Size(677, 266)
        Me.ListView1save.TabIndex = 51
        Me.ListView1save.UseCompatibleStateImageBehavior = False
        Me.ListView1save.View = System.Windows.Forms.View.Details
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.head1
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(699, 34)
        Me.Panel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(699, 34)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Edit Credit Materials"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Edit_Credit_Mat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(699, 400)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Edit_Credit_Mat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit_Credit_Mat"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtsubmat As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbchn As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmbslip As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmbid As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtremarks As System.Windows.Forms.TextBox
    Friend WithEvents txtdate As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtqnty As System.Windows.Forms.TextBox
    Friend WithEvents txtmaterial As System.Windows.Forms.TextBox
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents btnissue As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents ListView1save As System.Windows.Forms.ListView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents txtpassword As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents txtusername As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
