''' <summary>
''' Renders the report in ReportViewer1 by refreshing it when the form loads.
''' </summary>
Public Class frmCompleteOrderReportWise
    Private Sub frmCompleteOrderReportWise_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.ReportViewer1.RefreshReport()
    End Sub
End Class
