Partial Class dataentry
    Private Sub btnOrdrCmpltTimLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrdrCmpltTimLine.Click
        Dim objOrdrCmpltTimLine As New OrdrCmpltTimLine
        objOrdrCmpltTimLine.ShowDialog()
    End Sub

    Private Sub btnRecieve2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecieve2.Click
        Dim objrecieve2 As New recieve2
        objrecieve2.ShowDialog()
    End Sub
End Class
