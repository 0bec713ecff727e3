<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Editfinishingtype
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.btnupdate = New System.Windows.Forms.Button()
        Me.btndelete = New System.Windows.Forms.Button()
        Me.btnback = New System.Windows.Forms.Button()
        Me.ListView1.Columns.Add("Finishing Name", 200)
        Me.ListView1.Columns.Add("Table", 80)
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.MultiSelect = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.Location = New System.Drawing.Point(5, 5)
        Me.ListView1.Size = New System.Drawing.Size(310, 250)
        Me.txtname.Location = New System.Drawing.Point(5, 265)
        Me.txtname.Size = New System.Drawing.Size(310, 20)
        Me.btnupdate.Text = "&Update"
        Me.btnupdate.Location = New System.Drawing.Point(5, 295)
        Me.btndelete.Text = "&Delete"
        Me.btndelete.Location = New System.Drawing.Point(120, 295)
        Me.btnback.Text = "&Cancle"
        Me.btnback.Location = New System.Drawing.Point(235, 295)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ListView1, Me.txtname, Me.btnupdate, Me.btndelete, Me.btnback})
        Me.ClientSize = New System.Drawing.Size(320, 330)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Finishing Type"
    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents btnupdate As System.Windows.Forms.Button
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents btnback As System.Windows.Forms.Button
End Class
