<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class orderdetailbuyer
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
        Me.cmbbuyer = New System.Windows.Forms.ComboBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnPclose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!)
        Me.Label1.Size = New System.Drawing.Size(560, 36)
        Me.Label1.Text = "Order Details By Buyer"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbbuyer
        '
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.Text = "Buyer Code"
        Me.cmbbuyer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbuyer.Location = New System.Drawing.Point(100, 45)
        Me.cmbbuyer.Name = "cmbbuyer"
        Me.cmbbuyer.Size = New System.Drawing.Size(180, 21)
        Me.cmbbuyer.TabIndex = 0
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(12, 75)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(536, 280)
        Me.ListView1.TabIndex = 1
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ColumnHeader1.Text = "Order Sheet No."
        Me.ColumnHeader1.Width = 110
        Me.ColumnHeader2.Text = "Date"
        Me.ColumnHeader2.Width = 100
        Me.ColumnHeader3.Text = "Tot Qnty."
        Me.ColumnHeader3.Width = 100
        Me.ColumnHeader4.Text = "Issued Qnty."
        Me.ColumnHeader4.Width = 100
        Me.ColumnHeader5.Text = "Received Qnty."
        Me.ColumnHeader5.Width = 100
        '
        'btnPclose
        '
        Me.btnPclose.Location = New System.Drawing.Point(470, 365)
        Me.btnPclose.Name = "btnPclose"
        Me.btnPclose.Size = New System.Drawing.Size(78, 25)
        Me.btnPclose.TabIndex = 2
        Me.btnPclose.Text = "Close"
        '
        'orderdetailbuyer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PeachPuff
        Me.ClientSize = New System.Drawing.Size(560, 400)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label2, Me.cmbbuyer, Me.ListView1, Me.btnPclose, Me.Label1})
        Me.MaximizeBox = False
        Me.Name = "orderdetailbuyer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Order Details By Buyer"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbbuyer As System.Windows.Forms.ComboBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnPclose As System.Windows.Forms.Button
End Class
