Partial Class prntrec
    Private Sub btnBankac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBankac.Click
        Dim objBankac As New Bankac
        objBankac.ShowDialog()
    End Sub
End Class
