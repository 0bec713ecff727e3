Partial Class dataentry
    Private Sub btnFinishingEntery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinishingEntery.Click
        Dim objfinishingentery As New FinishingEntery
        objfinishingentery.ShowDialog()
    End Sub

    Private Sub btnFinishing_Details01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinishing_Details01.Click
        Dim objfinishingdetails As New finishing_Details01
        objfinishingdetails.ShowDialog()
    End Sub

    Private Sub btnFinishing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinishing.Click
        Dim objfinishing As New finishing
        objfinishing.ShowDialog()
    End Sub
End Class
