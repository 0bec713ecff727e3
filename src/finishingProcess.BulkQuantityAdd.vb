' Feeds rows from listMainRec into the form in bulk, and validates a count before filling from
' lishMain. A quantity in TextBox8, confirmed with Enter or Button43, runs that many passes. Each
' pass copies the head row of listMainRec into ComboBox2 and cmbFinRec, then calls load_data. The
' shared field clear_row is set False before each load_data call and decides afterwards whether
' the head row is removed. Button42 checks a count from TextBox7 against lishMain and then calls
' fill_list, and Enter in ComboBox13 through ComboBox17 calls showrec.
Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    Private Sub TextBox8_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox8.KeyDown
        If e.KeyCode = Keys.Enter Then
            clear_row = True
            ' The quantity must be numeric and above zero, and OrElse keeps CDbl from running on
            ' non-numeric text.
            If Not IsNumeric(TextBox8.Text) OrElse CDbl(TextBox8.Text) <= 0 Then
                MsgBox("Check the Quantity field")
                Exit Sub
            End If
            ' The count may not exceed the rows in listMainRec, so index 0 exists on every pass
            ' while rows are being removed.
            If CDbl(TextBox8.Text) > listMainRec.Items.Count Then
                MsgBox("Qnty is greater than the list qnty")
                Exit Sub
            End If
            ' Int drops the fraction, so "2.5" gives two passes.
            Dim loopTo As Integer = CInt(Int(CDbl(TextBox8.Text))) - 1
            ComboBox1.Text = ""
            For i_rec_dclick = 0 To loopTo
                clear_row = False
                ' Every pass reads row 0, taking column 0 into ComboBox2 and column 2 into
                ' cmbFinRec, so a row that is not removed is read again on the next pass.
                ComboBox2.Text = listMainRec.Items(0).SubItems.Item(0).Text
                cmbFinRec.Text = listMainRec.Items(0).SubItems.Item(2).Text
                load_data()
                Label32.Text = CStr(ListView2.Items.Count)

                ' Row 0 is removed only if clear_row is True once load_data returns. With 3 rows
                ' and quantity 2, two passes run and at most two rows go.
                If clear_row = True Then
                    listMainRec.Items.RemoveAt(0)
                End If
            Next
        End If
    End Sub
    Private Sub TextBox8_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox8.KeyPress
        ' Only letters are blocked, so digits, signs, points and Backspace pass, and the IsNumeric
        ' check on Enter still guards the value.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox8_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox8.TextChanged

    End Sub

    ''' <summary>
    ''' Enter in ComboBox13 runs showrec, and other keys do nothing here.
    ''' </summary>
    Private Sub ComboBox14_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox13.KeyDown
        If e.KeyCode = Keys.Enter Then
            showrec()
        End If
    End Sub

    Private Sub ComboBox14_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox13.SelectedIndexChanged

    End Sub

    Private Sub ComboBox17_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox17.KeyDown
        If e.KeyCode = Keys.Enter Then
            showrec()
        End If
    End Sub

    Private Sub ComboBox17_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox17.SelectedIndexChanged

    End Sub

    Private Sub ComboBox16_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox16.KeyDown
        If e.KeyCode = Keys.Enter Then
            showrec()
        End If
    End Sub

    Private Sub ComboBox16_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox16.SelectedIndexChanged

    End Sub

    Private Sub ComboBox15_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox15.KeyDown
        If e.KeyCode = Keys.Enter Then
            showrec()
        End If
    End Sub

    Private Sub ComboBox15_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox15.SelectedIndexChanged

    End Sub

    Private Sub ComboBox14_KeyDown1(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox14.KeyDown
        If e.KeyCode = Keys.Enter Then
            showrec()
        End If
    End Sub

    Private Sub ComboBox14_SelectedIndexChanged_1(sender As Object, e As System.EventArgs) Handles ComboBox14.SelectedIndexChanged

    End Sub

    Private Sub Button42_Click(sender As System.Object, e As System.EventArgs) Handles Button42.Click
        ' The click does nothing unless RadioButton7 is checked.
        If RadioButton7.Checked = True Then
            ' fill_rate and rate_found are reset before validation, so they are cleared even when
            ' a check below fails.
            fill_rate = 0
            rate_found = False
            Dim qty, j As Integer
            qty = 0
            ' Non-numeric text leaves qty at 0, which is rejected below. CInt rounds numeric text,
            ' so "2.5" becomes 2.
            If IsNumeric(TextBox7.Text) Then qty = CInt(TextBox7.Text)


            If qty <= 0 Then
                MsgBox("Check qnty")
                Exit Sub
            End If
            ' This count is checked against lishMain, not listMainRec.
            j = lishMain.Items.Count
            If qty > j Then
                MsgBox("Qnty is greater than the list qnty")
                Exit Sub
            End If
            fill_list()
        End If
    End Sub

    Private Sub Button43_Click(sender As System.Object, e As System.EventArgs) Handles Button43.Click
        ' clear_row stays True when either validation message exits, and the loop sets it False
        ' before each load_data call.
        clear_row = True
        If Not IsNumeric(TextBox8.Text) OrElse CDbl(TextBox8.Text) <= 0 Then
            MsgBox("Check the Quantity field")
            Exit Sub
        End If
        If CDbl(TextBox8.Text) > listMainRec.Items.Count Then
            MsgBox("Qnty is greater than the list qnty")
            Exit Sub
        End If
        ' This truncates the same way as the Enter path, so "3.9" gives loopTo 2 and three passes.
        Dim loopTo As Integer = CInt(Int(CDbl(TextBox8.Text))) - 1
        ComboBox1.Text = ""
        For i_rec_dclick = 0 To loopTo
            clear_row = False
            ComboBox2.Text = listMainRec.Items(0).SubItems.Item(0).Text
            cmbFinRec.Text = listMainRec.Items(0).SubItems.Item(2).Text
            load_data()
            Label32.Text = CStr(ListView2.Items.Count)

            ' As in the Enter handler, row 0 goes only if clear_row came back True.
            If clear_row = True Then
                listMainRec.Items.RemoveAt(0)
            End If
        Next
    End Sub

End Class
