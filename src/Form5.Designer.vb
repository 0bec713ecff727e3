<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form5
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.lblosno = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.ComboBox
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Labquantity = New System.Windows.Forms.Label
        Me.Labbalance = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.panelprint = New System.Windows.Forms.Panel
        Me.cmbid = New System.Windows.Forms.ComboBox
        Me.cmbchallan = New System.Windows.Forms.ComboBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.ListView4 = New System.Windows.Forms.ListView
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ListView3 = New System.Windows.Forms.ListView
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Button12 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1000, 40)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(250, 20)
        Me.Label1.Text = "Twisting / Dyeing Issue"
        Me.RadioButton2.Location = New System.Drawing.Point(280, 10)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton2.Text = "Twisting"
        Me.RadioButton2.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(370, 10)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton1.Text = "Dyeing"
        Me.RadioButton1.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(460, 10)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox2.Text = "Ply Setting"
        Me.CheckBox2.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(570, 10)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox1.Text = "Multi Items"
        Me.CheckBox1.AutoSize = True
        Me.lblosno.Location = New System.Drawing.Point(690, 10)
        Me.lblosno.Name = "lblosno"
        Me.lblosno.Size = New System.Drawing.Size(120, 20)
        Me.Label10.Location = New System.Drawing.Point(12, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 20)
        Me.Label10.Text = "G.P.No"
        Me.TextBox1.Location = New System.Drawing.Point(75, 50)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.Label6.Location = New System.Drawing.Point(185, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 20)
        Me.Label6.Text = "Name"
        Me.TextBox2.Location = New System.Drawing.Point(235, 50)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(150, 21)
        Me.DateTimePicker1.Location = New System.Drawing.Point(440, 50)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker1.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(615, 50)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker2.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Label5.Location = New System.Drawing.Point(12, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 20)
        Me.Label5.Text = "Make Color"
        Me.ComboBox1.Location = New System.Drawing.Point(75, 80)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox3.Location = New System.Drawing.Point(300, 80)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(100, 21)
        Me.ComboBox4.Location = New System.Drawing.Point(455, 80)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(130, 21)
        Me.ComboBox2.Location = New System.Drawing.Point(640, 80)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(130, 21)
        Me.Label13.Location = New System.Drawing.Point(12, 112)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 20)
        Me.Label13.Text = "Quantity"
        Me.TextBox4.Location = New System.Drawing.Point(75, 110)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(100, 20)
        Me.TextBox5.Location = New System.Drawing.Point(250, 110)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(135, 20)
        Me.Labquantity.Location = New System.Drawing.Point(460, 112)
        Me.Labquantity.Name = "Labquantity"
        Me.Labquantity.Size = New System.Drawing.Size(80, 20)
        Me.Labquantity.Text = "0"
        Me.Labbalance.Location = New System.Drawing.Point(605, 112)
        Me.Labbalance.Name = "Labbalance"
        Me.Labbalance.Size = New System.Drawing.Size(80, 20)
        Me.Button1.Location = New System.Drawing.Point(12, 140)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 27)
        Me.Button1.Text = "&Add"
        Me.Button6.Location = New System.Drawing.Point(92, 140)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 27)
        Me.Button6.Text = "&Print"
        Me.Button4.Location = New System.Drawing.Point(172, 140)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 27)
        Me.Button4.Text = "&Edit"
        Me.Button5.Location = New System.Drawing.Point(252, 140)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 27)
        Me.Button5.Text = "&Raw Mat."
        Me.Button2.Location = New System.Drawing.Point(332, 140)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 27)
        Me.Button2.Text = "Recei&ve"
        Me.Button10.Location = New System.Drawing.Point(412, 140)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 27)
        Me.Button10.Text = "Re&q."
        Me.Button11.Location = New System.Drawing.Point(492, 140)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(75, 27)
        Me.Button11.Text = "Re&fresh"
        Me.Button3.Location = New System.Drawing.Point(572, 140)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 27)
        Me.Button3.Text = "&Close"
        Me.ListView1.Location = New System.Drawing.Point(12, 175)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(480, 400)
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.FullRowSelect = True
        Me.ColumnHeader12.Text = "Item"
        Me.ColumnHeader12.Width = 110
        Me.ListView1.Columns.Add(Me.ColumnHeader12)
        Me.ColumnHeader13.Text = "Colour"
        Me.ColumnHeader13.Width = 100
        Me.ListView1.Columns.Add(Me.ColumnHeader13)
        Me.ColumnHeader14.Text = "Quantity"
        Me.ColumnHeader14.Width = 80
        Me.ListView1.Columns.Add(Me.ColumnHeader14)
        Me.ColumnHeader15.Text = "Make"
        Me.ColumnHeader15.Width = 100
        Me.ListView1.Columns.Add(Me.ColumnHeader15)
        Me.ColumnHeader21.Text = "Date"
        Me.ColumnHeader21.Width = 80
        Me.ListView1.Columns.Add(Me.ColumnHeader21)
        Me.ListView2.Location = New System.Drawing.Point(500, 175)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(490, 400)
        Me.ListView2.View = System.Windows.Forms.View.Details
        Me.ListView2.FullRowSelect = True
        Me.ColumnHeader11.Text = "Item"
        Me.ColumnHeader11.Width = 100
        Me.ListView2.Columns.Add(Me.ColumnHeader11)
        Me.ListView2.Columns.Add("Colour", 90)
        Me.ListView2.Columns.Add("Req.", 60)
        Me.ListView2.Columns.Add("Quantity", 70)
        Me.ListView2.Columns.Add("Issued", 70)
        Me.ListView2.Columns.Add("Address", 90)
        Me.panelprint.Location = New System.Drawing.Point(300, 200)
        Me.panelprint.Name = "panelprint"
        Me.panelprint.Size = New System.Drawing.Size(300, 130)
        Me.panelprint.Text = "hidden"
        Me.panelprint.Visible = False
        Me.panelprint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cmbid.Location = New System.Drawing.Point(75, 10)
        Me.cmbid.Name = "cmbid"
        Me.cmbid.Size = New System.Drawing.Size(200, 21)
        Me.cmbchallan.Location = New System.Drawing.Point(75, 40)
        Me.cmbchallan.Name = "cmbchallan"
        Me.cmbchallan.Size = New System.Drawing.Size(200, 21)
        Me.Button7.Location = New System.Drawing.Point(75, 80)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(90, 27)
        Me.Button7.Text = "&Print"
        Me.Button8.Location = New System.Drawing.Point(175, 80)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(90, 27)
        Me.Button8.Text = "&Close"
        Me.Panel6.Location = New System.Drawing.Point(12, 175)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(980, 400)
        Me.Panel6.Text = "hidden"
        Me.Panel6.Visible = False
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GroupBox1.Location = New System.Drawing.Point(10, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 45)
        Me.GroupBox1.Text = "Setting"
        Me.RadioButton3.Location = New System.Drawing.Point(10, 18)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(100, 20)
        Me.RadioButton3.Text = "Setting II"
        Me.RadioButton3.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(120, 18)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(100, 20)
        Me.RadioButton4.Text = "Setting I"
        Me.RadioButton4.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(280, 20)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(120, 20)
        Me.CheckBox3.Text = "Finishing Size"
        Me.CheckBox3.AutoSize = True
        Me.Button9.Location = New System.Drawing.Point(880, 15)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(80, 27)
        Me.Button9.Text = "&Close"
        Me.ListView4.Location = New System.Drawing.Point(10, 60)
        Me.ListView4.Name = "ListView4"
        Me.ListView4.Size = New System.Drawing.Size(470, 330)
        Me.ListView4.View = System.Windows.Forms.View.Details
        Me.ListView4.FullRowSelect = True
        Me.ColumnHeader16.Text = "Quality"
        Me.ColumnHeader16.Width = 90
        Me.ListView4.Columns.Add(Me.ColumnHeader16)
        Me.ColumnHeader17.Text = "Design"
        Me.ColumnHeader17.Width = 90
        Me.ListView4.Columns.Add(Me.ColumnHeader17)
        Me.ColumnHeader18.Text = "Color"
        Me.ColumnHeader18.Width = 80
        Me.ListView4.Columns.Add(Me.ColumnHeader18)
        Me.ColumnHeader19.Text = "Size"
        Me.ColumnHeader19.Width = 70
        Me.ListView4.Columns.Add(Me.ColumnHeader19)
        Me.ColumnHeader20.Text = "Area"
        Me.ColumnHeader20.Width = 70
        Me.ListView4.Columns.Add(Me.ColumnHeader20)
        Me.ColumnHeader10.Text = "Qty"
        Me.ColumnHeader10.Width = 50
        Me.ListView4.Columns.Add(Me.ColumnHeader10)
        Me.ListView3.Location = New System.Drawing.Point(490, 60)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(480, 330)
        Me.ListView3.View = System.Windows.Forms.View.Details
        Me.ListView3.FullRowSelect = True
        Me.ListView3.Columns.Add("Material", 140)
        Me.ListView3.Columns.Add("Sub Material", 140)
        Me.ListView3.Columns.Add("Quantity", 90)
        Me.ListView3.Columns.Add("", 60)
        Me.Panel7.Location = New System.Drawing.Point(600, 250)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(250, 150)
        Me.Panel7.Text = "hidden"
        Me.Panel7.Visible = False
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Location = New System.Drawing.Point(10, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 20)
        Me.Label18.Text = "Quantity"
        Me.TextBox6.Location = New System.Drawing.Point(85, 10)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(150, 20)
        Me.Label19.Location = New System.Drawing.Point(10, 42)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 20)
        Me.Label19.Text = "Colour"
        Me.TextBox7.Location = New System.Drawing.Point(85, 40)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(150, 20)
        Me.Label20.Location = New System.Drawing.Point(10, 72)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(70, 20)
        Me.Label20.Text = "Issued"
        Me.TextBox8.Location = New System.Drawing.Point(85, 70)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(150, 20)
        Me.Label21.Location = New System.Drawing.Point(10, 102)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(70, 20)
        Me.Button12.Location = New System.Drawing.Point(85, 110)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(90, 27)
        Me.Button12.Text = "&OK"
        Me.Panel7.Controls.Add(Me.Button12)
        Me.Panel7.Controls.Add(Me.Label21)
        Me.Panel7.Controls.Add(Me.TextBox8)
        Me.Panel7.Controls.Add(Me.Label20)
        Me.Panel7.Controls.Add(Me.TextBox7)
        Me.Panel7.Controls.Add(Me.Label19)
        Me.Panel7.Controls.Add(Me.TextBox6)
        Me.Panel7.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Panel7)
        Me.Panel6.Controls.Add(Me.ListView3)
        Me.Panel6.Controls.Add(Me.ListView4)
        Me.Panel6.Controls.Add(Me.Button9)
        Me.Panel6.Controls.Add(Me.CheckBox3)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.Panel6.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel6)
        Me.panelprint.Controls.Add(Me.Button8)
        Me.panelprint.Controls.Add(Me.Button7)
        Me.panelprint.Controls.Add(Me.cmbchallan)
        Me.panelprint.Controls.Add(Me.cmbid)
        Me.Controls.Add(Me.panelprint)
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Labbalance)
        Me.Controls.Add(Me.Labquantity)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.lblosno)
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Controls.Add(Me.CheckBox2)
        Me.Panel2.Controls.Add(Me.RadioButton1)
        Me.Panel2.Controls.Add(Me.RadioButton2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel2)
        Me.ClientSize = New System.Drawing.Size(1000, 590)
        Me.Name = "Form5"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mat. Twisting or Dyeing Issue"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
End Class
