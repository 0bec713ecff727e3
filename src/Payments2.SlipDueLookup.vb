' Looks up what is owed and what was paid for the party in cmbId, and for the slip in cmbSlip when
' one is given. Pressing Enter in cmbSlip or clicking Button3 picks a mode from the radio buttons.
' It fills listDue with due rows ending in a "Tot.Pcs" totals row, and fills listDone with
' payments ending in a "Total" row. Both handlers then read those last rows into lbdue, lbDone,
' Label18 and lbBal, so each list must be filled, with its totals row last, before the summary
' runs. The code shares the open connection con and reads cAREA after each calculateArea call; the
' Save button writes listPayEntry rows to netbal in one transaction.
Imports MySql.Data.MySqlClient
Imports System.Data

Partial Public Class Payments2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the Enter key acts. Each radio-button branch refills listDue (RadioButton1 and
    ''' RadioButton2 also refill listDone), and then the summary block at the end runs for whichever
    ''' branch was taken.
    ''' </summary>
    Private Sub cmbSlip_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbSlip.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' by_Slip keeps cmbSlip filled, so neither the dues nor the payments are limited to
            ' the Datfrom..Datto range here.
            If RadioButton1.Checked = True Then
                by_Slip()
                showRecorddone()
            ElseIf RadioButton4.Checked = True Then
                data_sale()
            ElseIf RadioButton5.Checked = True Then
                data_pur_carpet()
            ElseIf RadioButton2.Checked = True Then
                ' Finishing mode clears both lists first. It reads the finishing type's tablename
                ' and prefixes "finishing" to it to get the table that holds the rows.
                listDue.Items.Clear()
                listDone.Items.Clear()
                Dim check As Boolean = False
                Dim rd As MySqlDataReader
                Dim str As String = ""
                Dim sql As String = "select tablename from finishingtype where finishingname=@finishingname"
                Dim cmd As New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@finishingname", cmbId.Text)
                rd = cmd.ExecuteReader
                ' If several rows match, the last one read wins. If none match, str stays empty
                ' and the handler exits with both lists already cleared and the summary labels
                ' left as they were.
                While rd.Read
                    str = "finishing" & rd.GetString(0)
                End While
                rd.Close()
                If str = "" Then Exit Sub
                Dim cmd1 As New MySqlCommand
                Dim cmd2 As New MySqlCommand
                Dim c As String
                Dim totrecieve As Decimal = 0
                Dim j As Integer = 0
                Dim k As Integer = 0
                Dim dum As Decimal = 0
                Dim g As Decimal = 0
                Dim g1 As Decimal = 0
                Dim t As Decimal = 0


                ' A table name cannot be bound as a command parameter, so the name read from
                ' finishingtype is concatenated into the SQL, and only the id is bound.
                Dim str1(2) As String
                str1(0) = "select * from "
                str1(1) = str
                str1(2) = " where id=@id"
                c = String.Concat(str1)
                cmd1 = New MySqlCommand(c, con)
                cmd1.Parameters.AddWithValue("@id", cmbSlip.Text)
                rd = cmd1.ExecuteReader
                While rd.Read
                    ' A row is kept only when CheckGreaterMonth accepts (Datfrom, column 14) and
                    ' also (column 14, Datto), so column 14 must fall between the two bounds.
                    If CheckGreaterMonth(Datfrom.Text, rd.GetValue(14)) And CheckGreaterMonth(rd.GetValue(14), Datto.Text) Then
                        Dim slip As String = ""
                        ' Each row gets these columns: date, column 7/column 2, size, quantity
                        ' "1", area, rate, amount, column 15, amount minus column 15, "0.00", and
                        ' a received value. The totals code below reads sub items 6, 7, 8 and 10
                        ' by position.
                        listDue.Items.Add(rd.GetString(14))
                        listDue.Items(j).SubItems.Add(rd.GetString(7) & "/" & rd.GetString(2))
                        slip = rd.GetString(2)
                        Try

                            ' For BINDING, KHATTI, THOKAI and REPAIR, the size comes from column
                            ' 10 and column 11 is shown directly as the area. Every other type
                            ' shows column 11 as the size and converts it to an area with
                            ' calculateArea.
                            If cmbId.Text = "BINDING" Then
                                listDue.Items(j).SubItems.Add(rd.GetString(10))
                            ElseIf (cmbId.Text = "KHATTI") Then
                                listDue.Items(j).SubItems.Add(rd.GetString(10))
                            ElseIf (cmbId.Text = "THOKAI") Then
                                listDue.Items(j).SubItems.Add(rd.GetString(10))


                            ElseIf (cmbId.Text = "REPAIR") Then
                                listDue.Items(j).SubItems.Add(rd.GetString(10))
                            Else
                                listDue.Items(j).SubItems.Add(rd.GetString(11))
                            End If
                            listDue.Items(j).SubItems.Add("1")

                            'if binding or khatti in run mtr to set  dim in sq mtr 

                            If cmbId.Text = "BINDING" Then
                                listDue.Items(j).SubItems.Add(rd.GetString(11))
                            ElseIf (cmbId.Text = "KHATTI") Then
                                listDue.Items(j).SubItems.Add(rd.GetString(11))
                            ElseIf (cmbId.Text = "THOKAI") Then
                                listDue.Items(j).SubItems.Add(rd.GetString(11))


                            ElseIf (cmbId.Text = "REPAIR") Then
                                listDue.Items(j).SubItems.Add(rd.GetString(11))

                            Else
                                If (rd.GetString(4) = "M") Then

                                    calculateArea(rd.GetString(11), "Meter")
                                    listDue.Items(j).SubItems.Add(Format(cAREA, "0.00"))
                                ElseIf (rd.GetString(4) = "F") Then
                                    calculateArea(rd.GetString(11), "Feet")
                                    listDue.Items(j).SubItems.Add(Format(cAREA, "0.00"))
                                ElseIf (rd.GetString(4) = "Y") Then
                                    calculateArea(rd.GetString(11), "Yard")
                                    listDue.Items(j).SubItems.Add(Format(cAREA, "0.00"))
                                ElseIf (rd.GetString(4) = "I") Then
                                    calculateArea(rd.GetString(11), "Inch")
                                    listDue.Items(j).SubItems.Add(Format(cAREA, "0.00"))
                                ElseIf (rd.GetString(4) = "P") Then
                                    calculateArea(rd.GetString(11), "Piece")
                                    listDue.Items(j).SubItems.Add(Format(cAREA, "0.00"))
                                End If

                            End If

                        Catch ex As Exception
                            ' When anything in the Try block fails, column 10, quantity "1" and
                            ' "-" are appended as the size, quantity and area.
                            listDue.Items(j).SubItems.Add(rd.GetString(10))
                            listDue.Items(j).SubItems.Add("1")
                            listDue.Items(j).SubItems.Add("-")

                        End Try

                        listDue.Items(j).SubItems.Add(rd.GetString(12)) ' add rate 


                        If (cmbId.Text = "BINDING") Then

                            ' The amount is column 11 times the rate in column 12. For example,
                            ' 12.5 × 40 gives 500.
                            listDue.Items(j).SubItems.Add(CDbl(rd.GetString(11)) * CDbl(rd.GetString(12)))

                        ElseIf (cmbId.Text = "KHATTI") Then

                            listDue.Items(j).SubItems.Add(CDbl(rd.GetString(11)) * CDbl(rd.GetString(12)))

                        ElseIf (cmbId.Text = "THOKAI") Then

                            listDue.Items(j).SubItems.Add((rd.GetString(11)) * CDbl(rd.GetString(12)))

                        ElseIf (cmbId.Text = "REPAIR") Then

                            listDue.Items(j).SubItems.Add((rd.GetString(11)) * CDbl(rd.GetString(12)))
                        Else
                            ' Other types use the cAREA computed for this row above. For example,
                            ' an area of 6 at a rate of 40 gives 240.
                            listDue.Items(j).SubItems.Add((cAREA) * CDbl(rd.GetString(12)))
                        End If

                        listDue.Items(j).SubItems.Add(rd.GetString(15))

                        If (cmbId.Text = "BINDING") Then
                            listDue.Items(j).SubItems.Add(CDbl(rd.GetString(11)) * CDbl(rd.GetString(12)) - CDbl(rd.GetString(15)))
                        ElseIf (cmbId.Text = "KHATTI") Then
                            listDue.Items(j).SubItems.Add(CDbl(rd.GetString(11)) * CDbl(rd.GetString(12)) - CDbl(rd.GetString(15)))
                        ElseIf (cmbId.Text = "THOKAI") Then
                            listDue.Items(j).SubItems.Add(CDbl(rd.GetString(11)) * CDbl(rd.GetString(12)) - CDbl(rd.GetString(15)))

                        ElseIf (cmbId.Text = "REPAIR") Then
                            listDue.Items(j).SubItems.Add(CDbl(rd.GetString(11)) * CDbl(rd.GetString(12)) - CDbl(rd.GetString(15)))
                        Else
                            listDue.Items(j).SubItems.Add((cAREA) * CDbl(rd.GetString(12)) - CDbl(rd.GetString(15)))
                        End If

                        ' The tenth sub item is always "0.00" in this mode. The summary reads it
                        ' as the commission, so Label18 shows 0.00 here.
                        listDue.Items(j).SubItems.Add("0.00")

                        If (cmbId.Text = "BINDING") Then
                            totrecieve = "0"
                            ' The received value is the amount times 0.0206, formatted to two
                            ' decimals. For example, an amount of 1000 gives 20.60.
                            totrecieve = Format((CDbl(rd.GetString(11)) * CDbl(rd.GetString(12))) * 0.0206, "0.00")
                        ElseIf (cmbId.Text = "KHATTI") Then
                            totrecieve = "0"
                            totrecieve = Format((CDbl(rd.GetString(11)) * CDbl(rd.GetString(12))) * 0.0206, "0.00")
                        ElseIf (cmbId.Text = "THOKAI") Then
                            totrecieve = "0"
                            totrecieve = Format((CDbl(rd.GetString(11)) * CDbl(rd.GetString(12))) * 0.0206, "0.00")


                        ElseIf (cmbId.Text = "REPAIR") Then
                            totrecieve = "0"
                            totrecieve = Format((CDbl(rd.GetString(11)) * CDbl(rd.GetString(12))) * 0.0206, "0.00")

                        Else
                            totrecieve = "0"
                            totrecieve = Format((CDbl(cAREA) * CDbl(rd.GetString(12))) * 0.0206, "0.00")
                        End If
                        listDue.Items(j).SubItems.Add(totrecieve)

                        ' The running totals are summed back from the list text: t from the
                        ' amount, g from the net and dum from column 15. g1 and dum are wrapped in
                        ' Try so that text which does not convert is skipped.
                        t = t + listDue.Items(j).SubItems(6).Text

                        g = g + listDue.Items(j).SubItems(8).Text
                        Try
                            g1 = g1 + listDue.Items(j).SubItems(10).Text
                        Catch ex As Exception
                        End Try

                        Try
                            dum = dum + listDue.Items(j).SubItems(7).Text
                        Catch ex As Exception
                        End Try

                        j += 1
                        k = k + 1
                    End If
                End While
                rd.Close()

                ' The totals row goes at index j, which equals the number of data rows. Its sub
                ' item 8 (g) and sub item 9 ("0.00") are what the summary below reads.
                listDue.Items.Add("")
                listDue.Items(j).BackColor = Color.LightSkyBlue
                listDue.Items(j).SubItems.Add("Tot.Pcs")
                listDue.Items(j).SubItems.Add(k)
                listDue.Items(j).SubItems.Add("")
                listDue.Items(j).SubItems.Add("")
                listDue.Items(j).SubItems.Add("")
                listDue.Items(j).SubItems.Add(t)
                listDue.Items(j).SubItems.Add(dum)
                listDue.Items(j).SubItems.Add(g)
                listDue.Items(j).SubItems.Add("0.00")
                listDue.Items(j).SubItems.Add(g1)
                showRecorddone()


            ElseIf RadioButton3.Checked = True Then

                data_prchase_by_id()
            End If

            ' x is the index of the last listDue row, which is the totals row. The labels are
            ' updated only when x > 0, that is, when at least one data row comes before the totals
            ' row.
            Dim x = 0
            x = listDue.Items.Count - 1
            Dim total As Decimal = 0
            Dim due As Decimal = 0
            Dim bal As Decimal = 0
            If x > 0 Then

                ' Sub item 8 of the totals row is the net amount and sub item 9 is the commission.
                ' CDec throws if either cell holds text that does not convert.
                total = CDec(listDue.Items(x).SubItems(8).Text)
                due = CDec(listDue.Items(x).SubItems(9).Text)

                Dim amttot As Decimal = 0
                Try

                    ' The last listDone row is its "Total" row, and paid minus credited gives the
                    ' net amount paid. If listDone is empty the index is -1, and the Catch sets
                    ' the amount to 0.
                    amttot = CDbl((listDone.Items(listDone.Items.Count - 1).SubItems(1).Text)) - CDbl((listDone.Items(listDone.Items.Count - 1).SubItems(2).Text))


                Catch ex As Exception
                    amttot = 0
                End Try
                ' For example, a net of 1000, a commission of 20, payments of 700 and credits of
                ' 50 give 1000 + 20 − 650 = 370.
                bal = CDec(total + due) - CDec(amttot)
                lbdue.Text = Format(total, "0.00")
                lbDone.Text = Format(amttot, "0.00")
                Label18.Text = Format(due, "0.00")
                lbBal.Text = Format(bal, "0.00")
            End If
        End If
    End Sub

    Private Sub cmbSlip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSlip.SelectedIndexChanged

    End Sub


    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' RadioButton6 sends the entries to savenet. Otherwise save() runs and then i, which is
        ' not declared in this method, is reset to 0.
        If RadioButton6.Checked = False Then
            save()
            i = 0
        Else
            savenet()
        End If
    End Sub
    Function savenet() As Boolean
        Dim tr As MySqlTransaction = Nothing
        Try

            Dim i As Integer = 0
            If listPayEntry.Items.Count = 0 Then
                MsgBox("No Record For Save", MsgBoxStyle.Information, "Empty Recordlist")
                Exit Function
            End If

            tr = con.BeginTransaction()
            For i = 0 To listPayEntry.Items.Count - 1
                ' The insert names no columns, so netbal must have exactly five columns, in the
                ' order @p1 to @p5.
                Dim sq As String = "insert into netbal values(@p1,@p2,@p3,@p4,@p5)"
                Dim cmd As New MySqlCommand(sq, con)
                cmd.Parameters.AddWithValue("@p1", listPayEntry.Items(i).SubItems(2).Text)
                cmd.Parameters.AddWithValue("@p2", listPayEntry.Items(i).Text)
                cmd.Parameters.AddWithValue("@p3", listPayEntry.Items(i).SubItems(4).Text)
                cmd.Parameters.AddWithValue("@p4", listPayEntry.Items(i).SubItems(3).Text)
                cmd.Parameters.AddWithValue("@p5", listPayEntry.Items(i).SubItems(6).Text)
                ' Each row is inserted by its own command inside one transaction. If one fails,
                ' the transaction is rolled back, a message is shown and the lists are not cleared.
                cmd.Transaction = tr
                cmd.ExecuteNonQuery()
            Next
            tr.Commit()
            MsgBox("Data Save Successfully", MsgBoxStyle.Information, "Data Saved")
            listDue.Items.Clear()
            listDone.Items.Clear()
            listPayEntry.Items.Clear()
            cmbSlip.Text = ""


        Catch ex As Exception
            ' tr is still Nothing when the failure happened before BeginTransaction, so there is
            ' nothing to roll back in that case.
            If tr IsNot Nothing Then tr.Rollback()
            MsgBox("Data Not Saved: " & ex.Message, MsgBoxStyle.Critical, "Save Failed")
        End Try
    End Function
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click


        ' load_slip_byid runs only in RadioButton1 mode, just before by_id. This handler has no
        ' RadioButton2 branch, so finishing dues are not refreshed by the button.
        If RadioButton1.Checked = True Then
            load_slip_byid()

        Else

        End If

        If (RadioButton1.Checked = True) Then

            by_id()
            showRecorddone()
        ElseIf (RadioButton3.Checked = True) Then
            data_prchase_by_id()
        ElseIf RadioButton4.Checked = True Then
            data_sale()
        ElseIf RadioButton5.Checked = True Then
            data_pur_carpet()

        End If

        Dim x = 0
        x = listDue.Items.Count - 1
        Dim total As Decimal = 0
        Dim due As Decimal = 0
        Dim bal As Decimal = 0
        ' This summary is the same as the Enter-key handler's: sub items 8 and 9 of the totals
        ' row, minus the net of listDone's totals row.
        If x > 0 Then

            total = CDec(listDue.Items(x).SubItems(8).Text)
            due = CDec(listDue.Items(x).SubItems(9).Text)

            Dim amttot As Decimal = 0

            ' If listDone is empty, the index is -1 and the catch sets the amount to 0.
            Try
                amttot = CDbl((listDone.Items(listDone.Items.Count - 1).SubItems(1).Text)) - CDbl((listDone.Items(listDone.Items.Count - 1).SubItems(2).Text))
            Catch ex As Exception
                amttot = 0
            End Try

            bal = CDec(total + due) - CDec(amttot)
            lbdue.Text = Format(total, "0.00")
            lbDone.Text = Format(amttot, "0.00")
            Label18.Text = Format(due, "0.00")
            lbBal.Text = Format(bal, "0.00")
        End If
    End Sub
    ''' <summary>
    ''' For each distinct slip of the party, this builds one row: the first recdate, the slip, the
    ''' value (area times quantity times weavingrate), the amount paid out, and the balance. The
    ''' readers are nested, so each one uses its own connection: con2 for the outer one, con for the
    ''' detail rows, and con1 for the rate and date lookups. con1 is opened and closed for every
    ''' slip.
    ''' </summary>
    Function showRecord() As Boolean
        listDue.Items.Clear()
        Dim rd As MySqlDataReader
        Dim i As Integer = 0
        Dim cmd1 As MySqlCommand
        Dim rdr As MySqlDataReader = Nothing
        ' Only con2 is opened here. con must already be open, and the Finally block closes con1
        ' and con2 but not con.
        con2.Open()
        Try
        Dim sql As String = "select distinct(slipno),len from recieved where  id=@id "

        cmd1 = New MySqlCommand(sql, con2)
        cmd1.Parameters.AddWithValue("@id", cmbId.Text)
        rd = cmd1.ExecuteReader
        While rd.Read

            Dim totout As Double = 0
            Dim rate As Double = 0
            Dim track As Double = 0
            Dim bal As Double = 0
            Dim cal As Double = 0
            sql = "select * from recieved where slipno=@slipno and id=@id "
            Dim cmd As New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@slipno", rd.GetValue(0))
            cmd.Parameters.AddWithValue("@id", cmbId.Text)
            rdr = cmd.ExecuteReader
            While rdr.Read
                ' totout adds up column 8 over every row of the slip.
                totout = totout + rdr.GetValue(8)

                ' The unit code comes from the outer reader's len column. The same code is applied
                ' to every row of the slip.
                If rd.GetValue(1) = "M" Then
                    calculateArea(rdr.GetValue(11), "Meter")
                ElseIf rd.GetValue(1) = "F" Then
                    calculateArea(rdr.GetValue(11), "Feet")
                ElseIf rd.GetValue(1) = "Y" Then
                    calculateArea(rdr.GetValue(11), "Yard")
                ElseIf rd.GetValue(1) = "I" Then
                    calculateArea(rdr.GetValue(11), "Inch")
                ElseIf rd.GetValue(1) = "P" Then
                    calculateArea(rdr.GetValue(11), "Piece")
                End If

                ' track adds up cAREA times column 7. For example, rows with 3 × 2 and 1.5 × 4
                ' give a track of 12.
                track = track + (Convert.ToDouble(cAREA) * CDbl(rdr.GetString(7)))
            End While
            rdr.Close()

            con1.Open()
            sql = "select weavingrate from isumasterrate where slipno=@slipno and id=@id"

            Dim cmd11 As New MySqlCommand(sql, con1)
            cmd11.Parameters.AddWithValue("@slipno", rd.GetValue(0))
            cmd11.Parameters.AddWithValue("@id", cmbId.Text)
            Dim rda As MySqlDataReader = cmd11.ExecuteReader
            While rda.Read
                ' If several rates match, the last one read wins. If none match, the rate stays 0,
                ' so cal and bal are computed from zero value.
                rate = CDbl(rda.GetValue(0))
            End While
            rda.Close()
            con1.Close()

            con1.Open()
            sql = "select distinct(recdate) from recieved  where slipno=@slipno and id=@id "
            cmd = New MySqlCommand(sql, con1)
            cmd.Parameters.AddWithValue("@slipno", rd.GetValue(0))
            cmd.Parameters.AddWithValue("@id", cmbId.Text)
            Dim rddr As MySqlDataReader = cmd.ExecuteReader
            rddr.Read()
            ' For example, a track of 12 at a rate of 50 gives cal = 600; with 450 paid out, bal
            ' is 150.
            cal = track * rate
            bal = cal - totout
            listDue.Items.Add(rddr.GetValue(0))
            listDue.Items(i).SubItems.Add(rd.GetValue(0))
            listDue.Items(i).SubItems.Add(Format(cal, "0.00"))
            listDue.Items(i).SubItems.Add(Format(totout, "0.00"))
            listDue.Items(i).SubItems.Add(Format(bal, "0.00"))
            i = i + 1
            rddr.Close()
            con1.Close()

        End While
        rd.Close()
        con2.Close()
        Finally
            If rdr IsNot Nothing AndAlso Not rdr.IsClosed Then rdr.Close()
            If con1.State <> ConnectionState.Closed Then con1.Close()
            If con2.State <> ConnectionState.Closed Then con2.Close()
        End Try

    End Function

    ''' <summary>
    ''' Weaving dues of the party in cmbId: its receipts within Datfrom..Datto, all slips.
    ''' </summary>
    Function by_id() As Boolean
        ' Clearing cmbSlip makes weaving_due apply the date range. It also stops the
        ' showRecorddone call that follows from filtering by slip.
        cmbSlip.Text = ""
        weaving_due("select * from recieved where id=@id")
    End Function

    ''' <summary>
    ''' Weaving dues of the slip in cmbSlip, whatever their dates.
    ''' </summary>
    Function by_Slip() As Boolean
        ' cmbSlip stays filled, so weaving_due skips the date filter for this slip.
        weaving_due("select * from recieved where slipno=@slip")
    End Function

    ''' <summary>
    ''' Fills listDue with a row a receipt (Rec.Date, Slip, size, Qnt., Area, Rate, Amount,
    ''' Pen., Tot.Amt.(8), Comission(9), Remark), rate and commission a unit of area from
    ''' isumasterrate, then the "Tot.Pcs" totals row that the callers read.
    ''' </summary>
    Private Sub weaving_due(ByVal sql As String)
        ' Every matching row is copied into memory and the reader is closed before the rate
        ' lookups start, because con cannot run another command while a reader is open on it.
        listDue.Items.Clear()
        Dim rows As New List(Of String())
        Dim cmd As New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@id", cmbId.Text)
        ' Both parameters are always added, but each query only references the one it uses.
        cmd.Parameters.AddWithValue("@slip", cmbSlip.Text)
        Dim rd As MySqlDataReader = cmd.ExecuteReader
        Try
            While rd.Read
                If cmbSlip.Text <> "" OrElse (CheckGreaterMonth(Datfrom.Text, rd(12).ToString) And CheckGreaterMonth(rd(12).ToString, Datto.Text)) Then
                    ' Fields of r: 0 is the date (column 12), 1 the slip, 2 the id, 3 the size, 4
                    ' the quantity, 5 the unit code, 6 the penalty and 7 the remark.
                    rows.Add(New String() {rd(12).ToString, rd(2).ToString, rd(0).ToString, rd(11).ToString, rd(7).ToString, rd(13).ToString, rd(8).ToString, rd(9).ToString})
                End If
            End While
        Finally
            rd.Close()
        End Try
        Dim tq, ta, tp, tt, tc As Decimal
        For j As Integer = 0 To rows.Count - 1
            Dim r() As String = rows(j)
            Dim rate, cms As Decimal
            ' The lookup uses each row's own slip and id, so a by_Slip search still finds the
            ' right rate. The last matching row wins; when no row matches, rate and cms stay 0.
            cmd = New MySqlCommand("select weavingrate,comission from isumasterrate where slipno=@slip and id=@id", con)
            cmd.Parameters.AddWithValue("@slip", r(1))
            cmd.Parameters.AddWithValue("@id", r(2))
            rd = cmd.ExecuteReader
            While rd.Read
                rate = Val(rd(0).ToString)
                cms = Val(rd(1).ToString)
            End While
            rd.Close()
            ' The unit defaults to Piece, so "P" and any unknown code are both measured in pieces.
            Dim um As String = "Piece"
            Select Case r(5)
                Case "M" : um = "Meter"
                Case "F" : um = "Feet"
                Case "Y" : um = "Yard"
                Case "I" : um = "Inch"
            End Select
            ' cAREA is cleared before the call so the value read afterwards belongs to this row or
            ' is 0.
            cAREA = 0
            calculateArea(r(3), um)
            Dim qty As Decimal = Val(r(4))
            ' For example, an area of 2.5 per piece times a quantity of 4 gives 10. A rate of 30
            ' then gives amt 300.00, and a commission of 1.5 gives cm 15.00.
            Dim area As Decimal = cAREA * qty
            Dim pen As Decimal = Val(r(6))
            ' Formatting to "0.00" and assigning the result back to a Decimal rounds amt and cm to
            ' two places before they are totalled.
            Dim amt As Decimal = Format(area * rate, "0.00")
            Dim cm As Decimal = Format(area * cms, "0.00")
            listDue.Items.Add(r(0))
            listDue.Items(j).SubItems.Add(r(1))
            listDue.Items(j).SubItems.Add(r(3))
            listDue.Items(j).SubItems.Add(qty)
            listDue.Items(j).SubItems.Add(Format(area, "0.00"))
            listDue.Items(j).SubItems.Add(rate)
            listDue.Items(j).SubItems.Add(Format(amt, "0.00"))
            listDue.Items(j).SubItems.Add(Format(pen, "0.00"))
            ' The net column is the amount minus the penalty. With amt 300 and pen 20 it is
            ' 280.00.
            listDue.Items(j).SubItems.Add(Format(amt - pen, "0.00"))
            listDue.Items(j).SubItems.Add(Format(cm, "0.00"))
            listDue.Items(j).SubItems.Add(r(7))
            tq += qty : ta += amt : tp += pen : tt += amt - pen : tc += cm
        Next
        ' k equals the number of data rows, so the totals row lands last. Its sub item 3 holds the
        ' quantity, 6 the amount, 7 the penalty, 8 the net and 9 the commission.
        Dim k As Integer = listDue.Items.Count
        listDue.Items.Add("")
        listDue.Items(k).BackColor = Color.LightSkyBlue
        listDue.Items(k).SubItems.Add("Tot.Pcs")
        listDue.Items(k).SubItems.Add("")
        listDue.Items(k).SubItems.Add(tq)
        listDue.Items(k).SubItems.Add("")
        listDue.Items(k).SubItems.Add("")
        listDue.Items(k).SubItems.Add(Format(ta, "0.00"))
        listDue.Items(k).SubItems.Add(Format(tp, "0.00"))
        listDue.Items(k).SubItems.Add(Format(tt, "0.00"))
        listDue.Items(k).SubItems.Add(Format(tc, "0.00"))
        listDue.Items(k).SubItems.Add("")
    End Sub

    ''' <summary>
    ''' Fills listDone with the payments of cmbId (and of the slip in cmbSlip, else those dated
    ''' within Datfrom..Datto): Date, Pay.Amt, Credit Amt (negative entries), Bank, Process, Slip,
    ''' Remarks, then a totals row whose columns 1 and 2 the callers read.
    ''' </summary>
    Function showRecorddone() As Boolean
        ' An id or slip filter is added to the SQL only when its box is non-empty, yet both
        ' parameters are always bound. A blank cmbId with a blank cmbSlip selects every payment.
        listDone.Items.Clear()
        Dim sql As String = "select * from payments where 1=1"
        If cmbId.Text <> "" Then sql = sql & " and id=@id"
        If cmbSlip.Text <> "" Then sql = sql & " and slipno=@slipno"
        Dim cmd As New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@id", cmbId.Text)
        cmd.Parameters.AddWithValue("@slipno", cmbSlip.Text)
        Dim rd As MySqlDataReader = cmd.ExecuteReader
        Dim r As Integer = 0
        Dim pay, cr As Decimal
        Try
            While rd.Read
                ' The date range is applied only when no slip is chosen. A payment for a specific
                ' slip is listed whatever its date.
                If cmbSlip.Text = "" AndAlso Not (CheckGreaterMonth(Datfrom.Text, rd(0).ToString) And CheckGreaterMonth(rd(0).ToString, Datto.Text)) Then Continue While
                Dim amt As Decimal = Val(rd(3).ToString)
                listDone.Items.Add(rd(0).ToString)
                ' A zero or positive amount goes to Pay.Amt and a negative amount goes to Credit
                ' Amt as a positive value. For example, 500 and −50 give pay 500 and cr 50, which
                ' callers net to 450.
                listDone.Items(r).SubItems.Add(Format(IIf(amt >= 0, amt, 0), "0.00"))
                listDone.Items(r).SubItems.Add(Format(IIf(amt < 0, -amt, 0), "0.00"))
                listDone.Items(r).SubItems.Add(rd(2).ToString & "/" & rd(1).ToString)
                listDone.Items(r).SubItems.Add(rd(7).ToString)
                listDone.Items(r).SubItems.Add(rd(5).ToString & "/" & rd(4).ToString)
                listDone.Items(r).SubItems.Add(rd(6).ToString)
                If amt >= 0 Then pay += amt Else cr -= amt
                r = r + 1
            End While
        Finally
            rd.Close()
        End Try
        ' The "Total" row lands at index r, after the last payment row, and is padded with empty
        ' cells to seven columns.
        listDone.Items.Add("Total")
        listDone.Items(r).BackColor = Color.LightSkyBlue
        listDone.Items(r).SubItems.Add(Format(pay, "0.00"))
        listDone.Items(r).SubItems.Add(Format(cr, "0.00"))
        For c As Integer = 3 To 6
            listDone.Items(r).SubItems.Add("")
        Next
        Return True
    End Function

End Class
