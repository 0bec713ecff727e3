Partial Class dataentry
    Private Sub btnLoom_visit_report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoom_visit_report.Click
        Dim objloomvisit As New loom_visit_report
        objloomvisit.ShowDialog()
    End Sub

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        Dim objtest As New Test
        objtest.ShowDialog()
    End Sub
End Class
