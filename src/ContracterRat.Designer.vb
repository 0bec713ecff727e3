<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ContracterRat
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
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtcommission = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtdesign = New System.Windows.Forms.ComboBox()
        Me.txtquality = New System.Windows.Forms.ComboBox()
        Me.cmbratein = New System.Windows.Forms.ComboBox()
        Me.txtrate = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtcid = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.SystemColors.Info
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader1})
        Me.ListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(-1, 97)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(680, 578)
        Me.ListView1.TabIndex = 3
        Me.ListView1.Tag = ""
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Rate Type"
        Me.ColumnHeader2.Width = 81
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Quality"
        Me.ColumnHeader3.Width = 173
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Design"
        Me.ColumnHeader4.Width = 160
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Rate"
        Me.ColumnHeader5.Width = 87
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Rate in"
        Me.ColumnHeader6.Width = 77
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Commission"
        Me.ColumnHeader1.Width = 123
        '
        'txtcommission
        '
        Me.txtcommission.Location = New System.Drawing.Point(392, 56)
        Me.txtcommission.Name = "txtcommission"
        Me.txtcommission.Size = New System.Drawing.Size(58, 20)
        Me.txtcommission.TabIndex = 84
        Me.txtcommission.Text = "0"
        Me.txtcommission.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label6.Location = New System.Drawing.Point(320, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 13)
        Me.Label6.TabIndex = 91
        Me.Label6.Text = "Commission"
        '
        'txtdesign
        '
        Me.txtdesign.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtdesign.FormattingEnabled = True
        Me.txtdesign.Location = New System.Drawing.Point(310, 18)
        Me.txtdesign.Name = "txtdesign"
        Me.txtdesign.Size = New System.Drawing.Size(140, 21)
        Me.txtdesign.TabIndex = 81
        '
        'txtquality
        '
        Me.txtquality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtquality.FormattingEnabled = True
        Me.txtquality.Location = New System.Drawing.Point(80, 18)
        Me.txtquality.Name = "txtquality"
        Me.txtquality.Size = New System.Drawing.Size(174, 21)
        Me.txtquality.TabIndex = 80
        '
        'cmbratein
        '
        Me.cmbratein.FormattingEnabled = True
        Me.cmbratein.Items.AddRange(New Object() {"Sq.Meter", "Sq.Feet", "Sq.Yard", "Par Pcs."})
        Me.cmbratein.Location = New System.Drawing.Point(560, 18)
        Me.cmbratein.Name = "cmbratein"
        Me.cmbratein.Size = New System.Drawing.Size(73, 21)
        Me.cmbratein.TabIndex = 83
        Me.cmbratein.Text = "Sq.Yard"
        '
        'txtrate
        '
        Me.txtrate.Location = New System.Drawing.Point(225, 57)
        Me.txtrate.Name = "txtrate"
        Me.txtrate.Size = New System.Drawing.Size(89, 20)
        Me.txtrate.TabIndex = 82
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label20.Location = New System.Drawing.Point(506, 21)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(48, 13)
        Me.Label20.TabIndex = 90
        Me.Label20.Text = "Rate in"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label19.Location = New System.Drawing.Point(26, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(46, 13)
        Me.Label19.TabIndex = 87
        Me.Label19.Text = "Quality"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label17.Location = New System.Drawing.Point(258, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(46, 13)
        Me.Label17.TabIndex = 88
        Me.Label17.Text = "Design"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label14.Location = New System.Drawing.Point(185, 59)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(34, 13)
        Me.Label14.TabIndex = 89
        Me.Label14.Text = "Rate"
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(509, 53)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(68, 26)
        Me.btnsave.TabIndex = 92
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btnclose
        '
        Me.btnclose.Location = New System.Drawing.Point(599, 53)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(68, 26)
        Me.btnclose.TabIndex = 93
        Me.btnclose.Text = "Close"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label9.Location = New System.Drawing.Point(8, 59)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 13)
        Me.Label9.TabIndex = 95
        Me.Label9.Text = "Rate Type"
        '
        'txtcid
        '
        Me.txtcid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtcid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcid.FormattingEnabled = True
        Me.txtcid.Items.AddRange(New Object() {"GRADE (A)", "GRADE (B)", "GRADE (C)", "GRADE (D)", "GRADE (E)", "GRADE (F)", "GRADE (G)", "GRADE (H)", "GRADE (I)", "GRADE (J)"})
        Me.txtcid.Location = New System.Drawing.Point(80, 56)
        Me.txtcid.Name = "txtcid"
        Me.txtcid.Size = New System.Drawing.Size(98, 21)
        Me.txtcid.TabIndex = 96
        '
        'ContracterRat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Cornsilk
        Me.ClientSize = New System.Drawing.Size(679, 676)
        Me.Controls.Add(Me.txtcid)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.txtcommission)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtdesign)
        Me.Controls.Add(Me.txtquality)
        Me.Controls.Add(Me.cmbratein)
        Me.Controls.Add(Me.txtrate)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.ListView1)
        Me.Name = "ContracterRat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Weaving Rate"
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtcommission As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtdesign As System.Windows.Forms.ComboBox
    Friend WithEvents txtquality As System.Windows.Forms.ComboBox
    Friend WithEvents cmbratein As System.Windows.Forms.ComboBox
    Friend WithEvents txtrate As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtcid As System.Windows.Forms.ComboBox
End Class
