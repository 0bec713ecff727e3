Partial Class ReportMode
    Private Sub btnLoom_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoom_Report.Click
        Dim objloom As New Loom_Report
        objloom.ShowDialog()
    End Sub

    Private Sub btnLoomingnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoomingnReport.Click
        Dim objlooming As New LoomingnReport
        objlooming.ShowDialog()
    End Sub

    Private Sub btnProductionbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProductionbutton.Click
        Dim objproduction As New productionbutton
        objproduction.ShowDialog()
    End Sub
End Class
