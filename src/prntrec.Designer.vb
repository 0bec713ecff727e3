<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class prntrec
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.lblCompanyAddress = New System.Windows.Forms.Label()
        Me.lblyear = New System.Windows.Forms.Label()
        Me.btnDataEntry = New System.Windows.Forms.Button()
        Me.btnFinishing = New System.Windows.Forms.Button()
        Me.btnReports = New System.Windows.Forms.Button()
        Me.btnSetup = New System.Windows.Forms.Button()
        Me.btnOpeningEntry = New System.Windows.Forms.Button()
        Me.btnImageDesigner = New System.Windows.Forms.Button()
        Me.btnBankac = New System.Windows.Forms.Button()
        Me.btnBackup = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.head_black
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(620, 41)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "TORVAVIK"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCompanyName
        '
        Me.lblCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblCompanyName.Location = New System.Drawing.Point(20, 60)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(580, 24)
        Me.lblCompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Controls.Add(Me.lblCompanyName)
        '
        'lblCompanyAddress
        '
        Me.lblCompanyAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblCompanyAddress.Location = New System.Drawing.Point(20, 90)
        Me.lblCompanyAddress.Name = "lblCompanyAddress"
        Me.lblCompanyAddress.Size = New System.Drawing.Size(580, 24)
        Me.lblCompanyAddress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Controls.Add(Me.lblCompanyAddress)
        '
        'lblyear
        '
        Me.lblyear.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblyear.Location = New System.Drawing.Point(20, 115)
        Me.lblyear.Name = "lblyear"
        Me.lblyear.Size = New System.Drawing.Size(580, 24)
        Me.lblyear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Controls.Add(Me.lblyear)
        '
        'btnDataEntry
        '
        Me.btnDataEntry.Location = New System.Drawing.Point(20, 150)
        Me.btnDataEntry.Name = "btnDataEntry"
        Me.btnDataEntry.Size = New System.Drawing.Size(190, 30)
        Me.btnDataEntry.TabIndex = 0
        Me.btnDataEntry.Text = "Data Entry"
        Me.btnDataEntry.UseVisualStyleBackColor = True
        '
        'btnFinishing
        '
        Me.btnFinishing.Location = New System.Drawing.Point(220, 150)
        Me.btnFinishing.Name = "btnFinishing"
        Me.btnFinishing.Size = New System.Drawing.Size(190, 30)
        Me.btnFinishing.TabIndex = 1
        Me.btnFinishing.Text = "Finishing"
        Me.btnFinishing.UseVisualStyleBackColor = True
        '
        'btnReports
        '
        Me.btnReports.Location = New System.Drawing.Point(420, 150)
        Me.btnReports.Name = "btnReports"
        Me.btnReports.Size = New System.Drawing.Size(190, 30)
        Me.btnReports.TabIndex = 2
        Me.btnReports.Text = "Reports"
        Me.btnReports.UseVisualStyleBackColor = True
        '
        'btnSetup
        '
        Me.btnSetup.Location = New System.Drawing.Point(20, 188)
        Me.btnSetup.Name = "btnSetup"
        Me.btnSetup.Size = New System.Drawing.Size(190, 30)
        Me.btnSetup.TabIndex = 3
        Me.btnSetup.Text = "Setup"
        Me.btnSetup.UseVisualStyleBackColor = True
        '
        'btnOpeningEntry
        '
        Me.btnOpeningEntry.Location = New System.Drawing.Point(220, 188)
        Me.btnOpeningEntry.Name = "btnOpeningEntry"
        Me.btnOpeningEntry.Size = New System.Drawing.Size(190, 30)
        Me.btnOpeningEntry.TabIndex = 4
        Me.btnOpeningEntry.Text = "Opening Entry"
        Me.btnOpeningEntry.UseVisualStyleBackColor = True
        '
        'btnImageDesigner
        '
        Me.btnImageDesigner.Location = New System.Drawing.Point(420, 188)
        Me.btnImageDesigner.Name = "btnImageDesigner"
        Me.btnImageDesigner.Size = New System.Drawing.Size(190, 30)
        Me.btnImageDesigner.TabIndex = 5
        Me.btnImageDesigner.Text = "Image Designer"
        Me.btnImageDesigner.UseVisualStyleBackColor = True
        '
        'btnBankac
        '
        Me.btnBankac.Location = New System.Drawing.Point(20, 226)
        Me.btnBankac.Name = "btnBankac"
        Me.btnBankac.Size = New System.Drawing.Size(190, 30)
        Me.btnBankac.TabIndex = 6
        Me.btnBankac.Text = "Bank Account"
        Me.btnBankac.UseVisualStyleBackColor = True
        '
        'btnBackup
        '
        Me.btnBackup.Location = New System.Drawing.Point(220, 226)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.Size = New System.Drawing.Size(190, 30)
        Me.btnBackup.TabIndex = 7
        Me.btnBackup.Text = "Backup && Restore"
        Me.btnBackup.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(420, 226)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(190, 30)
        Me.btnExit.TabIndex = 8
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'prntrec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 284)
        Me.Controls.Add(Me.btnDataEntry)
        Me.Controls.Add(Me.btnFinishing)
        Me.Controls.Add(Me.btnReports)
        Me.Controls.Add(Me.btnSetup)
        Me.Controls.Add(Me.btnOpeningEntry)
        Me.Controls.Add(Me.btnImageDesigner)
        Me.Controls.Add(Me.btnBankac)
        Me.Controls.Add(Me.btnBackup)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "prntrec"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TORVAVIK"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents lblCompanyAddress As System.Windows.Forms.Label
    Friend WithEvents lblyear As System.Windows.Forms.Label
    Friend WithEvents btnDataEntry As System.Windows.Forms.Button
    Friend WithEvents btnFinishing As System.Windows.Forms.Button
    Friend WithEvents btnReports As System.Windows.Forms.Button
    Friend WithEvents btnSetup As System.Windows.Forms.Button
    Friend WithEvents btnOpeningEntry As System.Windows.Forms.Button
    Friend WithEvents btnImageDesigner As System.Windows.Forms.Button
    Friend WithEvents btnBankac As System.Windows.Forms.Button
    Friend WithEvents btnBackup As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
