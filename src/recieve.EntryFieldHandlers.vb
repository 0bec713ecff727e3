' Drives keyboard entry on this receive form: pressing Enter in a field moves focus to a fixed
' next control, making chains such as cmbdispno → TextBox1 → txtremark2 → txtqunt2 and txtcod →
' txtcno → txtrecwt → btnsav → txtquality. KeyPress handlers on the numeric boxes drop letters,
' and TextBox2 accepts only a small character set. Weights typed into TextBox3 are added into
' txtRecievedWt, so several weighings can be summed one after another. Picking a quality or
' design, or pressing Button5, calls load_infoid and then hands focus to ListView1.
Imports MySql.Data.MySqlClient
Imports MySql.Data.Types
Imports Microsoft.Office.Core
Imports Microsoft.Office
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    Private Sub cmbdispno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbdispno.KeyDown
        ' Only Enter is intercepted; every other key keeps the control's default behaviour.
        If e.KeyCode = Keys.Enter Then
            TextBox1.Focus()
        End If
    End Sub

    Private Sub cmbdispno_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbdispno.SelectedIndexChanged

    End Sub
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

        If e.KeyCode = Keys.Enter Then
            txtremark2.Focus()
        End If


    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub
    Private Sub txtremark2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtremark2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtqunt2.Focus()
        End If

    End Sub

    Private Sub txtremark2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtremark2.TextChanged

    End Sub

    Private Sub txtqunt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqunt2.TextChanged

    End Sub
    Private Sub txtratt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtratt.KeyDown
        ' Continues the rate chain: txtratt → txtcomitn → txtpenolty2.
        If e.KeyCode = Keys.Enter Then
            txtcomitn.Focus()
        End If
    End Sub
    Private Sub txtratt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtratt.KeyPress
        ' Char.IsLetter rejects letters only, so digits, points, minus signs, spaces and control
        ' keys such as backspace all pass.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Each time the rate box loses focus, cretBaleNo sets both balances afresh and then the
    ''' quantity is added to the end balance. Example: next bale 10 and quantity 5 give 15, however
    ''' often the box loses focus.
    ''' </summary>
    Private Sub txtratt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtratt.LostFocus
        ' Both helpers run before the addition, so the sum below starts from the end balance they
        ' leave behind.
        cretBaleNo()
        cmplt_tno()
        ' If either box is blank or not numeric, the conversion throws and the catch leaves endbal
        ' as the helpers set it.
        Try
            ' Multiplying by 1 turns the text into a number, so adding the quantity text is
            ' numeric rather than a string join: "10" and "5" give 15, not "105".
            endbal.Text = endbal.Text * 1 + txtqunt2.Text
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txtratt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtratt.TextChanged

    End Sub
    Private Sub txtcomitn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcomitn.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtpenolty2.Focus()
        End If
    End Sub
    Private Sub txtcomitn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcomitn.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtcomitn_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcomitn.TextChanged

    End Sub
    Private Sub btnsav_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnsav.KeyDown
        ' Enter on the save button sends focus back to txtquality, closing the chain txtrecwt →
        ' btnsav → txtquality.
        If e.KeyCode = Keys.Enter Then
            txtquality.Focus()
        End If
    End Sub

    Private Sub txtcod_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcod.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Order chain for this entry: txtcod → txtcno → txtrecwt.
            txtcno.Focus()
        End If
    End Sub

    Private Sub txtcod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcod.SelectedIndexChanged

    End Sub

    Private Sub txtcno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcno.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtrecwt.Focus()

        End If
    End Sub

    Private Sub txtcno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcno.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtcno_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcno.TextChanged

    End Sub
    Private Sub txtweight_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtweight.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtweight_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtweight.TextChanged

    End Sub
    Private Sub txtgrswt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtgrswt.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtgrswt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtgrswt.TextChanged

    End Sub

    Private Sub txtcno2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcno2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' txtcno2 leads to txtRemarks.
            txtRemarks.Focus()
        End If
    End Sub

    Private Sub txtcno2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcno2.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub
    Private Sub txtcno2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcno2.TextChanged

    End Sub
    Private Sub dtpDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The date picker is the start of the slip chain, handing Enter to txtSlipNo.
            txtSlipNo.Focus()
        End If
    End Sub

    Private Sub dtpDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate.ValueChanged

    End Sub
    Private Sub txtrecwt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtrecwt.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnsav.Focus()

        End If
    End Sub

    Private Sub txtrecwt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtrecwt.TextChanged

    End Sub

    Private Sub btnCancellation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancellation.Click
        ' A new Payment_summery2 is created on each click and shown non-modally, so this form
        ' stays usable and repeated clicks open further windows.
        Dim frm As New Payment_summery2
        frm.Show()
        frm.Focus()
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        ' Enter here goes to txtremark2, the same target TextBox1 uses.
        If e.KeyCode = Keys.Enter Then
            txtremark2.Focus()
        End If
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress

        ' Allowed keys are digits, X in either case, the decimal point and backspace, so text like
        ' "12x3.5" can be typed while "a" or "-" is swallowed.
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or IsNumeric(e.KeyChar) Or e.KeyChar = vbBack Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.LostFocus

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub txtqlity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqlity.KeyDown
        ' The Enter path loads regardless of CheckBox9, unlike the SelectedIndexChanged path
        ' below.
        If e.KeyCode = Keys.Enter Then
            load_infoid()
            ListView1.Focus()
        End If
    End Sub

    Private Sub txtqlity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqlity.SelectedIndexChanged
        ' While CheckBox9 is ticked, picking from the list does not load; the user must press
        ' Enter to trigger load_infoid.
        If Not (CheckBox9.Checked) Then
            load_infoid()
            ListView1.Focus()
        End If
    End Sub

    Private Sub txtdesgn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdesgn.KeyDown
        If e.KeyCode = Keys.Enter Then
            load_infoid()
            ListView1.Focus()
        End If
    End Sub

    Private Sub txtdesgn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdesgn.SelectedIndexChanged
        ' Same CheckBox9 gate as the quality box, so both combos load on selection only when it is
        ' unticked.
        If Not (CheckBox9.Checked) Then
            load_infoid()
            ListView1.Focus()
        End If
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        Dim tWt1 As Decimal
        Dim tWt2 As Decimal = 0
        ' Example: txtRecievedWt "12.5" and TextBox3 "3" give 15.5, after which TextBox3 is
        ' emptied for the next weight.
        If e.KeyCode = Keys.Enter Then
            Try
                tWt2 = CDec(TextBox3.Text * 1)
            Catch ex As Exception
                ' Unreadable input counts as zero, so the running total is kept rather than lost.
                tWt2 = 0
            End Try
            Try
                tWt1 = CDec(txtRecievedWt.Text * 1)
            Catch ex As Exception
                tWt1 = "0"
            End Try
            Dim Sum = tWt1 + tWt2
            txtRecievedWt.Text = Sum
            ' Clearing the box keeps the LostFocus handler from adding the same weight again,
            ' because an empty string fails conversion there and leaves its addend at 0.
            TextBox3.Text = ""
        End If
    End Sub

    Private Sub TextBox3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.LostFocus
        Dim tWt1 As Decimal
        Dim tWt2 As Decimal = 0
        ' The empty catch leaves tWt2 at its initial 0, so blank or invalid text adds nothing.
        Try
            tWt2 = CDec(TextBox3.Text * 1)
        Catch ex As Exception

        End Try

        Try
            tWt1 = CDec(txtRecievedWt.Text * 1)
        Catch ex As Exception
            ' A non-numeric total restarts the sum from zero, so the total becomes just the new
            ' weight.
            tWt1 = 0
        End Try
        Dim Sum = tWt1 + tWt2
        txtRecievedWt.Text = Sum
        ' Resetting to "0" means leaving the box again without typing adds zero.
        TextBox3.Text = "0"
    End Sub


    Private Sub TextBox3_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' lod_id_Osno runs first, then load_infoid, in that fixed order.
        lod_id_Osno()
        load_infoid()
    End Sub

    Private Sub chkwithtcno_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkwithtcno.CheckedChanged
        ' Ticking forces chkfinsdstk on and locks it, and puts "F" in txtcod2; unticking unlocks
        ' it, unticks it and empties txtcod2.
        If chkwithtcno.Checked Then
            chkfinsdstk.Checked = True
            chkfinsdstk.Enabled = False
            txtcod2.Text = "F"
        Else
            chkfinsdstk.Checked = False
            chkfinsdstk.Enabled = True
            txtcod2.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' There is no Handles clause, so this declaration attaches the method to no event.
    ''' </summary>
    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtono_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtono.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the order number moves on to cmbprodmangr.
            cmbprodmangr.Focus()
        End If
    End Sub
    Private Sub txtono_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtono.LostFocus
        ' Each time focus leaves txtono, txtOrderSheet is overwritten with its current text, even
        ' if that text is empty.
        txtOrderSheet.Text = txtono.Text
    End Sub
    Private Sub txtono_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtono.SelectedIndexChanged

    End Sub

    Private Sub CheckBox10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckedChanged
        ' Only visibility changes; hiding txtchng leaves whatever text it holds in place.
        If (CheckBox10.Checked) Then
            txtchng.Visible = True
        Else
            txtchng.Visible = False
        End If

    End Sub
End Class
