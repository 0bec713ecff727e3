<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class finishing_print
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer
        Me.cbChallanNo = New System.Windows.Forms.ComboBox
        Me.cbFinisherId = New System.Windows.Forms.ComboBox
        Me.Button40 = New System.Windows.Forms.Button
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.cbFinishgType = New System.Windows.Forms.ComboBox
        Me.Datfrom = New System.Windows.Forms.DateTimePicker
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Datto = New System.Windows.Forms.DateTimePicker
        Me.BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReportViewer1
        '
        Me.ReportViewer1.AutoScroll = True
        ReportDataSource1.Name = "FininshingClass"
        ReportDataSource1.Value = Me.BindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "TORVAVIK.fin_print.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(2, 75)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(979, 574)
        Me.ReportViewer1.TabIndex = 176
        '
        'cbChallanNo
        '
        Me.cbChallanNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbChallanNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cbChallanNo.FormattingEnabled = True
        Me.cbChallanNo.Location = New System.Drawing.Point(572, 19)
        Me.cbChallanNo.Name = "cbChallanNo"
        Me.cbChallanNo.Size = New System.Drawing.Size(151, 21)
        Me.cbChallanNo.TabIndex = 183
        '
        'cbFinisherId
        '
        Me.cbFinisherId.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbFinisherId.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cbFinisherId.FormattingEnabled = True
        Me.cbFinisherId.Location = New System.Drawing.Point(330, 18)
        Me.cbFinisherId.Name = "cbFinisherId"
        Me.cbFinisherId.Size = New System.Drawing.Size(151, 21)
        Me.cbFinisherId.TabIndex = 182
        '
        'Button40
        '
        Me.Button40.Location = New System.Drawing.Point(733, 16)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(63, 27)
        Me.Button40.TabIndex = 181
        Me.Button40.Text = "Show"
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(493, 22)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(62, 13)
        Me.Label40.TabIndex = 180
        Me.Label40.Text = "Challan No."
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(14, 21)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(75, 13)
        Me.Label55.TabIndex = 179
        Me.Label55.Text = "Finishing Type"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(258, 22)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(55, 13)
        Me.Label56.TabIndex = 178
        Me.Label56.Text = "Finisher Id"
        '
        'cbFinishgType
        '
        Me.cbFinishgType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbFinishgType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cbFinishgType.FormattingEnabled = True
        Me.cbFinishgType.Location = New System.Drawing.Point(102, 16)
        Me.cbFinishgType.Name = "cbFinishgType"
        Me.cbFinishgType.Size = New System.Drawing.Size(151, 21)
        Me.cbFinishgType.TabIndex = 177
        '
        'Datfrom
        '
        Me.Datfrom.CustomFormat = "dd/MM/yyyy"
        Me.Datfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datfrom.Location = New System.Drawing.Point(462, 46)
        Me.Datfrom.Name = "Datfrom"
        Me.Datfrom.Size = New System.Drawing.Size(82, 20)
        Me.Datfrom.TabIndex = 184
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(550, 48)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(21, 15)
        Me.Label46.TabIndex = 187
        Me.Label46.Text = "To"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(414, 49)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(37, 15)
        Me.Label45.TabIndex = 186
        Me.Label45.Text = "Date"
        '
        'Datto
        '
        Me.Datto.CustomFormat = "dd/MM/yyyy"
        Me.Datto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Datto.Location = New System.Drawing.Point(572, 46)
        Me.Datto.Name = "Datto"
        Me.Datto.Size = New System.Drawing.Size(84, 20)
        Me.Datto.TabIndex = 185
        '
        'BindingSource
        '
        Me.BindingSource.DataSource = GetType(TORVAVIK.FininshingClass)
        '
        'finishing_print
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(982, 651)
        Me.Controls.Add(Me.Datfrom)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.Datto)
        Me.Controls.Add(Me.cbChallanNo)
        Me.Controls.Add(Me.cbFinisherId)
        Me.Controls.Add(Me.Button40)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.Label56)
        Me.Controls.Add(Me.cbFinishgType)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Name = "finishing_print"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "finishing Print"
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents cbChallanNo As System.Windows.Forms.ComboBox
    Friend WithEvents cbFinisherId As System.Windows.Forms.ComboBox
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents cbFinishgType As System.Windows.Forms.ComboBox
    Friend WithEvents BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Datfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Datto As System.Windows.Forms.DateTimePicker

End Class
