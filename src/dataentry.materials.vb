Partial Class dataentry
    Private Sub btnMaterialEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaterialEntry.Click
        Dim objMaterialEntry As New MaterialEntry
        objMaterialEntry.ShowDialog()
    End Sub

    Private Sub btnMaterial_ordr_agnst_req_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaterial_ordr_agnst_req.Click
        Dim objmaterial_ordr_agnst_req As New material_ordr_agnst_req
        objmaterial_ordr_agnst_req.ShowDialog()
    End Sub

    Private Sub btnEditpurchasematerials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditpurchasematerials.Click
        Dim objEditpurchasematerials As New Editpurchasematerials
        objEditpurchasematerials.ShowDialog()
    End Sub

    Private Sub btnForm5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForm5.Click
        Dim objForm5 As New Form5
        objForm5.ShowDialog()
    End Sub
End Class
