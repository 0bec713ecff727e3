Partial Class prntrec
    Private Sub btnSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetup.Click
        Dim objsetup As New setupmode
        objsetup.ShowDialog()
    End Sub

    Private Sub btnImageDesigner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImageDesigner.Click
        Dim objdesign As New Carpet_Design
        objdesign.ShowDialog()
    End Sub

    Private Sub btnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackup.Click
        Dim objbackup As New RestoreBackup
        objbackup.ShowDialog()
    End Sub
End Class
