<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShipingDetail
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
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtfinaldestination = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtportofdischarge = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtportofloading = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtvesselfilghtno = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtCountryOfFinal = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtCountryOfOrgin = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btnSaveBuyerInfo = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtMarksNo = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtTermOfPayment = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbBuyerCode = New System.Windows.Forms.ComboBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtPlaceOfReceipt = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtPreCarriageBy = New System.Windows.Forms.TextBox()
        Me.txtNotifyAddress = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtExporterRef = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtBuyerIfOther = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtConsignee = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtExporter = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(481, 314)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(85, 13)
        Me.Label15.TabIndex = 106
        Me.Label15.Text = "Final Destination"
        '
        'txtfinaldestination
        '
        Me.txtfinaldestination.Location = New System.Drawing.Point(573, 311)
        Me.txtfinaldestination.Name = "txtfinaldestination"
        Me.txtfinaldestination.Size = New System.Drawing.Size(213, 20)
        Me.txtfinaldestination.TabIndex = 15
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(45, 314)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(91, 13)
        Me.Label14.TabIndex = 105
        Me.Label14.Text = "Port Of Discharge"
        '
        'txtportofdischarge
        '
        Me.txtportofdischarge.Location = New System.Drawing.Point(147, 311)
        Me.txtportofdischarge.Name = "txtportofdischarge"
        Me.txtportofdischarge.Size = New System.Drawing.Size(208, 20)
        Me.txtportofdischarge.TabIndex = 7
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(486, 288)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(81, 13)
        Me.Label18.TabIndex = 104
        Me.Label18.Text = "Port Of Loading"
        '
        'txtportofloading
        '
        Me.txtportofloading.Location = New System.Drawing.Point(573, 285)
        Me.txtportofloading.Name = "txtportofloading"
        Me.txtportofloading.Size = New System.Drawing.Size(213, 20)
        Me.txtportofloading.TabIndex = 14
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(48, 288)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(88, 13)
        Me.Label20.TabIndex = 103
        Me.Label20.Text = "Vessel/Flight No."
        '
        'txtvesselfilghtno
        '
        Me.txtvesselfilghtno.Location = New System.Drawing.Point(147, 285)
        Me.txtvesselfilghtno.Name = "txtvesselfilghtno"
        Me.txtvesselfilghtno.Size = New System.Drawing.Size(208, 20)
        Me.txtvesselfilghtno.TabIndex = 6
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(429, 262)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(138, 13)
        Me.Label46.TabIndex = 102
        Me.Label46.Text = "Country Of Final Destination"
        '
        'txtCountryOfFinal
        '
        Me.txtCountryOfFinal.Location = New System.Drawing.Point(573, 259)
        Me.txtCountryOfFinal.Name = "txtCountryOfFinal"
        Me.txtCountryOfFinal.Size = New System.Drawing.Size(213, 20)
        Me.txtCountryOfFinal.TabIndex = 13
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(17, 262)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(119, 13)
        Me.Label47.TabIndex = 101
        Me.Label47.Text = "Cntry Of Orgn Of Goods"
        '
        'txtCountryOfOrgin
        '
        Me.txtCountryOfOrgin.Location = New System.Drawing.Point(147, 259)
        Me.txtCountryOfOrgin.Name = "txtCountryOfOrgin"
        Me.txtCountryOfOrgin.Size = New System.Drawing.Size(208, 20)
        Me.txtCountryOfOrgin.TabIndex = 5
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.btnSaveBuyerInfo)
        Me.Panel5.Controls.Add(Me.Button2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 375)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(812, 25)
        Me.Panel5.TabIndex = 94
        '
        'btnSaveBuyerInfo
        '
        Me.btnSaveBuyerInfo.Location = New System.Drawing.Point(511, 0)
        Me.btnSaveBuyerInfo.Name = "btnSaveBuyerInfo"
        Me.btnSaveBuyerInfo.Size = New System.Drawing.Size(102, 23)
        Me.btnSaveBuyerInfo.TabIndex = 0
        Me.btnSaveBuyerInfo.Text = "Save Buyer Info"
        Me.btnSaveBuyerInfo.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(708, 1)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtMarksNo
        '
        Me.txtMarksNo.Location = New System.Drawing.Point(532, 22)
        Me.txtMarksNo.Multiline = True
        Me.txtMarksNo.Name = "txtMarksNo"
        Me.txtMarksNo.Size = New System.Drawing.Size(264, 45)
        Me.txtMarksNo.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(427, 28)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(67, 13)
        Me.Label21.TabIndex = 88
        Me.Label21.Text = "Marks && Nos"
        '
        'txtTermOfPayment
        '
        Me.txtTermOfPayment.Location = New System.Drawing.Point(178, 337)
        Me.txtTermOfPayment.Name = "txtTermOfPayment"
        Me.txtTermOfPayment.Size = New System.Drawing.Size(608, 20)
        Me.txtTermOfPayment.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(28, 340)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(144, 13)
        Me.Label16.TabIndex = 86
        Me.Label16.Text = "Terms Of Delivery && Payment"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(22, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 13)
        Me.Label13.TabIndex = 122
        Me.Label13.Text = "Buyer Code"
        '
        'cmbBuyerCode
        '
        Me.cmbBuyerCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbBuyerCode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbBuyerCode.FormattingEnabled = True
        Me.cmbBuyerCode.Location = New System.Drawing.Point(90, 20)
        Me.cmbBuyerCode.Name = "cmbBuyerCode"
        Me.cmbBuyerCode.Size = New System.Drawing.Size(178, 21)
        Me.cmbBuyerCode.TabIndex = 0
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(371, 225)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(155, 13)
        Me.Label48.TabIndex = 120
        Me.Label48.Text = "Place Of Receipt By Pre-Carrier"
        '
        'txtPlaceOfReceipt
        '
        Me.txtPlaceOfReceipt.Location = New System.Drawing.Point(532, 222)
        Me.txtPlaceOfReceipt.Name = "txtPlaceOfReceipt"
        Me.txtPlaceOfReceipt.Size = New System.Drawing.Size(213, 20)
        Me.txtPlaceOfReceipt.TabIndex = 12
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(15, 225)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(80, 13)
        Me.Label49.TabIndex = 119
        Me.Label49.Text = "Pre-Carriage By"
        '
        'txtPreCarriageBy
        '
        Me.txtPreCarriageBy.Location = New System.Drawing.Point(106, 222)
        Me.txtPreCarriageBy.Name = "txtPreCarriageBy"
        Me.txtPreCarriageBy.Size = New System.Drawing.Size(208, 20)
        Me.txtPreCarriageBy.TabIndex = 4
        '
        'txtNotifyAddress
        '
        Me.txtNotifyAddress.Location = New System.Drawing.Point(532, 177)
        Me.txtNotifyAddress.Multiline = True
        Me.txtNotifyAddress.Name = "txtNotifyAddress"
        Me.txtNotifyAddress.Size = New System.Drawing.Size(265, 34)
        Me.txtNotifyAddress.TabIndex = 11
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(427, 180)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(75, 13)
        Me.Label45.TabIndex = 115
        Me.Label45.Text = "Notify Address"
        '
        'txtExporterRef
        '
        Me.txtExporterRef.Location = New System.Drawing.Point(531, 138)
        Me.txtExporterRef.Multiline = True
        Me.txtExporterRef.Name = "txtExporterRef"
        Me.txtExporterRef.Size = New System.Drawing.Size(265, 34)
        Me.txtExporterRef.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(427, 143)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 13)
        Me.Label11.TabIndex = 113
        Me.Label11.Text = "Exporter Reference"
        '
        'txtBuyerIfOther
        '
        Me.txtBuyerIfOther.Location = New System.Drawing.Point(531, 72)
        Me.txtBuyerIfOther.Multiline = True
        Me.txtBuyerIfOther.Name = "txtBuyerIfOther"
        Me.txtBuyerIfOther.Size = New System.Drawing.Size(265, 61)
        Me.txtBuyerIfOther.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(397, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(129, 26)
        Me.Label10.TabIndex = 111
        Me.Label10.Text = "Buyer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(If Other Than Consignee)"
        '
        'txtConsignee
        '
        Me.txtConsignee.Location = New System.Drawing.Point(90, 140)
        Me.txtConsignee.Multiline = True
        Me.txtConsignee.Name = "txtConsignee"
        Me.txtConsignee.Size = New System.Drawing.Size(260, 61)
        Me.txtConsignee.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(27, 143)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 13)
        Me.Label9.TabIndex = 109
        Me.Label9.Text = "Consignee"
        '
        'txtExporter
        '
        Me.txtExporter.Location = New System.Drawing.Point(90, 73)
        Me.txtExporter.Multiline = True
        Me.txtExporter.Name = "txtExporter"
        Me.txtExporter.Size = New System.Drawing.Size(260, 61)
        Me.txtExporter.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(38, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 107
        Me.Label8.Text = "Exporter"
        '
        'ShipingDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(812, 400)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cmbBuyerCode)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.txtPlaceOfReceipt)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.txtPreCarriageBy)
        Me.Controls.Add(Me.txtNotifyAddress)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.txtExporterRef)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtBuyerIfOther)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtConsignee)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtExporter)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtfinaldestination)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtportofdischarge)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtportofloading)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtvesselfilghtno)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.txtCountryOfFinal)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.txtCountryOfOrgin)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.txtMarksNo)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtTermOfPayment)
        Me.Controls.Add(Me.Label16)
        Me.Name = "ShipingDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ShipingDetail"
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtfinaldestination As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtportofdischarge As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtportofloading As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtvesselfilghtno As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtCountryOfFinal As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtCountryOfOrgin As System.Windows.Forms.TextBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btnSaveBuyerInfo As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtMarksNo As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtTermOfPayment As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbBuyerCode As System.Windows.Forms.ComboBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtPlaceOfReceipt As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtPreCarriageBy As System.Windows.Forms.TextBox
    Friend WithEvents txtNotifyAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtExporterRef As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtBuyerIfOther As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtConsignee As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtExporter As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
