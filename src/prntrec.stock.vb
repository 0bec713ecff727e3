Partial Class prntrec
    Private Sub btnOpeningEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpeningEntry.Click
        Dim objDirectStockEntry As New DirectStockEntry
        objDirectStockEntry.ShowDialog()
    End Sub
End Class
