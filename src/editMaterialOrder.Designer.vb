<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class editMaterialOrder
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbordno = New System.Windows.Forms.ComboBox
        Me.btndeleteall = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtlotno = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtqnty = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtrate = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtdeldate = New System.Windows.Forms.TextBox
        Me.btnupdate = New System.Windows.Forms.Button
        Me.btndelete = New System.Windows.Forms.Button
        Me.btnclose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 20)
        Me.Label1.Text = "Order No"
        Me.cmbordno.Location = New System.Drawing.Point(90, 12)
        Me.cmbordno.Name = "cmbordno"
        Me.cmbordno.Size = New System.Drawing.Size(150, 21)
        Me.btndeleteall.Location = New System.Drawing.Point(260, 10)
        Me.btndeleteall.Name = "btndeleteall"
        Me.btndeleteall.Size = New System.Drawing.Size(100, 25)
        Me.btndeleteall.Text = "Delete &Order"
        Me.ListView1.Location = New System.Drawing.Point(12, 45)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(600, 200)
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Columns.Add("Material", 120)
        Me.ListView1.Columns.Add("Sub Material", 120)
        Me.ListView1.Columns.Add("Lot No", 80)
        Me.ListView1.Columns.Add("Quantity", 80)
        Me.ListView1.Columns.Add("Rate", 70)
        Me.ListView1.Columns.Add("Del. Date", 90)
        Me.Label2.Location = New System.Drawing.Point(12, 258)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.Text = "Lot No"
        Me.txtlotno.Location = New System.Drawing.Point(80, 255)
        Me.txtlotno.Name = "txtlotno"
        Me.txtlotno.Size = New System.Drawing.Size(120, 20)
        Me.Label3.Location = New System.Drawing.Point(210, 258)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 20)
        Me.Label3.Text = "Quantity"
        Me.txtqnty.Location = New System.Drawing.Point(275, 255)
        Me.txtqnty.Name = "txtqnty"
        Me.txtqnty.Size = New System.Drawing.Size(120, 20)
        Me.Label4.Location = New System.Drawing.Point(410, 258)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 20)
        Me.Label4.Text = "Rate"
        Me.txtrate.Location = New System.Drawing.Point(470, 255)
        Me.txtrate.Name = "txtrate"
        Me.txtrate.Size = New System.Drawing.Size(120, 20)
        Me.Label5.Location = New System.Drawing.Point(12, 288)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 20)
        Me.Label5.Text = "Del. Date"
        Me.txtdeldate.Location = New System.Drawing.Point(80, 285)
        Me.txtdeldate.Name = "txtdeldate"
        Me.txtdeldate.Size = New System.Drawing.Size(120, 20)
        Me.btnupdate.Location = New System.Drawing.Point(80, 320)
        Me.btnupdate.Name = "btnupdate"
        Me.btnupdate.Size = New System.Drawing.Size(90, 28)
        Me.btnupdate.Text = "&Update"
        Me.btndelete.Location = New System.Drawing.Point(180, 320)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(90, 28)
        Me.btndelete.Text = "&Delete"
        Me.btnclose.Location = New System.Drawing.Point(500, 320)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(90, 28)
        Me.btnclose.Text = "&Close"
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.btndelete)
        Me.Controls.Add(Me.btnupdate)
        Me.Controls.Add(Me.txtdeldate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtrate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtqnty)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtlotno)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.btndeleteall)
        Me.Controls.Add(Me.cmbordno)
        Me.Controls.Add(Me.Label1)
        Me.ClientSize = New System.Drawing.Size(625, 360)
        Me.Name = "editMaterialOrder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Material Order"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbordno As System.Windows.Forms.ComboBox
    Friend WithEvents btndeleteall As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtlotno As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtqnty As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtrate As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtdeldate As System.Windows.Forms.TextBox
    Friend WithEvents btnupdate As System.Windows.Forms.Button
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
