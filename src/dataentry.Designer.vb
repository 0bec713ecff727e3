<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dataentry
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
        Me.btnOrderSheet = New System.Windows.Forms.Button()
        Me.btnIssueorder = New System.Windows.Forms.Button()
        Me.btnRecieve2 = New System.Windows.Forms.Button()
        Me.btnOrdrCmpltTimLine = New System.Windows.Forms.Button()
        Me.btnPurchasecarpet = New System.Windows.Forms.Button()
        Me.btnEditpurchasecarpet = New System.Windows.Forms.Button()
        Me.btnFinishingEntery = New System.Windows.Forms.Button()
        Me.btnFinishing_Details01 = New System.Windows.Forms.Button()
        Me.btnFinishing = New System.Windows.Forms.Button()
        Me.btnMaterialEntry = New System.Windows.Forms.Button()
        Me.btnMaterial_ordr_agnst_req = New System.Windows.Forms.Button()
        Me.btnEditpurchasematerials = New System.Windows.Forms.Button()
        Me.btnForm5 = New System.Windows.Forms.Button()
        Me.btnPakingList = New System.Windows.Forms.Button()
        Me.btnEditPackingGeneral = New System.Windows.Forms.Button()
        Me.btnEditInvoice = New System.Windows.Forms.Button()
        Me.btnInvice_new = New System.Windows.Forms.Button()
        Me.btnPayments2 = New System.Windows.Forms.Button()
        Me.btnPayment_summery0 = New System.Windows.Forms.Button()
        Me.btnMap_print = New System.Windows.Forms.Button()
        Me.btnLoom_visit_report = New System.Windows.Forms.Button()
        Me.btnTest = New System.Windows.Forms.Button()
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
        Me.Label1.Text = "Data Entry"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOrderSheet
        '
        Me.btnOrderSheet.Location = New System.Drawing.Point(20, 60)
        Me.btnOrderSheet.Name = "btnOrderSheet"
        Me.btnOrderSheet.Size = New System.Drawing.Size(190, 30)
        Me.btnOrderSheet.TabIndex = 0
        Me.btnOrderSheet.Text = "Order Sheet"
        Me.btnOrderSheet.UseVisualStyleBackColor = True
        '
        'btnIssueorder
        '
        Me.btnIssueorder.Location = New System.Drawing.Point(220, 60)
        Me.btnIssueorder.Name = "btnIssueorder"
        Me.btnIssueorder.Size = New System.Drawing.Size(190, 30)
        Me.btnIssueorder.TabIndex = 1
        Me.btnIssueorder.Text = "Issue Order"
        Me.btnIssueorder.UseVisualStyleBackColor = True
        '
        'btnRecieve2
        '
        Me.btnRecieve2.Location = New System.Drawing.Point(420, 60)
        Me.btnRecieve2.Name = "btnRecieve2"
        Me.btnRecieve2.Size = New System.Drawing.Size(190, 30)
        Me.btnRecieve2.TabIndex = 2
        Me.btnRecieve2.Text = "Recieve Carpet"
        Me.btnRecieve2.UseVisualStyleBackColor = True
        '
        'btnOrdrCmpltTimLine
        '
        Me.btnOrdrCmpltTimLine.Location = New System.Drawing.Point(20, 98)
        Me.btnOrdrCmpltTimLine.Name = "btnOrdrCmpltTimLine"
        Me.btnOrdrCmpltTimLine.Size = New System.Drawing.Size(190, 30)
        Me.btnOrdrCmpltTimLine.TabIndex = 3
        Me.btnOrdrCmpltTimLine.Text = "Order Time Line"
        Me.btnOrdrCmpltTimLine.UseVisualStyleBackColor = True
        '
        'btnPurchasecarpet
        '
        Me.btnPurchasecarpet.Location = New System.Drawing.Point(220, 98)
        Me.btnPurchasecarpet.Name = "btnPurchasecarpet"
        Me.btnPurchasecarpet.Size = New System.Drawing.Size(190, 30)
        Me.btnPurchasecarpet.TabIndex = 4
        Me.btnPurchasecarpet.Text = "Order Receive"
        Me.btnPurchasecarpet.UseVisualStyleBackColor = True
        '
        'btnEditpurchasecarpet
        '
        Me.btnEditpurchasecarpet.Location = New System.Drawing.Point(420, 98)
        Me.btnEditpurchasecarpet.Name = "btnEditpurchasecarpet"
        Me.btnEditpurchasecarpet.Size = New System.Drawing.Size(190, 30)
        Me.btnEditpurchasecarpet.TabIndex = 5
        Me.btnEditpurchasecarpet.Text = "Edit Purchase Carpet"
        Me.btnEditpurchasecarpet.UseVisualStyleBackColor = True
        '
        'btnFinishingEntery
        '
        Me.btnFinishingEntery.Location = New System.Drawing.Point(20, 136)
        Me.btnFinishingEntery.Name = "btnFinishingEntery"
        Me.btnFinishingEntery.Size = New System.Drawing.Size(190, 30)
        Me.btnFinishingEntery.TabIndex = 6
        Me.btnFinishingEntery.Text = "Finishing Entry"
        Me.btnFinishingEntery.UseVisualStyleBackColor = True
        '
        'btnFinishing_Details01
        '
        Me.btnFinishing_Details01.Location = New System.Drawing.Point(220, 136)
        Me.btnFinishing_Details01.Name = "btnFinishing_Details01"
        Me.btnFinishing_Details01.Size = New System.Drawing.Size(190, 30)
        Me.btnFinishing_Details01.TabIndex = 7
        Me.btnFinishing_Details01.Text = "Sale Item"
        Me.btnFinishing_Details01.UseVisualStyleBackColor = True
        '
        'btnFinishing
        '
        Me.btnFinishing.Location = New System.Drawing.Point(420, 136)
        Me.btnFinishing.Name = "btnFinishing"
        Me.btnFinishing.Size = New System.Drawing.Size(190, 30)
        Me.btnFinishing.TabIndex = 8
        Me.btnFinishing.Text = "Finishing (Old)"
        Me.btnFinishing.UseVisualStyleBackColor = True
        '
        'btnMaterialEntry
        '
        Me.btnMaterialEntry.Location = New System.Drawing.Point(20, 174)
        Me.btnMaterialEntry.Name = "btnMaterialEntry"
        Me.btnMaterialEntry.Size = New System.Drawing.Size(190, 30)
        Me.btnMaterialEntry.TabIndex = 9
        Me.btnMaterialEntry.Text = "Material Entry"
        Me.btnMaterialEntry.UseVisualStyleBackColor = True
        '
        'btnMaterial_ordr_agnst_req
        '
        Me.btnMaterial_ordr_agnst_req.Location = New System.Drawing.Point(220, 174)
        Me.btnMaterial_ordr_agnst_req.Name = "btnMaterial_ordr_agnst_req"
        Me.btnMaterial_ordr_agnst_req.Size = New System.Drawing.Size(190, 30)
        Me.btnMaterial_ordr_agnst_req.TabIndex = 10
        Me.btnMaterial_ordr_agnst_req.Text = "Material Order Against Req."
        Me.btnMaterial_ordr_agnst_req.UseVisualStyleBackColor = True
        '
        'btnEditpurchasematerials
        '
        Me.btnEditpurchasematerials.Location = New System.Drawing.Point(420, 174)
        Me.btnEditpurchasematerials.Name = "btnEditpurchasematerials"
        Me.btnEditpurchasematerials.Size = New System.Drawing.Size(190, 30)
        Me.btnEditpurchasematerials.TabIndex = 11
        Me.btnEditpurchasematerials.Text = "Edit Purchase Materials"
        Me.btnEditpurchasematerials.UseVisualStyleBackColor = True
        '
        'btnForm5
        '
        Me.btnForm5.Location = New System.Drawing.Point(20, 212)
        Me.btnForm5.Name = "btnForm5"
        Me.btnForm5.Size = New System.Drawing.Size(190, 30)
        Me.btnForm5.TabIndex = 12
        Me.btnForm5.Text = "Twisting / Dyeing Issue"
        Me.btnForm5.UseVisualStyleBackColor = True
        '
        'btnPakingList
        '
        Me.btnPakingList.Location = New System.Drawing.Point(220, 212)
        Me.btnPakingList.Name = "btnPakingList"
        Me.btnPakingList.Size = New System.Drawing.Size(190, 30)
        Me.btnPakingList.TabIndex = 13
        Me.btnPakingList.Text = "Packing List"
        Me.btnPakingList.UseVisualStyleBackColor = True
        '
        'btnEditPackingGeneral
        '
        Me.btnEditPackingGeneral.Location = New System.Drawing.Point(420, 212)
        Me.btnEditPackingGeneral.Name = "btnEditPackingGeneral"
        Me.btnEditPackingGeneral.Size = New System.Drawing.Size(190, 30)
        Me.btnEditPackingGeneral.TabIndex = 14
        Me.btnEditPackingGeneral.Text = "Edit Packing General"
        Me.btnEditPackingGeneral.UseVisualStyleBackColor = True
        '
        'btnEditInvoice
        '
        Me.btnEditInvoice.Location = New System.Drawing.Point(20, 250)
        Me.btnEditInvoice.Name = "btnEditInvoice"
        Me.btnEditInvoice.Size = New System.Drawing.Size(190, 30)
        Me.btnEditInvoice.TabIndex = 15
        Me.btnEditInvoice.Text = "Edit Invoice"
        Me.btnEditInvoice.UseVisualStyleBackColor = True
        '
        'btnInvice_new
        '
        Me.btnInvice_new.Location = New System.Drawing.Point(220, 250)
        Me.btnInvice_new.Name = "btnInvice_new"
        Me.btnInvice_new.Size = New System.Drawing.Size(190, 30)
        Me.btnInvice_new.TabIndex = 16
        Me.btnInvice_new.Text = "Invoice"
        Me.btnInvice_new.UseVisualStyleBackColor = True
        '
        'btnPayments2
        '
        Me.btnPayments2.Location = New System.Drawing.Point(420, 250)
        Me.btnPayments2.Name = "btnPayments2"
        Me.btnPayments2.Size = New System.Drawing.Size(190, 30)
        Me.btnPayments2.TabIndex = 17
        Me.btnPayments2.Text = "Payments"
        Me.btnPayments2.UseVisualStyleBackColor = True
        '
        'btnPayment_summery0
        '
        Me.btnPayment_summery0.Location = New System.Drawing.Point(20, 288)
        Me.btnPayment_summery0.Name = "btnPayment_summery0"
        Me.btnPayment_summery0.Size = New System.Drawing.Size(190, 30)
        Me.btnPayment_summery0.TabIndex = 18
        Me.btnPayment_summery0.Text = "Party Ledger (Old)"
        Me.btnPayment_summery0.UseVisualStyleBackColor = True
        '
        'btnMap_print
        '
        Me.btnMap_print.Location = New System.Drawing.Point(220, 288)
        Me.btnMap_print.Name = "btnMap_print"
        Me.btnMap_print.Size = New System.Drawing.Size(190, 30)
        Me.btnMap_print.TabIndex = 19
        Me.btnMap_print.Text = "Show && Print"
        Me.btnMap_print.UseVisualStyleBackColor = True
        '
        'btnLoom_visit_report
        '
        Me.btnLoom_visit_report.Location = New System.Drawing.Point(420, 288)
        Me.btnLoom_visit_report.Name = "btnLoom_visit_report"
        Me.btnLoom_visit_report.Size = New System.Drawing.Size(190, 30)
        Me.btnLoom_visit_report.TabIndex = 20
        Me.btnLoom_visit_report.Text = "Loom Visit"
        Me.btnLoom_visit_report.UseVisualStyleBackColor = True
        '
        'btnTest
        '
        Me.btnTest.Location = New System.Drawing.Point(20, 326)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(190, 30)
        Me.btnTest.TabIndex = 21
        Me.btnTest.Text = "Convert Image"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(220, 326)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(190, 30)
        Me.btnClose.TabIndex = 22
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'dataentry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 384)
        Me.Controls.Add(Me.btnOrderSheet)
        Me.Controls.Add(Me.btnIssueorder)
        Me.Controls.Add(Me.btnRecieve2)
        Me.Controls.Add(Me.btnOrdrCmpltTimLine)
        Me.Controls.Add(Me.btnPurchasecarpet)
        Me.Controls.Add(Me.btnEditpurchasecarpet)
        Me.Controls.Add(Me.btnFinishingEntery)
        Me.Controls.Add(Me.btnFinishing_Details01)
        Me.Controls.Add(Me.btnFinishing)
        Me.Controls.Add(Me.btnMaterialEntry)
        Me.Controls.Add(Me.btnMaterial_ordr_agnst_req)
        Me.Controls.Add(Me.btnEditpurchasematerials)
        Me.Controls.Add(Me.btnForm5)
        Me.Controls.Add(Me.btnPakingList)
        Me.Controls.Add(Me.btnEditPackingGeneral)
        Me.Controls.Add(Me.btnEditInvoice)
        Me.Controls.Add(Me.btnInvice_new)
        Me.Controls.Add(Me.btnPayments2)
        Me.Controls.Add(Me.btnPayment_summery0)
        Me.Controls.Add(Me.btnMap_print)
        Me.Controls.Add(Me.btnLoom_visit_report)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "dataentry"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Data Entry"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOrderSheet As System.Windows.Forms.Button
    Friend WithEvents btnIssueorder As System.Windows.Forms.Button
    Friend WithEvents btnRecieve2 As System.Windows.Forms.Button
    Friend WithEvents btnOrdrCmpltTimLine As System.Windows.Forms.Button
    Friend WithEvents btnPurchasecarpet As System.Windows.Forms.Button
    Friend WithEvents btnEditpurchasecarpet As System.Windows.Forms.Button
    Friend WithEvents btnFinishingEntery As System.Windows.Forms.Button
    Friend WithEvents btnFinishing_Details01 As System.Windows.Forms.Button
    Friend WithEvents btnFinishing As System.Windows.Forms.Button
    Friend WithEvents btnMaterialEntry As System.Windows.Forms.Button
    Friend WithEvents btnMaterial_ordr_agnst_req As System.Windows.Forms.Button
    Friend WithEvents btnEditpurchasematerials As System.Windows.Forms.Button
    Friend WithEvents btnForm5 As System.Windows.Forms.Button
    Friend WithEvents btnPakingList As System.Windows.Forms.Button
    Friend WithEvents btnEditPackingGeneral As System.Windows.Forms.Button
    Friend WithEvents btnEditInvoice As System.Windows.Forms.Button
    Friend WithEvents btnInvice_new As System.Windows.Forms.Button
    Friend WithEvents btnPayments2 As System.Windows.Forms.Button
    Friend WithEvents btnPayment_summery0 As System.Windows.Forms.Button
    Friend WithEvents btnMap_print As System.Windows.Forms.Button
    Friend WithEvents btnLoom_visit_report As System.Windows.Forms.Button
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
