' Totals what a party still owes across its finiss slips in a date range, and lets one payment
' voucher in the payments table be looked up, edited or deleted. load_datapurtot runs when cmbnm2
' changes. It gathers the party's slip numbers, adds each slip's invoice amounts and percentage
' charges, subtracts the 'Sale Item' payments recorded against that slip, and shows the grand
' total in lblamt. The voucher actions share one pattern: the checked radio button picks the
' processof kind, txtmemono gives ddno and cmbnam gives id. showpayment has to fill the edit
' fields before updatvouchr writes them back, and both update and delete reload the list through
' load_Paymnt on success.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Partial Public Class Payment_summery2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents btnSave As System.Windows.Forms.Button

    ''' <summary>
    ''' Works in two passes over finiss for the party in cmbnam. The first pass collects the slip
    ''' numbers dated inside Datfrom..Datto. The second pass totals each slip separately and adds
    ''' the result to Tot_rate.
    ''' </summary>
    Public Sub load_datapurtot()
        Dim selcthed As String
        Dim selcthed2 As String
        Dim Tot_rate As Decimal = 0

        Dim tempoo As String
        Dim slipmem As String
        Dim chkslipmn As Boolean
        Dim tot_cost As Decimal
        Dim paymt As Decimal
        Dim idgp As String = ""
        Dim chkgpno As String = False

        Dim payitem1 As Decimal = 0
        Dim HOWMNY As Integer = 0
        Dim tot_row As Integer
        Dim slibot As Decimal = 0
        Dim totremg As Decimal = 0
        Dim idsl As String = ""

        Dim slipmemo As New List(Of String)

        If cmbnam.Text <> "" Then
            ' The list is distinct over the gpno and dat pair, so a slip on several dates comes
            ' back once per date; it is kept once below.
            selcthed = "select distinct(gpno),dat from finiss where id =@id"
        Else
            ' No party chosen yet (a name picked in cmbnm2 first): there is nothing to total.
            Exit Sub
        End If

        Dim cmd As New MySqlCommand(selcthed, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        Dim Reader As MySqlDataReader = cmd.ExecuteReader()
        Try


            While Reader.Read
                slipmem = Reader.GetValue(0)

                ' A row counts only when CheckGreaterMonth holds both for (Datfrom, row date) and
                ' for (row date, Datto), so both ends of the range are tested with the same
                ' helper.
                If CheckGreaterMonth(Datfrom.Text, Reader.GetValue(1)) = True And CheckGreaterMonth(Reader.GetValue(1), Datto.Text) = True Then
                    If Not slipmemo.Contains(Reader.GetString(0)) Then slipmemo.Add(Reader.GetString(0))

                End If

            End While
            Reader.Close()
        Catch ex As Exception
            ' Any read or conversion error ends the first pass early, so the loop below totals
            ' only the slips gathered before the failure.
            Reader.Close()
        End Try

        chkslipmn = False

        Dim l As Integer = 0

        Dim tot_g As Integer = 0
        ' Per-slip accumulators are declared inside the loop, so each slip starts again from zero.
        For r = 0 To slipmemo.Count - 1
            chkslipmn = False
            Dim paymemo As Decimal = 0
            Dim cmbient As New MySqlCommand

            Dim chec2 As Integer = 0
            Dim slibot0 As Decimal = 0
            Dim finissoredper_cost As Decimal
            Dim bal_remg As Decimal = 0
            Dim reminggod As Decimal = 0
            Dim purqty As Decimal = 0
            Dim tot_finiss_to_pay As New Decimal
            Dim finissmony1 As New Decimal
            Dim i4 As Integer = 0
            Dim sale_pcs As New Decimal
            Dim tot_pur_rat As New Decimal
            Dim finissmony2 As New Decimal
            Dim Tot_invoice As New Decimal
            tot_row = 0
            If cmbnam.Text <> "" Then
                selcthed = "select * from finiss where gpno =@gpno and id= @id"
            End If
            cmd = New MySqlCommand(selcthed, con)
            cmd.Parameters.AddWithValue("@gpno", slipmemo(r))
            cmd.Parameters.AddWithValue("@id", cmbnam.Text)
            Reader = cmd.ExecuteReader()
            Try
                While Reader.Read
                    ' Rows of the slip outside the date range add nothing, even though the slip
                    ' itself was selected.
                    If CheckGreaterMonth(Datfrom.Text, Reader.GetValue(0)) = True And CheckGreaterMonth(Reader.GetValue(0), Datto.Text) = True Then
                        ' tot_row is reset for every row, so it holds only this row's column 9. If
                        ' that value will not convert to a number, it stays 0.
                        tot_row = 0
                        chkslipmn = False
                        Try
                            tot_row += Reader.GetString(9)
                        Catch ex As Exception
                            tot_row = tot_row
                        End Try
                        tempoo = ""
                        idsl = ""
                        idgp = ""
                        slipmem = ""

                        Dim pur_rat As Decimal = 0
                        Try
                            slipmem = Reader.GetString(1)
                        Catch ex As Exception

                        End Try


                        Try
                            sale_pcs = Reader.GetValue(10)

                            ' If either column 10 or column 4 cannot be read, both values fall
                            ' back to zero. The row's percentage charge is then 0, but its invoice
                            ' amount is still counted.
                            pur_rat = Reader.GetValue(4)
                        Catch ex As Exception
                            sale_pcs = "0"
                            pur_rat = "0"
                        End Try
                        Try
                            ' Format with "0" rounds to a whole number, so totals grow in whole
                            ' units. For example, 1234.6 adds 1235.
                            Tot_invoice += Format(CDec(Reader.GetValue(13)), "0")
                            ' The charge is column 13 times the column 4 rate over 100, also
                            ' rounded. An amount of 1000 at rate 5 adds 50. A row whose column 13
                            ' cannot be read adds nothing to either total or to Tot_pcs.
                            tot_pur_rat += Format(Reader.GetValue(13) * pur_rat / 100, "0")
                            Tot_pcs = Tot_pcs + tot_row
                            sale_pcs = "0"
                            pur_rat = "0"
                        Catch ex As Exception
                        End Try


                    End If
                End While
                ' Payments are read over con3 because Reader still holds con open here, and a
                ' MySqlConnection serves only one open data reader at a time.
                con3.Open()
                paymt = 0

                If cmbnam.Text <> "" Then
                    ' Only 'Sale Item' payments are subtracted, and they are matched on slipno
                    ' equal to this slip's gpno.
                    selcthed2 = "select amount from payments where slipno =@slipno and processof='Sale Item' and id= @id"
                End If


                Dim cmd3 As New MySqlCommand(selcthed2, con3)
                cmd3.Parameters.AddWithValue("@slipno", slipmemo(r))
                cmd3.Parameters.AddWithValue("@id", cmbnam.Text)
                Dim R3 As MySqlDataReader = cmd3.ExecuteReader()
                Try
                    While R3.Read
                        paymt = paymt + R3.GetValue(0)
                    End While
                    Exit Try
                Catch ex As Exception

                Finally
                    R3.Close()
                    con3.Close()
                End Try

                ' Outstanding amount for one slip: invoice minus payments plus charge. paymemo is
                ' never changed from 0. With an invoice of 1000, payments of 300 and a charge of
                ' 50, tot_cost is 750.
                tot_cost = Tot_invoice - paymt - paymemo + tot_pur_rat
                Tot_rate = Tot_rate + tot_cost
                finissoredper_cost = tot_pur_rat
                R3.Close()
                con3.Close()
                ' Reader has to be closed before the next slip's ExecuteReader on con.
                Reader.Close()
            Catch ex As Exception
                con3.Close()
                con1.Close()
                Reader.Close()
            End Try
            HOWMNY = HOWMNY + 1
            l = l + 1
            ' Tot_pcs is cleared between slips, so it only ever holds the piece count of the slip
            ' being processed.
            Tot_pcs = 0

        Next
        ' The sum of every selected slip's outstanding amount, shown as plain text without
        ' formatting.
        lblamt.Text = Tot_rate
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        PanelUpdat.Visible = False
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        PanelUpdat.Visible = True
    End Sub
    ''' <summary>
    ''' Writes txtamount, txtnewdat and txtremrk over every payments row that matches the voucher
    ''' number, the party and the kind picked by the radio buttons. Values are written as typed, so
    ''' the fields should first be filled by showpayment.
    ''' </summary>
    Function updatvouchr() As Boolean
        Dim updatvo As String
        If RadioButton4.Checked = True Then
            ' RadioButton4 selects 'Weaving Carpet', RadioButton2 selects 'Purchase Item' and
            ' RadioButton3 selects 'Sale Item'. The same mapping is used by showpayment and by the
            ' delete button.
            updatvo = "update payments set amount =@amount, dat=@dat, remarks =@remarks where ddno =@ddno and id =@id and processof='Weaving Carpet'"
        ElseIf RadioButton2.Checked = True Then
            updatvo = "update payments set amount =@amount, dat=@dat, remarks =@remarks where ddno =@ddno and id =@id and processof='Purchase Item'"
        ElseIf RadioButton3.Checked = True Then
            updatvo = "update payments set amount =@amount, dat=@dat, remarks =@remarks where ddno =@ddno and id =@id and processof='Sale Item'"
        End If

        Dim cmddelt As New MySqlCommand(updatvo, con)
        cmddelt.Parameters.AddWithValue("@amount", txtamount.Text)
        ' The new date comes from txtnewdat. txtdat keeps the date that was loaded, for
        ' comparison.
        cmddelt.Parameters.AddWithValue("@dat", txtnewdat.Text)
        cmddelt.Parameters.AddWithValue("@remarks", txtremrk.Text)
        cmddelt.Parameters.AddWithValue("@ddno", txtmemono.Text)
        cmddelt.Parameters.AddWithValue("@id", cmbnam.Text)

        ' On success the panel closes and the list reloads. On failure the error is shown and the
        ' panel stays open.
        Try
            cmddelt.ExecuteNonQuery()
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
    ''' <summary>
    ''' Loads the first payments row matching the voucher number, kind and party into the edit
    ''' fields. Further matches are ignored.
    ''' </summary>
    Function showpayment()
        Dim showpaymnt As String
        If RadioButton4.Checked = True Then
            showpaymnt = "select dat,amount,remarks,id from payments where ddno=@ddno and processof='Weaving Carpet' and id= @id"
        ElseIf RadioButton2.Checked = True Then
            showpaymnt = "select dat,amount,remarks,id from payments where ddno=@ddno and processof='Purchase Item' and id= @id"
        ElseIf RadioButton3.Checked = True Then
            showpaymnt = "select dat,amount,remarks,id from payments where ddno=@ddno and processof='Sale Item' and id= @id"
        End If

        Dim varxx As String

        Dim cmddelt As New MySqlCommand(showpaymnt, con)
        cmddelt.Parameters.AddWithValue("@ddno", txtmemono.Text)
        cmddelt.Parameters.AddWithValue("@id", cmbnam.Text)
        Dim readvou As MySqlDataReader = cmddelt.ExecuteReader()
        Try
            If readvou.Read Then
                ' varxx is a String flag, so True is stored as text and converted back in the test
                ' below.
                varxx = True

            End If
            If varxx = True Then
                txtdat.Text = readvou.GetValue(0)
                txtnewdat.Text = readvou.GetValue(0)
                txtamount.Text = readvou.GetValue(1)
                txtremrk.Text = readvou.GetValue(2)
                ' cmbnam receives the row's id, which equals the id used in the filter.
                cmbnam.Text = readvou.GetValue(3)
            Else
                txtdat.Text = ""
                txtnewdat.Text = ""
                txtamount.Text = ""
                txtremrk.Text = ""
                cmbnam.Text = ""
            End If


            readvou.Close()
        Catch ex As Exception
            readvou.Close()
            txtdat.Text = ""
            txtnewdat.Text = ""
            txtamount.Text = ""
            txtremrk.Text = ""
            cmbnam.Text = ""
        End Try

    End Function
    ''' <summary>
    ''' Deletes as soon as the button is clicked, with no confirmation prompt. Every row with this
    ''' voucher number, kind and party is removed together.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim deletvchr As String
        If RadioButton4.Checked = True Then
            deletvchr = "delete from payments where ddno=@ddno and processof='Weaving Carpet' and id= @id"
        ElseIf RadioButton2.Checked = True Then
            deletvchr = "delete from payments where ddno=@ddno and processof='Purchase Item' and id= @id"
        ElseIf RadioButton3.Checked = True Then
            deletvchr = "delete from payments where ddno=@ddno and processof='Sale Item' and id= @id"
        End If

        Try
            Dim cmddelt As New MySqlCommand(deletvchr, con)
            cmddelt.Parameters.AddWithValue("@ddno", txtmemono.Text)
            cmddelt.Parameters.AddWithValue("@id", cmbnam.Text)
            cmddelt.ExecuteNonQuery()
            PanelUpdat.Visible = False
            MsgBox(" Successfully Deleted", MsgBoxStyle.Information, "Success !")
            load_Paymnt()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try

    End Sub

    Private Sub txtdat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdat.TextChanged
        ' Setting txtdat from showpayment reveals txtnewdat, which is where the replacement date
        ' is edited.
        txtnewdat.Visible = True

    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radweavng.CheckedChanged

    End Sub

    Private Sub CheckBox3_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        ' Ticked gives Cr and unticked gives Dr, so the checkbox and cmbdrcr always agree after a
        ' click.
        If CheckBox3.Checked = True Then
            cmbdrcr.Text = "Cr"
        Else
            cmbdrcr.Text = "Dr"
        End If
    End Sub

    Private Sub cmbdrcr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbdrcr.SelectedIndexChanged

    End Sub


    Private Sub txtmemono_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtmemono.KeyDown
    End Sub

    Private Sub txtmemono_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmemono.TextChanged

    End Sub

    Private Sub cmbbil2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbbil2.KeyDown
        ' Pressing Enter moves along the entry fields, cmbnm2 to cmbbil2 to txtAmt and txtRemarks
        ' to btnSave. txtAmt is emptied before it takes focus.
        If e.KeyCode = Keys.Enter Then
            txtAmt.Text = ""
            txtAmt.Focus()
        End If
    End Sub

    Private Sub cmbbil2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbil2.SelectedIndexChanged

    End Sub

    Private Sub cmbnm2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbnm2.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbbil2.Focus()
        End If
    End Sub

    Private Sub cmbnm2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbnm2.SelectedIndexChanged
        ' Changing the second name box recalculates the outstanding total. The total still uses
        ' cmbnam, not cmbnm2.
        load_datapurtot()

    End Sub

    Private Sub txtRemarks_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRemarks.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnSave.Focus()
        End If
    End Sub

    Private Sub txtRemarks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemarks.TextChanged

    End Sub

    Private Sub radsupplr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radsupplr.CheckedChanged

    End Sub

    Private Sub cmbbilno_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbilno.LostFocus
        Try
            ' Errors from the lookup are swallowed, so leaving the field never shows a message.
            ' cmbbil2 is only updated when the lookup does not throw.
            loadidbychn()
            cmbbil2.Text = cmbbilno.Text
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Finds the party for the bill number in cmbbilno and puts it in cmbnam. The table searched
    ''' depends on the checked radio button: RadioButton2 searches purchasematerial by chno,
    ''' RadioButton1 searches recieved by slipno and RadioButton3 searches finiss by gpno.
    ''' </summary>
    Function loadidbychn()
        Dim selcthed As String

        Try
            If RadioButton2.Checked = True Then
                selcthed = "select name from purchasematerial where chno = @billno"
            ElseIf RadioButton1.Checked = True Then
                selcthed = "select id from recieved where slipno = @billno"
            ElseIf RadioButton3.Checked = True Then
                selcthed = "select id from finiss where gpno = @billno"
            End If

            Dim cmd As New MySqlCommand(selcthed, con)
            cmd.Parameters.AddWithValue("@billno", cmbbilno.Text)
            Dim Reader As MySqlDataReader = cmd.ExecuteReader()
            Try
                While Reader.Read

                    ' Each row overwrites cmbnam, so with several matches the last one read wins.
                    ' With no match, cmbnam keeps its previous text.
                    cmbnam.Text = Reader.GetValue(0)

                End While
                Reader.Close()
            Catch ex As Exception
            Finally
                Reader.Close()
            End Try
        Catch ex As Exception

        End Try

    End Function

    Private Sub cmbbilno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbilno.SelectedIndexChanged

    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged

    End Sub
End Class
