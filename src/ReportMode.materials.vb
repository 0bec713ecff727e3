Partial Class ReportMode
    Private Sub btnMaterial_ag_req_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaterial_ag_req_print.Click
        Dim objmaterial_ag_req_print As New material_ag_req_print
        objmaterial_ag_req_print.ShowDialog()
    End Sub

    Private Sub btnMaterial_Purchase_and_Issue_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaterial_Purchase_and_Issue_Report.Click
        Dim objMaterial_Purchase_and_Issue_Report As New Material_Purchase_and_Issue_Report
        objMaterial_Purchase_and_Issue_Report.ShowDialog()
    End Sub
End Class
