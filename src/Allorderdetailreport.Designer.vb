<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Allorderdetailreport
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.btnclose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Size = New System.Drawing.Size(760, 40)
        Me.ListView1.Location = New System.Drawing.Point(12, 52)
        Me.ListView1.Size = New System.Drawing.Size(760, 350)
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.btnclose.Location = New System.Drawing.Point(697, 410)
        Me.btnclose.Text = "&Close"
        Me.ClientSize = New System.Drawing.Size(784, 442)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.ListView1, Me.btnclose})
        Me.Text = "Order Detail"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
