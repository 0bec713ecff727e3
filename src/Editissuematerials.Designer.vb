<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Editissuematerials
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
        Me.cmbslip = New System.Windows.Forms.ComboBox
        Me.ListView1save = New System.Windows.Forms.ListView
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtmaterial = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtsubmat = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtqnty = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtdate = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtremarks = New System.Windows.Forms.TextBox
        Me.btnissue = New System.Windows.Forms.Button
        Me.btndelete = New System.Windows.Forms.Button
        Me.btnclose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Text = "Id"
        Me.cmbid.Location = New System.Drawing.Point(80, 12)
        Me.cmbid.Name = "cmbid"
        Me.cmbid.Size = New System.Drawing.Size(150, 21)
        Me.Label2.Location = New System.Drawing.Point(250, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.Text = "Challan"
        Me.cmbslip.Location = New System.Drawing.Point(320, 12)
        Me.cmbslip.Name = "cmbslip"
        Me.cmbslip.Size = New System.Drawing.Size(150, 21)
        Me.ListView1save.Location = New System.Drawing.Point(12, 45)
        Me.ListView1save.Name = "ListView1save"
        Me.ListView1save.Size = New System.Drawing.Size(560, 200)
        Me.ListView1save.View = System.Windows.Forms.View.Details
        Me.ListView1save.FullRowSelect = True
        Me.ListView1save.Columns.Add("Material", 130)
        Me.ListView1save.Columns.Add("Sub Material", 130)
        Me.ListView1save.Columns.Add("Quantity", 80)
        Me.ListView1save.Columns.Add("Date", 90)
        Me.ListView1save.Columns.Add("Remarks", 110)
        Me.Label3.Location = New System.Drawing.Point(12, 258)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 20)
        Me.Label3.Text = "Material"
        Me.txtmaterial.Location = New System.Drawing.Point(80, 255)
        Me.txtmaterial.Name = "txtmaterial"
        Me.txtmaterial.Size = New System.Drawing.Size(150, 20)
        Me.Label4.Location = New System.Drawing.Point(250, 258)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 20)
        Me.Label4.Text = "Sub Mat."
        Me.txtsubmat.Location = New System.Drawing.Point(320, 255)
        Me.txtsubmat.Name = "txtsubmat"
        Me.txtsubmat.Size = New System.Drawing.Size(150, 20)
        Me.Label5.Location = New System.Drawing.Point(12, 288)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 20)
        Me.Label5.Text = "Quantity"
        Me.txtqnty.Location = New System.Drawing.Point(80, 285)
        Me.txtqnty.Name = "txtqnty"
        Me.txtqnty.Size = New System.Drawing.Size(150, 20)
        Me.Label6.Location = New System.Drawing.Point(250, 288)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 20)
        Me.Label6.Text = "Date"
        Me.txtdate.Location = New System.Drawing.Point(320, 285)
        Me.txtdate.Name = "txtdate"
        Me.txtdate.Size = New System.Drawing.Size(150, 20)
        Me.Label7.Location = New System.Drawing.Point(12, 318)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 20)
        Me.Label7.Text = "Remarks"
        Me.txtremarks.Location = New System.Drawing.Point(80, 315)
        Me.txtremarks.Name = "txtremarks"
        Me.txtremarks.Size = New System.Drawing.Size(390, 20)
        Me.btnissue.Location = New System.Drawing.Point(80, 350)
        Me.btnissue.Name = "btnissue"
        Me.btnissue.Size = New System.Drawing.Size(90, 28)
        Me.btnissue.Text = "&Update"
        Me.btndelete.Location = New System.Drawing.Point(180, 350)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(90, 28)
        Me.btndelete.Text = "&Delete"
        Me.btnclose.Location = New System.Drawing.Point(380, 350)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(90, 28)
        Me.btnclose.Text = "&Close"
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.btndelete)
        Me.Controls.Add(Me.btnissue)
        Me.Controls.Add(Me.txtremarks)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtdate)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtqnty)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtsubmat)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtmaterial)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ListView1save)
        Me.Controls.Add(Me.cmbslip)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbid)
        Me.Controls.Add(Me.Label1)
        Me.ClientSize = New System.Drawing.Size(590, 395)
        Me.Name = "Editissuematerials"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Issued Materials"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbid As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbslip As System.Windows.Forms.ComboBox
    Friend WithEvents ListView1save As System.Windows.Forms.ListView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtmaterial As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtsubmat As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtqnty As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtdate As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtremarks As System.Windows.Forms.TextBox
    Friend WithEvents btnissue As System.Windows.Forms.Button
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
