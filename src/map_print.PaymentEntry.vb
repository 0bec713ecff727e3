' Queues payment lines in listPayEntry and writes them in one MySQL transaction. Normal rows go to
' payments, after which the next memo number is proposed. In opening-balance mode (RadioButton6)
' they go to netbal instead. Saved Weaving Carpet payments can be looked up by memo number in
' PanelUpdat, then updated or deleted by memo number and contractor id. Picking a contractor fills
' the bill list from wasrec or finrec, and the other handlers switch panels, filters and report
' buttons. All queries share the form's con connection, so the readers opened here are closed
' before the connection is used again.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports ExcelObj = Microsoft.Office.Interop.Excel

Partial Public Class map_print
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Releases a COM object and then forces a garbage collection. Setting obj to Nothing only
    ''' clears this ByVal parameter, not the caller's variable.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)

            obj = Nothing
        Catch ex As Exception
            obj = Nothing

        Finally
            GC.Collect()
        End Try
    End Sub


    ''' <summary>
    ''' Sets the shared sale_item to 10 and shows the payment summary modally. The lines after
    ''' ShowDialog run only once the dialog closes, and they check RadioButton1 again.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        sale_item = 10
        Dim pays As New Payment_summery2
        pays.ShowDialog()
        pays.Focus()
        RadioButton1.Checked = True
    End Sub

    ''' <summary>
    ''' Checks the contractor id, bill number, a numeric amount and the DD/cheque/memo number before
    ''' queuing a row. Each failed check shows a message, focuses that field and stops, so only
    ''' complete entries reach showdata.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If cmbnam.Text = Nothing Then
            MsgBox("Please Select contractor Id", MsgBoxStyle.Information, "Selection Error")
            cmbnam.Focus()
            Exit Sub
        End If
        If cmbbilno.Text = Nothing Then
            MsgBox("Please Select contractor Bill No", MsgBoxStyle.Information, "Selection Error")
            cmbbilno.Focus()
            Exit Sub
        End If
        ' IsNumeric rejects text such as "12a". This matters because showdata negates the amount
        ' for non-Dr rows.
        If txtAmt.Text = Nothing Or Not IsNumeric(txtAmt.Text) Then
            MsgBox("Please Fill the Value in Amount Field", MsgBoxStyle.Information, "Selection Error")
            txtAmt.Focus()
            Exit Sub
        End If
        If txtDdno.Text = Nothing Then
            MsgBox("Please Fill the Value in Dd/check/cashMamo Field", MsgBoxStyle.Information, "Selection Error")
            txtDdno.Focus()
            Exit Sub
        End If

        showdata()

    End Sub

    ''' <summary>
    ''' Appends one row to listPayEntry with sub-items in the order date, bill no, contractor id, DD
    ''' no, signed amount, bank/mode, process, date again, remarks. save and savenet index into that
    ''' order, so reordering these Adds changes what both inserts store.
    ''' </summary>
    Function showdata() As Boolean

        ' Radio buttons 3 or 4 mean purchase, and 1 or 2 both mean weaving. If none is checked,
        ' process keeps whatever value it held before.
        If RadioButton3.Checked = True Or RadioButton4.Checked = True Then
            process = "Purchase Carpet"
        ElseIf RadioButton2.Checked = True Then
            process = "Weaving Carpet"
        ElseIf RadioButton1.Checked = True Then
            process = "Weaving Carpet"
        End If

        ' Add appends at the end, so this count is the new row's index. With 3 rows already
        ' queued, the new row is Items(3).
        Dim i As Integer = listPayEntry.Items.Count

        '=================== Add Sub items in listview Customer Entry ================
        listPayEntry.Items.Add(DateTimePicker2.Text)
        listPayEntry.Items(i).SubItems.Add(cmbbilno.Text)
        listPayEntry.Items(i).SubItems.Add(cmbnam.Text)
        listPayEntry.Items(i).SubItems.Add(txtDdno.Text)
        ' Dr amounts are kept as typed, and every other choice stores the negated value. For
        ' example, 250 entered as Cr is queued as -250.
        If cmbdrcr.Text = "Dr" Then
            listPayEntry.Items(i).SubItems.Add(txtAmt.Text)
        Else
            listPayEntry.Items(i).SubItems.Add(-txtAmt.Text)
        End If
        listPayEntry.Items(i).SubItems.Add(txtBankName.Text)
        listPayEntry.Items(i).SubItems.Add(process)
        listPayEntry.Items(i).SubItems.Add(DateTimePicker2.Text)

        ' The remarks become "Amount Return" only when CheckBox1 and CheckBox3 are both checked.
        ' Otherwise the typed remarks are kept.
        If CheckBox1.Checked = False Then
            listPayEntry.Items(i).SubItems.Add(txtRemarks.Text)
        ElseIf CheckBox3.Checked = True Then

            listPayEntry.Items(i).SubItems.Add("Amount Return")
        Else
            listPayEntry.Items(i).SubItems.Add(txtRemarks.Text)
        End If

        i = i + 1

    End Function


    ''' <summary>
    ''' Removes the row whose index the selection handler last stored in ind. An out-of-range index
    ''' throws, the exception is swallowed, and the list stays unchanged.
    ''' </summary>
    Private Sub btnremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnremove.Click
        Try
            listPayEntry.Items.RemoveAt(ind)
            i = i - 1
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opening-balance mode sends the queued rows to netbal. Every other mode writes them to
    ''' payments and resets the shared counter i.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If RadioButton6.Checked = False Then
            save()
            i = 0
        Else
            savenet()
        End If
    End Sub

    ''' <summary>
    ''' Inserts every queued row into payments under one transaction, so either all of them are
    ''' stored or none are. The insert names no columns, so the parameters follow the table's column
    ''' order rather than the list's: date, DD no, bank/mode, amount, contractor id, bill no,
    ''' remarks, process, second date.
    ''' </summary>
    Function save() As Boolean
        Dim trans As MySqlTransaction = Nothing
        Try
            Dim i As Integer
            i = 0
            ' with all rows
            If listPayEntry.Items.Count = 0 Then
                ' An empty list exits before any transaction is begun, so nothing needs rolling
                ' back.
                MsgBox("No Record For Save", MsgBoxStyle.Information, "Empty Recordlist")
                Exit Function
            End If
            ' Each command below is attached to this transaction explicitly through
            ' cmd.Transaction.
            trans = con.BeginTransaction()
            For i = 0 To listPayEntry.Items.Count - 1
                Dim sql As String = "insert into payments values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8)"
                Dim cmd As New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@p0", listPayEntry.Items(i).Text)
                cmd.Parameters.AddWithValue("@p1", listPayEntry.Items(i).SubItems(3).Text)
                cmd.Parameters.AddWithValue("@p2", listPayEntry.Items(i).SubItems(5).Text)
                cmd.Parameters.AddWithValue("@p3", listPayEntry.Items(i).SubItems(4).Text)
                cmd.Parameters.AddWithValue("@p4", listPayEntry.Items(i).SubItems(2).Text)
                cmd.Parameters.AddWithValue("@p5", listPayEntry.Items(i).SubItems(1).Text)
                cmd.Parameters.AddWithValue("@p6", listPayEntry.Items(i).SubItems(8).Text)
                cmd.Parameters.AddWithValue("@p7", listPayEntry.Items(i).SubItems(6).Text)
                cmd.Parameters.AddWithValue("@p8", listPayEntry.Items(i).SubItems(7).Text)
                ' An exception rolls back the rows already inserted, shows the error and keeps
                ' the list.
                cmd.Transaction = trans
                cmd.ExecuteNonQuery()
            Next
            ' The batch commits only after every insert has succeeded. trans is then cleared so
            ' that the Catch block cannot try to roll back a committed transaction if a later step
            ' throws.
            trans.Commit()
            trans = Nothing
            MsgBox("Data Save Successfully", MsgBoxStyle.Information, "Data Saved")
            listPayEntry.Items.Clear()
            ' Proposes the next memo number for the next entry, after the new rows are in the
            ' table.
            MaxChallan()

        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Data Not Saved")
        End Try

    End Function
    ''' <summary>
    ''' Scans every ddno in payments and puts the largest positive numeric value plus one into
    ''' txtDdno. If no positive numeric ddno exists, lastId stays 0 and txtDdno becomes 1.
    ''' </summary>
    Function MaxChallan() As Boolean

        Dim max As String
        Try
            Dim count As Integer = 0
            Dim sql As String = "select ddno from payments"
            Dim cmd As New MySqlCommand(sql, con)
            Dim dr As MySqlDataReader = cmd.ExecuteReader
            Dim lastId As Integer = 0
            Try
                ' Keeps the largest numeric ddno; text such as "Opn.Balance" is skipped.
                While dr.Read = True
                    Dim v As Integer
                    If Integer.TryParse(dr.GetValue(0).ToString(), v) AndAlso v > lastId Then
                        lastId = v
                        max = dr.GetValue(0).ToString()
                    End If
                End While
                dr.Close()
                Try
                    ' The largest numeric ddno is incremented, so "105" becomes 106.
                    txtDdno.Text = lastId + 1
                Catch ex As Exception
                    txtDdno.Text = max
                End Try

            Catch ex As Exception
                ' If a read fails, the reader is still closed so con remains usable, and txtDdno
                ' keeps its previous text.
                dr.Close()
            End Try

        Catch ex As Exception
            MsgBox("Error in memo number", MsgBoxStyle.Critical, "Error")
        End Try

    End Function
    ''' <summary>
    ''' Works like save with the same all-or-nothing transaction, but each row goes to netbal. Only
    ''' contractor id, date, signed amount, DD no (set to Opn.Balance by RadioButton6) and process
    ''' are stored. Bill number, bank and remarks are dropped, and no memo number is proposed
    ''' afterwards.
    ''' </summary>
    Function savenet() As Boolean
        Dim trans As MySqlTransaction = Nothing
        Try
            Dim i As Integer
            i = 0
            ' with all rows
            If listPayEntry.Items.Count = 0 Then
                MsgBox("No Record For Save", MsgBoxStyle.Information, "Empty Recordlist")
                Exit Function
            End If
            trans = con.BeginTransaction()
            For i = 0 To listPayEntry.Items.Count - 1
                Dim sql As String = "insert into netbal values(@p0,@p1,@p2,@p3,@p4)"
                Dim cmd As New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@p0", listPayEntry.Items(i).SubItems(2).Text)
                cmd.Parameters.AddWithValue("@p1", listPayEntry.Items(i).Text)
                cmd.Parameters.AddWithValue("@p2", listPayEntry.Items(i).SubItems(4).Text)
                cmd.Parameters.AddWithValue("@p3", listPayEntry.Items(i).SubItems(3).Text)
                cmd.Parameters.AddWithValue("@p4", listPayEntry.Items(i).SubItems(6).Text)
                cmd.Transaction = trans
                cmd.ExecuteNonQuery()
            Next
            trans.Commit()
            trans = Nothing
            MsgBox("Data Save Successfully", MsgBoxStyle.Information, "Data Saved")
            listPayEntry.Items.Clear()

        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Data Not Saved")
        End Try

    End Function

    ''' <summary>
    ''' Hides both the entry panel and the update panel, and re-enables the all-slips option.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        rbtall.Enabled = True
        Panel1.Visible = False
        PanelUpdat.Visible = False

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        showpayment()
    End Sub
    ''' <summary>
    ''' Loads the first Weaving Carpet payment with the memo number in txtmemono into the update
    ''' fields. The row's id goes into cmbnam, which is the key updatvouchr and the delete button
    ''' use next. No match, or any read error, clears all five fields.
    ''' </summary>
    Function showpayment()
        Dim number As String
        Dim sql As String = "select dat,amount,remarks,id from payments where ddno=@ddno and processof='Weaving Carpet'"
        Dim cmd As New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@ddno", txtmemono.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        Try
            ' Only the first matching row is read. Further payments with the same memo number are
            ' not shown.
            If dr.Read = True Then
                number = True
            End If
            If number = True Then
                ' The stored date fills both the original-date box and the editable new-date box.
                ' updatvouchr writes back only txtnewdat.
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
                cmbnam.Text = ""

            End If
            dr.Close()

        Catch ex As Exception
            dr.Close()
            txtdat.Text = ""
            txtnewdat.Text = ""
            txtamount.Text = ""
            txtremrk.Text = ""
            cmbnam.Text = ""
        End Try
    End Function

    ''' <summary>
    ''' Deletes the Weaving Carpet payments matching both the memo number and the contractor id in
    ''' cmbnam, usually as filled by showpayment. If the command throws, the panel stays open and no
    ''' message appears.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click

        Dim sql As String = "delete from payments where ddno=@ddno and processof='Weaving Carpet'and id= @id"
        Try
            Dim cmd As New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@ddno", txtmemono.Text)
            cmd.Parameters.AddWithValue("@id", cmbnam.Text)
            cmd.ExecuteNonQuery()

            PanelUpdat.Visible = False
            MsgBox(" Successfully Deleted", vbInformation, "Success !")
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        updatvouchr()
    End Sub
    ''' <summary>
    ''' Writes the edited amount, new date and remarks to every Weaving Carpet payment with this
    ''' memo number and contractor id. If the command throws, the panel stays visible and nothing is
    ''' reported.
    ''' </summary>
    Function updatvouchr() As Boolean
        Dim sql As String = "update payments set amount =@amount, dat=@dat, remarks =@remarks where ddno =@ddno and id =@id and processof='Weaving Carpet'"
        Dim cmd As New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@amount", txtamount.Text)
        cmd.Parameters.AddWithValue("@dat", txtnewdat.Text)
        cmd.Parameters.AddWithValue("@remarks", txtremrk.Text)
        cmd.Parameters.AddWithValue("@ddno", txtmemono.Text)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        Try
            cmd.ExecuteNonQuery()

            PanelUpdat.Visible = False
            MsgBox(" Successfully Updated", vbInformation, "Success !")

        Catch ex As Exception
        End Try

    End Function

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        PanelUpdat.Visible = False
    End Sub

    ''' <summary>
    ''' Opening-balance mode puts the fixed text Opn.Balance into the DD field, which MaxChallan
    ''' skips as non-numeric, and recolours the panel. Leaving the mode clears the amount and DD
    ''' fields, so a real memo number has to be entered again.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        If RadioButton6.Checked = True Then
            txtDdno.Text = "Opn.Balance"
            Panel1.BackColor = Color.LightSteelBlue

        Else
            Panel1.BackColor = Color.MediumAquamarine
            txtAmt.Text = ""
            txtDdno.Text = ""

        End If
    End Sub

    ''' <summary>
    ''' The chosen payment mode's caption becomes the bank text. showdata queues it as the bank/mode
    ''' column.
    ''' </summary>
    Private Sub rbPayCash_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPayCash.CheckedChanged
        txtBankName.Text = rbPayCash.Text
    End Sub

    Private Sub rbPayBank_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPayBank.CheckedChanged
        txtBankName.Text = rbPayBank.Text

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Opens the update panel, where lookups go through showpayment and edits through
        ' updatvouchr or the delete button.
        PanelUpdat.Visible = True
    End Sub

    ''' <summary>
    ''' Rebuilds the bill-number list for the chosen contractor. In weaving mode (RadioButton1) it
    ''' reads the distinct gpno values from wasrec, otherwise from finrec. Both the items and the
    ''' autocomplete source are cleared first, so bills of the previous contractor do not remain;
    ''' any error leaves them empty.
    ''' </summary>
    Private Sub cmbnam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbnam.SelectedIndexChanged
        Try
            cmbbilno.Items.Clear()
            cmbbilno.AutoCompleteCustomSource.Clear()
            Dim sql As String
            If RadioButton1.Checked = True Then
                sql = "select distinct(gpno) from wasrec where id= @id"
            Else
                sql = "select distinct(gpno) from finrec where id= @id"
            End If
            Dim cmd As New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@id", cmbnam.Text)
            Dim dr As MySqlDataReader = cmd.ExecuteReader
            Try
                While dr.Read = True
                    cmbbilno.Items.Add(dr.GetString(0))
                    cmbbilno.AutoCompleteCustomSource.Add(dr.GetString(0))
                End While
            Finally
                ' A NULL bill number ends the list; the reader is closed all the same, so later
                ' commands on con still run.
                dr.Close()
            End Try
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Every change of this option, ticking or unticking, reloads the list through load_chno2.
    ''' </summary>
    Private Sub rbtall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtall.CheckedChanged
        load_chno2()
    End Sub

    ''' <summary>
    ''' Balance mode forces weaving mode, clears and locks the contractor, bill and cmbcno boxes,
    ''' leaves cmbosno usable and relabels Button30. Unticking only re-enables the boxes and
    ''' restores the label.
    ''' </summary>
    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkbal.CheckedChanged
        If chkbal.Checked = True Then
            RadioButton1.Checked = True
            cmbbilno.Enabled = False
            cmbosno.Enabled = True
            cmbcno.Enabled = False
            cmbnam.Enabled = False
            cmbnam.Text = ""
            cmbbilno.Text = ""
            cmbcno.Text = ""
            Button30.Text = "Show Balance"
        Else
            cmbbilno.Enabled = True
            cmbosno.Enabled = True
            cmbcno.Enabled = True
            cmbnam.Enabled = True
            Button30.Text = "Show Challan"
        End If
    End Sub

    ' Show Challan / Show Balance: the slips of the chosen filters, or of all (rbtall) in one report.
    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        If rbtall.Checked = True Then
            load_data2()
        Else
            load_data()
        End If
    End Sub

    ''' <summary>
    ''' Stores the first selected row's index in ind for btnremove. When the selection becomes
    ''' empty, ind keeps its old value.
    ''' </summary>
    Private Sub listPayEntry_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles listPayEntry.SelectedIndexChanged
        If listPayEntry.SelectedIndices.Count > 0 Then ind = listPayEntry.SelectedIndices(0)
    End Sub

End Class
