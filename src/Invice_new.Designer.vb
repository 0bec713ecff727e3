<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Invice_new
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.ListView2.Location = New System.Drawing.Point(12, 12)
        Me.ListView2.Size = New System.Drawing.Size(440, 420)
        Me.ListView2.View = System.Windows.Forms.View.Details
        Me.ListView2.FullRowSelect = True
        Me.ListView2.HideSelection = False
        Me.ListView2.MultiSelect = False
        Me.ListView2.Columns.Add("Packing List No.", 110)
        Me.ListView2.Columns.Add("Invoice No.", 100)
        Me.ListView2.Columns.Add("Buyer Code", 90)
        Me.ListView2.Columns.Add("Order No.-Date", 120)
        Me.Controls.Add(Me.ListView2)
        Me.Panel1.Location = New System.Drawing.Point(460, 12)
        Me.Panel1.Size = New System.Drawing.Size(300, 420)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Visible = False
        Me.Controls.Add(Me.Panel1)
        Me.Label1.Location = New System.Drawing.Point(8, 6)
        Me.Label1.Size = New System.Drawing.Size(280, 18)
        Me.Label1.Text = "Discount / Freight / Insurance (caption, amount)"
        Me.Panel1.Controls.Add(Me.Label1)
        Me.CheckBox1.Location = New System.Drawing.Point(8, 30)
        Me.CheckBox1.Size = New System.Drawing.Size(85, 22)
        Me.CheckBox1.Text = "Discount"
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.TextBox6.Location = New System.Drawing.Point(96, 30)
        Me.TextBox6.Size = New System.Drawing.Size(100, 20)
        Me.TextBox6.Text = "Discount"
        Me.TextBox6.Visible = False
        Me.Panel1.Controls.Add(Me.TextBox6)
        Me.TextBox1.Location = New System.Drawing.Point(200, 30)
        Me.TextBox1.Size = New System.Drawing.Size(88, 20)
        Me.TextBox1.Visible = False
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.CheckBox2.Location = New System.Drawing.Point(8, 58)
        Me.CheckBox2.Size = New System.Drawing.Size(85, 22)
        Me.CheckBox2.Text = "Freight"
        Me.Panel1.Controls.Add(Me.CheckBox2)
        Me.TextBox5.Location = New System.Drawing.Point(96, 58)
        Me.TextBox5.Size = New System.Drawing.Size(100, 20)
        Me.TextBox5.Text = "Freight"
        Me.TextBox5.Visible = False
        Me.Panel1.Controls.Add(Me.TextBox5)
        Me.TextBox2.Location = New System.Drawing.Point(200, 58)
        Me.TextBox2.Size = New System.Drawing.Size(88, 20)
        Me.TextBox2.Visible = False
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.CheckBox3.Location = New System.Drawing.Point(8, 86)
        Me.CheckBox3.Size = New System.Drawing.Size(85, 22)
        Me.CheckBox3.Text = "Insurance"
        Me.Panel1.Controls.Add(Me.CheckBox3)
        Me.TextBox4.Location = New System.Drawing.Point(96, 86)
        Me.TextBox4.Size = New System.Drawing.Size(100, 20)
        Me.TextBox4.Text = "Insurance"
        Me.TextBox4.Visible = False
        Me.Panel1.Controls.Add(Me.TextBox4)
        Me.TextBox3.Location = New System.Drawing.Point(200, 86)
        Me.TextBox3.Size = New System.Drawing.Size(88, 20)
        Me.TextBox3.Visible = False
        Me.Panel1.Controls.Add(Me.TextBox3)
        Me.Label2.Location = New System.Drawing.Point(8, 117)
        Me.Label2.Size = New System.Drawing.Size(85, 18)
        Me.Label2.Text = "Gross Wt."
        Me.Panel1.Controls.Add(Me.Label2)
        Me.TextBox7.Location = New System.Drawing.Point(96, 114)
        Me.TextBox7.Size = New System.Drawing.Size(100, 20)
        Me.Panel1.Controls.Add(Me.TextBox7)
        Me.Label3.Location = New System.Drawing.Point(8, 145)
        Me.Label3.Size = New System.Drawing.Size(85, 18)
        Me.Label3.Text = "Net Wt."
        Me.Panel1.Controls.Add(Me.Label3)
        Me.TextBox8.Location = New System.Drawing.Point(96, 142)
        Me.TextBox8.Size = New System.Drawing.Size(100, 20)
        Me.Panel1.Controls.Add(Me.TextBox8)
        Me.CheckBox4.Location = New System.Drawing.Point(8, 172)
        Me.CheckBox4.Size = New System.Drawing.Size(200, 22)
        Me.CheckBox4.Text = "Against Form H"
        Me.Panel1.Controls.Add(Me.CheckBox4)
        Me.Button4.Location = New System.Drawing.Point(8, 380)
        Me.Button4.Size = New System.Drawing.Size(100, 28)
        Me.Button4.Text = "&Generate"
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Button3.Location = New System.Drawing.Point(116, 380)
        Me.Button3.Size = New System.Drawing.Size(100, 28)
        Me.Button3.Text = "&Cancel"
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel15.Location = New System.Drawing.Point(460, 12)
        Me.Panel15.Size = New System.Drawing.Size(300, 420)
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Visible = False
        Me.Controls.Add(Me.Panel15)
        Me.Label50.Location = New System.Drawing.Point(8, 8)
        Me.Label50.Size = New System.Drawing.Size(280, 18)
        Me.Label50.Text = "Shipping Documents"
        Me.Panel15.Controls.Add(Me.Label50)
        Me.RadioButton5.Location = New System.Drawing.Point(8, 34)
        Me.RadioButton5.Size = New System.Drawing.Size(250, 22)
        Me.RadioButton5.Text = "Shipping Instruction"
        Me.Panel15.Controls.Add(Me.RadioButton5)
        Me.RadioButton9.Location = New System.Drawing.Point(8, 60)
        Me.RadioButton9.Size = New System.Drawing.Size(250, 22)
        Me.RadioButton9.Text = "Shipping Instruction Print"
        Me.Panel15.Controls.Add(Me.RadioButton9)
        Me.RadioButton6.Location = New System.Drawing.Point(8, 86)
        Me.RadioButton6.Size = New System.Drawing.Size(250, 22)
        Me.RadioButton6.Text = "Shipping Instruction II"
        Me.Panel15.Controls.Add(Me.RadioButton6)
        Me.RadioButton7.Location = New System.Drawing.Point(8, 112)
        Me.RadioButton7.Size = New System.Drawing.Size(250, 22)
        Me.RadioButton7.Text = "Letter To Bank"
        Me.Panel15.Controls.Add(Me.RadioButton7)
        Me.RadioButton8.Location = New System.Drawing.Point(8, 138)
        Me.RadioButton8.Size = New System.Drawing.Size(250, 22)
        Me.RadioButton8.Text = "Bill Of Exchange"
        Me.Panel15.Controls.Add(Me.RadioButton8)
        Me.RadioButton3.Location = New System.Drawing.Point(8, 164)
        Me.RadioButton3.Size = New System.Drawing.Size(250, 22)
        Me.RadioButton3.Text = "Annexure"
        Me.Panel15.Controls.Add(Me.RadioButton3)
        Me.Button20.Location = New System.Drawing.Point(8, 380)
        Me.Button20.Size = New System.Drawing.Size(90, 28)
        Me.Button20.Text = "&Print"
        Me.Panel15.Controls.Add(Me.Button20)
        Me.Button19.Location = New System.Drawing.Point(200, 380)
        Me.Button19.Size = New System.Drawing.Size(90, 28)
        Me.Button19.Text = "&Back"
        Me.Panel15.Controls.Add(Me.Button19)
        Me.Button1.Location = New System.Drawing.Point(12, 442)
        Me.Button1.Size = New System.Drawing.Size(110, 28)
        Me.Button1.Text = "&Invoice"
        Me.Controls.Add(Me.Button1)
        Me.Button17.Location = New System.Drawing.Point(130, 442)
        Me.Button17.Size = New System.Drawing.Size(130, 28)
        Me.Button17.Text = "&Shipping Docs"
        Me.Controls.Add(Me.Button17)
        Me.Button2.Location = New System.Drawing.Point(268, 442)
        Me.Button2.Size = New System.Drawing.Size(110, 28)
        Me.Button2.Text = "&Close"
        Me.Controls.Add(Me.Button2)
        Me.ClientSize = New System.Drawing.Size(772, 482)
        Me.Text = "Invoice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
    End Sub
End Class
