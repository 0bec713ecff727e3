''' <summary>
''' Form button handlers: close passes this form to FadeClose, and the order-detail button opens an
''' orderdetailbuyer form modally.
''' </summary>
Public Class productionbutton

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Call FadeClose(Me)
    End Sub
    Private Sub btnorderdetailbybuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnorderdetailbybuy.Click
        Dim Frm As New orderdetailbuyer
        Frm.ShowDialog()
        ' Runs only after the dialog has closed.
        Frm.Focus()
    End Sub
End Class
