Partial Class ReportMode
    Private Sub btnAllorderreport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllorderreport.Click
        Dim objallorderreport As New allorderreport
        objallorderreport.ShowDialog()
    End Sub

    Private Sub btnOrderNotRecoeved_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrderNotRecoeved.Click
        Dim objOrderNotRecoeved As New OrderNotRecoeved
        objOrderNotRecoeved.ShowDialog()
    End Sub

    Private Sub btnForm8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForm8.Click
        Dim objForm8 As New Form8
        objForm8.ShowDialog()
    End Sub

    Private Sub btnForm9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForm9.Click
        Dim objForm9 As New Form9
        objForm9.ShowDialog()
    End Sub
End Class
