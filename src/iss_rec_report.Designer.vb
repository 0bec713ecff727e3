<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class iss_rec_report
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.cmbtype = New System.Windows.Forms.ComboBox()
        Me.cmbid = New System.Windows.Forms.ComboBox()
        Me.cmbodr = New System.Windows.Forms.ComboBox()
        Me.Datfrom = New System.Windows.Forms.DateTimePicker()
        Me.Datto = New System.Windows.Forms.DateTimePicker()
        Me.btnshow = New System.Windows.Forms.Button()
        Me.btnexcel = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Dim caps() As String = {"Process Type", "Name/Id", "Order No", "From", "To"}
        Dim boxes() As System.Windows.Forms.Control = {Me.cmbtype, Me.cmbid, Me.cmbodr, Me.Datfrom, Me.Datto}
        For k As Integer = 0 To 4
            Me.Controls.Add(New System.Windows.Forms.Label With {.Text = caps(k), .AutoSize = True, .Location = New System.Drawing.Point(5 + k * 150, 8)})
            boxes(k).Location = New System.Drawing.Point(5 + k * 150, 25)
            boxes(k).Size = New System.Drawing.Size(140, 21)
            boxes(k).TabIndex = k
            Me.Controls.Add(boxes(k))
        Next
        Me.Datfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datfrom.CustomFormat = "dd/MM/yyyy"
        Me.Datto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datto.CustomFormat = "dd/MM/yyyy"
        For Each c As String In New String() {"Iss.Date", "Carpet No.", "Quality", "Color", "Size", "Area", "Rec.Date", "Rate", "Penalty", "Amount", "Name/Id", "Chalan No"}
            Me.ListView1.Columns.Add(c, 80)
        Next
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.Location = New System.Drawing.Point(5, 55)
        Me.ListView1.Size = New System.Drawing.Size(980, 450)
        Me.btnshow.Text = "&Show"
        Me.btnshow.Location = New System.Drawing.Point(755, 23)
        Me.btnexcel.Text = "E&xport to Excel"
        Me.btnexcel.Size = New System.Drawing.Size(100, 23)
        Me.btnexcel.Location = New System.Drawing.Point(5, 515)
        Me.btnclose.Text = "&Close"
        Me.btnclose.Location = New System.Drawing.Point(910, 515)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ListView1, Me.btnshow, Me.btnexcel, Me.btnclose})
        Me.ClientSize = New System.Drawing.Size(990, 550)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Finishing Issue/Recieve Report"
    End Sub
    Friend WithEvents cmbtype As System.Windows.Forms.ComboBox
    Friend WithEvents cmbid As System.Windows.Forms.ComboBox
    Friend WithEvents cmbodr As System.Windows.Forms.ComboBox
    Friend WithEvents Datfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Datto As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnshow As System.Windows.Forms.Button
    Friend WithEvents btnexcel As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
End Class
