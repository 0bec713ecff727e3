' Records payments against bills through MySQL, and lets one existing payment be looked up, edited
' or deleted by memo no, id and process. btnSave_Click checks the entry fields and calls save to
' insert the payment into payments. Only if that insert succeeds does showdata append the entry as
' a row to listPayEntry. When RadioButton6 is checked, btnSave instead posts every listed row to
' netbal in one transaction through savenet. The process string set from the radio buttons is
' shared form state read by save and showdata, and the same radio buttons choose the processof
' filter in showpayment, updatvouchr and the delete handler; every command runs on the shared
' connection con.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components

Partial Public Class Payment_summery0
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents rbPayCash As System.Windows.Forms.RadioButton
    Friend WithEvents rbPayBank As System.Windows.Forms.RadioButton
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents txtBankName As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents listPayEntry As System.Windows.Forms.ListView

    ''' <summary>
    ''' i is the index the next list row will take, so it must always equal
    ''' listPayEntry.Items.Count. showdata increments it, btnremove decrements it and savenet
    ''' resets it. process is the payment type written with each entry.
    ''' </summary>
    Dim i As Integer
    Dim process As String
    ''' <summary>
    ''' Adds one row in this column order: date, bill no, name, memo no, signed amount, bank name,
    ''' process, date again, remarks. savenet reads these by position (2 name, 3 memo no, 4 amount,
    ''' 6 process), so reordering the adds here changes what is written to netbal.
    ''' </summary>
    Function showdata() As Boolean
        ' process is reassigned here after btnSave_Click has set it, so with RadioButton1 the row
        ' shows "Purchase Carpet" while save stored "Cont Carpet". If no type radio is checked,
        ' process keeps its previous value.
        If RadioButton3.Checked = True Or RadioButton1.Checked = True Then
            process = "Purchase Carpet"
        ElseIf RadioButton2.Checked = True Then
            process = "Purchase Item"
        ElseIf RadioButton4.Checked = True Then
            process = "Weaving"
        End If
        listPayEntry.Items.Add(DateTimePicker2.Text)
        ' Items(i) is the row just added only while i equals the row count before the Add; with 3
        ' rows, i is 3 and the new row sits at index 3.
        listPayEntry.Items(i).SubItems.Add(cmbbil2.Text)
        listPayEntry.Items(i).SubItems.Add(cmbnm2.Text)
        listPayEntry.Items(i).SubItems.Add(txtDdno.Text)
        ' For "Cr" the column holds the negated amount: unary minus converts the text to a number
        ' first, so "250" is listed as -250, matching the sign save stored.
        If cmbdrcr.Text <> "Cr" Then
            listPayEntry.Items(i).SubItems.Add(txtAmt.Text)
        Else : listPayEntry.Items(i).SubItems.Add(-txtAmt.Text)
        End If
        listPayEntry.Items(i).SubItems.Add(txtBankName.Text)
        listPayEntry.Items(i).SubItems.Add(process)
        listPayEntry.Items(i).SubItems.Add(DateTimePicker2.Text)
        ' The listed remark becomes "Amount Return" only when both CheckBox1 and CheckBox3 are
        ' checked; save always stores txtRemarks, so the list can differ from the database.
        If CheckBox1.Checked = False Then
            listPayEntry.Items(i).SubItems.Add(txtRemarks.Text)
        Else
            If CheckBox3.Checked = True Then
                listPayEntry.Items(i).SubItems.Add("Amount Return")
            Else
                listPayEntry.Items(i).SubItems.Add(txtRemarks.Text)
            End If
        End If
        i = i + 1
    End Function

    Private Sub btnremove_Click( _
ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnremove.Click
        ' With nothing selected the handler returns before touching i.
        If listPayEntry.SelectedIndices.Count = 0 Then Exit Sub
        ' Only the last selected index is taken, so one click removes one row even when several
        ' are selected.
        ind = listPayEntry.SelectedIndices(listPayEntry.SelectedIndices.Count - 1)
        listPayEntry.Items.RemoveAt(ind)
        ' Decrementing keeps i equal to the row count after the removal, so the next showdata
        ' addresses the correct row.
        i = i - 1
    End Sub

    Private Sub listPayEntry_SelectedIndexChanged( _
ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listPayEntry.SelectedIndexChanged
        index = listPayEntry.SelectedIndices
        For Each ind In index
        Next
    End Sub

    ''' <summary>
    ''' Enter moves focus from amount to remarks, part of the keyboard chain cmbnm2, cmbbil2,
    ''' txtAmt, txtRemarks, btnSave.
    ''' </summary>
    Private Sub txtAmt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAmt.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRemarks.Focus()

        End If


    End Sub

    ''' <summary>
    ''' Only letters are blocked; digits, points, signs and other symbols still get through, and
    ''' CDec in save rejects text it cannot convert, which ends in the error message box.
    ''' </summary>
    Private Sub txtAmt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmt.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtAmt_TextChanged( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAmt.TextChanged


    End Sub

    ''' <summary>
    ''' Inserts the current entry as one payments row. The insert names no columns, so the
    ''' parameters must follow the table's column order, with the picker date sent both first and
    ''' last. The return value is set to True right after ExecuteNonQuery, so an exception in the
    ''' message or MaxChallan still returns True; an exception before that returns the default
    ''' False.
    ''' </summary>
    Function save() As Boolean
        '' saving data
        Try

            ' CDec throws on empty or non-numeric text, which the Catch turns into a message and a
            ' False result.
            Dim amt As Decimal = CDec(txtAmt.Text)
            If cmbdrcr.Text = "Cr" Then
                ' For "Cr" the sign is flipped by prefixing "-" to the number's text and
                ' converting back, so 250 becomes -250.
                amt = CDec("-" & amt)
            Else
                amt = amt

            End If
            Dim insertcmd As String = "insert into payments values(@dat,@ddno,@bankname,@amount,@name,@billno,@remarks,@process,@dat2 )"
            Dim paynt As New MySqlCommand(insertcmd, con)
            paynt.Parameters.AddWithValue("@dat", DateTimePicker2.Text)
            paynt.Parameters.AddWithValue("@ddno", txtDdno.Text)
            paynt.Parameters.AddWithValue("@bankname", txtBankName.Text)
            paynt.Parameters.AddWithValue("@amount", amt)
            paynt.Parameters.AddWithValue("@name", cmbnm2.Text)
            paynt.Parameters.AddWithValue("@billno", cmbbil2.Text)
            paynt.Parameters.AddWithValue("@remarks", txtRemarks.Text)
            ' If(process, "") sends an empty string when process has never been assigned.
            paynt.Parameters.AddWithValue("@process", If(process, ""))
            paynt.Parameters.AddWithValue("@dat2", DateTimePicker2.Text)
            ' This insert runs on con without a transaction.
            paynt.ExecuteNonQuery()
            save = True
            MsgBox("Data Save Successfully", MsgBoxStyle.Information, "Data Saved")
            ' Any exception in this block is shown in a message. The success message and
            ' MaxChallan run only after the insert.
            MaxChallan()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try

    End Function

    ''' <summary>
    ''' Copies every row of listPayEntry into netbal inside one transaction. The date comes from the
    ''' row's own text, and the name, memo no, amount and process from subitems 2, 3, 4 and 6. The
    ''' amount is passed as the row text that showdata already signed.
    ''' </summary>
    Function savenet() As Boolean
        '' saving data
        Dim tran As MySqlTransaction = Nothing
        Try
            Dim datacoun As Integer = 0
            ' An empty list only shows a message and never starts a transaction, so tran stays
            ' Nothing.
            If Me.listPayEntry.Items.Count = 0 Then
                MsgBox("No Record For Save", MsgBoxStyle.Information, "Empty Recordlist")
            Else

                tran = con.BeginTransaction()
                For datacoun = 0 To Me.listPayEntry.Items.Count - 1

                    Dim insertcmd As String = "insert into netbal values(@name,@dat,@amount,@ddno,@process)"
                    Dim inscmd As MySqlCommand = New MySqlCommand(insertcmd, con)
                    ' Enlisting each command in tran lets the single Commit or Rollback cover all
                    ' inserted rows.
                    inscmd.Transaction = tran
                    inscmd.Parameters.AddWithValue("@name", Me.listPayEntry.Items(datacoun).SubItems(2).Text)
                    inscmd.Parameters.AddWithValue("@dat", Me.listPayEntry.Items(datacoun).Text)
                    inscmd.Parameters.AddWithValue("@amount", Me.listPayEntry.Items(datacoun).SubItems(4).Text)
                    inscmd.Parameters.AddWithValue("@ddno", Me.listPayEntry.Items(datacoun).SubItems(3).Text)
                    inscmd.Parameters.AddWithValue("@process", Me.listPayEntry.Items(datacoun).SubItems(6).Text)
                    inscmd.ExecuteNonQuery()
                Next
                tran.Commit()
                MsgBox("Data Save Successfully", MsgBoxStyle.Information, "Data Saved")
                ' The list is cleared only after every insert succeeded. If one insert throws,
                ' all inserts are rolled back and the list is kept.
                Me.listPayEntry.Items.Clear()
                i = 0
            End If
        Catch ex As Exception
            ' tran is Nothing when the failure came before BeginTransaction, so no rollback is
            ' attempted then.
            If tran IsNot Nothing Then tran.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try

    End Function

    ''' <summary>
    ''' With RadioButton6 unchecked, the handler checks name, bill no, amount and memo no in that
    ''' order and focuses the first empty one. With RadioButton6 checked it skips these checks and
    ''' posts the listed rows through savenet. In VB, comparing Text = Nothing is true for an empty
    ''' string, so a blank box counts as missing.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Me.RadioButton6.Checked = False Then
            If cmbnm2.Text = Nothing Then
                MsgBox("Please Select Weaver Name", MsgBoxStyle.Information, "Selection Error")
                cmbnm2.Focus()
                Exit Sub

            ElseIf cmbbil2.Text = Nothing Then
                MsgBox("Please Select contractor Bill No", MsgBoxStyle.Information, "Selection Error")
                cmbbil2.Focus()
                Exit Sub

            ElseIf txtAmt.Text = Nothing Then
                MsgBox("Please Fill the Value in Amount Field", MsgBoxStyle.Information, "Selection Error")
                txtAmt.Focus()
                Exit Sub

            ElseIf txtDdno.Text = Nothing Then
                MsgBox("Please Fill the Value in Memo No Field", MsgBoxStyle.Information, "Selection Error")
                txtDdno.Focus()
                Exit Sub

            End If
            ' Sets process for save and relabels radweavng for three of the four types;
            ' RadioButton3 leaves the label as it was. RadioButton1 gives "Cont Carpet", the value
            ' the show, update and delete queries filter on.
            If RadioButton3.Checked = True Then
                process = "Purchase Carpet"

            ElseIf RadioButton2.Checked = True Then
                process = "Purchase Item"
                radweavng.Text = "Supplier Payment"

            ElseIf RadioButton4.Checked = True Then
                process = "Weaving"
                radweavng.Text = "Weaving Payment"

            ElseIf RadioButton1.Checked = True Then
                process = "Cont Carpet"
                radweavng.Text = "Contrator Payment"
            End If
            ' save runs before showdata, and the entry is listed only when the insert
            ' succeeded.
            If save() Then
                showdata()
            End If
            ' Focus returns to the name box whether or not the save succeeded, ready for the next
            ' entry.
            cmbnm2.Focus()

        Else
            savenet()
        End If

    End Sub

    Private Sub Button6_Click( _
ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Panel1.Visible = True

    End Sub

    Private Sub Button8_Click( _
ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Panel1.Visible = False
        PanelUpdat.Visible = False

    End Sub

    Private Sub rbPayBank_CheckedChanged( _
ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPayBank.CheckedChanged
        ' The radio button's caption, not typed text, becomes the bank name saved and listed with
        ' the entry. Both pay handlers also fire on uncheck, each writing its own caption.
        txtBankName.Text = rbPayBank.Text


    End Sub

    Private Sub rbPayCash_CheckedChanged( _
ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPayCash.CheckedChanged
        txtBankName.Text = rbPayCash.Text


    End Sub

    Private Sub cmbnam_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbnam.KeyDown

    End Sub
    ''' <summary>
    ''' Copies the name chosen in the update panel's cmbnam into the entry box cmbnm2 when focus
    ''' leaves; any exception is discarded.
    ''' </summary>
    Private Sub cmbnam_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbnam.LostFocus

        Try

            cmbnm2.Text = cmbnam.Text
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbnam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbnam.SelectedIndexChanged
        loadchnobyid()

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        PanelUpdat.Visible = False

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        PanelUpdat.Visible = True

    End Sub

    ''' <summary>
    ''' Updates amount, date and remarks of the payments row matched by memo no, the id in cmbnam
    ''' and the checked radio's processof. The new values come from the update panel, with txtnewdat
    ''' as the new date. On success the panel is hidden and load_Paymnt reloads; on failure the
    ''' message is shown and the panel stays open.
    ''' </summary>
    Function updatvouchr() As Boolean
        Dim updtpay As String

        If RadioButton4.Checked = True Then

            updtpay = "update payments set amount =@amount, dat=@dat, remarks =@remarks where ddno =@ddno and id =@id and processof='Weaving'"
        ElseIf RadioButton1.Checked = True Then

            updtpay = "update payments set amount =@amount, dat=@dat, remarks =@remarks where ddno =@ddno and id =@id and processof='Cont Carpet'"
        ElseIf RadioButton2.Checked = True Then

            updtpay = "update payments set amount =@amount, dat=@dat, remarks =@remarks where ddno =@ddno and id =@id and processof='Purchase Item'"

        ElseIf RadioButton3.Checked = True Then

            updtpay = "update payments set amount =@amount, dat=@dat, remarks =@remarks where ddno =@ddno and id =@id and processof='Purchase Carpet'"

        End If
        Dim updatcmd As New MySqlCommand(updtpay, con)
        updatcmd.Parameters.AddWithValue("@amount", txtamount.Text)
        updatcmd.Parameters.AddWithValue("@dat", txtnewdat.Text)
        updatcmd.Parameters.AddWithValue("@remarks", txtremrk.Text)
        updatcmd.Parameters.AddWithValue("@ddno", txtmemono.Text)
        ' @id takes cmbnam's text, which showpayment or loadidbychn filled from a looked-up row.
        updatcmd.Parameters.AddWithValue("@id", cmbnam.Text)
        Try
            updatcmd.ExecuteNonQuery()
            PanelUpdat.Visible = False
            MsgBox(" Successfully Updated", MsgBoxStyle.Information, "Success !")
            load_Paymnt()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        updatvouchr()

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        showpayment()

    End Sub

    Function showpayment() As Object
        Dim showqury As String
        If RadioButton4.Checked = True Then

            showqury = "select dat,amount,remarks,id from payments where ddno=@ddno and processof='Weaving'"
        ElseIf RadioButton1.Checked = True Then

            showqury = "select dat,amount,remarks,id from payments where ddno=@ddno and processof='Cont Carpet'"

        ElseIf RadioButton2.Checked = True Then

            showqury = "select dat,amount,remarks,id from payments where ddno=@ddno and processof='Purchase Item' and id= @id"

        ElseIf RadioButton3.Checked = True Then

            showqury = "select dat,amount,remarks,id from payments where ddno=@ddno and processof='Purchase Carpet' and id= @id"

        End If
        Dim updatecmd As New MySqlCommand(showqury, con)
        updatecmd.Parameters.AddWithValue("@ddno", txtmemono.Text)
        updatecmd.Parameters.AddWithValue("@id", cmbnam.Text)
        Dim dr As MySqlDataReader
        Dim ck As String
        dr = updatecmd.ExecuteReader
        Try
            If dr.Read = True Then
                ck = True

            End If
            If ck Then
                ' GetValue indexes 0 to 3 follow the select list order dat, amount, remarks, id.
                txtdat.Text = dr.GetValue(0)
                txtnewdat.Text = dr.GetValue(0)
                txtamount.Text = dr.GetValue(1)
                txtremrk.Text = dr.GetValue(2)
                cmbnam.Text = dr.GetValue(3)

            Else
                txtdat.Text = ""
                txtnewdat.Text = ""
                txtamount.Text = ""
                txtremrk.Text = ""
            End If
            ' The reader is closed on every path because a MySQL connection allows only one open
            ' reader, and later commands on con would fail otherwise.
            dr.Close()
        Catch ex As Exception
            dr.Close()
            txtdat.Text = ""
            txtnewdat.Text = ""
            txtamount.Text = ""
            txtremrk.Text = ""
        End Try
    End Function

    ''' <summary>
    ''' Deletes the payments row matching memo no, cmbnam's id and the checked process, with no
    ''' confirmation, then hides the panel and reloads through load_Paymnt.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim updtpay As String
        If RadioButton4.Checked = True Then

            updtpay = "delete from payments where ddno=@ddno and processof='Weaving'and id= @id"
        ElseIf RadioButton1.Checked = True Then

            updtpay = "delete from payments where ddno=@ddno and processof='Cont Carpet'and id= @id"

        ElseIf RadioButton2.Checked = True Then

            updtpay = "delete from payments where ddno=@ddno and processof='Purchase Item'and id= @id"

        ElseIf RadioButton3.Checked = True Then

            updtpay = "delete from payments where ddno=@ddno and processof='Purchase Carpet'and id= @id"

        End If
        Try


            Dim cmdupty As New MySqlCommand(updtpay, con)
            cmdupty.Parameters.AddWithValue("@ddno", txtmemono.Text)
            cmdupty.Parameters.AddWithValue("@id", cmbnam.Text)
            cmdupty.ExecuteNonQuery()
            PanelUpdat.Visible = False
            MsgBox(" Successfully Deleted", MsgBoxStyle.Information, "Success !")
            load_Paymnt()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try


    End Sub

    Private Sub txtdat_TextChanged( _
ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdat.TextChanged
        ' Any change to txtdat, including the fill by showpayment, makes the new-date box visible.
        txtnewdat.Visible = True

    End Sub

    Private Sub RadioButton5_CheckedChanged( _
ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radweavng.CheckedChanged

    End Sub

    ''' <summary>
    ''' CheckBox3 drives cmbdrcr. Checked sets "Cr", so save and showdata negate the amount;
    ''' unchecked sets "Dr".
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            cmbdrcr.Text = "Cr"
        Else : cmbdrcr.Text = "Dr"
        End If
    End Sub

    Private Sub cmbdrcr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbdrcr.SelectedIndexChanged

    End Sub

    Private Sub txtmemono_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtmemono.KeyDown

    End Sub

    Private Sub txtmemono_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmemono.TextChanged

    End Sub

    Private Sub cmbbil2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbbil2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the bill box clears the amount before moving there, so a new value is typed
            ' rather than appended.
            txtAmt.Text = ""
            txtAmt.Focus()

        End If

    End Sub

    Private Sub cmbbil2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbil2.SelectedIndexChanged

    End Sub

    Private Sub cmbnm2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbnm2.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbbil2.Focus()

        End If

    End Sub

    Private Sub cmbnm2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbnm2.SelectedIndexChanged

    End Sub

    Private Sub txtRemarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRemarks.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnSave.Focus()

        End If


    End Sub

    Private Sub txtRemarks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemarks.TextChanged

    End Sub

    Private Sub radsupplr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radsupplr.CheckedChanged

    End Sub

    ''' <summary>
    ''' Leaving cmbbilno first looks up the bill's id or name into cmbnam, then copies the bill
    ''' number into the entry box cmbbil2.
    ''' </summary>
    Private Sub cmbbilno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbbilno.LostFocus
        Try
            loadidbychn()
            cmbbil2.Text = cmbbilno.Text
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Finds the owner of the bill in cmbbilno from a table chosen by process:
    ''' purchasematerial.name for RadioButton2, recieved.id for RadioButton1, finiss.id for
    ''' RadioButton3. When several rows match, the last one read is left in cmbnam. Any error is
    ''' swallowed, leaving cmbnam unchanged.
    ''' </summary>
    Function loadidbychn() As Object
        Dim qury As String
        Try

            If RadioButton2.Checked = True Then

                qury = "select name from purchasematerial where chno = @billno"
            ElseIf RadioButton1.Checked = True Then

                qury = "select id from recieved where slipno = @billno"
            ElseIf RadioButton3.Checked = True Then

                qury = "select id from finiss where gpno = @billno"
            End If


            Dim cmdbilqty As New MySqlCommand(qury, con)
            cmdbilqty.Parameters.AddWithValue("@billno", cmbbilno.Text)
            Dim dr7 As MySqlDataReader = cmdbilqty.ExecuteReader()
            Try

                While dr7.Read = True

                    cmbnam.Text = dr7.GetValue(0)

                End While
                dr7.Close()
            Catch ex As Exception
            Finally
                dr7.Close()
            End Try
        Catch ex As Exception
        End Try


    End Function

    Private Sub cmbbilno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbilno.SelectedIndexChanged

    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged

    End Sub
End Class
