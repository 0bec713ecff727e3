<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVendorOrdersheetIssueOrder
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
        Me.components = New System.ComponentModel.Container()
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim ReportDataSource2 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim ReportDataSource3 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim ReportDataSource4 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Me.repVendorOrderSheetBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.repMaterialRequirementBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        CType(Me.repVendorOrderSheetBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repMaterialRequirementBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'repVendorOrderSheetBindingSource
        '
        Me.repVendorOrderSheetBindingSource.DataMember = "repVendorOrderSheet"
        '
        'repMaterialRequirementBindingSource
        '
        Me.repMaterialRequirementBindingSource.DataMember = "repMaterialRequirement"
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "CIS_Basic_repVendorOrderSheet"
        ReportDataSource1.Value = Me.repVendorOrderSheetBindingSource
        ReportDataSource2.Name = "CIS_Basic_repMaterialRequirement"
        ReportDataSource2.Value = Me.repMaterialRequirementBindingSource
        ReportDataSource3.Name = "TORVAVIK_repVendorOrderSheet"
        ReportDataSource3.Value = Me.repVendorOrderSheetBindingSource
        ReportDataSource4.Name = "TORVAVIK_repMaterialRequirement"
        ReportDataSource4.Value = Me.repMaterialRequirementBindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource2)
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource3)
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource4)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "TORVAVIK.reportVendorOrderSheetPurchaseOrder2.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(1028, 693)
        Me.ReportViewer1.TabIndex = 0
        '
        'frmVendorOrdersheetIssueOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 693)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Name = "frmVendorOrdersheetIssueOrder"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vendor Order Issue Report"
        Me.TopMost = True
        CType(Me.repVendorOrderSheetBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repMaterialRequirementBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents repVendorOrderSheetBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents repMaterialRequirementBindingSource As System.Windows.Forms.BindingSource
End Class
