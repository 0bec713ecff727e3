<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FinisherList
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnedit = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        For Each c As String In New String() {"Finisher Id", "Name", "Branch", "City", "Mobile"}
            Me.ListView1.Columns.Add(c, 110)
        Next
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.MultiSelect = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.Location = New System.Drawing.Point(5, 5)
        Me.ListView1.Size = New System.Drawing.Size(570, 400)
        Me.Button2.Text = "Creat ID"
        Me.Button1.Text = "Refresh"
        Me.btnedit.Text = "&Edit"
        Me.btnclose.Text = "&Close"
        Dim k As Integer = 0
        For Each b As System.Windows.Forms.Button In New System.Windows.Forms.Button() {Me.Button2, Me.Button1, Me.btnedit, Me.btnclose}
            b.Location = New System.Drawing.Point(5 + k * 100, 415)
            Me.Controls.Add(b)
            k += 1
        Next
        Me.Controls.Add(Me.ListView1)
        Me.ClientSize = New System.Drawing.Size(580, 450)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Finisher List"
    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnedit As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
