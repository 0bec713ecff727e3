<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class issuerawmatfordyng
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbdyer = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtchno = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtpchno = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbmaterial = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtqnty = New System.Windows.Forms.TextBox
        Me.btnsave = New System.Windows.Forms.Button
        Me.btnclose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 20)
        Me.Label1.Text = "Dyer"
        Me.cmbdyer.Location = New System.Drawing.Point(90, 12)
        Me.cmbdyer.Name = "cmbdyer"
        Me.cmbdyer.Size = New System.Drawing.Size(160, 21)
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 20)
        Me.Label2.Text = "Challan No"
        Me.txtchno.Location = New System.Drawing.Point(90, 42)
        Me.txtchno.Name = "txtchno"
        Me.txtchno.Size = New System.Drawing.Size(160, 20)
        Me.Label3.Location = New System.Drawing.Point(12, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 20)
        Me.Label3.Text = "P.Ch.No"
        Me.txtpchno.Location = New System.Drawing.Point(90, 72)
        Me.txtpchno.Name = "txtpchno"
        Me.txtpchno.Size = New System.Drawing.Size(160, 20)
        Me.Label4.Location = New System.Drawing.Point(12, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 20)
        Me.Label4.Text = "Material"
        Me.cmbmaterial.Location = New System.Drawing.Point(90, 102)
        Me.cmbmaterial.Name = "cmbmaterial"
        Me.cmbmaterial.Size = New System.Drawing.Size(160, 21)
        Me.Label5.Location = New System.Drawing.Point(12, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 20)
        Me.Label5.Text = "Quantity"
        Me.txtqnty.Location = New System.Drawing.Point(90, 132)
        Me.txtqnty.Name = "txtqnty"
        Me.txtqnty.Size = New System.Drawing.Size(160, 20)
        Me.btnsave.Location = New System.Drawing.Point(90, 170)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(75, 28)
        Me.btnsave.Text = "&Save"
        Me.btnclose.Location = New System.Drawing.Point(175, 170)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(75, 28)
        Me.btnclose.Text = "&Close"
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.txtqnty)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbmaterial)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtpchno)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtchno)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbdyer)
        Me.Controls.Add(Me.Label1)
        Me.ClientSize = New System.Drawing.Size(270, 215)
        Me.Name = "issuerawmatfordyng"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Raw Material Issue for Dyeing"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbdyer As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtchno As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtpchno As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbmaterial As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtqnty As System.Windows.Forms.TextBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
