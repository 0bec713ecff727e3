Partial Class dataentry
    Private Sub btnPakingList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPakingList.Click
        Dim objPakingList As New PakingList
        objPakingList.ShowDialog()
    End Sub

    Private Sub btnEditPackingGeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditPackingGeneral.Click
        Dim objeditPackingGeneral As New editPackingGeneral
        objeditPackingGeneral.ShowDialog()
    End Sub

    Private Sub btnEditInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditInvoice.Click
        Dim objeditInvoice As New editInvoice
        objeditInvoice.ShowDialog()
    End Sub

    Private Sub btnInvice_new_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvice_new.Click
        Dim objInvice_new As New Invice_new
        objInvice_new.ShowDialog()
    End Sub
End Class
