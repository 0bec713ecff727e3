' Routes the Button35 click to one of three print paths, chosen by RadioButton19, then
' RadioButton18; otherwise it calls change, then print.
Partial Public Class StockReport
    Inherits System.Windows.Forms.Form

   Private Sub Button35_Click(sender As System.Object, e As System.EventArgs) Handles Button35.Click
        If RadioButton19.Checked = True Then
            chartprntall()
        ElseIf RadioButton18.Checked = True Then
            print_qnty()
        Else
            ' Taken only when neither radio button is checked.
            Call change()
            Call print()
        End If

    End Sub

End Class
