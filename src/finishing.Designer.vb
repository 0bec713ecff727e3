<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class finishing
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
        Me.components = New System.ComponentModel.Container()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbisufrom = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.PanelMoveTo = New System.Windows.Forms.Panel()
        Me.btnClose2 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbMoveTo = New System.Windows.Forms.ComboBox()
        Me.btnMove = New System.Windows.Forms.Button()
        Me.PanelSendTo = New System.Windows.Forms.Panel()
        Me.btnClose1 = New System.Windows.Forms.Button()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbTempStock = New System.Windows.Forms.RadioButton()
        Me.rbFinishedStock = New System.Windows.Forms.RadioButton()
        Me.rbRawStock = New System.Windows.Forms.RadioButton()
        Me.PanelFirst = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblWait = New System.Windows.Forms.Label()
        Me.lblAnalyze = New System.Windows.Forms.Label()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.btnSort = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.sb = New System.Windows.Forms.ComboBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.btnMoveTo = New System.Windows.Forms.Button()
        Me.btnFinishingDetails = New System.Windows.Forms.Button()
        Me.btnCreateNew = New System.Windows.Forms.Button()
        Me.btnFinisherList = New System.Windows.Forms.Button()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.btnSendToStock = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PanelRmrks = New System.Windows.Forms.Panel()
        Me.txtRemarks = New System.Windows.Forms.TextBox()
        Me.cbRemarks = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btnPrintChallan = New System.Windows.Forms.Button()
        Me.txtChallanNo = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.dtp = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lbWork = New System.Windows.Forms.ListBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.rates = New System.Windows.Forms.TextBox()
        Me.txtRate = New System.Windows.Forms.Label()
        Me.btnIssue = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.cmbFinisherId = New System.Windows.Forms.ComboBox()
        Me.lblBranch = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblContact = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnShowData = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbFinishingType = New System.Windows.Forms.ComboBox()
        Me.bgFinishing = New System.ComponentModel.BackgroundWorker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.bgLoadData = New System.ComponentModel.BackgroundWorker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.PanelMoveTo.SuspendLayout()
        Me.PanelSendTo.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PanelFirst.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PanelRmrks.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label2.Location = New System.Drawing.Point(97, 197)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 15)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Finishing Type"
        '
        'cmbisufrom
        '
        Me.cmbisufrom.FormattingEnabled = True
        Me.cmbisufrom.Location = New System.Drawing.Point(203, 196)
        Me.cmbisufrom.Name = "cmbisufrom"
        Me.cmbisufrom.Size = New System.Drawing.Size(121, 21)
        Me.cmbisufrom.TabIndex = 23
        Me.cmbisufrom.Text = "Raw Stock"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel7)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 28)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(945, 510)
        Me.Panel2.TabIndex = 27
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Panel12)
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 126)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(943, 382)
        Me.Panel7.TabIndex = 29
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.PanelMoveTo)
        Me.Panel12.Controls.Add(Me.PanelSendTo)
        Me.Panel12.Controls.Add(Me.PanelFirst)
        Me.Panel12.Controls.Add(Me.ListView2)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(0, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(943, 330)
        Me.Panel12.TabIndex = 30
        '
        'PanelMoveTo
        '
        Me.PanelMoveTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelMoveTo.Controls.Add(Me.btnClose2)
        Me.PanelMoveTo.Controls.Add(Me.Label6)
        Me.PanelMoveTo.Controls.Add(Me.cmbMoveTo)
        Me.PanelMoveTo.Controls.Add(Me.btnMove)
        Me.PanelMoveTo.Location = New System.Drawing.Point(187, 79)
        Me.PanelMoveTo.Name = "PanelMoveTo"
        Me.PanelMoveTo.Size = New System.Drawing.Size(194, 123)
        Me.PanelMoveTo.TabIndex = 32
        '
        'btnClose2
        '
        Me.btnClose2.Location = New System.Drawing.Point(108, 77)
        Me.btnClose2.Name = "btnClose2"
        Me.btnClose2.Size = New System.Drawing.Size(75, 23)
        Me.btnClose2.TabIndex = 4
        Me.btnClose2.Text = "Close"
        Me.btnClose2.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(23, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Move To"
        '
        'cmbMoveTo
        '
        Me.cmbMoveTo.FormattingEnabled = True
        Me.cmbMoveTo.Location = New System.Drawing.Point(26, 34)
        Me.cmbMoveTo.Name = "cmbMoveTo"
        Me.cmbMoveTo.Size = New System.Drawing.Size(140, 21)
        Me.cmbMoveTo.TabIndex = 2
        '
        'btnMove
        '
        Me.btnMove.Location = New System.Drawing.Point(26, 77)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(75, 23)
        Me.btnMove.TabIndex = 1
        Me.btnMove.Text = "Mo&ve"
        Me.btnMove.UseVisualStyleBackColor = True
        '
        'PanelSendTo
        '
        Me.PanelSendTo.Controls.Add(Me.btnClose1)
        Me.PanelSendTo.Controls.Add(Me.btnSend)
        Me.PanelSendTo.Controls.Add(Me.GroupBox1)
        Me.PanelSendTo.Location = New System.Drawing.Point(397, 67)
        Me.PanelSendTo.Name = "PanelSendTo"
        Me.PanelSendTo.Size = New System.Drawing.Size(200, 147)
        Me.PanelSendTo.TabIndex = 31
        '
        'btnClose1
        '
        Me.btnClose1.Location = New System.Drawing.Point(122, 112)
        Me.btnClose1.Name = "btnClose1"
        Me.btnClose1.Size = New System.Drawing.Size(61, 23)
        Me.btnClose1.TabIndex = 2
        Me.btnClose1.Text = "C&lose"
        Me.btnClose1.UseVisualStyleBackColor = True
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(58, 112)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(61, 23)
        Me.btnSend.TabIndex = 1
        Me.btnSend.Text = "Sen&d"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbTempStock)
        Me.GroupBox1.Controls.Add(Me.rbFinishedStock)
        Me.GroupBox1.Controls.Add(Me.rbRawStock)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(17, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(166, 92)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Send To"
        '
        'rbTempStock
        '
        Me.rbTempStock.AutoSize = True
        Me.rbTempStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTempStock.ForeColor = System.Drawing.Color.White
        Me.rbTempStock.Location = New System.Drawing.Point(7, 65)
        Me.rbTempStock.Name = "rbTempStock"
        Me.rbTempStock.Size = New System.Drawing.Size(93, 17)
        Me.rbTempStock.TabIndex = 2
        Me.rbTempStock.TabStop = True
        Me.rbTempStock.Text = "&Temp Stock"
        Me.rbTempStock.UseVisualStyleBackColor = True
        '
        'rbFinishedStock
        '
        Me.rbFinishedStock.AutoSize = True
        Me.rbFinishedStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbFinishedStock.ForeColor = System.Drawing.Color.White
        Me.rbFinishedStock.Location = New System.Drawing.Point(7, 42)
        Me.rbFinishedStock.Name = "rbFinishedStock"
        Me.rbFinishedStock.Size = New System.Drawing.Size(109, 17)
        Me.rbFinishedStock.TabIndex = 1
        Me.rbFinishedStock.TabStop = True
        Me.rbFinishedStock.Text = "Finished Stoc&k"
        Me.rbFinishedStock.UseVisualStyleBackColor = True
        '
        'rbRawStock
        '
        Me.rbRawStock.AutoSize = True
        Me.rbRawStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbRawStock.ForeColor = System.Drawing.Color.White
        Me.rbRawStock.Location = New System.Drawing.Point(7, 19)
        Me.rbRawStock.Name = "rbRawStock"
        Me.rbRawStock.Size = New System.Drawing.Size(87, 17)
        Me.rbRawStock.TabIndex = 0
        Me.rbRawStock.TabStop = True
        Me.rbRawStock.Text = "&Raw Stock"
        Me.rbRawStock.UseVisualStyleBackColor = True
        '
        'PanelFirst
        '
        Me.PanelFirst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFirst.Controls.Add(Me.PictureBox1)
        Me.PanelFirst.Controls.Add(Me.lblWait)
        Me.PanelFirst.Controls.Add(Me.lblAnalyze)
        Me.PanelFirst.Location = New System.Drawing.Point(365, 90)
        Me.PanelFirst.Name = "PanelFirst"
        Me.PanelFirst.Size = New System.Drawing.Size(262, 100)
        Me.PanelFirst.TabIndex = 30
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(147, 25)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 50)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'lblWait
        '
        Me.lblWait.AutoSize = True
        Me.lblWait.Font = New System.Drawing.Font("Georgia", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWait.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblWait.Location = New System.Drawing.Point(18, 48)
        Me.lblWait.Name = "lblWait"
        Me.lblWait.Size = New System.Drawing.Size(112, 18)
        Me.lblWait.TabIndex = 1
        Me.lblWait.Text = "Please Wait..."
        '
        'lblAnalyze
        '
        Me.lblAnalyze.AutoSize = True
        Me.lblAnalyze.Font = New System.Drawing.Font("Georgia", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnalyze.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblAnalyze.Location = New System.Drawing.Point(18, 25)
        Me.lblAnalyze.Name = "lblAnalyze"
        Me.lblAnalyze.Size = New System.Drawing.Size(123, 18)
        Me.lblAnalyze.TabIndex = 0
        Me.lblAnalyze.Text = "Analyzing Data"
        '
        'ListView2
        '
        Me.ListView2.CheckBoxes = True
        Me.ListView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.Location = New System.Drawing.Point(0, 0)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(943, 330)
        Me.ListView2.TabIndex = 0
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Panel11)
        Me.Panel8.Controls.Add(Me.Panel10)
        Me.Panel8.Controls.Add(Me.Panel9)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Location = New System.Drawing.Point(0, 330)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(943, 52)
        Me.Panel8.TabIndex = 29
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.btnSort)
        Me.Panel11.Controls.Add(Me.Label9)
        Me.Panel11.Controls.Add(Me.sb)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel11.Location = New System.Drawing.Point(409, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(276, 50)
        Me.Panel11.TabIndex = 30
        '
        'btnSort
        '
        Me.btnSort.Location = New System.Drawing.Point(164, 13)
        Me.btnSort.Name = "btnSort"
        Me.btnSort.Size = New System.Drawing.Size(95, 23)
        Me.btnSort.TabIndex = 25
        Me.btnSort.Text = "Sort"
        Me.btnSort.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Sort By"
        '
        'sb
        '
        Me.sb.FormattingEnabled = True
        Me.sb.Items.AddRange(New Object() {"Quality", "Design", "Size"})
        Me.sb.Location = New System.Drawing.Point(3, 16)
        Me.sb.Name = "sb"
        Me.sb.Size = New System.Drawing.Size(118, 21)
        Me.sb.TabIndex = 0
        Me.sb.Text = "Quality"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.btnMoveTo)
        Me.Panel10.Controls.Add(Me.btnFinishingDetails)
        Me.Panel10.Controls.Add(Me.btnCreateNew)
        Me.Panel10.Controls.Add(Me.btnFinisherList)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(345, 50)
        Me.Panel10.TabIndex = 2
        '
        'btnMoveTo
        '
        Me.btnMoveTo.Location = New System.Drawing.Point(257, 4)
        Me.btnMoveTo.Name = "btnMoveTo"
        Me.btnMoveTo.Size = New System.Drawing.Size(75, 38)
        Me.btnMoveTo.TabIndex = 0
        Me.btnMoveTo.Text = "&Move To"
        Me.btnMoveTo.UseVisualStyleBackColor = True
        '
        'btnFinishingDetails
        '
        Me.btnFinishingDetails.Location = New System.Drawing.Point(13, 5)
        Me.btnFinishingDetails.Name = "btnFinishingDetails"
        Me.btnFinishingDetails.Size = New System.Drawing.Size(75, 36)
        Me.btnFinishingDetails.TabIndex = 3
        Me.btnFinishingDetails.Text = "Finishing &Details"
        Me.btnFinishingDetails.UseVisualStyleBackColor = True
        '
        'btnCreateNew
        '
        Me.btnCreateNew.Location = New System.Drawing.Point(94, 5)
        Me.btnCreateNew.Name = "btnCreateNew"
        Me.btnCreateNew.Size = New System.Drawing.Size(75, 36)
        Me.btnCreateNew.TabIndex = 2
        Me.btnCreateNew.Text = "Create &New Finisher Id"
        Me.btnCreateNew.UseVisualStyleBackColor = True
        '
        'btnFinisherList
        '
        Me.btnFinisherList.Location = New System.Drawing.Point(175, 5)
        Me.btnFinisherList.Name = "btnFinisherList"
        Me.btnFinisherList.Size = New System.Drawing.Size(75, 36)
        Me.btnFinisherList.TabIndex = 1
        Me.btnFinisherList.Text = "&Finisher Id List"
        Me.btnFinisherList.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.btnSendToStock)
        Me.Panel9.Controls.Add(Me.btnClose)
        Me.Panel9.Controls.Add(Me.btnPrint)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel9.Location = New System.Drawing.Point(685, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(256, 50)
        Me.Panel9.TabIndex = 1
        '
        'btnSendToStock
        '
        Me.btnSendToStock.Location = New System.Drawing.Point(95, 4)
        Me.btnSendToStock.Name = "btnSendToStock"
        Me.btnSendToStock.Size = New System.Drawing.Size(75, 38)
        Me.btnSendToStock.TabIndex = 0
        Me.btnSendToStock.Text = "&Send To"
        Me.btnSendToStock.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(176, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 38)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(14, 4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(75, 38)
        Me.btnPrint.TabIndex = 2
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.PanelRmrks)
        Me.Panel3.Controls.Add(Me.Panel6)
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(943, 126)
        Me.Panel3.TabIndex = 28
        '
        'PanelRmrks
        '
        Me.PanelRmrks.Controls.Add(Me.txtRemarks)
        Me.PanelRmrks.Controls.Add(Me.cbRemarks)
        Me.PanelRmrks.Controls.Add(Me.Label5)
        Me.PanelRmrks.Location = New System.Drawing.Point(454, 0)
        Me.PanelRmrks.Name = "PanelRmrks"
        Me.PanelRmrks.Size = New System.Drawing.Size(197, 124)
        Me.PanelRmrks.TabIndex = 43
        '
        'txtRemarks
        '
        Me.txtRemarks.Location = New System.Drawing.Point(11, 97)
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.Size = New System.Drawing.Size(161, 20)
        Me.txtRemarks.TabIndex = 0
        '
        'cbRemarks
        '
        Me.cbRemarks.AutoSize = True
        Me.cbRemarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRemarks.ForeColor = System.Drawing.Color.White
        Me.cbRemarks.Location = New System.Drawing.Point(11, 41)
        Me.cbRemarks.Name = "cbRemarks"
        Me.cbRemarks.Size = New System.Drawing.Size(111, 17)
        Me.cbRemarks.TabIndex = 0
        Me.cbRemarks.Text = "Insert Remarks"
        Me.cbRemarks.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(8, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Remarks"
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.btnPrintChallan)
        Me.Panel6.Controls.Add(Me.txtChallanNo)
        Me.Panel6.Controls.Add(Me.Label17)
        Me.Panel6.Controls.Add(Me.dtp)
        Me.Panel6.Controls.Add(Me.Label16)
        Me.Panel6.Controls.Add(Me.lbWork)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.rates)
        Me.Panel6.Controls.Add(Me.txtRate)
        Me.Panel6.Controls.Add(Me.btnIssue)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel6.Location = New System.Drawing.Point(651, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(290, 124)
        Me.Panel6.TabIndex = 40
        '
        'btnPrintChallan
        '
        Me.btnPrintChallan.Location = New System.Drawing.Point(109, 89)
        Me.btnPrintChallan.Name = "btnPrintChallan"
        Me.btnPrintChallan.Size = New System.Drawing.Size(87, 23)
        Me.btnPrintChallan.TabIndex = 5
        Me.btnPrintChallan.Text = "Print C&hallan"
        Me.btnPrintChallan.UseVisualStyleBackColor = True
        '
        'txtChallanNo
        '
        Me.txtChallanNo.Location = New System.Drawing.Point(172, 41)
        Me.txtChallanNo.Name = "txtChallanNo"
        Me.txtChallanNo.Size = New System.Drawing.Size(100, 20)
        Me.txtChallanNo.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(97, 44)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(73, 13)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "Challan No."
        '
        'dtp
        '
        Me.dtp.CustomFormat = "d/M/yyyy"
        Me.dtp.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp.Location = New System.Drawing.Point(172, 19)
        Me.dtp.Name = "dtp"
        Me.dtp.Size = New System.Drawing.Size(100, 20)
        Me.dtp.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(97, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 13)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "Date"
        '
        'lbWork
        '
        Me.lbWork.FormattingEnabled = True
        Me.lbWork.Location = New System.Drawing.Point(3, 19)
        Me.lbWork.Name = "lbWork"
        Me.lbWork.Size = New System.Drawing.Size(88, 82)
        Me.lbWork.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Gainsboro
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(288, 13)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Issue To"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rates
        '
        Me.rates.Location = New System.Drawing.Point(172, 63)
        Me.rates.Name = "rates"
        Me.rates.Size = New System.Drawing.Size(100, 20)
        Me.rates.TabIndex = 3
        Me.rates.Text = "0.00"
        '
        'txtRate
        '
        Me.txtRate.AutoSize = True
        Me.txtRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.ForeColor = System.Drawing.Color.White
        Me.txtRate.Location = New System.Drawing.Point(97, 66)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.Size = New System.Drawing.Size(34, 13)
        Me.txtRate.TabIndex = 34
        Me.txtRate.Text = "Rate"
        '
        'btnIssue
        '
        Me.btnIssue.Location = New System.Drawing.Point(202, 89)
        Me.btnIssue.Name = "btnIssue"
        Me.btnIssue.Size = New System.Drawing.Size(70, 23)
        Me.btnIssue.TabIndex = 4
        Me.btnIssue.Text = "&Issue"
        Me.btnIssue.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.cmbFinisherId)
        Me.Panel5.Controls.Add(Me.lblBranch)
        Me.Panel5.Controls.Add(Me.Label11)
        Me.Panel5.Controls.Add(Me.lblName)
        Me.Panel5.Controls.Add(Me.lblContact)
        Me.Panel5.Location = New System.Drawing.Point(179, 5)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(218, 112)
        Me.Panel5.TabIndex = 39
        '
        'cmbFinisherId
        '
        Me.cmbFinisherId.FormattingEnabled = True
        Me.cmbFinisherId.Location = New System.Drawing.Point(9, 23)
        Me.cmbFinisherId.Name = "cmbFinisherId"
        Me.cmbFinisherId.Size = New System.Drawing.Size(200, 21)
        Me.cmbFinisherId.TabIndex = 0
        '
        'lblBranch
        '
        Me.lblBranch.AutoSize = True
        Me.lblBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBranch.ForeColor = System.Drawing.Color.White
        Me.lblBranch.Location = New System.Drawing.Point(8, 69)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(79, 13)
        Me.lblBranch.TabIndex = 24
        Me.lblBranch.Text = "H.O./Branch"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Gainsboro
        Me.Label11.Location = New System.Drawing.Point(3, 2)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(210, 15)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Finisher Key (ID)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.ForeColor = System.Drawing.Color.White
        Me.lblName.Location = New System.Drawing.Point(8, 50)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(39, 13)
        Me.lblName.TabIndex = 23
        Me.lblName.Text = "Name"
        '
        'lblContact
        '
        Me.lblContact.AutoSize = True
        Me.lblContact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContact.ForeColor = System.Drawing.Color.White
        Me.lblContact.Location = New System.Drawing.Point(8, 87)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(51, 13)
        Me.lblContact.TabIndex = 25
        Me.lblContact.Text = "Contact"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.SlateGray
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.btnShowData)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.cmbFinishingType)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(173, 124)
        Me.Panel4.TabIndex = 27
        '
        'btnShowData
        '
        Me.btnShowData.Location = New System.Drawing.Point(22, 78)
        Me.btnShowData.Name = "btnShowData"
        Me.btnShowData.Size = New System.Drawing.Size(96, 23)
        Me.btnShowData.TabIndex = 1
        Me.btnShowData.Text = "Show D&ata"
        Me.btnShowData.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label4.Location = New System.Drawing.Point(9, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 15)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Finishing Type"
        '
        'cmbFinishingType
        '
        Me.cmbFinishingType.FormattingEnabled = True
        Me.cmbFinishingType.Location = New System.Drawing.Point(12, 50)
        Me.cmbFinishingType.Name = "cmbFinishingType"
        Me.cmbFinishingType.Size = New System.Drawing.Size(121, 21)
        Me.cmbFinishingType.TabIndex = 0
        Me.cmbFinishingType.Text = "Raw Stock"
        '
        'bgFinishing
        '
        '
        'Timer1
        '
        '
        'bgLoadData
        '
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.head1
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(945, 28)
        Me.Panel1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(892, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 27)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "_"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(917, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 27)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "X"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(945, 28)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Finishing"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'finishing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(945, 538)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.cmbisufrom)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "finishing"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "aa"
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.PanelMoveTo.ResumeLayout(False)
        Me.PanelMoveTo.PerformLayout()
        Me.PanelSendTo.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PanelFirst.ResumeLayout(False)
        Me.PanelFirst.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.PanelRmrks.ResumeLayout(False)
        Me.PanelRmrks.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbisufrom As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbFinishingType As System.Windows.Forms.ComboBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents cmbFinisherId As System.Windows.Forms.ComboBox
    Friend WithEvents lblBranch As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents btnPrintChallan As System.Windows.Forms.Button
    Friend WithEvents txtChallanNo As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents dtp As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lbWork As System.Windows.Forms.ListBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents rates As System.Windows.Forms.TextBox
    Friend WithEvents txtRate As System.Windows.Forms.Label
    Friend WithEvents btnIssue As System.Windows.Forms.Button
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents btnSort As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents sb As System.Windows.Forms.ComboBox
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents btnMoveTo As System.Windows.Forms.Button
    Friend WithEvents btnFinishingDetails As System.Windows.Forms.Button
    Friend WithEvents btnCreateNew As System.Windows.Forms.Button
    Friend WithEvents btnFinisherList As System.Windows.Forms.Button
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents btnSendToStock As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnShowData As System.Windows.Forms.Button
    Friend WithEvents PanelFirst As System.Windows.Forms.Panel
    Friend WithEvents lblWait As System.Windows.Forms.Label
    Friend WithEvents lblAnalyze As System.Windows.Forms.Label
    Friend WithEvents bgFinishing As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelSendTo As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbTempStock As System.Windows.Forms.RadioButton
    Friend WithEvents rbFinishedStock As System.Windows.Forms.RadioButton
    Friend WithEvents rbRawStock As System.Windows.Forms.RadioButton
    Friend WithEvents btnClose1 As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents PanelMoveTo As System.Windows.Forms.Panel
    Friend WithEvents cmbMoveTo As System.Windows.Forms.ComboBox
    Friend WithEvents btnMove As System.Windows.Forms.Button
    Friend WithEvents btnClose2 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents bgLoadData As System.ComponentModel.BackgroundWorker
    Friend WithEvents PanelRmrks As System.Windows.Forms.Panel
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents cbRemarks As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
