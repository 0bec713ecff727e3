<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Order_Tally
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lv = New System.Windows.Forms.ListView
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Datfrom = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.Datto = New System.Windows.Forms.DateTimePicker
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        Me.lv.Location = New System.Drawing.Point(12, 12)
        Me.lv.Size = New System.Drawing.Size(330, 400)
        Me.lv.View = System.Windows.Forms.View.Details
        Me.lv.FullRowSelect = True
        Me.lv.GridLines = True
        Me.lv.Columns.Add("Id", 100)
        Me.lv.Columns.Add("SlipNo", 100)
        Me.lv.Columns.Add("Date", 100)
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 418)
        Me.ProgressBar1.Size = New System.Drawing.Size(330, 16)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(355, 15)
        Me.Label1.Text = "Weav.Id"
        Me.ComboBox1.Location = New System.Drawing.Point(430, 12)
        Me.ComboBox1.Size = New System.Drawing.Size(150, 21)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(355, 45)
        Me.Label2.Text = "From"
        Me.Datfrom.Location = New System.Drawing.Point(430, 42)
        Me.Datfrom.Size = New System.Drawing.Size(150, 20)
        Me.Datfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datfrom.CustomFormat = "dd/MM/yyyy"
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(355, 75)
        Me.Label3.Text = "To"
        Me.Datto.Location = New System.Drawing.Point(430, 72)
        Me.Datto.Size = New System.Drawing.Size(150, 20)
        Me.Datto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datto.CustomFormat = "dd/MM/yyyy"
        Me.RadioButton1.Location = New System.Drawing.Point(358, 102)
        Me.RadioButton1.Size = New System.Drawing.Size(110, 20)
        Me.RadioButton1.Text = "Req. by Issue"
        Me.RadioButton1.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(470, 102)
        Me.RadioButton2.Size = New System.Drawing.Size(110, 20)
        Me.RadioButton2.Text = "Req. by Receive"
        Me.GroupBox1.Location = New System.Drawing.Point(355, 128)
        Me.GroupBox1.Size = New System.Drawing.Size(225, 45)
        Me.GroupBox1.Text = "Material Setting"
        Me.RadioButton3.Location = New System.Drawing.Point(8, 18)
        Me.RadioButton3.Size = New System.Drawing.Size(100, 20)
        Me.RadioButton3.Text = "Weaver"
        Me.RadioButton3.Checked = True
        Me.RadioButton4.Location = New System.Drawing.Point(112, 18)
        Me.RadioButton4.Size = New System.Drawing.Size(100, 20)
        Me.RadioButton4.Text = "Order"
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.CheckBox1.Location = New System.Drawing.Point(358, 180)
        Me.CheckBox1.Size = New System.Drawing.Size(220, 20)
        Me.CheckBox1.Text = "Without Order && Payment"
        Me.CheckBox2.Location = New System.Drawing.Point(358, 204)
        Me.CheckBox2.Size = New System.Drawing.Size(220, 20)
        Me.CheckBox2.Text = "Summary"
        Me.CheckBox3.Location = New System.Drawing.Point(358, 228)
        Me.CheckBox3.Size = New System.Drawing.Size(220, 20)
        Me.CheckBox3.Text = "Add Unrequired Issued Yarn"
        Me.Button2.Location = New System.Drawing.Point(358, 260)
        Me.Button2.Text = "&Show"
        Me.Button1.Location = New System.Drawing.Point(505, 260)
        Me.Button1.Text = "&Close"
        Me.ClientSize = New System.Drawing.Size(594, 446)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lv, Me.ProgressBar1, Me.Label1, Me.ComboBox1, Me.Label2, Me.Datfrom, Me.Label3, Me.Datto, Me.RadioButton1, Me.RadioButton2, Me.GroupBox1, Me.CheckBox1, Me.CheckBox2, Me.CheckBox3, Me.Button2, Me.Button1})
        Me.Text = "Order Tally"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Datfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Datto As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
