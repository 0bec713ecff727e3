<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Colorcode
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtcolor = New System.Windows.Forms.TextBox
        Me.btnsave = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.btnclose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.Text = "Shade Code"
        Me.txtcolor.Location = New System.Drawing.Point(95, 12)
        Me.txtcolor.Name = "txtcolor"
        Me.txtcolor.Size = New System.Drawing.Size(150, 20)
        Me.btnsave.Location = New System.Drawing.Point(255, 10)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(80, 25)
        Me.btnsave.Text = "&Save"
        Me.ListView1.Location = New System.Drawing.Point(12, 45)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(323, 220)
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Columns.Add("Shade Code", 200)
        Me.btnclose.Location = New System.Drawing.Point(255, 275)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(80, 25)
        Me.btnclose.Text = "&Close"
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.txtcolor)
        Me.Controls.Add(Me.Label1)
        Me.ClientSize = New System.Drawing.Size(350, 310)
        Me.Name = "Colorcode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create Shade"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtcolor As System.Windows.Forms.TextBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
