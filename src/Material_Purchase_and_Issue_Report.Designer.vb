<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Material_Purchase_and_Issue_Report
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbitem = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbsubitem = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Datfrom = New System.Windows.Forms.DateTimePicker
        Me.Datto = New System.Windows.Forms.DateTimePicker
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader51 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader52 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader53 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader54 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader55 = New System.Windows.Forms.ColumnHeader
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(500, 22)
        Me.Label1.Text = "Material Purchase and Issue Report"
        Me.RadioButton1.Location = New System.Drawing.Point(12, 38)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton1.Text = "Purchase"
        Me.RadioButton1.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(100, 38)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton2.Text = "Finished"
        Me.RadioButton2.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(190, 38)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton3.Text = "Stock"
        Me.RadioButton3.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(280, 38)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(80, 20)
        Me.CheckBox1.Text = "Detail"
        Me.CheckBox1.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(370, 38)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(80, 20)
        Me.CheckBox2.Text = "Summary"
        Me.CheckBox2.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(460, 38)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(80, 20)
        Me.CheckBox3.Text = "All"
        Me.CheckBox3.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 20)
        Me.Label2.Text = "Item"
        Me.cmbitem.Location = New System.Drawing.Point(65, 67)
        Me.cmbitem.Name = "cmbitem"
        Me.cmbitem.Size = New System.Drawing.Size(150, 21)
        Me.Label4.Location = New System.Drawing.Point(225, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 20)
        Me.Label4.Text = "Sub Item"
        Me.cmbsubitem.Location = New System.Drawing.Point(290, 67)
        Me.cmbsubitem.Name = "cmbsubitem"
        Me.cmbsubitem.Size = New System.Drawing.Size(150, 21)
        Me.Label6.Location = New System.Drawing.Point(450, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 20)
        Me.Label6.Text = "Name"
        Me.ComboBox1.Location = New System.Drawing.Point(505, 67)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(150, 21)
        Me.Datfrom.Location = New System.Drawing.Point(65, 97)
        Me.Datfrom.Name = "Datfrom"
        Me.Datfrom.Size = New System.Drawing.Size(100, 20)
        Me.Datfrom.CustomFormat = "dd/MM/yyyy"
        Me.Datfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datto.Location = New System.Drawing.Point(210, 97)
        Me.Datto.Name = "Datto"
        Me.Datto.Size = New System.Drawing.Size(100, 20)
        Me.Datto.CustomFormat = "dd/MM/yyyy"
        Me.Datto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Button7.Location = New System.Drawing.Point(330, 95)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(80, 25)
        Me.Button7.Text = "&Show"
        Me.Button2.Location = New System.Drawing.Point(420, 95)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 25)
        Me.Button2.Text = "S&ummary"
        Me.Button1.Location = New System.Drawing.Point(510, 95)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 25)
        Me.Button1.Text = "&Print"
        Me.Label3.Location = New System.Drawing.Point(600, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.Text = "Please wait"
        Me.Label3.Visible = False
        Me.ListView1.Location = New System.Drawing.Point(12, 130)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(860, 380)
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.FullRowSelect = True
        Me.ColumnHeader1.Text = "Date"
        Me.ColumnHeader1.Width = 80
        Me.ListView1.Columns.Add(Me.ColumnHeader1)
        Me.ColumnHeader2.Text = "Ch.No"
        Me.ColumnHeader2.Width = 60
        Me.ListView1.Columns.Add(Me.ColumnHeader2)
        Me.ColumnHeader3.Text = "Particulars"
        Me.ColumnHeader3.Width = 160
        Me.ListView1.Columns.Add(Me.ColumnHeader3)
        Me.ColumnHeader4.Text = "Op bal"
        Me.ColumnHeader4.Width = 100
        Me.ListView1.Columns.Add(Me.ColumnHeader4)
        Me.ColumnHeader51.Text = "Pur Qnt"
        Me.ColumnHeader51.Width = 90
        Me.ListView1.Columns.Add(Me.ColumnHeader51)
        Me.ColumnHeader52.Text = "Sale Qnt"
        Me.ColumnHeader52.Width = 90
        Me.ListView1.Columns.Add(Me.ColumnHeader52)
        Me.ColumnHeader53.Text = "Sale Val"
        Me.ColumnHeader53.Width = 90
        Me.ListView1.Columns.Add(Me.ColumnHeader53)
        Me.ColumnHeader54.Text = "Stk Bal."
        Me.ColumnHeader54.Width = 100
        Me.ListView1.Columns.Add(Me.ColumnHeader54)
        Me.ColumnHeader55.Text = "Price"
        Me.ColumnHeader55.Width = 80
        Me.ListView1.Columns.Add(Me.ColumnHeader55)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Datto)
        Me.Controls.Add(Me.Datfrom)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbsubitem)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbitem)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Label1)
        Me.ClientSize = New System.Drawing.Size(885, 525)
        Me.Name = "Material_Purchase_and_Issue_Report"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Material Purchase and Issue Report"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
