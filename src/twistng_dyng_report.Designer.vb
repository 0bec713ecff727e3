<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class twistng_dyng_report
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbdyer = New System.Windows.Forms.ComboBox
        Me.btnshow = New System.Windows.Forms.Button
        Me.btnprint = New System.Windows.Forms.Button
        Me.btnclose = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.SuspendLayout()
        Me.RadioButton2.Location = New System.Drawing.Point(12, 12)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton2.Text = "Twisting"
        Me.RadioButton2.Checked = True
        Me.RadioButton2.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(100, 12)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton1.Text = "Dyeing"
        Me.RadioButton1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(190, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 20)
        Me.Label1.Text = "Dyer"
        Me.cmbdyer.Location = New System.Drawing.Point(245, 12)
        Me.cmbdyer.Name = "cmbdyer"
        Me.cmbdyer.Size = New System.Drawing.Size(160, 21)
        Me.btnshow.Location = New System.Drawing.Point(415, 10)
        Me.btnshow.Name = "btnshow"
        Me.btnshow.Size = New System.Drawing.Size(80, 25)
        Me.btnshow.Text = "&Show"
        Me.btnprint.Location = New System.Drawing.Point(505, 10)
        Me.btnprint.Name = "btnprint"
        Me.btnprint.Size = New System.Drawing.Size(80, 25)
        Me.btnprint.Text = "&Print"
        Me.btnclose.Location = New System.Drawing.Point(595, 10)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(80, 25)
        Me.btnclose.Text = "&Close"
        Me.ListView1.Location = New System.Drawing.Point(12, 45)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(760, 400)
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Columns.Add("Dyer", 130)
        Me.ListView1.Columns.Add("G.P. No", 70)
        Me.ListView1.Columns.Add("Date", 80)
        Me.ListView1.Columns.Add("Item", 120)
        Me.ListView1.Columns.Add("Colour", 100)
        Me.ListView1.Columns.Add("Issued", 80)
        Me.ListView1.Columns.Add("Received", 80)
        Me.ListView1.Columns.Add("Balance", 80)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.btnprint)
        Me.Controls.Add(Me.btnshow)
        Me.Controls.Add(Me.cmbdyer)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.RadioButton2)
        Me.ClientSize = New System.Drawing.Size(785, 460)
        Me.Name = "twistng_dyng_report"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Twisting / Dyeing Report"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbdyer As System.Windows.Forms.ComboBox
    Friend WithEvents btnshow As System.Windows.Forms.Button
    Friend WithEvents btnprint As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
End Class
