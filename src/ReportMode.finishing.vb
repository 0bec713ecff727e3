Partial Class ReportMode
    Private Sub btnFinishing_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinishing_print.Click
        Dim objfinishingprint As New finishing_print
        objfinishingprint.ShowDialog()
    End Sub
End Class
