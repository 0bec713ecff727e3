Partial Class ReportMode
    Private Sub btnForm10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForm10.Click
        Dim objForm10 As New Form10
        objForm10.ShowDialog()
    End Sub

    Private Sub btnForm7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForm7.Click
        Dim objForm7 As New Form7
        objForm7.ShowDialog()
    End Sub
End Class
