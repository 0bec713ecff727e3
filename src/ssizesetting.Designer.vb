<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ssizesetting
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbsize = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtmsize = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtfsize = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtysize = New System.Windows.Forms.TextBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btndelete = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!)
        Me.Label1.Size = New System.Drawing.Size(400, 36)
        Me.Label1.Text = "Size Scale"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Size
        '
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.Text = "Size"
        Me.cmbsize.Location = New System.Drawing.Point(100, 45)
        Me.cmbsize.Name = "cmbsize"
        Me.cmbsize.Size = New System.Drawing.Size(150, 21)
        Me.cmbsize.TabIndex = 0
        Me.Label3.Location = New System.Drawing.Point(12, 76)
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.Text = "Meter Size"
        Me.txtmsize.Location = New System.Drawing.Point(100, 73)
        Me.txtmsize.Name = "txtmsize"
        Me.txtmsize.Size = New System.Drawing.Size(150, 20)
        Me.txtmsize.TabIndex = 1
        Me.Label4.Location = New System.Drawing.Point(12, 102)
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.Text = "Feet Size"
        Me.txtfsize.Location = New System.Drawing.Point(100, 99)
        Me.txtfsize.Name = "txtfsize"
        Me.txtfsize.Size = New System.Drawing.Size(150, 20)
        Me.txtfsize.TabIndex = 2
        Me.Label5.Location = New System.Drawing.Point(12, 128)
        Me.Label5.Size = New System.Drawing.Size(80, 13)
        Me.Label5.Text = "Yard Size"
        Me.txtysize.Location = New System.Drawing.Point(100, 125)
        Me.txtysize.Name = "txtysize"
        Me.txtysize.Size = New System.Drawing.Size(150, 20)
        Me.txtysize.TabIndex = 3
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(12, 155)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(376, 200)
        Me.ListView1.TabIndex = 4
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ColumnHeader1.Text = "Meter Size"
        Me.ColumnHeader1.Width = 120
        Me.ColumnHeader2.Text = "Feet Size"
        Me.ColumnHeader2.Width = 120
        Me.ColumnHeader3.Text = "Yard Size"
        Me.ColumnHeader3.Width = 120
        '
        'Buttons
        '
        Me.btnsave.Location = New System.Drawing.Point(150, 365)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(75, 28)
        Me.btnsave.TabIndex = 5
        Me.btnsave.Text = "&Save"
        Me.btndelete.Location = New System.Drawing.Point(231, 365)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(75, 28)
        Me.btndelete.TabIndex = 6
        Me.btndelete.Text = "&Delete"
        Me.btnclose.Location = New System.Drawing.Point(313, 365)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(75, 28)
        Me.btnclose.TabIndex = 7
        Me.btnclose.Text = "&Close"
        '
        'ssizesetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PeachPuff
        Me.ClientSize = New System.Drawing.Size(400, 405)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label2, Me.cmbsize, Me.Label3, Me.txtmsize, Me.Label4, Me.txtfsize, Me.Label5, Me.txtysize, Me.ListView1, Me.btnsave, Me.btndelete, Me.btnclose, Me.Label1})
        Me.MaximizeBox = False
        Me.Name = "ssizesetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Size Scale"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbsize As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtmsize As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtfsize As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtysize As System.Windows.Forms.TextBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
