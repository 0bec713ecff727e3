Partial Class dataentry
    Private Sub btnPayments2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayments2.Click
        Dim objPayments2 As New Payments2
        objPayments2.ShowDialog()
    End Sub

    Private Sub btnPayment_summery0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayment_summery0.Click
        Dim objPayment_summery0 As New Payment_summery0
        objPayment_summery0.ShowDialog()
    End Sub

    Private Sub btnMap_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMap_print.Click
        Dim objmap_print As New map_print
        objmap_print.ShowDialog()
    End Sub
End Class
