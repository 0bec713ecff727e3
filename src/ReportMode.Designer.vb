<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportMode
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
        Me.btnAllorderreport = New System.Windows.Forms.Button()
        Me.btnOrderNotRecoeved = New System.Windows.Forms.Button()
        Me.btnForm8 = New System.Windows.Forms.Button()
        Me.btnForm9 = New System.Windows.Forms.Button()
        Me.btnFinishing_print = New System.Windows.Forms.Button()
        Me.btnStockReport = New System.Windows.Forms.Button()
        Me.btnAllStockReport = New System.Windows.Forms.Button()
        Me.btnForm10 = New System.Windows.Forms.Button()
        Me.btnForm7 = New System.Windows.Forms.Button()
        Me.btnMaterial_ag_req_print = New System.Windows.Forms.Button()
        Me.btnMaterial_Purchase_and_Issue_Report = New System.Windows.Forms.Button()
        Me.btnLoom_Report = New System.Windows.Forms.Button()
        Me.btnLoomingnReport = New System.Windows.Forms.Button()
        Me.btnProductionbutton = New System.Windows.Forms.Button()
        Me.btnStockDetail = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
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
        Me.Label1.Text = "Reports"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAllorderreport
        '
        Me.btnAllorderreport.Location = New System.Drawing.Point(20, 60)
        Me.btnAllorderreport.Name = "btnAllorderreport"
        Me.btnAllorderreport.Size = New System.Drawing.Size(190, 30)
        Me.btnAllorderreport.TabIndex = 0
        Me.btnAllorderreport.Text = "All Orders"
        Me.btnAllorderreport.UseVisualStyleBackColor = True
        '
        'btnOrderNotRecoeved
        '
        Me.btnOrderNotRecoeved.Location = New System.Drawing.Point(220, 60)
        Me.btnOrderNotRecoeved.Name = "btnOrderNotRecoeved"
        Me.btnOrderNotRecoeved.Size = New System.Drawing.Size(190, 30)
        Me.btnOrderNotRecoeved.TabIndex = 1
        Me.btnOrderNotRecoeved.Text = "Orders Not Received"
        Me.btnOrderNotRecoeved.UseVisualStyleBackColor = True
        '
        'btnForm8
        '
        Me.btnForm8.Location = New System.Drawing.Point(420, 60)
        Me.btnForm8.Name = "btnForm8"
        Me.btnForm8.Size = New System.Drawing.Size(190, 30)
        Me.btnForm8.TabIndex = 2
        Me.btnForm8.Text = "Buyer Order Confirmation"
        Me.btnForm8.UseVisualStyleBackColor = True
        '
        'btnForm9
        '
        Me.btnForm9.Location = New System.Drawing.Point(20, 98)
        Me.btnForm9.Name = "btnForm9"
        Me.btnForm9.Size = New System.Drawing.Size(190, 30)
        Me.btnForm9.TabIndex = 3
        Me.btnForm9.Text = "Delivery Date Reminder"
        Me.btnForm9.UseVisualStyleBackColor = True
        '
        'btnFinishing_print
        '
        Me.btnFinishing_print.Location = New System.Drawing.Point(220, 98)
        Me.btnFinishing_print.Name = "btnFinishing_print"
        Me.btnFinishing_print.Size = New System.Drawing.Size(190, 30)
        Me.btnFinishing_print.TabIndex = 4
        Me.btnFinishing_print.Text = "Finishing Print"
        Me.btnFinishing_print.UseVisualStyleBackColor = True
        '
        'btnStockReport
        '
        Me.btnStockReport.Location = New System.Drawing.Point(420, 98)
        Me.btnStockReport.Name = "btnStockReport"
        Me.btnStockReport.Size = New System.Drawing.Size(190, 30)
        Me.btnStockReport.TabIndex = 5
        Me.btnStockReport.Text = "Stock Report"
        Me.btnStockReport.UseVisualStyleBackColor = True
        '
        'btnAllStockReport
        '
        Me.btnAllStockReport.Location = New System.Drawing.Point(20, 136)
        Me.btnAllStockReport.Name = "btnAllStockReport"
        Me.btnAllStockReport.Size = New System.Drawing.Size(190, 30)
        Me.btnAllStockReport.TabIndex = 6
        Me.btnAllStockReport.Text = "All Stock Report"
        Me.btnAllStockReport.UseVisualStyleBackColor = True
        '
        'btnForm10
        '
        Me.btnForm10.Location = New System.Drawing.Point(220, 136)
        Me.btnForm10.Name = "btnForm10"
        Me.btnForm10.Size = New System.Drawing.Size(190, 30)
        Me.btnForm10.TabIndex = 7
        Me.btnForm10.Text = "Profit Report"
        Me.btnForm10.UseVisualStyleBackColor = True
        '
        'btnForm7
        '
        Me.btnForm7.Location = New System.Drawing.Point(420, 136)
        Me.btnForm7.Name = "btnForm7"
        Me.btnForm7.Size = New System.Drawing.Size(190, 30)
        Me.btnForm7.TabIndex = 8
        Me.btnForm7.Text = "Buyer P.O. Report"
        Me.btnForm7.UseVisualStyleBackColor = True
        '
        'btnMaterial_ag_req_print
        '
        Me.btnMaterial_ag_req_print.Location = New System.Drawing.Point(20, 174)
        Me.btnMaterial_ag_req_print.Name = "btnMaterial_ag_req_print"
        Me.btnMaterial_ag_req_print.Size = New System.Drawing.Size(190, 30)
        Me.btnMaterial_ag_req_print.TabIndex = 9
        Me.btnMaterial_ag_req_print.Text = "Material Order Print"
        Me.btnMaterial_ag_req_print.UseVisualStyleBackColor = True
        '
        'btnMaterial_Purchase_and_Issue_Report
        '
        Me.btnMaterial_Purchase_and_Issue_Report.Location = New System.Drawing.Point(220, 174)
        Me.btnMaterial_Purchase_and_Issue_Report.Name = "btnMaterial_Purchase_and_Issue_Report"
        Me.btnMaterial_Purchase_and_Issue_Report.Size = New System.Drawing.Size(190, 30)
        Me.btnMaterial_Purchase_and_Issue_Report.TabIndex = 10
        Me.btnMaterial_Purchase_and_Issue_Report.Text = "Material Purchase && Issue"
        Me.btnMaterial_Purchase_and_Issue_Report.UseVisualStyleBackColor = True
        '
        'btnLoom_Report
        '
        Me.btnLoom_Report.Location = New System.Drawing.Point(420, 174)
        Me.btnLoom_Report.Name = "btnLoom_Report"
        Me.btnLoom_Report.Size = New System.Drawing.Size(190, 30)
        Me.btnLoom_Report.TabIndex = 11
        Me.btnLoom_Report.Text = "Loom Report"
        Me.btnLoom_Report.UseVisualStyleBackColor = True
        '
        'btnLoomingnReport
        '
        Me.btnLoomingnReport.Location = New System.Drawing.Point(20, 212)
        Me.btnLoomingnReport.Name = "btnLoomingnReport"
        Me.btnLoomingnReport.Size = New System.Drawing.Size(190, 30)
        Me.btnLoomingnReport.TabIndex = 12
        Me.btnLoomingnReport.Text = "Looming Report"
        Me.btnLoomingnReport.UseVisualStyleBackColor = True
        '
        'btnProductionbutton
        '
        Me.btnProductionbutton.Location = New System.Drawing.Point(220, 212)
        Me.btnProductionbutton.Name = "btnProductionbutton"
        Me.btnProductionbutton.Size = New System.Drawing.Size(190, 30)
        Me.btnProductionbutton.TabIndex = 13
        Me.btnProductionbutton.Text = "Production"
        Me.btnProductionbutton.UseVisualStyleBackColor = True
        '
        'btnStockDetail
        '
        Me.btnStockDetail.Location = New System.Drawing.Point(420, 212)
        Me.btnStockDetail.Name = "btnStockDetail"
        Me.btnStockDetail.Size = New System.Drawing.Size(190, 30)
        Me.btnStockDetail.TabIndex = 14
        Me.btnStockDetail.Text = "Stock Detail"
        Me.btnStockDetail.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(20, 250)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(190, 30)
        Me.btnClose.TabIndex = 15
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ReportMode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 308)
        Me.Controls.Add(Me.btnAllorderreport)
        Me.Controls.Add(Me.btnOrderNotRecoeved)
        Me.Controls.Add(Me.btnForm8)
        Me.Controls.Add(Me.btnForm9)
        Me.Controls.Add(Me.btnFinishing_print)
        Me.Controls.Add(Me.btnStockReport)
        Me.Controls.Add(Me.btnAllStockReport)
        Me.Controls.Add(Me.btnForm10)
        Me.Controls.Add(Me.btnForm7)
        Me.Controls.Add(Me.btnMaterial_ag_req_print)
        Me.Controls.Add(Me.btnMaterial_Purchase_and_Issue_Report)
        Me.Controls.Add(Me.btnLoom_Report)
        Me.Controls.Add(Me.btnLoomingnReport)
        Me.Controls.Add(Me.btnProductionbutton)
        Me.Controls.Add(Me.btnStockDetail)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ReportMode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reports"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAllorderreport As System.Windows.Forms.Button
    Friend WithEvents btnOrderNotRecoeved As System.Windows.Forms.Button
    Friend WithEvents btnForm8 As System.Windows.Forms.Button
    Friend WithEvents btnForm9 As System.Windows.Forms.Button
    Friend WithEvents btnFinishing_print As System.Windows.Forms.Button
    Friend WithEvents btnStockReport As System.Windows.Forms.Button
    Friend WithEvents btnAllStockReport As System.Windows.Forms.Button
    Friend WithEvents btnForm10 As System.Windows.Forms.Button
    Friend WithEvents btnForm7 As System.Windows.Forms.Button
    Friend WithEvents btnMaterial_ag_req_print As System.Windows.Forms.Button
    Friend WithEvents btnMaterial_Purchase_and_Issue_Report As System.Windows.Forms.Button
    Friend WithEvents btnLoom_Report As System.Windows.Forms.Button
    Friend WithEvents btnLoomingnReport As System.Windows.Forms.Button
    Friend WithEvents btnProductionbutton As System.Windows.Forms.Button
    Friend WithEvents btnStockDetail As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
