<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DebitCreditMaterials
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtid = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtslipno = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtosno = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbdate = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtchallan = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtgpno = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbmaterial = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbsubmat = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtqnty = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtrate = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtremarks = New System.Windows.Forms.TextBox
        Me.btnsave = New System.Windows.Forms.Button
        Me.btnclose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 20)
        Me.Label1.Text = "Weaver Id"
        Me.txtid.Location = New System.Drawing.Point(90, 12)
        Me.txtid.Name = "txtid"
        Me.txtid.Size = New System.Drawing.Size(140, 20)
        Me.Label2.Location = New System.Drawing.Point(250, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.Text = "Slip No"
        Me.txtslipno.Location = New System.Drawing.Point(320, 12)
        Me.txtslipno.Name = "txtslipno"
        Me.txtslipno.Size = New System.Drawing.Size(140, 20)
        Me.Label3.Location = New System.Drawing.Point(12, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 20)
        Me.Label3.Text = "Order No"
        Me.txtosno.Location = New System.Drawing.Point(90, 42)
        Me.txtosno.Name = "txtosno"
        Me.txtosno.Size = New System.Drawing.Size(140, 20)
        Me.Label4.Location = New System.Drawing.Point(250, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 20)
        Me.Label4.Text = "Date"
        Me.cmbdate.Location = New System.Drawing.Point(320, 42)
        Me.cmbdate.Name = "cmbdate"
        Me.cmbdate.Size = New System.Drawing.Size(140, 20)
        Me.cmbdate.CustomFormat = "dd/MM/yyyy"
        Me.cmbdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Label5.Location = New System.Drawing.Point(12, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 20)
        Me.Label5.Text = "Challan"
        Me.txtchallan.Location = New System.Drawing.Point(90, 72)
        Me.txtchallan.Name = "txtchallan"
        Me.txtchallan.Size = New System.Drawing.Size(140, 20)
        Me.Label6.Location = New System.Drawing.Point(250, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 20)
        Me.Label6.Text = "G.P. No"
        Me.txtgpno.Location = New System.Drawing.Point(320, 72)
        Me.txtgpno.Name = "txtgpno"
        Me.txtgpno.Size = New System.Drawing.Size(140, 20)
        Me.Label7.Location = New System.Drawing.Point(12, 105)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 20)
        Me.Label7.Text = "Material"
        Me.cmbmaterial.Location = New System.Drawing.Point(90, 102)
        Me.cmbmaterial.Name = "cmbmaterial"
        Me.cmbmaterial.Size = New System.Drawing.Size(140, 21)
        Me.Label8.Location = New System.Drawing.Point(250, 105)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 20)
        Me.Label8.Text = "Sub Mat."
        Me.cmbsubmat.Location = New System.Drawing.Point(320, 102)
        Me.cmbsubmat.Name = "cmbsubmat"
        Me.cmbsubmat.Size = New System.Drawing.Size(140, 21)
        Me.Label9.Location = New System.Drawing.Point(12, 135)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 20)
        Me.Label9.Text = "Quantity"
        Me.txtqnty.Location = New System.Drawing.Point(90, 132)
        Me.txtqnty.Name = "txtqnty"
        Me.txtqnty.Size = New System.Drawing.Size(140, 20)
        Me.Label10.Location = New System.Drawing.Point(250, 135)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 20)
        Me.Label10.Text = "Rate"
        Me.txtrate.Location = New System.Drawing.Point(320, 132)
        Me.txtrate.Name = "txtrate"
        Me.txtrate.Size = New System.Drawing.Size(140, 20)
        Me.Label11.Location = New System.Drawing.Point(12, 165)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 20)
        Me.Label11.Text = "Remarks"
        Me.txtremarks.Location = New System.Drawing.Point(90, 162)
        Me.txtremarks.Name = "txtremarks"
        Me.txtremarks.Size = New System.Drawing.Size(370, 20)
        Me.btnsave.Location = New System.Drawing.Point(90, 200)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(100, 28)
        Me.btnsave.Text = "&Save"
        Me.btnclose.Location = New System.Drawing.Point(360, 200)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(100, 28)
        Me.btnclose.Text = "&Close"
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.txtremarks)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtrate)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtqnty)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmbsubmat)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbmaterial)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtgpno)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtchallan)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbdate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtosno)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtslipno)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtid)
        Me.Controls.Add(Me.Label1)
        Me.ClientSize = New System.Drawing.Size(480, 245)
        Me.Name = "DebitCreditMaterials"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Credit Materials"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtid As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtslipno As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtosno As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtchallan As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtgpno As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbmaterial As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbsubmat As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtqnty As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtrate As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtremarks As System.Windows.Forms.TextBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
