<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Gatepass
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbid = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbchallan = New System.Windows.Forms.ComboBox
        Me.btnprint = New System.Windows.Forms.Button
        Me.btnclose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 20)
        Me.Label1.Text = "Id"
        Me.cmbid.Location = New System.Drawing.Point(90, 12)
        Me.cmbid.Name = "cmbid"
        Me.cmbid.Size = New System.Drawing.Size(150, 21)
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 20)
        Me.Label2.Text = "Challan"
        Me.cmbchallan.Location = New System.Drawing.Point(90, 42)
        Me.cmbchallan.Name = "cmbchallan"
        Me.cmbchallan.Size = New System.Drawing.Size(150, 21)
        Me.btnprint.Location = New System.Drawing.Point(90, 80)
        Me.btnprint.Name = "btnprint"
        Me.btnprint.Size = New System.Drawing.Size(70, 28)
        Me.btnprint.Text = "&Print"
        Me.btnclose.Location = New System.Drawing.Point(170, 80)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(70, 28)
        Me.btnclose.Text = "&Close"
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.btnprint)
        Me.Controls.Add(Me.cmbchallan)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbid)
        Me.Controls.Add(Me.Label1)
        Me.ClientSize = New System.Drawing.Size(260, 125)
        Me.Name = "Gatepass"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gate Pass"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbid As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbchallan As System.Windows.Forms.ComboBox
    Friend WithEvents btnprint As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
