Partial Class dataentry
    Private Sub btnPurchasecarpet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPurchasecarpet.Click
        Dim objPurchasecarpet As New Purchasecarpet
        objPurchasecarpet.ShowDialog()
    End Sub

    Private Sub btnEditpurchasecarpet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditpurchasecarpet.Click
        Dim objEditpurchasecarpet As New Editpurchasecarpet
        objEditpurchasecarpet.ShowDialog()
    End Sub
End Class
