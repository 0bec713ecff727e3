Partial Class ReportMode
    Private Sub btnStockReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStockReport.Click
        Dim objStockReport As New StockReport
        objStockReport.ShowDialog()
    End Sub

    Private Sub btnAllStockReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllStockReport.Click
        Dim objAllStockReport As New AllStockReport
        objAllStockReport.ShowDialog()
    End Sub

    Private Sub btnStockDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStockDetail.Click
        Dim objStockDetail As New StockDetail
        objStockDetail.ShowDialog()
    End Sub
End Class
