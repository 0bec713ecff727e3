<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Carpet_Design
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Carpet_Design))
        Me.ld = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.st = New System.Windows.Forms.Label()
        Me.ar = New System.Windows.Forms.Label()
        Me.sz = New System.Windows.Forms.Label()
        Me.ds = New System.Windows.Forms.Label()
        Me.ql = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cn = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.carimg = New System.Windows.Forms.PictureBox()
        CType(Me.carimg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ld
        '
        Me.ld.AutoSize = True
        Me.ld.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ld.ForeColor = System.Drawing.Color.LavenderBlush
        Me.ld.Location = New System.Drawing.Point(613, 547)
        Me.ld.Name = "ld"
        Me.ld.Size = New System.Drawing.Size(155, 15)
        Me.ld.TabIndex = 19
        Me.ld.Text = "Loading. Please Wait..."
        Me.ld.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(615, 509)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(153, 29)
        Me.Button1.TabIndex = 18
        Me.Button1.Text = "&Back"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'st
        '
        Me.st.AutoSize = True
        Me.st.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.st.ForeColor = System.Drawing.Color.Cyan
        Me.st.Location = New System.Drawing.Point(592, 329)
        Me.st.Name = "st"
        Me.st.Size = New System.Drawing.Size(176, 15)
        Me.st.TabIndex = 17
        Me.st.Text = "Enter Or Select Carpet No."
        Me.st.Visible = False
        '
        'ar
        '
        Me.ar.AutoSize = True
        Me.ar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ar.ForeColor = System.Drawing.Color.Cyan
        Me.ar.Location = New System.Drawing.Point(593, 289)
        Me.ar.Name = "ar"
        Me.ar.Size = New System.Drawing.Size(176, 15)
        Me.ar.TabIndex = 16
        Me.ar.Text = "Enter Or Select Carpet No."
        Me.ar.Visible = False
        '
        'sz
        '
        Me.sz.AutoSize = True
        Me.sz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sz.ForeColor = System.Drawing.Color.Cyan
        Me.sz.Location = New System.Drawing.Point(592, 241)
        Me.sz.Name = "sz"
        Me.sz.Size = New System.Drawing.Size(176, 15)
        Me.sz.TabIndex = 15
        Me.sz.Text = "Enter Or Select Carpet No."
        Me.sz.Visible = False
        '
        'ds
        '
        Me.ds.AutoSize = True
        Me.ds.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ds.ForeColor = System.Drawing.Color.Cyan
        Me.ds.Location = New System.Drawing.Point(592, 199)
        Me.ds.Name = "ds"
        Me.ds.Size = New System.Drawing.Size(176, 15)
        Me.ds.TabIndex = 14
        Me.ds.Text = "Enter Or Select Carpet No."
        Me.ds.Visible = False
        '
        'ql
        '
        Me.ql.AutoSize = True
        Me.ql.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ql.ForeColor = System.Drawing.Color.Cyan
        Me.ql.Location = New System.Drawing.Point(592, 159)
        Me.ql.Name = "ql"
        Me.ql.Size = New System.Drawing.Size(176, 15)
        Me.ql.TabIndex = 13
        Me.ql.Text = "Enter Or Select Carpet No."
        Me.ql.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Label1.Location = New System.Drawing.Point(626, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 15)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Select Designe"
        '
        'cn
        '
        Me.cn.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cn.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cn.FormattingEnabled = True
        Me.cn.Location = New System.Drawing.Point(595, 82)
        Me.cn.Name = "cn"
        Me.cn.Size = New System.Drawing.Size(173, 21)
        Me.cn.TabIndex = 11
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(615, 356)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(153, 29)
        Me.Button2.TabIndex = 20
        Me.Button2.Text = "Chenge Colour"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(615, 391)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(153, 29)
        Me.Button3.TabIndex = 21
        Me.Button3.Text = "Chenge Design"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(615, 427)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(153, 29)
        Me.Button4.TabIndex = 22
        Me.Button4.Text = "Chenge Border"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(616, 474)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(153, 29)
        Me.Button5.TabIndex = 23
        Me.Button5.Text = "Save"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'carimg
        '
        Me.carimg.BackgroundImage = CType(resources.GetObject("carimg.BackgroundImage"), System.Drawing.Image)
        Me.carimg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.carimg.Location = New System.Drawing.Point(3, 5)
        Me.carimg.Name = "carimg"
        Me.carimg.Size = New System.Drawing.Size(579, 580)
        Me.carimg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.carimg.TabIndex = 10
        Me.carimg.TabStop = False
        Me.carimg.WaitOnLoad = True
        '
        'Carpet_Design
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(783, 586)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ld)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.st)
        Me.Controls.Add(Me.ar)
        Me.Controls.Add(Me.sz)
        Me.Controls.Add(Me.ds)
        Me.Controls.Add(Me.ql)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cn)
        Me.Controls.Add(Me.carimg)
        Me.Name = "Carpet_Design"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Emage Designer"
        CType(Me.carimg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ld As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents st As System.Windows.Forms.Label
    Friend WithEvents ar As System.Windows.Forms.Label
    Friend WithEvents sz As System.Windows.Forms.Label
    Friend WithEvents ds As System.Windows.Forms.Label
    Friend WithEvents ql As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cn As System.Windows.Forms.ComboBox
    Friend WithEvents carimg As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
End Class
