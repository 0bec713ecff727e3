<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Bazar_Regester
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.SuspendLayout()
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Text = "Weaver Id"
        Me.ComboBox1.Location = New System.Drawing.Point(80, 12)
        Me.ComboBox1.Size = New System.Drawing.Size(150, 21)
        Me.Button1.Location = New System.Drawing.Point(240, 10)
        Me.Button1.Text = "&Show"
        Me.Button2.Location = New System.Drawing.Point(320, 10)
        Me.Button2.Text = "&Close"
        Me.ListView1.Location = New System.Drawing.Point(12, 42)
        Me.ListView1.Size = New System.Drawing.Size(860, 400)
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ClientSize = New System.Drawing.Size(884, 454)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.ComboBox1, Me.Button1, Me.Button2, Me.ListView1})
        Me.Text = "Bazar Register"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
End Class
