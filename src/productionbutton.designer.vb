<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class productionbutton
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
        Me.panelproduction = New System.Windows.Forms.Panel
        Me.btnclose = New System.Windows.Forms.Button
        Me.btnorderdetailbybuy = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.panelproduction.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelproduction
        '
        Me.panelproduction.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.panelproduction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelproduction.Controls.Add(Me.btnclose)
        Me.panelproduction.Controls.Add(Me.btnorderdetailbybuy)
        Me.panelproduction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelproduction.Location = New System.Drawing.Point(0, 27)
        Me.panelproduction.Name = "panelproduction"
        Me.panelproduction.Size = New System.Drawing.Size(494, 225)
        Me.panelproduction.TabIndex = 10
        '
        'btnclose
        '
        Me.btnclose.Location = New System.Drawing.Point(357, 183)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(124, 29)
        Me.btnclose.TabIndex = 10
        Me.btnclose.Text = "Close"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'btnorderdetailbybuy
        '
        Me.btnorderdetailbybuy.Location = New System.Drawing.Point(41, 40)
        Me.btnorderdetailbybuy.Name = "btnorderdetailbybuy"
        Me.btnorderdetailbybuy.Size = New System.Drawing.Size(124, 31)
        Me.btnorderdetailbybuy.TabIndex = 9
        Me.btnorderdetailbybuy.Text = "Order Details By Buyer"
        Me.btnorderdetailbybuy.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.title
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(494, 27)
        Me.Panel1.TabIndex = 0
        '
        'productionbutton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 252)
        Me.Controls.Add(Me.panelproduction)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "productionbutton"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "productionbutton"
        Me.panelproduction.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents panelproduction As System.Windows.Forms.Panel
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents btnorderdetailbybuy As System.Windows.Forms.Button
End Class
