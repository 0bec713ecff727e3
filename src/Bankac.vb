Public Class Bankac

    Private Sub Bankac_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Button1 is labelled Back; it only closes this screen.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Add: puts the entry (date, particulars with the cheque no., Dr. or Cr. amount) in the list
    ''' with the running balance (Dr. adds, Cr. takes off) and shows it in blr.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Val(amt.Text) = 0 Then
            MsgBox("Please Fill the Value in Amount Field", MsgBoxStyle.Information, "Selection Error")
            amt.Focus()
            Exit Sub
        End If
        Dim bal As Decimal = 0
        If det.Items.Count > 0 Then bal = det.Items(det.Items.Count - 1).Tag
        Dim isdr As Boolean = dc.Text.Trim = "Dr."
        bal = bal + IIf(isdr, 1, -1) * Val(amt.Text)
        Dim it As ListViewItem = det.Items.Add(dt.Text)
        it.SubItems.Add(par.Text & IIf(TextBox1.Text <> "", " Chq.No " & TextBox1.Text, ""))
        it.SubItems.Add(IIf(isdr, Format(Val(amt.Text), "0.00"), ""))
        it.SubItems.Add(IIf(isdr, "", Format(Val(amt.Text), "0.00")))
        it.SubItems.Add(Format(Math.Abs(bal), "0.00"))
        it.SubItems.Add(IIf(bal >= 0, "Dr.", "Cr."))
        it.Tag = bal
        blr.Text = "Balance (Rs.) : " & it.SubItems(4).Text & " " & it.SubItems(5).Text
        amt.Text = ""
        par.Text = ""
        TextBox1.Text = ""
    End Sub
End Class
