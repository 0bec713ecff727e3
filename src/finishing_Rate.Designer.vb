<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Finishing_Rate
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
        Me.txtcol = New System.Windows.Forms.TextBox()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtSize = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtColor = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtDesign = New System.Windows.Forms.TextBox()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label10 = New System.Windows.Forms.Label()
        Me.labCollectionNo = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PanelUpdat = New System.Windows.Forms.Panel()
        Me.txtQuality = New System.Windows.Forms.TextBox()
        Me.btnSav = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Listrat = New System.Windows.Forms.ListView()
        Me.Panl2 = New System.Windows.Forms.Panel()
        Me.cmbFinType = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbrt = New System.Windows.Forms.ComboBox()
        Me.cmbrtin = New System.Windows.Forms.ComboBox()
        Me.cmbDesgn = New System.Windows.Forms.ComboBox()
        Me.cmbqlty = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnDelet = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.PanelUpdat.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panl2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtcol
        '
        Me.txtcol.Location = New System.Drawing.Point(87, 26)
        Me.txtcol.Name = "txtcol"
        Me.txtcol.Size = New System.Drawing.Size(100, 20)
        Me.txtcol.TabIndex = 14
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(613, 52)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(100, 29)
        Me.btnUpdate.TabIndex = 13
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.head1
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(0, 78)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(853, 10)
        Me.Panel1.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.LightGray
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(853, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(728, 52)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 29)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(536, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(30, 13)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Rate"
        '
        'txtSize
        '
        Me.txtSize.Location = New System.Drawing.Point(574, 26)
        Me.txtSize.Name = "txtSize"
        Me.txtSize.Size = New System.Drawing.Size(100, 20)
        Me.txtSize.TabIndex = 8
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(682, 29)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 13)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Rate In"
        '
        'txtColor
        '
        Me.txtColor.Location = New System.Drawing.Point(728, 26)
        Me.txtColor.Name = "txtColor"
        Me.txtColor.Size = New System.Drawing.Size(100, 20)
        Me.txtColor.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(371, 29)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Design"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Design"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 125
        '
        'txtDesign
        '
        Me.txtDesign.Location = New System.Drawing.Point(418, 26)
        Me.txtDesign.Name = "txtDesign"
        Me.txtDesign.Size = New System.Drawing.Size(100, 20)
        Me.txtDesign.TabIndex = 4
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Rate In"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 100
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Quality"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 125
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Rate"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 80
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Finishing Type"
        Me.ColumnHeader1.Width = 100
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(203, 29)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Quality"
        '
        'labCollectionNo
        '
        Me.labCollectionNo.AutoSize = True
        Me.labCollectionNo.Location = New System.Drawing.Point(97, 15)
        Me.labCollectionNo.Name = "labCollectionNo"
        Me.labCollectionNo.Size = New System.Drawing.Size(0, 13)
        Me.labCollectionNo.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Finishing Type"
        '
        'PanelUpdat
        '
        Me.PanelUpdat.BackColor = System.Drawing.Color.Wheat
        Me.PanelUpdat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelUpdat.Controls.Add(Me.txtcol)
        Me.PanelUpdat.Controls.Add(Me.btnUpdate)
        Me.PanelUpdat.Controls.Add(Me.Button1)
        Me.PanelUpdat.Controls.Add(Me.Label13)
        Me.PanelUpdat.Controls.Add(Me.txtSize)
        Me.PanelUpdat.Controls.Add(Me.Label12)
        Me.PanelUpdat.Controls.Add(Me.txtColor)
        Me.PanelUpdat.Controls.Add(Me.Label11)
        Me.PanelUpdat.Controls.Add(Me.txtDesign)
        Me.PanelUpdat.Controls.Add(Me.Label10)
        Me.PanelUpdat.Controls.Add(Me.labCollectionNo)
        Me.PanelUpdat.Controls.Add(Me.Label9)
        Me.PanelUpdat.Controls.Add(Me.txtQuality)
        Me.PanelUpdat.Location = New System.Drawing.Point(10, 85)
        Me.PanelUpdat.Name = "PanelUpdat"
        Me.PanelUpdat.Size = New System.Drawing.Size(836, 98)
        Me.PanelUpdat.TabIndex = 1
        Me.PanelUpdat.Visible = False
        '
        'txtQuality
        '
        Me.txtQuality.Location = New System.Drawing.Point(248, 26)
        Me.txtQuality.Name = "txtQuality"
        Me.txtQuality.Size = New System.Drawing.Size(100, 20)
        Me.txtQuality.TabIndex = 0
        '
        'btnSav
        '
        Me.btnSav.Location = New System.Drawing.Point(686, 45)
        Me.btnSav.Name = "btnSav"
        Me.btnSav.Size = New System.Drawing.Size(93, 29)
        Me.btnSav.TabIndex = 13
        Me.btnSav.Text = "Save"
        Me.btnSav.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(696, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Rate In"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(383, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Design"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(557, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Rate"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.PanelUpdat)
        Me.Panel5.Controls.Add(Me.Listrat)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 88)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(853, 446)
        Me.Panel5.TabIndex = 9
        '
        'Listrat
        '
        Me.Listrat.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.Listrat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Listrat.FullRowSelect = True
        Me.Listrat.GridLines = True
        Me.Listrat.Location = New System.Drawing.Point(0, 0)
        Me.Listrat.Name = "Listrat"
        Me.Listrat.Size = New System.Drawing.Size(853, 446)
        Me.Listrat.TabIndex = 0
        Me.Listrat.UseCompatibleStateImageBehavior = False
        Me.Listrat.View = System.Windows.Forms.View.Details
        '
        'Panl2
        '
        Me.Panl2.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Panl2.Controls.Add(Me.Label17)
        Me.Panl2.Controls.Add(Me.Label16)
        Me.Panl2.Controls.Add(Me.Label15)
        Me.Panl2.Controls.Add(Me.Label14)
        Me.Panl2.Controls.Add(Me.Label7)
        Me.Panl2.Controls.Add(Me.cmbFinType)
        Me.Panl2.Controls.Add(Me.btnSav)
        Me.Panl2.Controls.Add(Me.Label6)
        Me.Panl2.Controls.Add(Me.Label5)
        Me.Panl2.Controls.Add(Me.Label4)
        Me.Panl2.Controls.Add(Me.Label3)
        Me.Panl2.Controls.Add(Me.cmbrt)
        Me.Panl2.Controls.Add(Me.cmbrtin)
        Me.Panl2.Controls.Add(Me.cmbDesgn)
        Me.Panl2.Controls.Add(Me.cmbqlty)
        Me.Panl2.Controls.Add(Me.Label2)
        Me.Panl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panl2.Location = New System.Drawing.Point(0, 0)
        Me.Panl2.Name = "Panl2"
        Me.Panl2.Size = New System.Drawing.Size(853, 88)
        Me.Panl2.TabIndex = 6
        '
        'cmbFinType
        '
        Me.cmbFinType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbFinType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbFinType.FormattingEnabled = True
        Me.cmbFinType.Location = New System.Drawing.Point(80, 15)
        Me.cmbFinType.Name = "cmbFinType"
        Me.cmbFinType.Size = New System.Drawing.Size(121, 21)
        Me.cmbFinType.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(210, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Quality"
        '
        'cmbrt
        '
        Me.cmbrt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbrt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbrt.FormattingEnabled = True
        Me.cmbrt.Location = New System.Drawing.Point(593, 15)
        Me.cmbrt.Name = "cmbrt"
        Me.cmbrt.Size = New System.Drawing.Size(91, 21)
        Me.cmbrt.TabIndex = 6
        '
        'cmbrtin
        '
        Me.cmbrtin.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbrtin.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbrtin.FormattingEnabled = True
        Me.cmbrtin.Items.AddRange(New Object() {"Y", "M", "F", "P", "I"})
        Me.cmbrtin.Location = New System.Drawing.Point(742, 15)
        Me.cmbrtin.Name = "cmbrtin"
        Me.cmbrtin.Size = New System.Drawing.Size(37, 21)
        Me.cmbrtin.TabIndex = 5
        Me.cmbrtin.Text = "M"
        '
        'cmbDesgn
        '
        Me.cmbDesgn.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbDesgn.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbDesgn.FormattingEnabled = True
        Me.cmbDesgn.Location = New System.Drawing.Point(426, 15)
        Me.cmbDesgn.Name = "cmbDesgn"
        Me.cmbDesgn.Size = New System.Drawing.Size(121, 21)
        Me.cmbDesgn.TabIndex = 4
        '
        'cmbqlty
        '
        Me.cmbqlty.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbqlty.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbqlty.FormattingEnabled = True
        Me.cmbqlty.Location = New System.Drawing.Point(252, 15)
        Me.cmbqlty.Name = "cmbqlty"
        Me.cmbqlty.Size = New System.Drawing.Size(121, 21)
        Me.cmbqlty.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Finishing Type"
        '
        'btnClose
        '
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnClose.Location = New System.Drawing.Point(751, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(102, 29)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Wheat
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 534)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(853, 29)
        Me.Panel4.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(853, 29)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "For  Update  Please Double Click on List Item."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnDelet
        '
        Me.btnDelet.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnDelet.Location = New System.Drawing.Point(642, 0)
        Me.btnDelet.Name = "btnDelet"
        Me.btnDelet.Size = New System.Drawing.Size(109, 29)
        Me.btnDelet.TabIndex = 2
        Me.btnDelet.Text = "Delete"
        Me.btnDelet.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Panel3.Controls.Add(Me.btnDelet)
        Me.Panel3.Controls.Add(Me.btnClose)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 563)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(853, 29)
        Me.Panel3.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(794, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "M=Mtr."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(794, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 13)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "I=Inch"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(794, 45)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(36, 13)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "P=Pc."
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(794, 32)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(36, 13)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Y=Yd."
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(794, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(31, 13)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "F=Ft."
        '
        'Finishing_Rate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(853, 592)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panl2)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Name = "Finishing_Rate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Finishing_Rate"
        Me.Panel1.ResumeLayout(False)
        Me.PanelUpdat.ResumeLayout(False)
        Me.PanelUpdat.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panl2.ResumeLayout(False)
        Me.Panl2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtcol As System.Windows.Forms.TextBox
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtSize As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtColor As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtDesign As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents labCollectionNo As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PanelUpdat As System.Windows.Forms.Panel
    Friend WithEvents txtQuality As System.Windows.Forms.TextBox
    Friend WithEvents btnSav As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Listrat As System.Windows.Forms.ListView
    Friend WithEvents Panl2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbrt As System.Windows.Forms.ComboBox
    Friend WithEvents cmbrtin As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDesgn As System.Windows.Forms.ComboBox
    Friend WithEvents cmbqlty As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnDelet As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmbFinType As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
