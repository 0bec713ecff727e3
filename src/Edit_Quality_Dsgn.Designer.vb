<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Edit_Quality_Dsgn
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbtable = New System.Windows.Forms.ComboBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btnupdate = New System.Windows.Forms.Button()
        Me.btndelete = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnback = New System.Windows.Forms.Button()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtusername = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtpassword = New System.Windows.Forms.TextBox()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Panel14.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!)
        Me.Label1.Size = New System.Drawing.Size(360, 36)
        Me.Label1.Text = "Create Master"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbtable
        '
        Me.cmbtable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtable.Items.AddRange(New Object() {"quality", "design"})
        Me.cmbtable.Location = New System.Drawing.Point(12, 45)
        Me.cmbtable.Name = "cmbtable"
        Me.cmbtable.Size = New System.Drawing.Size(336, 21)
        Me.cmbtable.TabIndex = 0
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(12, 72)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(336, 250)
        Me.ListView1.TabIndex = 1
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 310
        '
        'txtname
        '
        Me.txtname.Location = New System.Drawing.Point(12, 330)
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(336, 20)
        Me.txtname.TabIndex = 2
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(12, 360)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(62, 28)
        Me.btnsave.TabIndex = 3
        Me.btnsave.Text = "C&reate"
        '
        'btnupdate
        '
        Me.btnupdate.Enabled = False
        Me.btnupdate.Location = New System.Drawing.Point(80, 360)
        Me.btnupdate.Name = "btnupdate"
        Me.btnupdate.Size = New System.Drawing.Size(62, 28)
        Me.btnupdate.TabIndex = 4
        Me.btnupdate.Text = "&Update"
        '
        'btndelete
        '
        Me.btndelete.Enabled = False
        Me.btndelete.Location = New System.Drawing.Point(148, 360)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(62, 28)
        Me.btndelete.TabIndex = 5
        Me.btndelete.Text = "&Delete"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(216, 360)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(62, 28)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "&Modify"
        '
        'btnback
        '
        Me.btnback.Location = New System.Drawing.Point(286, 360)
        Me.btnback.Name = "btnback"
        Me.btnback.Size = New System.Drawing.Size(62, 28)
        Me.btnback.TabIndex = 7
        Me.btnback.Text = "&Close"
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Label59)
        Me.Panel14.Controls.Add(Me.txtusername)
        Me.Panel14.Controls.Add(Me.Label60)
        Me.Panel14.Controls.Add(Me.txtpassword)
        Me.Panel14.Controls.Add(Me.Button17)
        Me.Panel14.Controls.Add(Me.Button18)
        Me.Panel14.Location = New System.Drawing.Point(55, 120)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(251, 100)
        Me.Panel14.TabIndex = 8
        Me.Panel14.Visible = False
        Me.Label59.Location = New System.Drawing.Point(8, 12)
        Me.Label59.Size = New System.Drawing.Size(70, 13)
        Me.Label59.Text = "User Name"
        Me.txtusername.Location = New System.Drawing.Point(83, 10)
        Me.txtusername.Name = "txtusername"
        Me.txtusername.Size = New System.Drawing.Size(144, 20)
        Me.txtusername.TabIndex = 0
        Me.Label60.Location = New System.Drawing.Point(8, 40)
        Me.Label60.Size = New System.Drawing.Size(70, 13)
        Me.Label60.Text = "Password"
        Me.txtpassword.Location = New System.Drawing.Point(83, 38)
        Me.txtpassword.Name = "txtpassword"
        Me.txtpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpassword.Size = New System.Drawing.Size(144, 20)
        Me.txtpassword.TabIndex = 1
        Me.Button17.Location = New System.Drawing.Point(83, 66)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(60, 23)
        Me.Button17.TabIndex = 2
        Me.Button17.Text = "LogIn"
        Me.Button18.Location = New System.Drawing.Point(160, 66)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(60, 23)
        Me.Button18.TabIndex = 3
        Me.Button18.Text = "Cancel"
        '
        'Edit_Quality_Dsgn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PeachPuff
        Me.ClientSize = New System.Drawing.Size(360, 400)
        Me.Controls.Add(Me.Panel14)
        Me.Controls.Add(Me.cmbtable)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.txtname)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.btnupdate)
        Me.Controls.Add(Me.btndelete)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnback)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.Name = "Edit_Quality_Dsgn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create Master"
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbtable As System.Windows.Forms.ComboBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnupdate As System.Windows.Forms.Button
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnback As System.Windows.Forms.Button
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents txtusername As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents txtpassword As System.Windows.Forms.TextBox
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
End Class
