<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form47
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.qlty = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dsgn = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.clr = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.bg = New System.ComponentModel.BackgroundWorker()
        Me.pbox = New System.Windows.Forms.PictureBox()
        CType(Me.pbox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'qlty
        '
        Me.qlty.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qlty.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.qlty.Location = New System.Drawing.Point(844, 131)
        Me.qlty.Name = "qlty"
        Me.qlty.Size = New System.Drawing.Size(114, 20)
        Me.qlty.TabIndex = 1
        Me.qlty.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(777, 134)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Quality"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(777, 160)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Design"
        Me.Label2.Visible = False
        '
        'dsgn
        '
        Me.dsgn.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.dsgn.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.dsgn.Location = New System.Drawing.Point(844, 157)
        Me.dsgn.Name = "dsgn"
        Me.dsgn.Size = New System.Drawing.Size(114, 20)
        Me.dsgn.TabIndex = 3
        Me.dsgn.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(777, 186)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Color"
        Me.Label3.Visible = False
        '
        'clr
        '
        Me.clr.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.clr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.clr.Location = New System.Drawing.Point(844, 183)
        Me.clr.Name = "clr"
        Me.clr.Size = New System.Drawing.Size(114, 20)
        Me.clr.TabIndex = 5
        Me.clr.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(500, 77)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(136, 25)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "&Attach"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(500, 473)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(136, 25)
        Me.Button4.TabIndex = 10
        Me.Button4.Text = "&Close"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(780, 74)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(227, 21)
        Me.ComboBox1.TabIndex = 11
        Me.ComboBox1.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(777, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Select To View"
        Me.Label4.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(500, 46)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(136, 25)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "&Load"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'bg
        '
        '
        'pbox
        '
        Me.pbox.Location = New System.Drawing.Point(12, 31)
        Me.pbox.Name = "pbox"
        Me.pbox.Size = New System.Drawing.Size(482, 467)
        Me.pbox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbox.TabIndex = 14
        Me.pbox.TabStop = False
        '
        'Form47
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.ClientSize = New System.Drawing.Size(644, 556)
        Me.Controls.Add(Me.pbox)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.clr)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dsgn)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.qlty)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form47"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Carpet Images"
        CType(Me.pbox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents qlty As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dsgn As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents clr As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents bg As System.ComponentModel.BackgroundWorker
    Friend WithEvents pbox As System.Windows.Forms.PictureBox
End Class
