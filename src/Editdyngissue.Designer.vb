<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Editdyngissue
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
        Me.cmbgpno = New System.Windows.Forms.ComboBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtqnty = New System.Windows.Forms.TextBox
        Me.btnupdate = New System.Windows.Forms.Button
        Me.btndelete = New System.Windows.Forms.Button
        Me.btnclose = New System.Windows.Forms.Button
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
        Me.Label1.Text = "G.P. No"
        Me.cmbgpno.Location = New System.Drawing.Point(245, 12)
        Me.cmbgpno.Name = "cmbgpno"
        Me.cmbgpno.Size = New System.Drawing.Size(150, 21)
        Me.ListView1.Location = New System.Drawing.Point(12, 45)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(600, 200)
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Columns.Add("Name", 120)
        Me.ListView1.Columns.Add("Date", 80)
        Me.ListView1.Columns.Add("Item", 110)
        Me.ListView1.Columns.Add("Colour", 100)
        Me.ListView1.Columns.Add("Quantity", 80)
        Me.ListView1.Columns.Add("Address", 90)
        Me.Label2.Location = New System.Drawing.Point(12, 258)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.Text = "Quantity"
        Me.txtqnty.Location = New System.Drawing.Point(80, 255)
        Me.txtqnty.Name = "txtqnty"
        Me.txtqnty.Size = New System.Drawing.Size(100, 20)
        Me.btnupdate.Location = New System.Drawing.Point(200, 252)
        Me.btnupdate.Name = "btnupdate"
        Me.btnupdate.Size = New System.Drawing.Size(90, 28)
        Me.btnupdate.Text = "&Update"
        Me.btndelete.Location = New System.Drawing.Point(300, 252)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(90, 28)
        Me.btndelete.Text = "&Delete"
        Me.btnclose.Location = New System.Drawing.Point(520, 252)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(90, 28)
        Me.btnclose.Text = "&Close"
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.btndelete)
        Me.Controls.Add(Me.btnupdate)
        Me.Controls.Add(Me.txtqnty)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.cmbgpno)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.RadioButton2)
        Me.ClientSize = New System.Drawing.Size(625, 295)
        Me.Name = "Editdyngissue"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Twisting / Dyeing Issue"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbgpno As System.Windows.Forms.ComboBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtqnty As System.Windows.Forms.TextBox
    Friend WithEvents btnupdate As System.Windows.Forms.Button
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
