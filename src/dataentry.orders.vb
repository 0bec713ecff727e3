Partial Class dataentry
    Private Sub btnOrderSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrderSheet.Click
        Dim objordersheet As New ordersheet
        objordersheet.ShowDialog()
    End Sub

    Private Sub btnIssueorder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIssueorder.Click
        Dim objIssueorder As New Issueorder
        objIssueorder.ShowDialog()
    End Sub
End Class
