Imports MySql.Data.MySqlClient

Partial Public Class PakingList
    Inherits System.Windows.Forms.Form

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Dim b As New editInvoice()
        b.ShowDialog()
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        ' Packing info is recalled on the Packing Info tab through cmbPackingInfo.
        TabControl1.SelectTab(TabPage2)
        cmbPackingInfo.Focus()
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Dim b As New editPackingGeneral()
        b.ShowDialog()
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        ' Buyer keeps the buyerrate table that the invoices price from.
        Dim b As New Buyer()
        b.ShowDialog()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' Converts the item size between cm and feet and switches the length unit with it.
        If txtsize.Text = "" Then Exit Sub
        Dim ss As New Sizesetting
        Try
        If rbMeter.Checked Then
            txtsize.Text = ss.ConvertCmSizeToFeetSize(txtsize.Text)
            rbFeet.Checked = True
        Else
            txtsize.Text = ss.ConvertFeetSizeToCmSize(txtsize.Text)
            rbMeter.Checked = True
        End If
        Catch ex As Exception
            ' A size the conversions reject, such as one with no x, stays as typed.
        End Try
    End Sub

    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        ' By Quantity: the quality/design/colour/size filters and the roll fields.
        For Each c As Control In New Control() {ComboBox1, ComboBox2, ComboBox3, ComboBox4, Label41, Label43, Label50, Label51, TextBox1, TextBox2, Label52, Label54}
            c.Visible = RadioButton7.Checked
        Next
        stocks.Items.Clear()
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged, ComboBox3.SelectedIndexChanged, ComboBox2.SelectedIndexChanged, ComboBox1.SelectedIndexChanged
        If RadioButton7.Checked Then load_data()
    End Sub

    Private Sub ComboBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox4.KeyDown, ComboBox3.KeyDown, ComboBox2.KeyDown, ComboBox1.KeyDown
        ' Enter goes quality, design, colour, size, then lists the stock.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If sender Is ComboBox4 Then
            ComboBox3.Focus()
        ElseIf sender Is ComboBox3 Then
            ComboBox2.Focus()
        ElseIf sender Is ComboBox2 Then
            ComboBox1.Focus()
        Else
            load_data()
        End If
    End Sub

    Private Sub txtPackingListno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPackingListno.KeyDown, txtInvoiceNo.KeyDown, cmbOrderSheetNo.KeyDown, dtpPackingDate.KeyDown, dtpOrderDate.KeyDown, cmbFOB.KeyDown, cmbEURO.KeyDown, txtquality.KeyDown, txtdesign.KeyDown, txtcolor.KeyDown, txtsize.KeyDown, txtshape.KeyDown, txtRate.KeyDown, TextBox2.KeyDown, TextBox1.KeyDown
        ' Enter moves to the next field in tab order, as byrcod_KeyDown does; the roll quantity goes to Add.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If sender Is TextBox1 Then
            Button8.Focus()
        Else
            CType(sender, Control).Parent.SelectNextControl(CType(sender, Control), True, True, False, False)
        End If
    End Sub

    Private Sub txtRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRate.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtcarpetno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcarpetno.SelectedIndexChanged
        For i As Integer = 0 To stocks.Items.Count - 1
            If stocks.Items(i).Text = txtcarpetno.SelectedItem Then
                fill_qlty(i)
                Exit For
            End If
        Next
    End Sub

    Private Sub txtInvoiceNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInvoiceNo.TextChanged, txtRate.TextChanged, TextBox1.TextChanged, TextBox2.TextChanged, dtpOrderDate.ValueChanged, dtpPackingDate.ValueChanged, cmbFOB.SelectedIndexChanged, cmbEURO.SelectedIndexChanged, txtquality.SelectedIndexChanged, txtshape.SelectedIndexChanged, txtsize.SelectedIndexChanged
        ' Nothing to do: these values are read when the list is saved or printed.
    End Sub
End Class
