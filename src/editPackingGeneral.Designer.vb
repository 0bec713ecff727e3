<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class editPackingGeneral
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
        Me.txtOrderSheetNo = New System.Windows.Forms.TextBox()
        Me.btndelete = New System.Windows.Forms.Button()
        Me.btnupdate = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.txtInvoiceNo = New System.Windows.Forms.TextBox()
        Me.txtEURO = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFOB = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtCreateP = New System.Windows.Forms.TextBox()
        Me.listviewGeneral = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmbPackingListNo = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtOrderDate = New System.Windows.Forms.TextBox()
        Me.txtPackingDate = New System.Windows.Forms.TextBox()
        Me.txtLengthType = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtcurrat = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtOrderSheetNo
        '
        Me.txtOrderSheetNo.Location = New System.Drawing.Point(102, 316)
        Me.txtOrderSheetNo.Name = "txtOrderSheetNo"
        Me.txtOrderSheetNo.Size = New System.Drawing.Size(96, 20)
        Me.txtOrderSheetNo.TabIndex = 4
        '
        'btndelete
        '
        Me.btndelete.Location = New System.Drawing.Point(516, 343)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(68, 26)
        Me.btndelete.TabIndex = 11
        Me.btndelete.Text = "&Delete"
        Me.btndelete.UseVisualStyleBackColor = True
        '
        'btnupdate
        '
        Me.btnupdate.Location = New System.Drawing.Point(590, 343)
        Me.btnupdate.Name = "btnupdate"
        Me.btnupdate.Size = New System.Drawing.Size(68, 26)
        Me.btnupdate.TabIndex = 12
        Me.btnupdate.Text = "&Update"
        Me.btnupdate.UseVisualStyleBackColor = True
        '
        'btnclose
        '
        Me.btnclose.Location = New System.Drawing.Point(661, 343)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(68, 26)
        Me.btnclose.TabIndex = 13
        Me.btnclose.Text = "&Close"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'txtInvoiceNo
        '
        Me.txtInvoiceNo.Location = New System.Drawing.Point(15, 316)
        Me.txtInvoiceNo.Name = "txtInvoiceNo"
        Me.txtInvoiceNo.Size = New System.Drawing.Size(81, 20)
        Me.txtInvoiceNo.TabIndex = 3
        '
        'txtEURO
        '
        Me.txtEURO.Location = New System.Drawing.Point(634, 316)
        Me.txtEURO.Name = "txtEURO"
        Me.txtEURO.Size = New System.Drawing.Size(74, 20)
        Me.txtEURO.TabIndex = 210
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(640, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(68, 21)
        Me.Button1.TabIndex = 206
        Me.Button1.Text = "Show"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(860, 32)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Packing General Edit"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFOB
        '
        Me.txtFOB.Location = New System.Drawing.Point(542, 316)
        Me.txtFOB.Name = "txtFOB"
        Me.txtFOB.Size = New System.Drawing.Size(86, 20)
        Me.txtFOB.TabIndex = 209
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.head1
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(860, 32)
        Me.Panel1.TabIndex = 6
        '
        'txtCreateP
        '
        Me.txtCreateP.Location = New System.Drawing.Point(714, 316)
        Me.txtCreateP.Name = "txtCreateP"
        Me.txtCreateP.Size = New System.Drawing.Size(66, 20)
        Me.txtCreateP.TabIndex = 205
        '
        'listviewGeneral
        '
        Me.listviewGeneral.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader3})
        Me.listviewGeneral.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listviewGeneral.FullRowSelect = True
        Me.listviewGeneral.GridLines = True
        Me.listviewGeneral.Location = New System.Drawing.Point(6, 39)
        Me.listviewGeneral.MultiSelect = False
        Me.listviewGeneral.Name = "listviewGeneral"
        Me.listviewGeneral.Size = New System.Drawing.Size(843, 271)
        Me.listviewGeneral.TabIndex = 186
        Me.listviewGeneral.UseCompatibleStateImageBehavior = False
        Me.listviewGeneral.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Invoice No"
        Me.ColumnHeader1.Width = 86
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "OrderSheet No"
        Me.ColumnHeader2.Width = 105
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Packing Date"
        Me.ColumnHeader8.Width = 103
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Order Date"
        Me.ColumnHeader9.Width = 114
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Length Type"
        Me.ColumnHeader10.Width = 109
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "FOB"
        Me.ColumnHeader11.Width = 97
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "EURO"
        Me.ColumnHeader12.Width = 82
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Create P"
        Me.ColumnHeader13.Width = 71
        '
        'cmbPackingListNo
        '
        Me.cmbPackingListNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbPackingListNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbPackingListNo.FormattingEnabled = True
        Me.cmbPackingListNo.Location = New System.Drawing.Point(110, 12)
        Me.cmbPackingListNo.Name = "cmbPackingListNo"
        Me.cmbPackingListNo.Size = New System.Drawing.Size(121, 21)
        Me.cmbPackingListNo.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Silver
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtcurrat)
        Me.Panel2.Controls.Add(Me.txtOrderDate)
        Me.Panel2.Controls.Add(Me.txtPackingDate)
        Me.Panel2.Controls.Add(Me.txtLengthType)
        Me.Panel2.Controls.Add(Me.txtEURO)
        Me.Panel2.Controls.Add(Me.txtFOB)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.txtCreateP)
        Me.Panel2.Controls.Add(Me.txtOrderSheetNo)
        Me.Panel2.Controls.Add(Me.btndelete)
        Me.Panel2.Controls.Add(Me.btnupdate)
        Me.Panel2.Controls.Add(Me.btnclose)
        Me.Panel2.Controls.Add(Me.txtInvoiceNo)
        Me.Panel2.Controls.Add(Me.listviewGeneral)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.cmbPackingListNo)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 32)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(860, 390)
        Me.Panel2.TabIndex = 5
        '
        'txtOrderDate
        '
        Me.txtOrderDate.Location = New System.Drawing.Point(321, 316)
        Me.txtOrderDate.Name = "txtOrderDate"
        Me.txtOrderDate.Size = New System.Drawing.Size(86, 20)
        Me.txtOrderDate.TabIndex = 213
        '
        'txtPackingDate
        '
        Me.txtPackingDate.Location = New System.Drawing.Point(214, 316)
        Me.txtPackingDate.Name = "txtPackingDate"
        Me.txtPackingDate.Size = New System.Drawing.Size(86, 20)
        Me.txtPackingDate.TabIndex = 212
        '
        'txtLengthType
        '
        Me.txtLengthType.Location = New System.Drawing.Point(430, 316)
        Me.txtLengthType.Name = "txtLengthType"
        Me.txtLengthType.Size = New System.Drawing.Size(97, 20)
        Me.txtLengthType.TabIndex = 211
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(9, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 15)
        Me.Label2.TabIndex = 171
        Me.Label2.Text = "Packing List No."
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Curc.Rate"
        Me.ColumnHeader3.Width = 73
        '
        'txtcurrat
        '
        Me.txtcurrat.Location = New System.Drawing.Point(787, 316)
        Me.txtcurrat.Name = "txtcurrat"
        Me.txtcurrat.Size = New System.Drawing.Size(54, 20)
        Me.txtcurrat.TabIndex = 214
        '
        'editPackingGeneral
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 422)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "editPackingGeneral"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "editPackingGeneral"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtOrderSheetNo As System.Windows.Forms.TextBox
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents btnupdate As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents txtInvoiceNo As System.Windows.Forms.TextBox
    Friend WithEvents txtEURO As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFOB As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtCreateP As System.Windows.Forms.TextBox
    Friend WithEvents listviewGeneral As System.Windows.Forms.ListView
    Friend WithEvents cmbPackingListNo As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtLengthType As System.Windows.Forms.TextBox
    Friend WithEvents txtOrderDate As System.Windows.Forms.TextBox
    Friend WithEvents txtPackingDate As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtcurrat As System.Windows.Forms.TextBox
End Class
