Partial Class dataentry
    Private Sub btnOrdrCmpltTimLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrdrCmpltTimLine.Click
        Dim objOrdrCmpltTimLine As New OrdrCmpltTimLine
        objOrdrCmpltTimLine.ShowDialog()
    End Sub
End Class
