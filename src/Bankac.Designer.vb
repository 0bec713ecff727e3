<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Bankac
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
        Me.Button1 = New System.Windows.Forms.Button
        Me.dc = New System.Windows.Forms.ComboBox
        Me.amt = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.par = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.dt = New System.Windows.Forms.MaskedTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.blr = New System.Windows.Forms.Label
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.det = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.adr = New System.Windows.Forms.Label
        Me.bnm = New System.Windows.Forms.Label
        Me.acn = New System.Windows.Forms.Label
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(684, 548)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(81, 31)
        Me.Button1.TabIndex = 29
        Me.Button1.Text = "Back"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'dc
        '
        Me.dc.BackColor = System.Drawing.SystemColors.Window
        Me.dc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.dc.FormattingEnabled = True
        Me.dc.Items.AddRange(New Object() {"Dr. ", "Cr."})
        Me.dc.Location = New System.Drawing.Point(513, 520)
        Me.dc.Name = "dc"
        Me.dc.Size = New System.Drawing.Size(53, 21)
        Me.dc.TabIndex = 28
        Me.dc.Text = "Dr."
        '
        'amt
        '
        Me.amt.BackColor = System.Drawing.SystemColors.Window
        Me.amt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.amt.Location = New System.Drawing.Point(669, 517)
        Me.amt.Name = "amt"
        Me.amt.Size = New System.Drawing.Size(97, 20)
        Me.amt.TabIndex = 27
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(572, 520)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 17)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "Amount (Rs.)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'par
        '
        Me.par.BackColor = System.Drawing.SystemColors.Window
        Me.par.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.par.Location = New System.Drawing.Point(319, 520)
        Me.par.Name = "par"
        Me.par.Size = New System.Drawing.Size(179, 20)
        Me.par.TabIndex = 25
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(238, 520)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 17)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Particulars"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dt
        '
        Me.dt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt.Location = New System.Drawing.Point(605, 41)
        Me.dt.Mask = "00/00/0000"
        Me.dt.Name = "dt"
        Me.dt.Size = New System.Drawing.Size(85, 23)
        Me.dt.TabIndex = 23
        Me.dt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.dt.ValidatingType = GetType(Date)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(561, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 17)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Date"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(271, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(182, 31)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Bank A/C Info"
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Balance Rs."
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 119
        '
        'blr
        '
        Me.blr.AutoSize = True
        Me.blr.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.blr.ForeColor = System.Drawing.Color.MidnightBlue
        Me.blr.Location = New System.Drawing.Point(160, 552)
        Me.blr.Name = "blr"
        Me.blr.Size = New System.Drawing.Size(144, 22)
        Me.blr.TabIndex = 30
        Me.blr.Text = "Balance (Rs.) :"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Cr. Rs."
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 103
        '
        'det
        '
        Me.det.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.det.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.det.FullRowSelect = True
        Me.det.GridLines = True
        Me.det.Location = New System.Drawing.Point(32, 115)
        Me.det.MultiSelect = False
        Me.det.Name = "det"
        Me.det.Size = New System.Drawing.Size(733, 382)
        Me.det.TabIndex = 21
        Me.det.UseCompatibleStateImageBehavior = False
        Me.det.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Date"
        Me.ColumnHeader1.Width = 100
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Particulars"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 221
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Dr. Rs."
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 124
        '
        'adr
        '
        Me.adr.AutoSize = True
        Me.adr.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.adr.Location = New System.Drawing.Point(527, 77)
        Me.adr.Name = "adr"
        Me.adr.Size = New System.Drawing.Size(97, 17)
        Me.adr.TabIndex = 20
        Me.adr.Text = "Address : -----"
        '
        'bnm
        '
        Me.bnm.AutoSize = True
        Me.bnm.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnm.Location = New System.Drawing.Point(39, 77)
        Me.bnm.Name = "bnm"
        Me.bnm.Size = New System.Drawing.Size(77, 17)
        Me.bnm.TabIndex = 18
        Me.bnm.Text = "Bank : -----"
        '
        'acn
        '
        Me.acn.AutoSize = True
        Me.acn.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.acn.Location = New System.Drawing.Point(274, 77)
        Me.acn.Name = "acn"
        Me.acn.Size = New System.Drawing.Size(93, 17)
        Me.acn.TabIndex = 19
        Me.acn.Text = "A/C No. : -----"
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Dr/Cr"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(98, 517)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(134, 20)
        Me.TextBox1.TabIndex = 32
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(29, 520)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 17)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Cheqe No"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(582, 548)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(81, 31)
        Me.Button2.TabIndex = 33
        Me.Button2.Text = "Add"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Bankac
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Cornsilk
        Me.ClientSize = New System.Drawing.Size(801, 589)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.dc)
        Me.Controls.Add(Me.amt)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.par)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.dt)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.blr)
        Me.Controls.Add(Me.det)
        Me.Controls.Add(Me.adr)
        Me.Controls.Add(Me.acn)
        Me.Controls.Add(Me.bnm)
        Me.Name = "Bankac"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bankac"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents dc As System.Windows.Forms.ComboBox
    Friend WithEvents amt As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents par As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dt As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents blr As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents det As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents adr As System.Windows.Forms.Label
    Friend WithEvents bnm As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents acn As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
