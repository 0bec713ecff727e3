Partial Class finishingProcess
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim listFinItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Raw Stock")
        Dim listFinItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Finished Stock")
        Dim listFinItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Temp Stock")
        Dim listFinItem10 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Finishing Stock")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(finishingProcess))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.panelSendToRec = New System.Windows.Forms.Panel
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.rbTempRec = New System.Windows.Forms.RadioButton
        Me.rbFinRec = New System.Windows.Forms.RadioButton
        Me.rdate = New System.Windows.Forms.DateTimePicker
        Me.Label34 = New System.Windows.Forms.Label
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.listMainRec = New System.Windows.Forms.ListView
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.ColumnHeader51 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader52 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader53 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader54 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader55 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader56 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader57 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader58 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader59 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader60 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader64 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader65 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader66 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.panelEdit = New System.Windows.Forms.Panel
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.lbName2Edit = New System.Windows.Forms.Label
        Me.lbName1Edit = New System.Windows.Forms.Label
        Me.lbNameEdit = New System.Windows.Forms.Label
        Me.cmbFinEdit = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.txtremarksEdit = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.chkHeightEdit = New System.Windows.Forms.CheckBox
        Me.txtRate2Edit = New System.Windows.Forms.TextBox
        Me.txtlen2Edit = New System.Windows.Forms.TextBox
        Me.chklenEdit = New System.Windows.Forms.CheckBox
        Me.txtRate1Edit = New System.Windows.Forms.TextBox
        Me.txtlen1Edit = New System.Windows.Forms.TextBox
        Me.lbrateEdit = New System.Windows.Forms.Label
        Me.lblenEdit = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.datdueEdit = New System.Windows.Forms.DateTimePicker
        Me.Label24 = New System.Windows.Forms.Label
        Me.datIsuEdit = New System.Windows.Forms.DateTimePicker
        Me.Label23 = New System.Windows.Forms.Label
        Me.btncloseEdit = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.listEdit = New System.Windows.Forms.ListView
        Me.ColumnHeader29 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader30 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader31 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader32 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader33 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader34 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader35 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader36 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader37 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader38 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader39 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader40 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader41 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.txtUpdate = New System.Windows.Forms.TextBox
        Me.datUpdate = New System.Windows.Forms.DateTimePicker
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.listUpdate = New System.Windows.Forms.ListView
        Me.ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader25 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader26 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader27 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader28 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.PanelMoveTo = New System.Windows.Forms.Panel
        Me.btnClose2 = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmbMoveTo = New System.Windows.Forms.ComboBox
        Me.btnMove = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.btnMoveTo = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbSortRec = New System.Windows.Forms.ComboBox
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Button43 = New System.Windows.Forms.Button
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.ComboBox14 = New System.Windows.Forms.ComboBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.ComboBox13 = New System.Windows.Forms.ComboBox
        Me.ComboBox15 = New System.Windows.Forms.ComboBox
        Me.ComboBox16 = New System.Windows.Forms.ComboBox
        Me.ComboBox17 = New System.Windows.Forms.ComboBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.grbIssueRec = New System.Windows.Forms.GroupBox
        Me.datRecDue = New System.Windows.Forms.DateTimePicker
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtChallanRec = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.listIssuRec = New System.Windows.Forms.ListView
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtRate1Rec = New System.Windows.Forms.TextBox
        Me.lbRateRec = New System.Windows.Forms.Label
        Me.btnRecIssue = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.grbSub = New System.Windows.Forms.GroupBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.chkHeightRec = New System.Windows.Forms.CheckBox
        Me.txtRate2Rec = New System.Windows.Forms.TextBox
        Me.txtlen2Rec = New System.Windows.Forms.TextBox
        Me.chkLengthRec = New System.Windows.Forms.CheckBox
        Me.txtlen1Rec = New System.Windows.Forms.TextBox
        Me.lblenRec = New System.Windows.Forms.Label
        Me.grbLengthRec = New System.Windows.Forms.GroupBox
        Me.rbrecRunning = New System.Windows.Forms.RadioButton
        Me.rbrecSquire = New System.Windows.Forms.RadioButton
        Me.rbrecWhole = New System.Windows.Forms.RadioButton
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.lbBranchRec = New System.Windows.Forms.Label
        Me.lbAddRec = New System.Windows.Forms.Label
        Me.lbNameRec = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.listFinRec = New System.Windows.Forms.ListView
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Panel19 = New System.Windows.Forms.Panel
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.rbRunningEdit = New System.Windows.Forms.RadioButton
        Me.rbSquireEdit = New System.Windows.Forms.RadioButton
        Me.rbWholeEdit = New System.Windows.Forms.RadioButton
        Me.Label27 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Label54 = New System.Windows.Forms.Label
        Me.txtchal = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Button14 = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.datIssuRec = New System.Windows.Forms.DateTimePicker
        Me.cmbFinRec = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Button15 = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Panel18 = New System.Windows.Forms.Panel
        Me.cbChallanNo = New System.Windows.Forms.ComboBox
        Me.cbFinisherId = New System.Windows.Forms.ComboBox
        Me.Button39 = New System.Windows.Forms.Button
        Me.Button40 = New System.Windows.Forms.Button
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.cbFinishgType = New System.Windows.Forms.ComboBox
        Me.PanelSendTo = New System.Windows.Forms.Panel
        Me.recdate = New System.Windows.Forms.DateTimePicker
        Me.Label35 = New System.Windows.Forms.Label
        Me.btnClose1 = New System.Windows.Forms.Button
        Me.btnSend = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.rbTempStock = New System.Windows.Forms.RadioButton
        Me.rbFinishedStock = New System.Windows.Forms.RadioButton
        Me.rbRawStock = New System.Windows.Forms.RadioButton
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader42 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader43 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader44 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader45 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader46 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader47 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader63 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader48 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader62 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader49 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader50 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader61 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader67 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader81 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lishMain = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader80 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Button42 = New System.Windows.Forms.Button
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.cmbOrderSheetNo = New System.Windows.Forms.ComboBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.ComboBox9 = New System.Windows.Forms.ComboBox
        Me.ComboBox10 = New System.Windows.Forms.ComboBox
        Me.ComboBox11 = New System.Windows.Forms.ComboBox
        Me.ComboBox12 = New System.Windows.Forms.ComboBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Txtarea = New System.Windows.Forms.TextBox
        Me.cmblenopt = New System.Windows.Forms.ComboBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Button12 = New System.Windows.Forms.Button
        Me.btnIssue = New System.Windows.Forms.Button
        Me.txtRate1 = New System.Windows.Forms.TextBox
        Me.lbRate = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Button13 = New System.Windows.Forms.Button
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Button41 = New System.Windows.Forms.Button
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Button38 = New System.Windows.Forms.Button
        Me.Button35 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.btnCreateNew = New System.Windows.Forms.Button
        Me.btnFinisherList = New System.Windows.Forms.Button
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.btnSort = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.sb = New System.Windows.Forms.ComboBox
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.btnSendToStock = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.gbIssue = New System.Windows.Forms.GroupBox
        Me.lbName = New System.Windows.Forms.Label
        Me.lbContact = New System.Windows.Forms.Label
        Me.lbBranch = New System.Windows.Forms.Label
        Me.rbRunning = New System.Windows.Forms.RadioButton
        Me.gbLenSub = New System.Windows.Forms.GroupBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.ComboBox8 = New System.Windows.Forms.ComboBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.ChkHeight = New System.Windows.Forms.CheckBox
        Me.ComboBox7 = New System.Windows.Forms.ComboBox
        Me.txtRate2 = New System.Windows.Forms.TextBox
        Me.txtLen2 = New System.Windows.Forms.TextBox
        Me.chkLen = New System.Windows.Forms.CheckBox
        Me.txtLen1 = New System.Windows.Forms.TextBox
        Me.Button36 = New System.Windows.Forms.Button
        Me.gbLength = New System.Windows.Forms.GroupBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.FinsgRat = New System.Windows.Forms.RadioButton
        Me.FinsrRat = New System.Windows.Forms.RadioButton
        Me.Checkbox1 = New System.Windows.Forms.RadioButton
        Me.stndsiz = New System.Windows.Forms.RadioButton
        Me.Label49 = New System.Windows.Forms.Label
        Me.ComboBox6 = New System.Windows.Forms.ComboBox
        Me.rbSqr = New System.Windows.Forms.RadioButton
        Me.rbWhole = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.gbFinId = New System.Windows.Forms.GroupBox
        Me.listIssue = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.datDue = New System.Windows.Forms.DateTimePicker
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbFinId = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtp = New System.Windows.Forms.DateTimePicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtChallanNo = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.listFin = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.Button33 = New System.Windows.Forms.Button
        Me.Button32 = New System.Windows.Forms.Button
        Me.Label48 = New System.Windows.Forms.Label
        Me.prnt_smry = New System.Windows.Forms.RadioButton
        Me.prnt_detail = New System.Windows.Forms.RadioButton
        Me.ListView3 = New System.Windows.Forms.ListView
        Me.ColumnHeader68 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader69 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader70 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader71 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader72 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader73 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader74 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader75 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader77 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader78 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader76 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader79 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button37 = New System.Windows.Forms.Button
        Me.Button34 = New System.Windows.Forms.Button
        Me.Label47 = New System.Windows.Forms.Label
        Me.Button31 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Datto = New System.Windows.Forms.DateTimePicker
        Me.Datfrom = New System.Windows.Forms.DateTimePicker
        Me.Label44 = New System.Windows.Forms.Label
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Button30 = New System.Windows.Forms.Button
        Me.cmbodrno = New System.Windows.Forms.ComboBox
        Me.Button22 = New System.Windows.Forms.Button
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Button23 = New System.Windows.Forms.Button
        Me.Button24 = New System.Windows.Forms.Button
        Me.Button25 = New System.Windows.Forms.Button
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.Button26 = New System.Windows.Forms.Button
        Me.Label41 = New System.Windows.Forms.Label
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.Button27 = New System.Windows.Forms.Button
        Me.Button28 = New System.Windows.Forms.Button
        Me.Button29 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.panelSendToRec.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.panelEdit.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.PanelMoveTo.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.grbIssueRec.SuspendLayout()
        Me.grbSub.SuspendLayout()
        Me.grbLengthRec.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.PanelSendTo.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbIssue.SuspendLayout()
        Me.gbLenSub.SuspendLayout()
        Me.gbLength.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.gbFinId.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 35)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1150, 714)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.DimGray
        Me.TabPage2.Controls.Add(Me.panelSendToRec)
        Me.TabPage2.Controls.Add(Me.listMainRec)
        Me.TabPage2.Controls.Add(Me.ListView2)
        Me.TabPage2.Controls.Add(Me.panelEdit)
        Me.TabPage2.Controls.Add(Me.PanelMoveTo)
        Me.TabPage2.Controls.Add(Me.Panel4)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox10)
        Me.TabPage2.Controls.Add(Me.Panel8)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1142, 688)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Recieve"
        '
        'panelSendToRec
        '
        Me.panelSendToRec.Controls.Add(Me.GroupBox8)
        Me.panelSendToRec.Controls.Add(Me.rdate)
        Me.panelSendToRec.Controls.Add(Me.Label34)
        Me.panelSendToRec.Controls.Add(Me.Button9)
        Me.panelSendToRec.Controls.Add(Me.Button10)
        Me.panelSendToRec.Location = New System.Drawing.Point(368, 233)
        Me.panelSendToRec.Name = "panelSendToRec"
        Me.panelSendToRec.Size = New System.Drawing.Size(200, 173)
        Me.panelSendToRec.TabIndex = 38
        Me.panelSendToRec.Visible = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.rbTempRec)
        Me.GroupBox8.Controls.Add(Me.rbFinRec)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.White
        Me.GroupBox8.Location = New System.Drawing.Point(15, 45)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(166, 89)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Select Send To"
        '
        'rbTempRec
        '
        Me.rbTempRec.AutoSize = True
        Me.rbTempRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTempRec.ForeColor = System.Drawing.Color.White
        Me.rbTempRec.Location = New System.Drawing.Point(7, 54)
        Me.rbTempRec.Name = "rbTempRec"
        Me.rbTempRec.Size = New System.Drawing.Size(93, 17)
        Me.rbTempRec.TabIndex = 2
        Me.rbTempRec.TabStop = True
        Me.rbTempRec.Text = "&Temp Stock"
        Me.rbTempRec.UseVisualStyleBackColor = True
        '
        'rbFinRec
        '
        Me.rbFinRec.AutoSize = True
        Me.rbFinRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbFinRec.ForeColor = System.Drawing.Color.White
        Me.rbFinRec.Location = New System.Drawing.Point(7, 30)
        Me.rbFinRec.Name = "rbFinRec"
        Me.rbFinRec.Size = New System.Drawing.Size(109, 17)
        Me.rbFinRec.TabIndex = 1
        Me.rbFinRec.TabStop = True
        Me.rbFinRec.Text = "Finished Stoc&k"
        Me.rbFinRec.UseVisualStyleBackColor = True
        '
        'rdate
        '
        Me.rdate.CustomFormat = "dd/MM/yyyy"
        Me.rdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.rdate.Location = New System.Drawing.Point(79, 13)
        Me.rdate.Name = "rdate"
        Me.rdate.Size = New System.Drawing.Size(108, 20)
        Me.rdate.TabIndex = 30
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(12, 17)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(61, 13)
        Me.Label34.TabIndex = 29
        Me.Label34.Text = "Rec Date"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(122, 137)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(61, 23)
        Me.Button9.TabIndex = 2
        Me.Button9.Text = "C&lose"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(58, 137)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(61, 23)
        Me.Button10.TabIndex = 1
        Me.Button10.Text = "Sen&d"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'listMainRec
        '
        Me.listMainRec.CheckBoxes = True
        Me.listMainRec.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader23, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22})
        Me.listMainRec.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.listMainRec.FullRowSelect = True
        Me.listMainRec.GridLines = True
        Me.listMainRec.Location = New System.Drawing.Point(3, 440)
        Me.listMainRec.Name = "listMainRec"
        Me.listMainRec.Size = New System.Drawing.Size(1136, 197)
        Me.listMainRec.TabIndex = 36
        Me.listMainRec.UseCompatibleStateImageBehavior = False
        Me.listMainRec.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Bale No"
        Me.ColumnHeader14.Width = 100
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "OSNO."
        Me.ColumnHeader15.Width = 80
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "ID"
        Me.ColumnHeader23.Width = 80
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Quality"
        Me.ColumnHeader16.Width = 80
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Design"
        Me.ColumnHeader17.Width = 80
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Color"
        Me.ColumnHeader18.Width = 80
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Size"
        Me.ColumnHeader19.Width = 100
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Area"
        Me.ColumnHeader20.Width = 80
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Remarks"
        Me.ColumnHeader21.Width = 150
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Unit"
        Me.ColumnHeader22.Width = 80
        '
        'ListView2
        '
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader51, Me.ColumnHeader52, Me.ColumnHeader53, Me.ColumnHeader54, Me.ColumnHeader55, Me.ColumnHeader56, Me.ColumnHeader57, Me.ColumnHeader58, Me.ColumnHeader59, Me.ColumnHeader60, Me.ColumnHeader64, Me.ColumnHeader65, Me.ColumnHeader66})
        Me.ListView2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.Location = New System.Drawing.Point(3, 227)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(1136, 242)
        Me.ListView2.TabIndex = 41
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader51
        '
        Me.ColumnHeader51.Text = "Bale No"
        Me.ColumnHeader51.Width = 100
        '
        'ColumnHeader52
        '
        Me.ColumnHeader52.Text = "OSNO."
        Me.ColumnHeader52.Width = 80
        '
        'ColumnHeader53
        '
        Me.ColumnHeader53.Text = "ID"
        Me.ColumnHeader53.Width = 80
        '
        'ColumnHeader54
        '
        Me.ColumnHeader54.Text = "Quality"
        Me.ColumnHeader54.Width = 80
        '
        'ColumnHeader55
        '
        Me.ColumnHeader55.Text = "Design"
        Me.ColumnHeader55.Width = 80
        '
        'ColumnHeader56
        '
        Me.ColumnHeader56.Text = "Color"
        Me.ColumnHeader56.Width = 80
        '
        'ColumnHeader57
        '
        Me.ColumnHeader57.Text = "Size"
        Me.ColumnHeader57.Width = 76
        '
        'ColumnHeader58
        '
        Me.ColumnHeader58.Text = "Area"
        Me.ColumnHeader58.Width = 80
        '
        'ColumnHeader59
        '
        Me.ColumnHeader59.Text = "Remarks"
        Me.ColumnHeader59.Width = 106
        '
        'ColumnHeader60
        '
        Me.ColumnHeader60.Text = "Unit"
        Me.ColumnHeader60.Width = 61
        '
        'ColumnHeader64
        '
        Me.ColumnHeader64.Text = "Rate"
        '
        'ColumnHeader65
        '
        Me.ColumnHeader65.Text = "Status"
        Me.ColumnHeader65.Width = 70
        '
        'ColumnHeader66
        '
        Me.ColumnHeader66.Text = "Penalty"
        '
        'panelEdit
        '
        Me.panelEdit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelEdit.Controls.Add(Me.GroupBox9)
        Me.panelEdit.Controls.Add(Me.GroupBox11)
        Me.panelEdit.Controls.Add(Me.GroupBox12)
        Me.panelEdit.Controls.Add(Me.btncloseEdit)
        Me.panelEdit.Controls.Add(Me.btnUpdate)
        Me.panelEdit.Controls.Add(Me.listEdit)
        Me.panelEdit.Controls.Add(Me.Panel12)
        Me.panelEdit.Location = New System.Drawing.Point(-57, 312)
        Me.panelEdit.Name = "panelEdit"
        Me.panelEdit.Size = New System.Drawing.Size(1131, 203)
        Me.panelEdit.TabIndex = 40
        Me.panelEdit.Visible = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.lbName2Edit)
        Me.GroupBox9.Controls.Add(Me.lbName1Edit)
        Me.GroupBox9.Controls.Add(Me.lbNameEdit)
        Me.GroupBox9.Controls.Add(Me.cmbFinEdit)
        Me.GroupBox9.Controls.Add(Me.Label26)
        Me.GroupBox9.Location = New System.Drawing.Point(0, -3)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(180, 337)
        Me.GroupBox9.TabIndex = 38
        Me.GroupBox9.TabStop = False
        '
        'lbName2Edit
        '
        Me.lbName2Edit.AutoSize = True
        Me.lbName2Edit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbName2Edit.ForeColor = System.Drawing.Color.White
        Me.lbName2Edit.Location = New System.Drawing.Point(8, 98)
        Me.lbName2Edit.Name = "lbName2Edit"
        Me.lbName2Edit.Size = New System.Drawing.Size(37, 13)
        Me.lbName2Edit.TabIndex = 11
        Me.lbName2Edit.Text = "sssss"
        '
        'lbName1Edit
        '
        Me.lbName1Edit.AutoSize = True
        Me.lbName1Edit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbName1Edit.ForeColor = System.Drawing.Color.White
        Me.lbName1Edit.Location = New System.Drawing.Point(8, 78)
        Me.lbName1Edit.Name = "lbName1Edit"
        Me.lbName1Edit.Size = New System.Drawing.Size(37, 13)
        Me.lbName1Edit.TabIndex = 10
        Me.lbName1Edit.Text = "sssss"
        '
        'lbNameEdit
        '
        Me.lbNameEdit.AutoSize = True
        Me.lbNameEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNameEdit.ForeColor = System.Drawing.Color.White
        Me.lbNameEdit.Location = New System.Drawing.Point(8, 59)
        Me.lbNameEdit.Name = "lbNameEdit"
        Me.lbNameEdit.Size = New System.Drawing.Size(37, 13)
        Me.lbNameEdit.TabIndex = 9
        Me.lbNameEdit.Text = "sssss"
        '
        'cmbFinEdit
        '
        Me.cmbFinEdit.FormattingEnabled = True
        Me.cmbFinEdit.Location = New System.Drawing.Point(78, 32)
        Me.cmbFinEdit.Name = "cmbFinEdit"
        Me.cmbFinEdit.Size = New System.Drawing.Size(91, 21)
        Me.cmbFinEdit.TabIndex = 5
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(6, 37)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(66, 13)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "Finisher Id"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.txtremarksEdit)
        Me.GroupBox11.Controls.Add(Me.Label28)
        Me.GroupBox11.Controls.Add(Me.chkHeightEdit)
        Me.GroupBox11.Controls.Add(Me.txtRate2Edit)
        Me.GroupBox11.Controls.Add(Me.txtlen2Edit)
        Me.GroupBox11.Controls.Add(Me.chklenEdit)
        Me.GroupBox11.Controls.Add(Me.txtRate1Edit)
        Me.GroupBox11.Controls.Add(Me.txtlen1Edit)
        Me.GroupBox11.Controls.Add(Me.lbrateEdit)
        Me.GroupBox11.Controls.Add(Me.lblenEdit)
        Me.GroupBox11.Location = New System.Drawing.Point(533, 0)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(238, 144)
        Me.GroupBox11.TabIndex = 40
        Me.GroupBox11.TabStop = False
        '
        'txtremarksEdit
        '
        Me.txtremarksEdit.Location = New System.Drawing.Point(72, 24)
        Me.txtremarksEdit.Name = "txtremarksEdit"
        Me.txtremarksEdit.Size = New System.Drawing.Size(152, 20)
        Me.txtremarksEdit.TabIndex = 33
        Me.txtremarksEdit.Text = "----"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(6, 29)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(56, 13)
        Me.Label28.TabIndex = 32
        Me.Label28.Text = "Remarks"
        '
        'chkHeightEdit
        '
        Me.chkHeightEdit.AutoSize = True
        Me.chkHeightEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHeightEdit.ForeColor = System.Drawing.Color.White
        Me.chkHeightEdit.Location = New System.Drawing.Point(5, 98)
        Me.chkHeightEdit.Name = "chkHeightEdit"
        Me.chkHeightEdit.Size = New System.Drawing.Size(63, 17)
        Me.chkHeightEdit.TabIndex = 31
        Me.chkHeightEdit.Text = "Height"
        Me.chkHeightEdit.UseVisualStyleBackColor = True
        Me.chkHeightEdit.Visible = False
        '
        'txtRate2Edit
        '
        Me.txtRate2Edit.Location = New System.Drawing.Point(155, 96)
        Me.txtRate2Edit.Name = "txtRate2Edit"
        Me.txtRate2Edit.Size = New System.Drawing.Size(69, 20)
        Me.txtRate2Edit.TabIndex = 30
        Me.txtRate2Edit.Visible = False
        '
        'txtlen2Edit
        '
        Me.txtlen2Edit.Location = New System.Drawing.Point(72, 96)
        Me.txtlen2Edit.Name = "txtlen2Edit"
        Me.txtlen2Edit.Size = New System.Drawing.Size(75, 20)
        Me.txtlen2Edit.TabIndex = 29
        Me.txtlen2Edit.Visible = False
        '
        'chklenEdit
        '
        Me.chklenEdit.AutoSize = True
        Me.chklenEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chklenEdit.ForeColor = System.Drawing.Color.White
        Me.chklenEdit.Location = New System.Drawing.Point(5, 69)
        Me.chklenEdit.Name = "chklenEdit"
        Me.chklenEdit.Size = New System.Drawing.Size(65, 17)
        Me.chklenEdit.TabIndex = 28
        Me.chklenEdit.Text = "Length"
        Me.chklenEdit.UseVisualStyleBackColor = True
        Me.chklenEdit.Visible = False
        '
        'txtRate1Edit
        '
        Me.txtRate1Edit.Location = New System.Drawing.Point(155, 67)
        Me.txtRate1Edit.Name = "txtRate1Edit"
        Me.txtRate1Edit.Size = New System.Drawing.Size(69, 20)
        Me.txtRate1Edit.TabIndex = 27
        Me.txtRate1Edit.Visible = False
        '
        'txtlen1Edit
        '
        Me.txtlen1Edit.Location = New System.Drawing.Point(72, 67)
        Me.txtlen1Edit.Name = "txtlen1Edit"
        Me.txtlen1Edit.Size = New System.Drawing.Size(75, 20)
        Me.txtlen1Edit.TabIndex = 26
        Me.txtlen1Edit.Visible = False
        '
        'lbrateEdit
        '
        Me.lbrateEdit.AutoSize = True
        Me.lbrateEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbrateEdit.ForeColor = System.Drawing.Color.White
        Me.lbrateEdit.Location = New System.Drawing.Point(155, 50)
        Me.lbrateEdit.Name = "lbrateEdit"
        Me.lbrateEdit.Size = New System.Drawing.Size(34, 13)
        Me.lbrateEdit.TabIndex = 25
        Me.lbrateEdit.Text = "Rate"
        Me.lbrateEdit.Visible = False
        '
        'lblenEdit
        '
        Me.lblenEdit.AutoSize = True
        Me.lblenEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblenEdit.ForeColor = System.Drawing.Color.White
        Me.lblenEdit.Location = New System.Drawing.Point(69, 49)
        Me.lblenEdit.Name = "lblenEdit"
        Me.lblenEdit.Size = New System.Drawing.Size(46, 13)
        Me.lblenEdit.TabIndex = 24
        Me.lblenEdit.Text = "Length"
        Me.lblenEdit.Visible = False
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.datdueEdit)
        Me.GroupBox12.Controls.Add(Me.Label24)
        Me.GroupBox12.Controls.Add(Me.datIsuEdit)
        Me.GroupBox12.Controls.Add(Me.Label23)
        Me.GroupBox12.Location = New System.Drawing.Point(310, 0)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(223, 219)
        Me.GroupBox12.TabIndex = 43
        Me.GroupBox12.TabStop = False
        '
        'datdueEdit
        '
        Me.datdueEdit.CustomFormat = "d/M/yyyy"
        Me.datdueEdit.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datdueEdit.Location = New System.Drawing.Point(90, 87)
        Me.datdueEdit.Name = "datdueEdit"
        Me.datdueEdit.Size = New System.Drawing.Size(116, 20)
        Me.datdueEdit.TabIndex = 31
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(16, 90)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(61, 13)
        Me.Label24.TabIndex = 30
        Me.Label24.Text = "Due Date"
        '
        'datIsuEdit
        '
        Me.datIsuEdit.CustomFormat = "d/M/yyyy"
        Me.datIsuEdit.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datIsuEdit.Location = New System.Drawing.Point(88, 50)
        Me.datIsuEdit.Name = "datIsuEdit"
        Me.datIsuEdit.Size = New System.Drawing.Size(116, 20)
        Me.datIsuEdit.TabIndex = 29
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(14, 53)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(68, 13)
        Me.Label23.TabIndex = 25
        Me.Label23.Text = "Issue Date"
        '
        'btncloseEdit
        '
        Me.btncloseEdit.Location = New System.Drawing.Point(798, 301)
        Me.btncloseEdit.Name = "btncloseEdit"
        Me.btncloseEdit.Size = New System.Drawing.Size(95, 30)
        Me.btncloseEdit.TabIndex = 42
        Me.btncloseEdit.Text = "&Close"
        Me.btncloseEdit.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(798, 252)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(95, 30)
        Me.btnUpdate.TabIndex = 41
        Me.btnUpdate.Text = "&Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'listEdit
        '
        Me.listEdit.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader29, Me.ColumnHeader30, Me.ColumnHeader31, Me.ColumnHeader32, Me.ColumnHeader33, Me.ColumnHeader34, Me.ColumnHeader35, Me.ColumnHeader36, Me.ColumnHeader37, Me.ColumnHeader38, Me.ColumnHeader39, Me.ColumnHeader40, Me.ColumnHeader41})
        Me.listEdit.FullRowSelect = True
        Me.listEdit.GridLines = True
        Me.listEdit.Location = New System.Drawing.Point(0, -59)
        Me.listEdit.Name = "listEdit"
        Me.listEdit.Size = New System.Drawing.Size(1127, 28)
        Me.listEdit.TabIndex = 37
        Me.listEdit.UseCompatibleStateImageBehavior = False
        Me.listEdit.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "Bale No"
        Me.ColumnHeader29.Width = 100
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "OSNO."
        Me.ColumnHeader30.Width = 80
        '
        'ColumnHeader31
        '
        Me.ColumnHeader31.Text = "ID"
        Me.ColumnHeader31.Width = 80
        '
        'ColumnHeader32
        '
        Me.ColumnHeader32.Text = "IssueDate"
        Me.ColumnHeader32.Width = 80
        '
        'ColumnHeader33
        '
        Me.ColumnHeader33.Text = "Challan"
        Me.ColumnHeader33.Width = 80
        '
        'ColumnHeader34
        '
        Me.ColumnHeader34.Text = "Length"
        Me.ColumnHeader34.Width = 80
        '
        'ColumnHeader35
        '
        Me.ColumnHeader35.Text = "Sub Option"
        Me.ColumnHeader35.Width = 100
        '
        'ColumnHeader36
        '
        Me.ColumnHeader36.Text = "Length1"
        Me.ColumnHeader36.Width = 80
        '
        'ColumnHeader37
        '
        Me.ColumnHeader37.Text = "Length2"
        Me.ColumnHeader37.Width = 150
        '
        'ColumnHeader38
        '
        Me.ColumnHeader38.Text = "Rate1"
        Me.ColumnHeader38.Width = 80
        '
        'ColumnHeader39
        '
        Me.ColumnHeader39.Text = "Rate2"
        '
        'ColumnHeader40
        '
        Me.ColumnHeader40.Text = "Due Date"
        Me.ColumnHeader40.Width = 100
        '
        'ColumnHeader41
        '
        Me.ColumnHeader41.Text = "Remarks"
        Me.ColumnHeader41.Width = 100
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Button8)
        Me.Panel12.Controls.Add(Me.Button7)
        Me.Panel12.Controls.Add(Me.txtUpdate)
        Me.Panel12.Controls.Add(Me.datUpdate)
        Me.Panel12.Controls.Add(Me.Label15)
        Me.Panel12.Controls.Add(Me.Label12)
        Me.Panel12.Controls.Add(Me.listUpdate)
        Me.Panel12.Location = New System.Drawing.Point(309, 17)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(388, 193)
        Me.Panel12.TabIndex = 37
        Me.Panel12.Visible = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(299, 159)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(70, 23)
        Me.Button8.TabIndex = 43
        Me.Button8.Text = "&Close"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(219, 159)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(70, 23)
        Me.Button7.TabIndex = 42
        Me.Button7.Text = "&Ok"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'txtUpdate
        '
        Me.txtUpdate.Location = New System.Drawing.Point(275, 133)
        Me.txtUpdate.Name = "txtUpdate"
        Me.txtUpdate.Size = New System.Drawing.Size(110, 20)
        Me.txtUpdate.TabIndex = 41
        '
        'datUpdate
        '
        Me.datUpdate.CustomFormat = "d/M/yyyy"
        Me.datUpdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datUpdate.Location = New System.Drawing.Point(106, 132)
        Me.datUpdate.Name = "datUpdate"
        Me.datUpdate.Size = New System.Drawing.Size(108, 20)
        Me.datUpdate.TabIndex = 29
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(225, 136)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 13)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Penalty"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(17, 136)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(85, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Recieve Date"
        '
        'listUpdate
        '
        Me.listUpdate.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader26, Me.ColumnHeader27, Me.ColumnHeader28})
        Me.listUpdate.Dock = System.Windows.Forms.DockStyle.Top
        Me.listUpdate.FullRowSelect = True
        Me.listUpdate.GridLines = True
        Me.listUpdate.Location = New System.Drawing.Point(0, 0)
        Me.listUpdate.Name = "listUpdate"
        Me.listUpdate.Size = New System.Drawing.Size(388, 120)
        Me.listUpdate.TabIndex = 2
        Me.listUpdate.UseCompatibleStateImageBehavior = False
        Me.listUpdate.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "Bale No."
        Me.ColumnHeader24.Width = 122
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "Recieve Date"
        Me.ColumnHeader25.Width = 114
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "Penalty"
        Me.ColumnHeader26.Width = 144
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "OSNO"
        Me.ColumnHeader27.Width = 0
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "Id"
        Me.ColumnHeader28.Width = 0
        '
        'PanelMoveTo
        '
        Me.PanelMoveTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelMoveTo.Controls.Add(Me.btnClose2)
        Me.PanelMoveTo.Controls.Add(Me.Label16)
        Me.PanelMoveTo.Controls.Add(Me.cmbMoveTo)
        Me.PanelMoveTo.Controls.Add(Me.btnMove)
        Me.PanelMoveTo.Location = New System.Drawing.Point(259, 311)
        Me.PanelMoveTo.Name = "PanelMoveTo"
        Me.PanelMoveTo.Size = New System.Drawing.Size(194, 123)
        Me.PanelMoveTo.TabIndex = 39
        Me.PanelMoveTo.Visible = False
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
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(23, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(57, 13)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Move To"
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
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.Panel6)
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(3, 637)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1136, 48)
        Me.Panel4.TabIndex = 2
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Button21)
        Me.Panel5.Controls.Add(Me.Button11)
        Me.Panel5.Controls.Add(Me.btnMoveTo)
        Me.Panel5.Controls.Add(Me.Button1)
        Me.Panel5.Controls.Add(Me.Button2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.ForeColor = System.Drawing.Color.Black
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(455, 46)
        Me.Panel5.TabIndex = 32
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(380, 3)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(75, 38)
        Me.Button21.TabIndex = 5
        Me.Button21.Text = "&Refresh"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(292, 3)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(75, 38)
        Me.Button11.TabIndex = 4
        Me.Button11.Text = "&Edit"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'btnMoveTo
        '
        Me.btnMoveTo.Location = New System.Drawing.Point(203, 3)
        Me.btnMoveTo.Name = "btnMoveTo"
        Me.btnMoveTo.Size = New System.Drawing.Size(75, 38)
        Me.btnMoveTo.TabIndex = 3
        Me.btnMoveTo.Text = "&Move To"
        Me.btnMoveTo.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(15, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 36)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Create &New Finisher Id"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(114, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 36)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "&Finisher Id List"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Button3)
        Me.Panel6.Controls.Add(Me.Label3)
        Me.Panel6.Controls.Add(Me.cmbSortRec)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel6.Location = New System.Drawing.Point(602, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(276, 46)
        Me.Panel6.TabIndex = 31
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(164, 13)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(95, 23)
        Me.Button3.TabIndex = 25
        Me.Button3.Text = "Sort"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Sort By"
        '
        'cmbSortRec
        '
        Me.cmbSortRec.FormattingEnabled = True
        Me.cmbSortRec.Items.AddRange(New Object() {"Bale No", "OSNO", "Id"})
        Me.cmbSortRec.Location = New System.Drawing.Point(6, 16)
        Me.cmbSortRec.Name = "cmbSortRec"
        Me.cmbSortRec.Size = New System.Drawing.Size(118, 21)
        Me.cmbSortRec.TabIndex = 0
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Button4)
        Me.Panel7.Controls.Add(Me.Button5)
        Me.Panel7.Controls.Add(Me.Button6)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(878, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(256, 46)
        Me.Panel7.TabIndex = 4
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(95, 4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 38)
        Me.Button4.TabIndex = 0
        Me.Button4.Text = "&Send To"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(176, 4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 38)
        Me.Button5.TabIndex = 1
        Me.Button5.Text = "&Close"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(14, 4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 38)
        Me.Button6.TabIndex = 2
        Me.Button6.Text = "&Print"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button43)
        Me.GroupBox5.Controls.Add(Me.TextBox8)
        Me.GroupBox5.Controls.Add(Me.Label63)
        Me.GroupBox5.Controls.Add(Me.ComboBox14)
        Me.GroupBox5.Controls.Add(Me.Label64)
        Me.GroupBox5.Controls.Add(Me.RadioButton2)
        Me.GroupBox5.Controls.Add(Me.RadioButton3)
        Me.GroupBox5.Controls.Add(Me.ComboBox13)
        Me.GroupBox5.Controls.Add(Me.ComboBox15)
        Me.GroupBox5.Controls.Add(Me.ComboBox16)
        Me.GroupBox5.Controls.Add(Me.ComboBox17)
        Me.GroupBox5.Controls.Add(Me.Label65)
        Me.GroupBox5.Controls.Add(Me.Label66)
        Me.GroupBox5.Controls.Add(Me.Label67)
        Me.GroupBox5.Controls.Add(Me.Label68)
        Me.GroupBox5.Controls.Add(Me.grbIssueRec)
        Me.GroupBox5.Controls.Add(Me.Button17)
        Me.GroupBox5.Controls.Add(Me.grbSub)
        Me.GroupBox5.Controls.Add(Me.grbLengthRec)
        Me.GroupBox5.Controls.Add(Me.GroupBox7)
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Controls.Add(Me.Panel19)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox5.Location = New System.Drawing.Point(3, 37)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1136, 190)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        '
        'Button43
        '
        Me.Button43.Location = New System.Drawing.Point(1075, 163)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(63, 24)
        Me.Button43.TabIndex = 168
        Me.Button43.Text = "Add"
        Me.Button43.UseVisualStyleBackColor = True
        '
        'TextBox8
        '
        Me.TextBox8.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TextBox8.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TextBox8.Location = New System.Drawing.Point(1031, 166)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(41, 20)
        Me.TextBox8.TabIndex = 166
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label63.Location = New System.Drawing.Point(1000, 169)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(33, 13)
        Me.Label63.TabIndex = 167
        Me.Label63.Text = "Qnty"
        '
        'ComboBox14
        '
        Me.ComboBox14.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox14.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox14.FormattingEnabled = True
        Me.ComboBox14.Location = New System.Drawing.Point(882, 165)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(117, 21)
        Me.ComboBox14.TabIndex = 165
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label64.Location = New System.Drawing.Point(819, 169)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(66, 13)
        Me.Label64.TabIndex = 164
        Me.Label64.Text = "Order  No."
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RadioButton2.Location = New System.Drawing.Point(140, 158)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(76, 17)
        Me.RadioButton2.TabIndex = 163
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "C.No Wise"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RadioButton3.Location = New System.Drawing.Point(140, 173)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(74, 17)
        Me.RadioButton3.TabIndex = 162
        Me.RadioButton3.Text = "Qnty Wise"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'ComboBox13
        '
        Me.ComboBox13.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox13.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.Location = New System.Drawing.Point(264, 165)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox13.TabIndex = 161
        '
        'ComboBox15
        '
        Me.ComboBox15.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox15.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox15.FormattingEnabled = True
        Me.ComboBox15.Location = New System.Drawing.Point(731, 165)
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Size = New System.Drawing.Size(87, 21)
        Me.ComboBox15.TabIndex = 160
        '
        'ComboBox16
        '
        Me.ComboBox16.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox16.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox16.FormattingEnabled = True
        Me.ComboBox16.Location = New System.Drawing.Point(576, 165)
        Me.ComboBox16.Name = "ComboBox16"
        Me.ComboBox16.Size = New System.Drawing.Size(122, 21)
        Me.ComboBox16.TabIndex = 159
        '
        'ComboBox17
        '
        Me.ComboBox17.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox17.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox17.FormattingEnabled = True
        Me.ComboBox17.Location = New System.Drawing.Point(433, 165)
        Me.ComboBox17.Name = "ComboBox17"
        Me.ComboBox17.Size = New System.Drawing.Size(106, 21)
        Me.ComboBox17.TabIndex = 158
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label65.Location = New System.Drawing.Point(699, 168)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(31, 13)
        Me.Label65.TabIndex = 157
        Me.Label65.Text = "Size"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label66.Location = New System.Drawing.Point(539, 168)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(36, 13)
        Me.Label66.TabIndex = 156
        Me.Label66.Text = "Color"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label67.Location = New System.Drawing.Point(387, 168)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(46, 13)
        Me.Label67.TabIndex = 155
        Me.Label67.Text = "Design"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label68.Location = New System.Drawing.Point(216, 168)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(46, 13)
        Me.Label68.TabIndex = 154
        Me.Label68.Text = "Quality"
        '
        'grbIssueRec
        '
        Me.grbIssueRec.Controls.Add(Me.datRecDue)
        Me.grbIssueRec.Controls.Add(Me.Label19)
        Me.grbIssueRec.Controls.Add(Me.txtChallanRec)
        Me.grbIssueRec.Controls.Add(Me.Label20)
        Me.grbIssueRec.Controls.Add(Me.listIssuRec)
        Me.grbIssueRec.Controls.Add(Me.Label21)
        Me.grbIssueRec.Controls.Add(Me.txtRate1Rec)
        Me.grbIssueRec.Controls.Add(Me.lbRateRec)
        Me.grbIssueRec.Controls.Add(Me.btnRecIssue)
        Me.grbIssueRec.Location = New System.Drawing.Point(818, 16)
        Me.grbIssueRec.Name = "grbIssueRec"
        Me.grbIssueRec.Size = New System.Drawing.Size(261, 142)
        Me.grbIssueRec.TabIndex = 19
        Me.grbIssueRec.TabStop = False
        Me.grbIssueRec.Visible = False
        '
        'datRecDue
        '
        Me.datRecDue.CustomFormat = "dd/MM/yyyy"
        Me.datRecDue.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datRecDue.Location = New System.Drawing.Point(155, 65)
        Me.datRecDue.Name = "datRecDue"
        Me.datRecDue.Size = New System.Drawing.Size(108, 20)
        Me.datRecDue.TabIndex = 43
        Me.datRecDue.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(152, 50)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(61, 13)
        Me.Label19.TabIndex = 42
        Me.Label19.Text = "Due Date"
        Me.Label19.Visible = False
        '
        'txtChallanRec
        '
        Me.txtChallanRec.Location = New System.Drawing.Point(153, 106)
        Me.txtChallanRec.Name = "txtChallanRec"
        Me.txtChallanRec.Size = New System.Drawing.Size(110, 20)
        Me.txtChallanRec.TabIndex = 40
        Me.txtChallanRec.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(152, 89)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(73, 13)
        Me.Label20.TabIndex = 39
        Me.Label20.Text = "Challan No."
        Me.Label20.Visible = False
        '
        'listIssuRec
        '
        Me.listIssuRec.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13})
        Me.listIssuRec.FullRowSelect = True
        Me.listIssuRec.GridLines = True
        Me.listIssuRec.Location = New System.Drawing.Point(12, 39)
        Me.listIssuRec.MultiSelect = False
        Me.listIssuRec.Name = "listIssuRec"
        Me.listIssuRec.Size = New System.Drawing.Size(121, 115)
        Me.listIssuRec.TabIndex = 27
        Me.listIssuRec.UseCompatibleStateImageBehavior = False
        Me.listIssuRec.View = System.Windows.Forms.View.Details
        Me.listIssuRec.Visible = False
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Finishing Type"
        Me.ColumnHeader13.Width = 117
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Silver
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(13, 12)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 22)
        Me.Label21.TabIndex = 26
        Me.Label21.Text = "Issue To"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label21.Visible = False
        '
        'txtRate1Rec
        '
        Me.txtRate1Rec.Location = New System.Drawing.Point(170, 29)
        Me.txtRate1Rec.Name = "txtRate1Rec"
        Me.txtRate1Rec.Size = New System.Drawing.Size(69, 20)
        Me.txtRate1Rec.TabIndex = 27
        Me.txtRate1Rec.Visible = False
        '
        'lbRateRec
        '
        Me.lbRateRec.AutoSize = True
        Me.lbRateRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRateRec.ForeColor = System.Drawing.Color.White
        Me.lbRateRec.Location = New System.Drawing.Point(170, 12)
        Me.lbRateRec.Name = "lbRateRec"
        Me.lbRateRec.Size = New System.Drawing.Size(34, 13)
        Me.lbRateRec.TabIndex = 25
        Me.lbRateRec.Text = "Rate"
        Me.lbRateRec.Visible = False
        '
        'btnRecIssue
        '
        Me.btnRecIssue.Location = New System.Drawing.Point(155, 114)
        Me.btnRecIssue.Name = "btnRecIssue"
        Me.btnRecIssue.Size = New System.Drawing.Size(98, 23)
        Me.btnRecIssue.TabIndex = 41
        Me.btnRecIssue.Text = "Receive/&Issue"
        Me.btnRecIssue.UseVisualStyleBackColor = True
        Me.btnRecIssue.Visible = False
        '
        'Button17
        '
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.Location = New System.Drawing.Point(720, 27)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(67, 23)
        Me.Button17.TabIndex = 44
        Me.Button17.Text = "&Recieve"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'grbSub
        '
        Me.grbSub.Controls.Add(Me.Label53)
        Me.grbSub.Controls.Add(Me.TextBox6)
        Me.grbSub.Controls.Add(Me.Label52)
        Me.grbSub.Controls.Add(Me.TextBox5)
        Me.grbSub.Controls.Add(Me.Label32)
        Me.grbSub.Controls.Add(Me.Label33)
        Me.grbSub.Controls.Add(Me.chkHeightRec)
        Me.grbSub.Controls.Add(Me.txtRate2Rec)
        Me.grbSub.Controls.Add(Me.txtlen2Rec)
        Me.grbSub.Controls.Add(Me.chkLengthRec)
        Me.grbSub.Controls.Add(Me.txtlen1Rec)
        Me.grbSub.Controls.Add(Me.lblenRec)
        Me.grbSub.Location = New System.Drawing.Point(463, 16)
        Me.grbSub.Name = "grbSub"
        Me.grbSub.Size = New System.Drawing.Size(238, 142)
        Me.grbSub.TabIndex = 18
        Me.grbSub.TabStop = False
        Me.grbSub.Visible = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.ForeColor = System.Drawing.Color.Yellow
        Me.Label53.Location = New System.Drawing.Point(4, 19)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(27, 13)
        Me.Label53.TabIndex = 50
        Me.Label53.Text = "Size"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(38, 15)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(60, 20)
        Me.TextBox6.TabIndex = 49
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.ForeColor = System.Drawing.Color.Yellow
        Me.Label52.Location = New System.Drawing.Point(105, 18)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(30, 13)
        Me.Label52.TabIndex = 48
        Me.Label52.Text = "Rate"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(139, 14)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(60, 20)
        Me.TextBox5.TabIndex = 47
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Yellow
        Me.Label32.Location = New System.Drawing.Point(121, 122)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(14, 13)
        Me.Label32.TabIndex = 45
        Me.Label32.Text = "0"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Yellow
        Me.Label33.Location = New System.Drawing.Point(47, 122)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(68, 13)
        Me.Label33.TabIndex = 44
        Me.Label33.Text = "Total Item:"
        '
        'chkHeightRec
        '
        Me.chkHeightRec.AutoSize = True
        Me.chkHeightRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHeightRec.ForeColor = System.Drawing.Color.White
        Me.chkHeightRec.Location = New System.Drawing.Point(5, 98)
        Me.chkHeightRec.Name = "chkHeightRec"
        Me.chkHeightRec.Size = New System.Drawing.Size(63, 17)
        Me.chkHeightRec.TabIndex = 31
        Me.chkHeightRec.Text = "Height"
        Me.chkHeightRec.UseVisualStyleBackColor = True
        Me.chkHeightRec.Visible = False
        '
        'txtRate2Rec
        '
        Me.txtRate2Rec.Location = New System.Drawing.Point(155, 96)
        Me.txtRate2Rec.Name = "txtRate2Rec"
        Me.txtRate2Rec.Size = New System.Drawing.Size(69, 20)
        Me.txtRate2Rec.TabIndex = 30
        Me.txtRate2Rec.Visible = False
        '
        'txtlen2Rec
        '
        Me.txtlen2Rec.Location = New System.Drawing.Point(72, 96)
        Me.txtlen2Rec.Name = "txtlen2Rec"
        Me.txtlen2Rec.Size = New System.Drawing.Size(75, 20)
        Me.txtlen2Rec.TabIndex = 29
        Me.txtlen2Rec.Visible = False
        '
        'chkLengthRec
        '
        Me.chkLengthRec.AutoSize = True
        Me.chkLengthRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLengthRec.ForeColor = System.Drawing.Color.White
        Me.chkLengthRec.Location = New System.Drawing.Point(5, 69)
        Me.chkLengthRec.Name = "chkLengthRec"
        Me.chkLengthRec.Size = New System.Drawing.Size(65, 17)
        Me.chkLengthRec.TabIndex = 28
        Me.chkLengthRec.Text = "Length"
        Me.chkLengthRec.UseVisualStyleBackColor = True
        '
        'txtlen1Rec
        '
        Me.txtlen1Rec.Location = New System.Drawing.Point(72, 67)
        Me.txtlen1Rec.Name = "txtlen1Rec"
        Me.txtlen1Rec.Size = New System.Drawing.Size(75, 20)
        Me.txtlen1Rec.TabIndex = 26
        '
        'lblenRec
        '
        Me.lblenRec.AutoSize = True
        Me.lblenRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblenRec.ForeColor = System.Drawing.Color.White
        Me.lblenRec.Location = New System.Drawing.Point(69, 49)
        Me.lblenRec.Name = "lblenRec"
        Me.lblenRec.Size = New System.Drawing.Size(46, 13)
        Me.lblenRec.TabIndex = 24
        Me.lblenRec.Text = "Length"
        Me.lblenRec.Visible = False
        '
        'grbLengthRec
        '
        Me.grbLengthRec.Controls.Add(Me.rbrecRunning)
        Me.grbLengthRec.Controls.Add(Me.rbrecSquire)
        Me.grbLengthRec.Controls.Add(Me.rbrecWhole)
        Me.grbLengthRec.Controls.Add(Me.Label18)
        Me.grbLengthRec.Location = New System.Drawing.Point(332, 16)
        Me.grbLengthRec.Name = "grbLengthRec"
        Me.grbLengthRec.Size = New System.Drawing.Size(130, 142)
        Me.grbLengthRec.TabIndex = 17
        Me.grbLengthRec.TabStop = False
        Me.grbLengthRec.Visible = False
        '
        'rbrecRunning
        '
        Me.rbrecRunning.AutoSize = True
        Me.rbrecRunning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbrecRunning.ForeColor = System.Drawing.Color.White
        Me.rbrecRunning.Location = New System.Drawing.Point(13, 72)
        Me.rbrecRunning.Name = "rbrecRunning"
        Me.rbrecRunning.Size = New System.Drawing.Size(115, 17)
        Me.rbrecRunning.TabIndex = 15
        Me.rbrecRunning.TabStop = True
        Me.rbrecRunning.Text = "Running Length"
        Me.rbrecRunning.UseVisualStyleBackColor = True
        Me.rbrecRunning.Visible = False
        '
        'rbrecSquire
        '
        Me.rbrecSquire.AutoSize = True
        Me.rbrecSquire.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbrecSquire.ForeColor = System.Drawing.Color.White
        Me.rbrecSquire.Location = New System.Drawing.Point(14, 94)
        Me.rbrecSquire.Name = "rbrecSquire"
        Me.rbrecSquire.Size = New System.Drawing.Size(61, 17)
        Me.rbrecSquire.TabIndex = 10
        Me.rbrecSquire.TabStop = True
        Me.rbrecSquire.Text = "Squire"
        Me.rbrecSquire.UseVisualStyleBackColor = True
        Me.rbrecSquire.Visible = False
        '
        'rbrecWhole
        '
        Me.rbrecWhole.AutoSize = True
        Me.rbrecWhole.Checked = True
        Me.rbrecWhole.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbrecWhole.ForeColor = System.Drawing.Color.White
        Me.rbrecWhole.Location = New System.Drawing.Point(14, 47)
        Me.rbrecWhole.Name = "rbrecWhole"
        Me.rbrecWhole.Size = New System.Drawing.Size(91, 17)
        Me.rbrecWhole.TabIndex = 8
        Me.rbrecWhole.TabStop = True
        Me.rbrecWhole.Text = "Whole Area"
        Me.rbrecWhole.UseVisualStyleBackColor = True
        Me.rbrecWhole.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(11, 25)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(46, 13)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "Length"
        Me.Label18.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.CheckBox3)
        Me.GroupBox7.Controls.Add(Me.lbBranchRec)
        Me.GroupBox7.Controls.Add(Me.lbAddRec)
        Me.GroupBox7.Controls.Add(Me.lbNameRec)
        Me.GroupBox7.Location = New System.Drawing.Point(142, 16)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(190, 142)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.Color.Yellow
        Me.CheckBox3.Location = New System.Drawing.Point(46, 21)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(105, 17)
        Me.CheckBox3.TabIndex = 51
        Me.CheckBox3.Text = "Return Carpet"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'lbBranchRec
        '
        Me.lbBranchRec.AutoSize = True
        Me.lbBranchRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbBranchRec.ForeColor = System.Drawing.Color.White
        Me.lbBranchRec.Location = New System.Drawing.Point(8, 92)
        Me.lbBranchRec.Name = "lbBranchRec"
        Me.lbBranchRec.Size = New System.Drawing.Size(0, 13)
        Me.lbBranchRec.TabIndex = 11
        '
        'lbAddRec
        '
        Me.lbAddRec.AutoSize = True
        Me.lbAddRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAddRec.ForeColor = System.Drawing.Color.White
        Me.lbAddRec.Location = New System.Drawing.Point(8, 72)
        Me.lbAddRec.Name = "lbAddRec"
        Me.lbAddRec.Size = New System.Drawing.Size(0, 13)
        Me.lbAddRec.TabIndex = 10
        '
        'lbNameRec
        '
        Me.lbNameRec.AutoSize = True
        Me.lbNameRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNameRec.ForeColor = System.Drawing.Color.White
        Me.lbNameRec.Location = New System.Drawing.Point(8, 53)
        Me.lbNameRec.Name = "lbNameRec"
        Me.lbNameRec.Size = New System.Drawing.Size(0, 13)
        Me.lbNameRec.TabIndex = 9
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.listFinRec)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox6.Location = New System.Drawing.Point(3, 16)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(139, 171)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        '
        'listFinRec
        '
        Me.listFinRec.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12})
        Me.listFinRec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listFinRec.FullRowSelect = True
        Me.listFinRec.GridLines = True
        Me.listFinRec.Location = New System.Drawing.Point(3, 16)
        Me.listFinRec.MultiSelect = False
        Me.listFinRec.Name = "listFinRec"
        Me.listFinRec.Size = New System.Drawing.Size(133, 152)
        Me.listFinRec.TabIndex = 1
        Me.listFinRec.UseCompatibleStateImageBehavior = False
        Me.listFinRec.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Finishing Type"
        Me.ColumnHeader12.Width = 122
        '
        'Panel19
        '
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel19.Location = New System.Drawing.Point(180, 16)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(953, 171)
        Me.Panel19.TabIndex = 42
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.rbRunningEdit)
        Me.GroupBox10.Controls.Add(Me.rbSquireEdit)
        Me.GroupBox10.Controls.Add(Me.rbWholeEdit)
        Me.GroupBox10.Controls.Add(Me.Label27)
        Me.GroupBox10.Location = New System.Drawing.Point(135, 274)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(130, 225)
        Me.GroupBox10.TabIndex = 39
        Me.GroupBox10.TabStop = False
        '
        'rbRunningEdit
        '
        Me.rbRunningEdit.AutoSize = True
        Me.rbRunningEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbRunningEdit.ForeColor = System.Drawing.Color.White
        Me.rbRunningEdit.Location = New System.Drawing.Point(13, 72)
        Me.rbRunningEdit.Name = "rbRunningEdit"
        Me.rbRunningEdit.Size = New System.Drawing.Size(115, 17)
        Me.rbRunningEdit.TabIndex = 15
        Me.rbRunningEdit.TabStop = True
        Me.rbRunningEdit.Text = "Running Length"
        Me.rbRunningEdit.UseVisualStyleBackColor = True
        '
        'rbSquireEdit
        '
        Me.rbSquireEdit.AutoSize = True
        Me.rbSquireEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSquireEdit.ForeColor = System.Drawing.Color.White
        Me.rbSquireEdit.Location = New System.Drawing.Point(14, 94)
        Me.rbSquireEdit.Name = "rbSquireEdit"
        Me.rbSquireEdit.Size = New System.Drawing.Size(61, 17)
        Me.rbSquireEdit.TabIndex = 10
        Me.rbSquireEdit.TabStop = True
        Me.rbSquireEdit.Text = "Squire"
        Me.rbSquireEdit.UseVisualStyleBackColor = True
        '
        'rbWholeEdit
        '
        Me.rbWholeEdit.AutoSize = True
        Me.rbWholeEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWholeEdit.ForeColor = System.Drawing.Color.White
        Me.rbWholeEdit.Location = New System.Drawing.Point(14, 47)
        Me.rbWholeEdit.Name = "rbWholeEdit"
        Me.rbWholeEdit.Size = New System.Drawing.Size(91, 17)
        Me.rbWholeEdit.TabIndex = 8
        Me.rbWholeEdit.TabStop = True
        Me.rbWholeEdit.Text = "Whole Area"
        Me.rbWholeEdit.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(11, 25)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(46, 13)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "Length"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Label54)
        Me.Panel8.Controls.Add(Me.txtchal)
        Me.Panel8.Controls.Add(Me.Label39)
        Me.Panel8.Controls.Add(Me.Button14)
        Me.Panel8.Controls.Add(Me.TextBox2)
        Me.Panel8.Controls.Add(Me.TextBox4)
        Me.Panel8.Controls.Add(Me.Label14)
        Me.Panel8.Controls.Add(Me.datIssuRec)
        Me.Panel8.Controls.Add(Me.cmbFinRec)
        Me.Panel8.Controls.Add(Me.Label13)
        Me.Panel8.Controls.Add(Me.Button15)
        Me.Panel8.Controls.Add(Me.Label22)
        Me.Panel8.Controls.Add(Me.ComboBox2)
        Me.Panel8.Controls.Add(Me.Label29)
        Me.Panel8.Controls.Add(Me.Label8)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(3, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1136, 34)
        Me.Panel8.TabIndex = 35
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.ForeColor = System.Drawing.Color.Yellow
        Me.Label54.Location = New System.Drawing.Point(122, 10)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(31, 13)
        Me.Label54.TabIndex = 50
        Me.Label54.Text = "Chal."
        '
        'txtchal
        '
        Me.txtchal.Location = New System.Drawing.Point(153, 6)
        Me.txtchal.Name = "txtchal"
        Me.txtchal.Size = New System.Drawing.Size(60, 20)
        Me.txtchal.TabIndex = 49
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Yellow
        Me.Label39.Location = New System.Drawing.Point(559, 11)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(61, 13)
        Me.Label39.TabIndex = 46
        Me.Label39.Text = "Penalty Rs."
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(925, 5)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(63, 24)
        Me.Button14.TabIndex = 6
        Me.Button14.Text = "Remove"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(726, 7)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(120, 20)
        Me.TextBox2.TabIndex = 33
        Me.TextBox2.Text = "----"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(621, 7)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(60, 20)
        Me.TextBox4.TabIndex = 4
        Me.TextBox4.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Yellow
        Me.Label14.Location = New System.Drawing.Point(684, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 13)
        Me.Label14.TabIndex = 32
        Me.Label14.Text = "Rem."
        '
        'datIssuRec
        '
        Me.datIssuRec.CustomFormat = "dd/MM/yyyy"
        Me.datIssuRec.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datIssuRec.Location = New System.Drawing.Point(38, 8)
        Me.datIssuRec.Name = "datIssuRec"
        Me.datIssuRec.Size = New System.Drawing.Size(83, 20)
        Me.datIssuRec.TabIndex = 1
        '
        'cmbFinRec
        '
        Me.cmbFinRec.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbFinRec.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbFinRec.FormattingEnabled = True
        Me.cmbFinRec.Location = New System.Drawing.Point(271, 6)
        Me.cmbFinRec.Name = "cmbFinRec"
        Me.cmbFinRec.Size = New System.Drawing.Size(135, 21)
        Me.cmbFinRec.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Yellow
        Me.Label13.Location = New System.Drawing.Point(210, 11)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = " Name/Id"
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(862, 5)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(59, 24)
        Me.Button15.TabIndex = 5
        Me.Button15.Text = "Add"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(3, 11)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(34, 13)
        Me.Label22.TabIndex = 25
        Me.Label22.Text = "Date"
        '
        'ComboBox2
        '
        Me.ComboBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(446, 7)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(110, 21)
        Me.ComboBox2.TabIndex = 3
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.Yellow
        Me.Label29.Location = New System.Drawing.Point(409, 10)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(34, 13)
        Me.Label29.TabIndex = 38
        Me.Label29.Text = "C. No"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(463, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(0, 16)
        Me.Label8.TabIndex = 33
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.DimGray
        Me.TabPage1.Controls.Add(Me.Panel18)
        Me.TabPage1.Controls.Add(Me.PanelSendTo)
        Me.TabPage1.Controls.Add(Me.ListView1)
        Me.TabPage1.Controls.Add(Me.lishMain)
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1142, 688)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Issue"
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.cbChallanNo)
        Me.Panel18.Controls.Add(Me.cbFinisherId)
        Me.Panel18.Controls.Add(Me.Button39)
        Me.Panel18.Controls.Add(Me.Button40)
        Me.Panel18.Controls.Add(Me.Label40)
        Me.Panel18.Controls.Add(Me.Label55)
        Me.Panel18.Controls.Add(Me.Label56)
        Me.Panel18.Controls.Add(Me.cbFinishgType)
        Me.Panel18.Location = New System.Drawing.Point(679, 262)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(300, 165)
        Me.Panel18.TabIndex = 37
        '
        'cbChallanNo
        '
        Me.cbChallanNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbChallanNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cbChallanNo.FormattingEnabled = True
        Me.cbChallanNo.Location = New System.Drawing.Point(107, 78)
        Me.cbChallanNo.Name = "cbChallanNo"
        Me.cbChallanNo.Size = New System.Drawing.Size(151, 21)
        Me.cbChallanNo.TabIndex = 15
        '
        'cbFinisherId
        '
        Me.cbFinisherId.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbFinisherId.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cbFinisherId.FormattingEnabled = True
        Me.cbFinisherId.Location = New System.Drawing.Point(107, 47)
        Me.cbFinisherId.Name = "cbFinisherId"
        Me.cbFinisherId.Size = New System.Drawing.Size(151, 21)
        Me.cbFinisherId.TabIndex = 14
        '
        'Button39
        '
        Me.Button39.Location = New System.Drawing.Point(175, 120)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(87, 27)
        Me.Button39.TabIndex = 13
        Me.Button39.Text = "&Close"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'Button40
        '
        Me.Button40.Location = New System.Drawing.Point(80, 120)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(87, 27)
        Me.Button40.TabIndex = 12
        Me.Button40.Text = "&Print"
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(28, 81)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(62, 13)
        Me.Label40.TabIndex = 11
        Me.Label40.Text = "Challan No."
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(19, 20)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(75, 13)
        Me.Label55.TabIndex = 10
        Me.Label55.Text = "Finishing Type"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(35, 51)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(55, 13)
        Me.Label56.TabIndex = 9
        Me.Label56.Text = "Finisher Id"
        '
        'cbFinishgType
        '
        Me.cbFinishgType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbFinishgType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cbFinishgType.FormattingEnabled = True
        Me.cbFinishgType.Location = New System.Drawing.Point(107, 15)
        Me.cbFinishgType.Name = "cbFinishgType"
        Me.cbFinishgType.Size = New System.Drawing.Size(151, 21)
        Me.cbFinishgType.TabIndex = 8
        '
        'PanelSendTo
        '
        Me.PanelSendTo.Controls.Add(Me.recdate)
        Me.PanelSendTo.Controls.Add(Me.Label35)
        Me.PanelSendTo.Controls.Add(Me.btnClose1)
        Me.PanelSendTo.Controls.Add(Me.btnSend)
        Me.PanelSendTo.Controls.Add(Me.GroupBox4)
        Me.PanelSendTo.Location = New System.Drawing.Point(408, 250)
        Me.PanelSendTo.Name = "PanelSendTo"
        Me.PanelSendTo.Size = New System.Drawing.Size(200, 187)
        Me.PanelSendTo.TabIndex = 36
        Me.PanelSendTo.Visible = False
        '
        'recdate
        '
        Me.recdate.CustomFormat = "dd/MM/yyyy"
        Me.recdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.recdate.Location = New System.Drawing.Point(98, 18)
        Me.recdate.Name = "recdate"
        Me.recdate.Size = New System.Drawing.Size(85, 20)
        Me.recdate.TabIndex = 30
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(15, 22)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(61, 13)
        Me.Label35.TabIndex = 29
        Me.Label35.Text = "Rec Date"
        '
        'btnClose1
        '
        Me.btnClose1.Location = New System.Drawing.Point(122, 150)
        Me.btnClose1.Name = "btnClose1"
        Me.btnClose1.Size = New System.Drawing.Size(61, 23)
        Me.btnClose1.TabIndex = 2
        Me.btnClose1.Text = "C&lose"
        Me.btnClose1.UseVisualStyleBackColor = True
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(58, 150)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(61, 23)
        Me.btnSend.TabIndex = 1
        Me.btnSend.Text = "Sen&d"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbTempStock)
        Me.GroupBox4.Controls.Add(Me.rbFinishedStock)
        Me.GroupBox4.Controls.Add(Me.rbRawStock)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(17, 52)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(166, 92)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Select Send To"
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
        Me.rbFinishedStock.Checked = True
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
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader42, Me.ColumnHeader43, Me.ColumnHeader44, Me.ColumnHeader45, Me.ColumnHeader46, Me.ColumnHeader47, Me.ColumnHeader63, Me.ColumnHeader48, Me.ColumnHeader62, Me.ColumnHeader49, Me.ColumnHeader50, Me.ColumnHeader61, Me.ColumnHeader67, Me.ColumnHeader81})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(3, 234)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(1136, 187)
        Me.ListView1.TabIndex = 11
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader42
        '
        Me.ColumnHeader42.Text = "Bale No"
        Me.ColumnHeader42.Width = 100
        '
        'ColumnHeader43
        '
        Me.ColumnHeader43.Text = "OSNO."
        Me.ColumnHeader43.Width = 80
        '
        'ColumnHeader44
        '
        Me.ColumnHeader44.Text = "Quality"
        Me.ColumnHeader44.Width = 80
        '
        'ColumnHeader45
        '
        Me.ColumnHeader45.Text = "Design"
        Me.ColumnHeader45.Width = 80
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "Color"
        Me.ColumnHeader46.Width = 80
        '
        'ColumnHeader47
        '
        Me.ColumnHeader47.Text = "Size"
        Me.ColumnHeader47.Width = 82
        '
        'ColumnHeader63
        '
        Me.ColumnHeader63.Text = "Iss.Size"
        Me.ColumnHeader63.Width = 68
        '
        'ColumnHeader48
        '
        Me.ColumnHeader48.Text = "Area"
        Me.ColumnHeader48.Width = 50
        '
        'ColumnHeader62
        '
        Me.ColumnHeader62.Text = "Rate"
        Me.ColumnHeader62.Width = 55
        '
        'ColumnHeader49
        '
        Me.ColumnHeader49.Text = "Remarks"
        Me.ColumnHeader49.Width = 150
        '
        'ColumnHeader50
        '
        Me.ColumnHeader50.Text = "Unit"
        Me.ColumnHeader50.Width = 80
        '
        'ColumnHeader61
        '
        Me.ColumnHeader61.Text = "Status"
        '
        'ColumnHeader67
        '
        Me.ColumnHeader67.Text = "Len Opt"
        '
        'ColumnHeader81
        '
        Me.ColumnHeader81.Width = 0
        '
        'lishMain
        '
        Me.lishMain.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader80})
        Me.lishMain.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lishMain.FullRowSelect = True
        Me.lishMain.GridLines = True
        Me.lishMain.Location = New System.Drawing.Point(3, 421)
        Me.lishMain.Name = "lishMain"
        Me.lishMain.Size = New System.Drawing.Size(1136, 216)
        Me.lishMain.TabIndex = 35
        Me.lishMain.UseCompatibleStateImageBehavior = False
        Me.lishMain.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Bale No"
        Me.ColumnHeader3.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "OSNO."
        Me.ColumnHeader4.Width = 80
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Quality"
        Me.ColumnHeader5.Width = 80
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Design"
        Me.ColumnHeader6.Width = 80
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Color"
        Me.ColumnHeader7.Width = 80
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Size"
        Me.ColumnHeader8.Width = 100
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Area"
        Me.ColumnHeader9.Width = 0
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Remarks"
        Me.ColumnHeader10.Width = 150
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Unit"
        Me.ColumnHeader11.Width = 80
        '
        'ColumnHeader80
        '
        Me.ColumnHeader80.Width = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button42)
        Me.Panel3.Controls.Add(Me.TextBox7)
        Me.Panel3.Controls.Add(Me.Label62)
        Me.Panel3.Controls.Add(Me.cmbOrderSheetNo)
        Me.Panel3.Controls.Add(Me.Label61)
        Me.Panel3.Controls.Add(Me.RadioButton1)
        Me.Panel3.Controls.Add(Me.RadioButton7)
        Me.Panel3.Controls.Add(Me.ComboBox9)
        Me.Panel3.Controls.Add(Me.ComboBox10)
        Me.Panel3.Controls.Add(Me.ComboBox11)
        Me.Panel3.Controls.Add(Me.ComboBox12)
        Me.Panel3.Controls.Add(Me.Label57)
        Me.Panel3.Controls.Add(Me.Label58)
        Me.Panel3.Controls.Add(Me.Label59)
        Me.Panel3.Controls.Add(Me.Label60)
        Me.Panel3.Controls.Add(Me.TextBox3)
        Me.Panel3.Controls.Add(Me.Txtarea)
        Me.Panel3.Controls.Add(Me.cmblenopt)
        Me.Panel3.Controls.Add(Me.TextBox1)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label38)
        Me.Panel3.Controls.Add(Me.Button12)
        Me.Panel3.Controls.Add(Me.btnIssue)
        Me.Panel3.Controls.Add(Me.txtRate1)
        Me.Panel3.Controls.Add(Me.lbRate)
        Me.Panel3.Controls.Add(Me.Label36)
        Me.Panel3.Controls.Add(Me.Label37)
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.Button13)
        Me.Panel3.Controls.Add(Me.ComboBox1)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(3, 175)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1136, 59)
        Me.Panel3.TabIndex = 34
        '
        'Button42
        '
        Me.Button42.Location = New System.Drawing.Point(1029, 32)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(63, 24)
        Me.Button42.TabIndex = 154
        Me.Button42.Text = "Add"
        Me.Button42.UseVisualStyleBackColor = True
        '
        'TextBox7
        '
        Me.TextBox7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TextBox7.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TextBox7.Location = New System.Drawing.Point(984, 35)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(41, 20)
        Me.TextBox7.TabIndex = 152
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label62.Location = New System.Drawing.Point(949, 38)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(33, 13)
        Me.Label62.TabIndex = 153
        Me.Label62.Text = "Qnty"
        '
        'cmbOrderSheetNo
        '
        Me.cmbOrderSheetNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbOrderSheetNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbOrderSheetNo.FormattingEnabled = True
        Me.cmbOrderSheetNo.Location = New System.Drawing.Point(831, 34)
        Me.cmbOrderSheetNo.Name = "cmbOrderSheetNo"
        Me.cmbOrderSheetNo.Size = New System.Drawing.Size(117, 21)
        Me.cmbOrderSheetNo.TabIndex = 151
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label61.Location = New System.Drawing.Point(768, 38)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(66, 13)
        Me.Label61.TabIndex = 150
        Me.Label61.Text = "Order  No."
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RadioButton1.Location = New System.Drawing.Point(6, 35)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(76, 17)
        Me.RadioButton1.TabIndex = 149
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "C.No Wise"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RadioButton7.Location = New System.Drawing.Point(85, 36)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(74, 17)
        Me.RadioButton7.TabIndex = 148
        Me.RadioButton7.Text = "Qnty Wise"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'ComboBox9
        '
        Me.ComboBox9.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox9.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(213, 34)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox9.TabIndex = 147
        '
        'ComboBox10
        '
        Me.ComboBox10.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox10.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Location = New System.Drawing.Point(680, 34)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(87, 21)
        Me.ComboBox10.TabIndex = 146
        '
        'ComboBox11
        '
        Me.ComboBox11.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox11.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.Location = New System.Drawing.Point(525, 34)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(122, 21)
        Me.ComboBox11.TabIndex = 145
        '
        'ComboBox12
        '
        Me.ComboBox12.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox12.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox12.FormattingEnabled = True
        Me.ComboBox12.Location = New System.Drawing.Point(382, 34)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(106, 21)
        Me.ComboBox12.TabIndex = 144
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label57.Location = New System.Drawing.Point(648, 37)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(31, 13)
        Me.Label57.TabIndex = 143
        Me.Label57.Text = "Size"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label58.Location = New System.Drawing.Point(488, 37)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(36, 13)
        Me.Label58.TabIndex = 142
        Me.Label58.Text = "Color"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label59.Location = New System.Drawing.Point(336, 37)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(46, 13)
        Me.Label59.TabIndex = 141
        Me.Label59.Text = "Design"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label60.Location = New System.Drawing.Point(165, 37)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(46, 13)
        Me.Label60.TabIndex = 140
        Me.Label60.Text = "Quality"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(187, 9)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(86, 20)
        Me.TextBox3.TabIndex = 6
        '
        'Txtarea
        '
        Me.Txtarea.Location = New System.Drawing.Point(188, 8)
        Me.Txtarea.Name = "Txtarea"
        Me.Txtarea.Size = New System.Drawing.Size(86, 20)
        Me.Txtarea.TabIndex = 42
        '
        'cmblenopt
        '
        Me.cmblenopt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmblenopt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmblenopt.FormattingEnabled = True
        Me.cmblenopt.Items.AddRange(New Object() {"Width 1", "Width 2", "Length 1", "Length 2", "Length &  Breadth"})
        Me.cmblenopt.Location = New System.Drawing.Point(440, 7)
        Me.cmblenopt.Name = "cmblenopt"
        Me.cmblenopt.Size = New System.Drawing.Size(130, 21)
        Me.cmblenopt.TabIndex = 9
        Me.cmblenopt.Text = "Length 2"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(440, 8)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(130, 20)
        Me.TextBox1.TabIndex = 8
        Me.TextBox1.Text = "----"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Yellow
        Me.Label4.Location = New System.Drawing.Point(401, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Rem."
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Yellow
        Me.Label38.Location = New System.Drawing.Point(153, 11)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(31, 13)
        Me.Label38.TabIndex = 37
        Me.Label38.Text = "Size"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(576, 6)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(63, 24)
        Me.Button12.TabIndex = 10
        Me.Button12.Text = "Add"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'btnIssue
        '
        Me.btnIssue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIssue.Location = New System.Drawing.Point(726, 6)
        Me.btnIssue.Name = "btnIssue"
        Me.btnIssue.Size = New System.Drawing.Size(66, 23)
        Me.btnIssue.TabIndex = 13
        Me.btnIssue.Text = "&Issue"
        Me.btnIssue.UseVisualStyleBackColor = True
        '
        'txtRate1
        '
        Me.txtRate1.Location = New System.Drawing.Point(326, 8)
        Me.txtRate1.Name = "txtRate1"
        Me.txtRate1.Size = New System.Drawing.Size(69, 20)
        Me.txtRate1.TabIndex = 7
        Me.txtRate1.Visible = False
        '
        'lbRate
        '
        Me.lbRate.AutoSize = True
        Me.lbRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRate.ForeColor = System.Drawing.Color.Yellow
        Me.lbRate.Location = New System.Drawing.Point(288, 12)
        Me.lbRate.Name = "lbRate"
        Me.lbRate.Size = New System.Drawing.Size(34, 13)
        Me.lbRate.TabIndex = 25
        Me.lbRate.Text = "Rate"
        Me.lbRate.Visible = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Yellow
        Me.Label36.Location = New System.Drawing.Point(869, 11)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(0, 13)
        Me.Label36.TabIndex = 41
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Yellow
        Me.Label37.Location = New System.Drawing.Point(799, 11)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(70, 13)
        Me.Label37.TabIndex = 40
        Me.Label37.Text = "Total Area:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Yellow
        Me.Label31.Location = New System.Drawing.Point(995, 12)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(14, 13)
        Me.Label31.TabIndex = 39
        Me.Label31.Text = "0"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Yellow
        Me.Label30.Location = New System.Drawing.Point(937, 11)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(47, 13)
        Me.Label30.TabIndex = 38
        Me.Label30.Text = "T.Item:"
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(644, 6)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(57, 24)
        Me.Button13.TabIndex = 12
        Me.Button13.Text = "Remove"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(33, 6)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(113, 21)
        Me.ComboBox1.TabIndex = 5
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Yellow
        Me.Label25.Location = New System.Drawing.Point(0, 11)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(39, 13)
        Me.Label25.TabIndex = 34
        Me.Label25.Text = "C No."
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Button41)
        Me.Panel2.Controls.Add(Me.Panel10)
        Me.Panel2.Controls.Add(Me.Panel11)
        Me.Panel2.Controls.Add(Me.Panel9)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(3, 637)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1136, 48)
        Me.Panel2.TabIndex = 1
        '
        'Button41
        '
        Me.Button41.Location = New System.Drawing.Point(484, 6)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(73, 35)
        Me.Button41.TabIndex = 42
        Me.Button41.Text = "Print Chalan"
        Me.Button41.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.Button38)
        Me.Panel10.Controls.Add(Me.Button35)
        Me.Panel10.Controls.Add(Me.Button16)
        Me.Panel10.Controls.Add(Me.btnCreateNew)
        Me.Panel10.Controls.Add(Me.btnFinisherList)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel10.ForeColor = System.Drawing.Color.Black
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(480, 46)
        Me.Panel10.TabIndex = 32
        '
        'Button38
        '
        Me.Button38.Location = New System.Drawing.Point(394, 5)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(75, 36)
        Me.Button38.TabIndex = 34
        Me.Button38.Text = "&Refresh"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.Location = New System.Drawing.Point(303, 4)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(75, 36)
        Me.Button35.TabIndex = 33
        Me.Button35.Text = "&Fin.Type"
        Me.Button35.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(211, 4)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(75, 36)
        Me.Button16.TabIndex = 3
        Me.Button16.Text = "&Size Setting"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'btnCreateNew
        '
        Me.btnCreateNew.Location = New System.Drawing.Point(15, 4)
        Me.btnCreateNew.Name = "btnCreateNew"
        Me.btnCreateNew.Size = New System.Drawing.Size(75, 36)
        Me.btnCreateNew.TabIndex = 2
        Me.btnCreateNew.Text = "Finishing Rate"
        Me.btnCreateNew.UseVisualStyleBackColor = True
        '
        'btnFinisherList
        '
        Me.btnFinisherList.Location = New System.Drawing.Point(114, 4)
        Me.btnFinisherList.Name = "btnFinisherList"
        Me.btnFinisherList.Size = New System.Drawing.Size(75, 36)
        Me.btnFinisherList.TabIndex = 1
        Me.btnFinisherList.Text = "&Finisher Id List"
        Me.btnFinisherList.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.btnSort)
        Me.Panel11.Controls.Add(Me.Label11)
        Me.Panel11.Controls.Add(Me.sb)
        Me.Panel11.Location = New System.Drawing.Point(558, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(240, 46)
        Me.Panel11.TabIndex = 31
        '
        'btnSort
        '
        Me.btnSort.Location = New System.Drawing.Point(138, 13)
        Me.btnSort.Name = "btnSort"
        Me.btnSort.Size = New System.Drawing.Size(95, 23)
        Me.btnSort.TabIndex = 25
        Me.btnSort.Text = "Sort"
        Me.btnSort.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 13)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Sort By"
        '
        'sb
        '
        Me.sb.FormattingEnabled = True
        Me.sb.Items.AddRange(New Object() {"Quality", "Colour", "Size", "Design", "OS No", "C.No", "Date"})
        Me.sb.Location = New System.Drawing.Point(5, 16)
        Me.sb.Name = "sb"
        Me.sb.Size = New System.Drawing.Size(118, 21)
        Me.sb.TabIndex = 0
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.btnSendToStock)
        Me.Panel9.Controls.Add(Me.btnClose)
        Me.Panel9.Controls.Add(Me.btnPrint)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel9.Location = New System.Drawing.Point(878, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(256, 46)
        Me.Panel9.TabIndex = 4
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
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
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
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1136, 172)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.PictureBox2)
        Me.GroupBox3.Controls.Add(Me.gbIssue)
        Me.GroupBox3.Controls.Add(Me.gbLenSub)
        Me.GroupBox3.Controls.Add(Me.gbLength)
        Me.GroupBox3.Controls.Add(Me.gbFinId)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(191, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(942, 153)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(765, 21)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(181, 125)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 51
        Me.PictureBox2.TabStop = False
        '
        'gbIssue
        '
        Me.gbIssue.Controls.Add(Me.lbName)
        Me.gbIssue.Controls.Add(Me.lbContact)
        Me.gbIssue.Controls.Add(Me.lbBranch)
        Me.gbIssue.Controls.Add(Me.rbRunning)
        Me.gbIssue.Dock = System.Windows.Forms.DockStyle.Right
        Me.gbIssue.Location = New System.Drawing.Point(828, 16)
        Me.gbIssue.Name = "gbIssue"
        Me.gbIssue.Size = New System.Drawing.Size(111, 134)
        Me.gbIssue.TabIndex = 17
        Me.gbIssue.TabStop = False
        '
        'lbName
        '
        Me.lbName.AutoSize = True
        Me.lbName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbName.ForeColor = System.Drawing.Color.White
        Me.lbName.Location = New System.Drawing.Point(20, 48)
        Me.lbName.Name = "lbName"
        Me.lbName.Size = New System.Drawing.Size(0, 13)
        Me.lbName.TabIndex = 9
        '
        'lbContact
        '
        Me.lbContact.AutoSize = True
        Me.lbContact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbContact.ForeColor = System.Drawing.Color.White
        Me.lbContact.Location = New System.Drawing.Point(20, 102)
        Me.lbContact.Name = "lbContact"
        Me.lbContact.Size = New System.Drawing.Size(0, 13)
        Me.lbContact.TabIndex = 11
        '
        'lbBranch
        '
        Me.lbBranch.AutoSize = True
        Me.lbBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbBranch.ForeColor = System.Drawing.Color.White
        Me.lbBranch.Location = New System.Drawing.Point(20, 72)
        Me.lbBranch.Name = "lbBranch"
        Me.lbBranch.Size = New System.Drawing.Size(0, 13)
        Me.lbBranch.TabIndex = 10
        '
        'rbRunning
        '
        Me.rbRunning.AutoSize = True
        Me.rbRunning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbRunning.ForeColor = System.Drawing.Color.White
        Me.rbRunning.Location = New System.Drawing.Point(6, 70)
        Me.rbRunning.Name = "rbRunning"
        Me.rbRunning.Size = New System.Drawing.Size(115, 17)
        Me.rbRunning.TabIndex = 15
        Me.rbRunning.Text = "Running Length"
        Me.rbRunning.UseVisualStyleBackColor = True
        Me.rbRunning.Visible = False
        '
        'gbLenSub
        '
        Me.gbLenSub.Controls.Add(Me.Label51)
        Me.gbLenSub.Controls.Add(Me.ComboBox8)
        Me.gbLenSub.Controls.Add(Me.Label50)
        Me.gbLenSub.Controls.Add(Me.ChkHeight)
        Me.gbLenSub.Controls.Add(Me.ComboBox7)
        Me.gbLenSub.Controls.Add(Me.txtRate2)
        Me.gbLenSub.Controls.Add(Me.txtLen2)
        Me.gbLenSub.Controls.Add(Me.chkLen)
        Me.gbLenSub.Controls.Add(Me.txtLen1)
        Me.gbLenSub.Controls.Add(Me.Button36)
        Me.gbLenSub.Location = New System.Drawing.Point(556, 16)
        Me.gbLenSub.Name = "gbLenSub"
        Me.gbLenSub.Size = New System.Drawing.Size(203, 134)
        Me.gbLenSub.TabIndex = 16
        Me.gbLenSub.TabStop = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.White
        Me.Label51.Location = New System.Drawing.Point(12, 87)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(72, 13)
        Me.Label51.TabIndex = 48
        Me.Label51.Text = "Buyer Code"
        '
        'ComboBox8
        '
        Me.ComboBox8.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox8.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Items.AddRange(New Object() {"M", "F", "Y"})
        Me.ComboBox8.Location = New System.Drawing.Point(84, 82)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(103, 21)
        Me.ComboBox8.TabIndex = 47
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.White
        Me.Label50.Location = New System.Drawing.Point(8, 58)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(77, 13)
        Me.Label50.TabIndex = 46
        Me.Label50.Text = "Packing No."
        '
        'ChkHeight
        '
        Me.ChkHeight.AutoSize = True
        Me.ChkHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkHeight.ForeColor = System.Drawing.Color.White
        Me.ChkHeight.Location = New System.Drawing.Point(17, 86)
        Me.ChkHeight.Name = "ChkHeight"
        Me.ChkHeight.Size = New System.Drawing.Size(63, 17)
        Me.ChkHeight.TabIndex = 31
        Me.ChkHeight.Text = "Height"
        Me.ChkHeight.UseVisualStyleBackColor = True
        Me.ChkHeight.Visible = False
        '
        'ComboBox7
        '
        Me.ComboBox7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox7.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Items.AddRange(New Object() {"M", "F", "Y"})
        Me.ComboBox7.Location = New System.Drawing.Point(84, 55)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(103, 21)
        Me.ComboBox7.TabIndex = 45
        '
        'txtRate2
        '
        Me.txtRate2.Location = New System.Drawing.Point(94, 112)
        Me.txtRate2.Name = "txtRate2"
        Me.txtRate2.Size = New System.Drawing.Size(69, 20)
        Me.txtRate2.TabIndex = 30
        Me.txtRate2.Visible = False
        '
        'txtLen2
        '
        Me.txtLen2.Location = New System.Drawing.Point(84, 84)
        Me.txtLen2.Name = "txtLen2"
        Me.txtLen2.Size = New System.Drawing.Size(75, 20)
        Me.txtLen2.TabIndex = 29
        Me.txtLen2.Visible = False
        '
        'chkLen
        '
        Me.chkLen.AutoSize = True
        Me.chkLen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLen.ForeColor = System.Drawing.Color.White
        Me.chkLen.Location = New System.Drawing.Point(17, 57)
        Me.chkLen.Name = "chkLen"
        Me.chkLen.Size = New System.Drawing.Size(65, 17)
        Me.chkLen.TabIndex = 28
        Me.chkLen.Text = "Length"
        Me.chkLen.UseVisualStyleBackColor = True
        Me.chkLen.Visible = False
        '
        'txtLen1
        '
        Me.txtLen1.Location = New System.Drawing.Point(84, 55)
        Me.txtLen1.Name = "txtLen1"
        Me.txtLen1.Size = New System.Drawing.Size(75, 20)
        Me.txtLen1.TabIndex = 26
        Me.txtLen1.Visible = False
        '
        'Button36
        '
        Me.Button36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button36.Location = New System.Drawing.Point(71, 15)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(103, 23)
        Me.Button36.TabIndex = 49
        Me.Button36.Text = "Load Packing List"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'gbLength
        '
        Me.gbLength.Controls.Add(Me.CheckBox2)
        Me.gbLength.Controls.Add(Me.GroupBox13)
        Me.gbLength.Controls.Add(Me.Checkbox1)
        Me.gbLength.Controls.Add(Me.stndsiz)
        Me.gbLength.Controls.Add(Me.Label49)
        Me.gbLength.Controls.Add(Me.ComboBox6)
        Me.gbLength.Controls.Add(Me.rbSqr)
        Me.gbLength.Controls.Add(Me.rbWhole)
        Me.gbLength.Controls.Add(Me.Label6)
        Me.gbLength.Dock = System.Windows.Forms.DockStyle.Left
        Me.gbLength.Location = New System.Drawing.Point(312, 16)
        Me.gbLength.Name = "gbLength"
        Me.gbLength.Size = New System.Drawing.Size(238, 134)
        Me.gbLength.TabIndex = 1
        Me.gbLength.TabStop = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CheckBox2.Location = New System.Drawing.Point(108, 68)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(128, 17)
        Me.CheckBox2.TabIndex = 38
        Me.CheckBox2.Text = "Send To Finished Stk"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.FinsgRat)
        Me.GroupBox13.Controls.Add(Me.FinsrRat)
        Me.GroupBox13.Location = New System.Drawing.Point(111, 14)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(121, 51)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.TabStop = False
        '
        'FinsgRat
        '
        Me.FinsgRat.AutoSize = True
        Me.FinsgRat.Checked = True
        Me.FinsgRat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FinsgRat.ForeColor = System.Drawing.Color.Yellow
        Me.FinsgRat.Location = New System.Drawing.Point(15, 10)
        Me.FinsgRat.Name = "FinsgRat"
        Me.FinsgRat.Size = New System.Drawing.Size(103, 17)
        Me.FinsgRat.TabIndex = 49
        Me.FinsgRat.TabStop = True
        Me.FinsgRat.Text = "Finshing Rate"
        Me.FinsgRat.UseVisualStyleBackColor = True
        '
        'FinsrRat
        '
        Me.FinsrRat.AutoSize = True
        Me.FinsrRat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FinsrRat.ForeColor = System.Drawing.Color.Yellow
        Me.FinsrRat.Location = New System.Drawing.Point(15, 29)
        Me.FinsrRat.Name = "FinsrRat"
        Me.FinsrRat.Size = New System.Drawing.Size(100, 17)
        Me.FinsrRat.TabIndex = 50
        Me.FinsrRat.Text = "Finisher Rate"
        Me.FinsrRat.UseVisualStyleBackColor = True
        '
        'Checkbox1
        '
        Me.Checkbox1.AutoSize = True
        Me.Checkbox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Checkbox1.ForeColor = System.Drawing.Color.Yellow
        Me.Checkbox1.Location = New System.Drawing.Point(14, 66)
        Me.Checkbox1.Name = "Checkbox1"
        Me.Checkbox1.Size = New System.Drawing.Size(86, 17)
        Me.Checkbox1.TabIndex = 46
        Me.Checkbox1.Text = "Cm.to Feet"
        Me.Checkbox1.UseVisualStyleBackColor = True
        '
        'stndsiz
        '
        Me.stndsiz.AutoSize = True
        Me.stndsiz.Checked = True
        Me.stndsiz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stndsiz.ForeColor = System.Drawing.Color.Yellow
        Me.stndsiz.Location = New System.Drawing.Point(14, 45)
        Me.stndsiz.Name = "stndsiz"
        Me.stndsiz.Size = New System.Drawing.Size(86, 17)
        Me.stndsiz.TabIndex = 45
        Me.stndsiz.TabStop = True
        Me.stndsiz.Text = "Stand.Size"
        Me.stndsiz.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Location = New System.Drawing.Point(13, 111)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(46, 13)
        Me.Label49.TabIndex = 44
        Me.Label49.Text = "Length"
        '
        'ComboBox6
        '
        Me.ComboBox6.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox6.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Items.AddRange(New Object() {"M", "F", "Y", "P"})
        Me.ComboBox6.Location = New System.Drawing.Point(68, 107)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(67, 21)
        Me.ComboBox6.TabIndex = 43
        '
        'rbSqr
        '
        Me.rbSqr.AutoSize = True
        Me.rbSqr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSqr.ForeColor = System.Drawing.Color.White
        Me.rbSqr.Location = New System.Drawing.Point(14, 89)
        Me.rbSqr.Name = "rbSqr"
        Me.rbSqr.Size = New System.Drawing.Size(65, 17)
        Me.rbSqr.TabIndex = 10
        Me.rbSqr.Text = "Square"
        Me.rbSqr.UseVisualStyleBackColor = True
        '
        'rbWhole
        '
        Me.rbWhole.AutoSize = True
        Me.rbWhole.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWhole.ForeColor = System.Drawing.Color.Yellow
        Me.rbWhole.Location = New System.Drawing.Point(14, 25)
        Me.rbWhole.Name = "rbWhole"
        Me.rbWhole.Size = New System.Drawing.Size(82, 17)
        Me.rbWhole.TabIndex = 8
        Me.rbWhole.Text = "Khap Size"
        Me.rbWhole.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(11, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Convert Length"
        '
        'gbFinId
        '
        Me.gbFinId.Controls.Add(Me.listIssue)
        Me.gbFinId.Controls.Add(Me.datDue)
        Me.gbFinId.Controls.Add(Me.Label7)
        Me.gbFinId.Controls.Add(Me.cmbFinId)
        Me.gbFinId.Controls.Add(Me.Label2)
        Me.gbFinId.Controls.Add(Me.dtp)
        Me.gbFinId.Controls.Add(Me.Label9)
        Me.gbFinId.Controls.Add(Me.txtChallanNo)
        Me.gbFinId.Controls.Add(Me.Label5)
        Me.gbFinId.Controls.Add(Me.Label17)
        Me.gbFinId.Controls.Add(Me.Label10)
        Me.gbFinId.Dock = System.Windows.Forms.DockStyle.Left
        Me.gbFinId.Location = New System.Drawing.Point(3, 16)
        Me.gbFinId.Name = "gbFinId"
        Me.gbFinId.Size = New System.Drawing.Size(309, 134)
        Me.gbFinId.TabIndex = 0
        Me.gbFinId.TabStop = False
        '
        'listIssue
        '
        Me.listIssue.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.listIssue.FullRowSelect = True
        Me.listIssue.GridLines = True
        Me.listIssue.Location = New System.Drawing.Point(7, 27)
        Me.listIssue.MultiSelect = False
        Me.listIssue.Name = "listIssue"
        Me.listIssue.Size = New System.Drawing.Size(121, 104)
        Me.listIssue.TabIndex = 0
        Me.listIssue.UseCompatibleStateImageBehavior = False
        Me.listIssue.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Finishing Type"
        Me.ColumnHeader2.Width = 117
        '
        'datDue
        '
        Me.datDue.CustomFormat = "dd/MM/yyyy"
        Me.datDue.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datDue.Location = New System.Drawing.Point(190, 57)
        Me.datDue.Name = "datDue"
        Me.datDue.Size = New System.Drawing.Size(84, 20)
        Me.datDue.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(143, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Due Dt"
        '
        'cmbFinId
        '
        Me.cmbFinId.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbFinId.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbFinId.FormattingEnabled = True
        Me.cmbFinId.Location = New System.Drawing.Point(142, 106)
        Me.cmbFinId.Name = "cmbFinId"
        Me.cmbFinId.Size = New System.Drawing.Size(161, 21)
        Me.cmbFinId.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(174, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Name /  Id"
        '
        'dtp
        '
        Me.dtp.CustomFormat = "dd/MM/yyyy"
        Me.dtp.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp.Location = New System.Drawing.Point(189, 32)
        Me.dtp.Name = "dtp"
        Me.dtp.Size = New System.Drawing.Size(85, 20)
        Me.dtp.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(154, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Date"
        '
        'txtChallanNo
        '
        Me.txtChallanNo.Location = New System.Drawing.Point(189, 10)
        Me.txtChallanNo.Name = "txtChallanNo"
        Me.txtChallanNo.Size = New System.Drawing.Size(85, 20)
        Me.txtChallanNo.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(199, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 16)
        Me.Label5.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(143, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(50, 13)
        Me.Label17.TabIndex = 39
        Me.Label17.Text = "Ch. No."
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Silver
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(8, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 22)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Issue For"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.listFin)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox2.Location = New System.Drawing.Point(3, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(188, 153)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'listFin
        '
        Me.listFin.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.listFin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listFin.FullRowSelect = True
        Me.listFin.GridLines = True
        Me.listFin.Items.AddRange(New System.Windows.Forms.ListViewItem() {listFinItem7, listFinItem8, listFinItem9, listFinItem10})
        Me.listFin.Location = New System.Drawing.Point(3, 16)
        Me.listFin.MultiSelect = False
        Me.listFin.Name = "listFin"
        Me.listFin.Size = New System.Drawing.Size(182, 134)
        Me.listFin.TabIndex = 0
        Me.listFin.UseCompatibleStateImageBehavior = False
        Me.listFin.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Finishing Type"
        Me.ColumnHeader1.Width = 176
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage3.Controls.Add(Me.Panel17)
        Me.TabPage3.Controls.Add(Me.ListView3)
        Me.TabPage3.Controls.Add(Me.Panel13)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1142, 688)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Report"
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.Button33)
        Me.Panel17.Controls.Add(Me.Button32)
        Me.Panel17.Controls.Add(Me.Label48)
        Me.Panel17.Controls.Add(Me.prnt_smry)
        Me.Panel17.Controls.Add(Me.prnt_detail)
        Me.Panel17.Location = New System.Drawing.Point(409, 243)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(212, 151)
        Me.Panel17.TabIndex = 126
        '
        'Button33
        '
        Me.Button33.Location = New System.Drawing.Point(124, 104)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(56, 28)
        Me.Button33.TabIndex = 128
        Me.Button33.Text = "&Back"
        Me.Button33.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Me.Button32.Location = New System.Drawing.Point(46, 104)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(56, 28)
        Me.Button32.TabIndex = 127
        Me.Button32.Text = "&Print"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(39, 20)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(75, 13)
        Me.Label48.TabIndex = 2
        Me.Label48.Text = "Select Type"
        '
        'prnt_smry
        '
        Me.prnt_smry.AutoSize = True
        Me.prnt_smry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.prnt_smry.Location = New System.Drawing.Point(43, 70)
        Me.prnt_smry.Name = "prnt_smry"
        Me.prnt_smry.Size = New System.Drawing.Size(137, 17)
        Me.prnt_smry.TabIndex = 1
        Me.prnt_smry.Text = "Print Summary Wise"
        Me.prnt_smry.UseVisualStyleBackColor = True
        '
        'prnt_detail
        '
        Me.prnt_detail.AutoSize = True
        Me.prnt_detail.Checked = True
        Me.prnt_detail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.prnt_detail.Location = New System.Drawing.Point(43, 47)
        Me.prnt_detail.Name = "prnt_detail"
        Me.prnt_detail.Size = New System.Drawing.Size(126, 17)
        Me.prnt_detail.TabIndex = 0
        Me.prnt_detail.TabStop = True
        Me.prnt_detail.Text = "Print Details Wise"
        Me.prnt_detail.UseVisualStyleBackColor = True
        '
        'ListView3
        '
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader68, Me.ColumnHeader69, Me.ColumnHeader70, Me.ColumnHeader71, Me.ColumnHeader72, Me.ColumnHeader73, Me.ColumnHeader74, Me.ColumnHeader75, Me.ColumnHeader77, Me.ColumnHeader78, Me.ColumnHeader76, Me.ColumnHeader79})
        Me.ListView3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ListView3.FullRowSelect = True
        Me.ListView3.GridLines = True
        Me.ListView3.Location = New System.Drawing.Point(3, 69)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(1136, 616)
        Me.ListView3.TabIndex = 120
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader68
        '
        Me.ColumnHeader68.Text = "Iss.Date"
        Me.ColumnHeader68.Width = 68
        '
        'ColumnHeader69
        '
        Me.ColumnHeader69.Text = "Carpet No."
        Me.ColumnHeader69.Width = 109
        '
        'ColumnHeader70
        '
        Me.ColumnHeader70.Text = "Quality"
        Me.ColumnHeader70.Width = 113
        '
        'ColumnHeader71
        '
        Me.ColumnHeader71.Text = "Color"
        Me.ColumnHeader71.Width = 112
        '
        'ColumnHeader72
        '
        Me.ColumnHeader72.Text = "Size"
        Me.ColumnHeader72.Width = 99
        '
        'ColumnHeader73
        '
        Me.ColumnHeader73.Text = "Area"
        Me.ColumnHeader73.Width = 76
        '
        'ColumnHeader74
        '
        Me.ColumnHeader74.Text = "Rec.Date"
        Me.ColumnHeader74.Width = 80
        '
        'ColumnHeader75
        '
        Me.ColumnHeader75.Text = "Rate"
        Me.ColumnHeader75.Width = 75
        '
        'ColumnHeader77
        '
        Me.ColumnHeader77.Text = "Penalty"
        Me.ColumnHeader77.Width = 75
        '
        'ColumnHeader78
        '
        Me.ColumnHeader78.Text = "Amount"
        Me.ColumnHeader78.Width = 100
        '
        'ColumnHeader76
        '
        Me.ColumnHeader76.Text = "Name/Id"
        Me.ColumnHeader76.Width = 76
        '
        'ColumnHeader79
        '
        Me.ColumnHeader79.Text = "Chalan No"
        Me.ColumnHeader79.Width = 72
        '
        'Panel13
        '
        Me.Panel13.BackgroundImage = My.Resources.Resources.head_telmetia
        Me.Panel13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel13.Controls.Add(Me.Button18)
        Me.Panel13.Controls.Add(Me.Button37)
        Me.Panel13.Controls.Add(Me.Button34)
        Me.Panel13.Controls.Add(Me.Label47)
        Me.Panel13.Controls.Add(Me.Button31)
        Me.Panel13.Controls.Add(Me.Button20)
        Me.Panel13.Controls.Add(Me.Button19)
        Me.Panel13.Controls.Add(Me.Label46)
        Me.Panel13.Controls.Add(Me.Label45)
        Me.Panel13.Controls.Add(Me.Datto)
        Me.Panel13.Controls.Add(Me.Datfrom)
        Me.Panel13.Controls.Add(Me.Label44)
        Me.Panel13.Controls.Add(Me.ComboBox5)
        Me.Panel13.Controls.Add(Me.Label43)
        Me.Panel13.Controls.Add(Me.ComboBox4)
        Me.Panel13.Controls.Add(Me.Label42)
        Me.Panel13.Controls.Add(Me.Button30)
        Me.Panel13.Controls.Add(Me.cmbodrno)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel13.Location = New System.Drawing.Point(3, 3)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(1136, 73)
        Me.Panel13.TabIndex = 119
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.MediumAquamarine
        Me.Button18.BackgroundImage = CType(resources.GetObject("Button18.BackgroundImage"), System.Drawing.Image)
        Me.Button18.Location = New System.Drawing.Point(799, 3)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(126, 24)
        Me.Button18.TabIndex = 135
        Me.Button18.Text = "Fin.Iss/Rec.Report"
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Button37
        '
        Me.Button37.Location = New System.Drawing.Point(796, 32)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(62, 28)
        Me.Button37.TabIndex = 134
        Me.Button37.Text = "Fin.Status"
        Me.Button37.UseVisualStyleBackColor = True
        '
        'Button34
        '
        Me.Button34.Location = New System.Drawing.Point(868, 32)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(57, 28)
        Me.Button34.TabIndex = 133
        Me.Button34.Text = "Ord.Rep"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(207, 41)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(36, 15)
        Me.Label47.TabIndex = 132
        Me.Label47.Text = "From"
        '
        'Button31
        '
        Me.Button31.Location = New System.Drawing.Point(1009, 33)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(59, 28)
        Me.Button31.TabIndex = 125
        Me.Button31.Text = "&Close"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(944, 33)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(59, 28)
        Me.Button20.TabIndex = 124
        Me.Button20.Text = "&Print"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.MediumAquamarine
        Me.Button19.BackgroundImage = CType(resources.GetObject("Button19.BackgroundImage"), System.Drawing.Image)
        Me.Button19.Location = New System.Drawing.Point(944, 3)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(126, 24)
        Me.Button19.TabIndex = 0
        Me.Button19.Text = "Show Balance Report"
        Me.Button19.UseVisualStyleBackColor = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(340, 41)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(21, 15)
        Me.Label46.TabIndex = 131
        Me.Label46.Text = "To"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(169, 41)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(37, 15)
        Me.Label45.TabIndex = 130
        Me.Label45.Text = "Date"
        '
        'Datto
        '
        Me.Datto.CustomFormat = "dd/MM/yyyy"
        Me.Datto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datto.Location = New System.Drawing.Point(368, 39)
        Me.Datto.Name = "Datto"
        Me.Datto.Size = New System.Drawing.Size(84, 20)
        Me.Datto.TabIndex = 129
        '
        'Datfrom
        '
        Me.Datfrom.CustomFormat = "dd/MM/yyyy"
        Me.Datfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datfrom.Location = New System.Drawing.Point(247, 39)
        Me.Datfrom.Name = "Datfrom"
        Me.Datfrom.Size = New System.Drawing.Size(84, 20)
        Me.Datfrom.TabIndex = 128
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(467, 13)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(69, 15)
        Me.Label44.TabIndex = 127
        Me.Label44.Text = "Name / Id"
        '
        'ComboBox5
        '
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(544, 9)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(126, 21)
        Me.ComboBox5.TabIndex = 126
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(244, 11)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(77, 15)
        Me.Label43.TabIndex = 125
        Me.Label43.Text = "Pross.Type"
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(334, 9)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(118, 21)
        Me.ComboBox4.TabIndex = 124
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(10, 11)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(69, 15)
        Me.Label42.TabIndex = 116
        Me.Label42.Text = "Order No."
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(692, 5)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(75, 28)
        Me.Button30.TabIndex = 123
        Me.Button30.Text = "Show"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'cmbodrno
        '
        Me.cmbodrno.FormattingEnabled = True
        Me.cmbodrno.Location = New System.Drawing.Point(83, 9)
        Me.cmbodrno.Name = "cmbodrno"
        Me.cmbodrno.Size = New System.Drawing.Size(126, 21)
        Me.cmbodrno.TabIndex = 11
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(313, 5)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(75, 36)
        Me.Button22.TabIndex = 4
        Me.Button22.Text = "&Refresh"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Button23)
        Me.Panel14.Controls.Add(Me.Button24)
        Me.Panel14.Controls.Add(Me.Button25)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel14.ForeColor = System.Drawing.Color.Black
        Me.Panel14.Location = New System.Drawing.Point(0, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(307, 46)
        Me.Panel14.TabIndex = 32
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(211, 4)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(75, 36)
        Me.Button23.TabIndex = 3
        Me.Button23.Text = "&Size Setting"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(15, 4)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(75, 36)
        Me.Button24.TabIndex = 2
        Me.Button24.Text = "Finishing Rate"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(114, 4)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(75, 36)
        Me.Button25.TabIndex = 1
        Me.Button25.Text = "&Finisher Id List"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Panel15
        '
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.Button26)
        Me.Panel15.Controls.Add(Me.Label41)
        Me.Panel15.Controls.Add(Me.ComboBox3)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel15.Location = New System.Drawing.Point(628, 0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(276, 46)
        Me.Panel15.TabIndex = 31
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(164, 13)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(95, 23)
        Me.Button26.TabIndex = 25
        Me.Button26.Text = "Sort"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.White
        Me.Label41.Location = New System.Drawing.Point(3, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(48, 13)
        Me.Label41.TabIndex = 24
        Me.Label41.Text = "Sort By"
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"Quality", "Design", "Size"})
        Me.ComboBox3.Location = New System.Drawing.Point(3, 16)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(118, 21)
        Me.ComboBox3.TabIndex = 0
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.Button27)
        Me.Panel16.Controls.Add(Me.Button28)
        Me.Panel16.Controls.Add(Me.Button29)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel16.Location = New System.Drawing.Point(904, 0)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(256, 46)
        Me.Panel16.TabIndex = 4
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(95, 4)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(75, 38)
        Me.Button27.TabIndex = 0
        Me.Button27.Text = "&Send To"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(176, 4)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(75, 38)
        Me.Button28.TabIndex = 1
        Me.Button28.Text = "&Close"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(14, 4)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(75, 38)
        Me.Button29.TabIndex = 2
        Me.Button29.Text = "&Print"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.head1
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1150, 35)
        Me.Panel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1150, 35)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Issue and Receive"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'finishingProcess
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(1150, 749)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "finishingProcess"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "finishingProcess"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.panelSendToRec.ResumeLayout(False)
        Me.panelSendToRec.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.panelEdit.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.PanelMoveTo.ResumeLayout(False)
        Me.PanelMoveTo.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.grbIssueRec.ResumeLayout(False)
        Me.grbIssueRec.PerformLayout()
        Me.grbSub.ResumeLayout(False)
        Me.grbSub.PerformLayout()
        Me.grbLengthRec.ResumeLayout(False)
        Me.grbLengthRec.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.PanelSendTo.ResumeLayout(False)
        Me.PanelSendTo.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbIssue.ResumeLayout(False)
        Me.gbIssue.PerformLayout()
        Me.gbLenSub.ResumeLayout(False)
        Me.gbLenSub.PerformLayout()
        Me.gbLength.ResumeLayout(False)
        Me.gbLength.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.gbFinId.ResumeLayout(False)
        Me.gbFinId.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader39 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader40 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader41 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader42 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader43 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader44 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader45 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader46 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader47 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader48 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader49 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader50 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader51 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader52 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader53 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader54 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader55 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader56 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader57 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader58 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader59 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader60 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader61 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader62 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader63 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader64 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader65 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader66 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader67 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader68 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader69 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader70 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader71 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader72 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader73 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader74 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader75 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader76 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader77 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader78 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btncloseEdit As System.Windows.Forms.Button
    Friend WithEvents prnt_smry As System.Windows.Forms.RadioButton
    Friend WithEvents rdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents recdate As System.Windows.Forms.DateTimePicker
End Class
