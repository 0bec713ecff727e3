' Copies txtcomi's text into sub-item 13 of each selected ListView1 row, looping through the
' class-level indexes and i variables; any exception is caught and ignored.
Partial Public Class recieve2
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtcomi As System.Windows.Forms.TextBox

    Private Sub txtcomi_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            indexes = ListView1.SelectedIndices
            i = 0
            For Each i In indexes
                Me.ListView1.Items(i).SubItems(13).Text = Me.txtcomi.Text
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class
