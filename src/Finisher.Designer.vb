<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Finisher
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.txtfid = New System.Windows.Forms.TextBox()
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.txtbranch = New System.Windows.Forms.TextBox()
        Me.txtstreet = New System.Windows.Forms.TextBox()
        Me.txtcity = New System.Windows.Forms.TextBox()
        Me.txtstate = New System.Windows.Forms.TextBox()
        Me.txtcountry = New System.Windows.Forms.TextBox()
        Me.txtpin = New System.Windows.Forms.TextBox()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.txtmobile = New System.Windows.Forms.TextBox()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Dim caps() As String = {"Finisher Id", "Name", "Branch", "Street", "City", "State", "Country", "Pin", "Email", "Mobile"}
        For k As Integer = 0 To 9
            Me.Controls.Add(New System.Windows.Forms.Label With {.Text = caps(k), .AutoSize = True, .Location = New System.Drawing.Point(12, 15 + k * 28)})
            boxes()(k).Location = New System.Drawing.Point(110, 12 + k * 28)
            boxes()(k).Size = New System.Drawing.Size(220, 20)
            boxes()(k).TabIndex = k
            Me.Controls.Add(boxes()(k))
        Next
        Me.btnsave.Location = New System.Drawing.Point(110, 300)
        Me.btnsave.Text = "Save"
        Me.btnsave.TabIndex = 10
        Me.btnclose.Location = New System.Drawing.Point(255, 300)
        Me.btnclose.Text = "&Close"
        Me.btnclose.TabIndex = 11
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.btnclose)
        Me.ClientSize = New System.Drawing.Size(350, 340)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Finisher"
    End Sub
    Friend WithEvents txtfid As System.Windows.Forms.TextBox
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents txtbranch As System.Windows.Forms.TextBox
    Friend WithEvents txtstreet As System.Windows.Forms.TextBox
    Friend WithEvents txtcity As System.Windows.Forms.TextBox
    Friend WithEvents txtstate As System.Windows.Forms.TextBox
    Friend WithEvents txtcountry As System.Windows.Forms.TextBox
    Friend WithEvents txtpin As System.Windows.Forms.TextBox
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents txtmobile As System.Windows.Forms.TextBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
