Partial Class dataentry
    Private Sub btnOrderSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrderSheet.Click
        Dim objordersheet As New ordersheet
        objordersheet.ShowDialog()
    End Sub
End Class
