<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OrderIssRecReport
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.Label44 = New System.Windows.Forms.Label
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.cmbodrno = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Datfrom = New System.Windows.Forms.DateTimePicker
        Me.Label46 = New System.Windows.Forms.Label
        Me.Datto = New System.Windows.Forms.DateTimePicker
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Button30 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button31 = New System.Windows.Forms.Button
        Me.Label47 = New System.Windows.Forms.Label
        Me.ListView3 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.Panel13.SuspendLayout()
        Me.SuspendLayout()
        Me.Label44.Location = New System.Drawing.Point(5, 12) : Me.Label44.AutoSize = True : Me.Label44.Text = "Weav.Id"
        Me.ComboBox5.Location = New System.Drawing.Point(60, 9) : Me.ComboBox5.Size = New System.Drawing.Size(110, 21)
        Me.Label42.Location = New System.Drawing.Point(180, 12) : Me.Label42.AutoSize = True : Me.Label42.Text = "Order No."
        Me.cmbodrno.Location = New System.Drawing.Point(240, 9) : Me.cmbodrno.Size = New System.Drawing.Size(110, 21)
        Me.Label1.Location = New System.Drawing.Point(360, 12) : Me.Label1.AutoSize = True : Me.Label1.Text = "Slip No."
        Me.ComboBox1.Location = New System.Drawing.Point(415, 9) : Me.ComboBox1.Size = New System.Drawing.Size(110, 21)
        Me.Label45.Location = New System.Drawing.Point(535, 12) : Me.Label45.AutoSize = True : Me.Label45.Text = "Date"
        Me.Datfrom.Location = New System.Drawing.Point(570, 9) : Me.Datfrom.Size = New System.Drawing.Size(95, 20)
        Me.Datfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom : Me.Datfrom.CustomFormat = "dd/MM/yyyy"
        Me.Label46.Location = New System.Drawing.Point(670, 12) : Me.Label46.AutoSize = True : Me.Label46.Text = "To"
        Me.Datto.Location = New System.Drawing.Point(690, 9) : Me.Datto.Size = New System.Drawing.Size(95, 20)
        Me.Datto.Format = System.Windows.Forms.DateTimePickerFormat.Custom : Me.Datto.CustomFormat = "dd/MM/yyyy"
        Me.CheckBox1.Location = New System.Drawing.Point(5, 40) : Me.CheckBox1.Size = New System.Drawing.Size(130, 20) : Me.CheckBox1.Text = "By Delivery Date"
        Me.RadioButton1.Location = New System.Drawing.Point(140, 40) : Me.RadioButton1.Size = New System.Drawing.Size(90, 20) : Me.RadioButton1.Text = "Due"
        Me.RadioButton2.Location = New System.Drawing.Point(235, 40) : Me.RadioButton2.Size = New System.Drawing.Size(90, 20) : Me.RadioButton2.Text = "Late"
        Me.CheckBox2.Location = New System.Drawing.Point(330, 40) : Me.CheckBox2.Size = New System.Drawing.Size(90, 20) : Me.CheckBox2.Text = "Balance"
        Me.Button30.Location = New System.Drawing.Point(430, 37) : Me.Button30.Text = "Show"
        Me.Button20.Location = New System.Drawing.Point(510, 37) : Me.Button20.Text = "&Print"
        Me.Button1.Location = New System.Drawing.Point(590, 37) : Me.Button1.Size = New System.Drawing.Size(110, 23) : Me.Button1.Text = "Material Report"
        Me.Button31.Location = New System.Drawing.Point(710, 37) : Me.Button31.Text = "&Close"
        Me.Label47.Location = New System.Drawing.Point(800, 12) : Me.Label47.AutoSize = True : Me.Label47.Text = "Issue / Receive"
        Me.Panel13.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label44, Me.ComboBox5, Me.Label42, Me.cmbodrno, Me.Label1, Me.ComboBox1, Me.Label45, Me.Datfrom, Me.Label46, Me.Datto, Me.CheckBox1, Me.RadioButton1, Me.RadioButton2, Me.CheckBox2, Me.Button30, Me.Button20, Me.Button1, Me.Button31, Me.Label47})
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel13.Size = New System.Drawing.Size(1000, 68)
        Me.ColumnHeader1.Text = "Date"
        Me.ColumnHeader2.Text = "Quality"
        Me.ColumnHeader3.Text = "Design"
        Me.ColumnHeader4.Text = "Color"
        Me.ColumnHeader5.Text = "Size"
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        For Each c As String In New String() {"Pcs", "Area", "Rate", "Comm.", "OS No.", "Slip No.", "Del.Date", "Id", "Bale No."}
            Me.ListView3.Columns.Add(c, 70)
        Next
        Me.ListView3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView3.FullRowSelect = True
        Me.ListView3.GridLines = True
        Me.ListView3.View = System.Windows.Forms.View.Details
        Me.ClientSize = New System.Drawing.Size(1000, 560)
        Me.Controls.Add(Me.ListView3)
        Me.Controls.Add(Me.Panel13)
        Me.Text = "Order Issue / Receive Report"
        Me.Panel13.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
