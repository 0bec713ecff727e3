Partial Class prntrec
    Private Sub btnFinishing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinishing.Click
        Dim objfinishingprocess As New finishingProcess
        objfinishingprocess.ShowDialog()
    End Sub
End Class
