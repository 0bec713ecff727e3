' Fills ListView1 with one row per purchase bill, showing what was billed, what has been paid
' against it and a running balance. load_datapursum0 works on carpet purchases in the purchase
' table, and load_datapursummat0 works on material purchases in purchasematerial. Both follow the
' same path. A first query collects the distinct bill numbers that pass the filters. For each
' bill, a second query reads its rows on con and a third query on con3 sums the matching payments.
' With cmbbilno empty, dates are checked against Datfrom and Datto through CheckGreaterMonth; the
' shared fields Tot_pcs and cAREA carry per-bill and per-row values.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components
Partial Public Class Payment_summery0
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Sub load_datapursum0()

        ' Clearing first means every call rebuilds the list from the database. con must already be
        ' open, since no command here opens it.
        ListView1.Items.Clear()
        Dim cmd As MySqlCommand
        Dim RDR As MySqlDataReader
        Dim i As Integer = 0
        Dim bill_array As New List(Of String)
        Dim id As String
        Dim val As Integer
        Dim cod As String
        Dim check As Boolean
        Dim rate, rate1 As Decimal
        Dim cmd3 As MySqlCommand
        Dim RDR3 As MySqlDataReader
        Dim id3 As Integer
        Dim code4 As String
        Dim code5 As String
        Dim code8 As String
        Dim qty As Integer
        Dim rt, amt, amt1 As Decimal
        Dim size1, Size2, size3, size4 As String

        Dim cmd1 As MySqlCommand
        Dim RDR1 As MySqlDataReader
        Dim amt2, grand As Decimal
        Dim id1 As Integer
        Dim chno As String
        Dim code As String
        Dim cmd5 As MySqlCommand
        Dim RDR5 As MySqlDataReader
        Dim size As String
        Dim cmd6 As MySqlCommand
        Dim RDR6 As MySqlDataReader

        ' The accumulators are Decimal, so the string "0" becomes 0 on assignment. grand carries
        ' the running balance across all bills and is reset only here, once per call.
        grand = "0"
        code = ""
        chno = False
        Dim pcs As Integer
        amt2 = "0"
        Dim m As Integer = 0
        Dim rate2, rate3 As Decimal
        amt1 = "0"
        Dim cod22 As String

        Dim query8 As String

        ' A filled bill number narrows the list to that one challan. Both parameters are added
        ' below either way, and the query text simply does not reference the one it lacks.
        If cmbbilno.Text <> "" Then
            Dim qrytaxewbill As String = "select distinct(challan),dat from purchase where sid= @sid and challan = @challan"

            query8 = qrytaxewbill
        Else
            Dim qrytaxewbill As String = "select distinct(challan),dat from purchase where sid= @sid"

            query8 = qrytaxewbill
        End If

        cmd6 = New MySqlCommand(query8, con)
        cmd6.Parameters.AddWithValue("@sid", cmbnam.Text)
        cmd6.Parameters.AddWithValue("@challan", cmbbilno.Text)

        ' ExecuteReader sits outside the Try, so a failing query here goes up to the caller
        ' instead of being caught.
        RDR6 = cmd6.ExecuteReader

        Try
            ' With no bill number, a bill is kept only when both CheckGreaterMonth calls return
            ' True: first Datfrom against the row date, then the row date against Datto. A chosen
            ' bill number skips the date check entirely.
            While (RDR6.Read())
                If cmbbilno.Text <> "" Then

                Else
                    If CheckGreaterMonth(Datfrom.Text, RDR6.GetValue(1)) = True And CheckGreaterMonth(RDR6.GetValue(1), Datto.Text) = True Then
                    Else
                        Continue While
                    End If
                End If
                ' The distinct applies to challan and date together, so a challan can come back
                ' once per date. Contains keeps bill_array free of duplicates, in first-seen
                ' order.
                If Not bill_array.Contains(RDR6.GetString(0)) Then bill_array.Add(RDR6.GetString(0))
            End While
            RDR6.Close()
        Catch ex As Exception
            ' A read error stops collecting but keeps the bills gathered so far, and the loop
            ' below still processes them.
            RDR6.Close()
        End Try

        check = False
        val = 0
        m = 0
        ' Each pass resets the per-bill totals, so amt2, amt1, rate2 and rate3 describe one bill
        ' only, while grand keeps accumulating.
        For i = 0 To bill_array.Count - 1
            check = False
            rate = "0"
            cmd = New MySqlCommand
            id = 0
            Dim filterd_rate As Decimal = "0"
            Dim cange_rate As Decimal = "0"
            rt = "0"
            pcs = "0"
            Dim upd_rate As Decimal = "0"

            id1 = 0
            amt = "0"
            amt1 = "0"
            Dim rate_perc As Decimal = "0"

            id3 = 0
            rate2 = "0"
            rate3 = "0"
            amt2 = "0"

            Dim query5 As String

            If cmbbilno.Text <> "" Then
                Dim qrymid As String = "select * from purchase where challan = @bill and sid= @sid and challan = @challan"

                query5 = qrymid
            Else
                Dim qrymid As String = "select * from purchase where challan = @bill and sid= @sid"

                query5 = qrymid
            End If


            ' When a number is chosen, the extra challan = @challan condition only repeats the
            ' bill filter, because bill_array then holds that same challan.
            cmd = New MySqlCommand(query5, con)
            cmd.Parameters.AddWithValue("@bill", bill_array(i))
            cmd.Parameters.AddWithValue("@sid", cmbnam.Text)
            cmd.Parameters.AddWithValue("@challan", cmbbilno.Text)


            ' This reader keeps con busy until it is closed after the list row is written, which
            ' is why payments are read over con3.
            RDR = cmd.ExecuteReader
            Try
                While (RDR.Read())
                    If cmbbilno.Text <> "" Then

                    Else
                        ' Rows are filtered by date again one by one, using column 1, so a bill
                        ' kept above can still lose rows that fall outside the range.
                        If CheckGreaterMonth(Datfrom.Text, RDR.GetValue(1)) = True And CheckGreaterMonth(RDR.GetValue(1), Datto.Text) = True Then
                        Else
                            Continue While
                        End If
                    End If
                    ' pcs goes to 0 here and to 1 below, so each row counts as one piece and
                    ' multiplies its value by 1.
                    pcs = 0
                    check = False
                    ' cAREA is reset before calculateArea so that a row whose call does not run,
                    ' or fails, cannot reuse the previous row's area.
                    cAREA = 0

                    Try


                        ' Column 10 holds the unit code. Any other code, or a read failure, calls
                        ' nothing, and the row is priced at an area of 0.
                        If RDR.GetString(10) = "M" Then
                            calculateArea(RDR.GetString(7), "Meter")
                        ElseIf RDR.GetString(10) = "F" Then
                            calculateArea(RDR.GetString(7), "Feet")
                        ElseIf RDR.GetString(10) = "Y" Then
                            calculateArea(RDR.GetString(7), "Yard")
                        ElseIf RDR.GetString(10) = "I" Then
                            calculateArea(RDR.GetString(7), "Inch")
                        ElseIf RDR.GetString(10) = "P" Then
                            calculateArea(RDR.GetString(7), "Piece")

                        End If
                    Catch ex As Exception

                    End Try
                    pcs = pcs + 1
                    code8 = ""
                    code5 = ""
                    code4 = ""
                    cod = ""
                    Dim upd_amt As Decimal = "0"
                    Try
                        code5 = RDR.GetString(5)
                        code4 = RDR.GetString(6)
                        code8 = RDR.GetString(8)
                        cod = RDR.GetString(2)

                    Catch ex As Exception

                    End Try

                    Try
                        ' Column 9 is the rate. Any read or conversion failure sets it to 0, so
                        ' the row adds nothing to amt2.
                        upd_rate = RDR.GetString(9)

                        ' upd_amt is 0 on every path, so the rate3 line below always adds 0 and
                        ' rate3 stays 0 for carpet bills.
                        upd_amt = "0"
                    Catch ex As Exception
                        upd_rate = "0"
                        upd_amt = "0"
                    End Try
                    Try
                        ' Column 11 is summed into amt1, which the balance subtracts. This line
                        ' runs first, so if it fails the rest of the block is skipped and the row
                        ' adds nothing to amt2 or Tot_pcs.
                        amt1 += RDR.GetString(11)

                        ' Format with "0" rounds each row to a whole number before it is converted
                        ' back and added. For example, an area of 12.34 at rate 10 gives 123.4,
                        ' which is added as 123.
                        amt2 += Format(cAREA * upd_rate * pcs, "0")

                        rate3 += Format(cAREA * upd_amt * pcs, "0")

                        Tot_pcs = Tot_pcs + pcs
                        upd_rate = "0"
                        upd_amt = "0"
                    Catch ex As Exception

                    End Try

                End While
                ' con3 is opened and closed once per bill, so it must be closed each time the loop
                ' arrives here. Open on an already open connection throws, and that lands in the
                ' outer Catch.
                con3.Open()
                rate2 = 0
                Dim query3 As String
                If cmbbilno.Text <> "" Then
                    ' Payments are matched on a slip number equal to the bill, the 'Purchase
                    ' Carpet' process and the supplier held in id.
                    Dim qrypayments As String = "select amount from payments where slipno = @bill and processof='Purchase Carpet' and id= @id and slipno = @slipno"
                    query3 = qrypayments
                Else
                    Dim qrypayments As String = "select amount from payments where slipno = @bill and processof='Purchase Carpet' and id= @id"
                    query3 = qrypayments
                End If
                cmd3 = New MySqlCommand(query3, con3)
                cmd3.Parameters.AddWithValue("@bill", bill_array(i))
                cmd3.Parameters.AddWithValue("@id", cmbnam.Text)
                cmd3.Parameters.AddWithValue("@slipno", cmbbilno.Text)

                RDR3 = cmd3.ExecuteReader

                Try
                    While (RDR3.Read())
                        ' Every matching payment is added, so several part payments on one bill
                        ' sum into rate2.
                        rate2 += RDR3.GetValue(0)
                    End While
                Catch ex As Exception

                Finally
                    RDR3.Close()
                    con3.Close()
                End Try

                ' Balance for one bill is the billed value, minus payments, minus the column 11
                ' total, plus rate3. For example, 5000 billed, 2000 paid, 300 in column 11 and a
                ' rate3 of 0 give 2700.
                rate1 = amt2 - rate2 - amt1 + rate3
                ' grand is cumulative, so the last column of each list row is this bill's balance
                ' plus the balances of all bills listed before it.
                grand += rate1
                rate_perc = rate3
                RDR3.Close()
                con3.Close()
                ' m is taken from the current item count, so the indexes below point at the new
                ' row whatever m held before.
                m = ListView1.Items.Count
                ListView1.Items.Add(RDR.GetString(1))
                ' Item(m) addresses the row just added.
                ListView1.Items.Item(m).SubItems.Add(cmbnam.Text + "/" & Tot_pcs & " Pcs")
                ' After the supplier-with-pieces column come purchase column 2, the billed value,
                ' payments plus the column 11 total, rate3, the bill balance and the running
                ' balance.
                ListView1.Items.Item(m).SubItems.Add(RDR.GetString(2))
                ListView1.Items.Item(m).SubItems.Add(amt2)
                ListView1.Items.Item(m).SubItems.Add(rate2 + amt1)
                ListView1.Items.Item(m).SubItems.Add(rate3)
                ListView1.Items.Item(m).SubItems.Add(rate1)
                ListView1.Items.Item(m).SubItems.Add(grand)
                RDR.Close()
            Catch ex As Exception
                con1.Close()
                RDR.Close()
            End Try
            m = m + 1
            val = val + 1
            ' Tot_pcs is a shared field, so it is zeroed after each bill to start the next bill's
            ' count fresh.
            Tot_pcs = 0

        Next
    End Sub

    ''' <summary>
    ''' Builds the same bill list for material purchases. Each row is a quantity at a rate with a
    ''' percentage added, and the supplier filter is optional.
    ''' </summary>
    Sub load_datapursummat0()

        ListView1.Items.Clear()
        Dim cmd As MySqlCommand
        Dim RDR As MySqlDataReader
        Dim i As Integer = 0
        Dim bill_array As New List(Of String)
        Dim id As String
        Dim val As Integer
        Dim cod As String
        Dim check As Boolean
        Dim rate, rate1 As Decimal
        Dim cmd3 As MySqlCommand
        Dim RDR3 As MySqlDataReader
        Dim id3 As Integer
        Dim code4 As String
        Dim code5 As String
        Dim code8 As String
        Dim qty As Decimal
        Dim rt, amt, amt1, amt3 As Decimal
        Dim pcs As Decimal
        Dim size1, Size2, size3, size4 As String

        Dim cmd1 As MySqlCommand
        Dim RDR1 As MySqlDataReader
        Dim amt2, grand As Decimal
        Dim id1 As Integer
        Dim chno As String
        Dim code As String
        Dim cmd5 As MySqlCommand
        Dim RDR5 As MySqlDataReader
        Dim size As String
        Dim cmd6 As MySqlCommand
        Dim RDR6 As MySqlDataReader
        Dim m As Integer = 0
        Dim rate2, rate3 As Decimal
        grand = "0"
        code = ""
        chno = False
        Dim cod22 As String

        Dim check_filter As Boolean

        Dim query8 As String

        ' Four query forms cover each combination of supplier and bill number. With neither
        ' filled, every bill in purchasematerial is read, still subject to the date range.
        If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
            Dim qrytaxewbill As String = "select distinct(chno),dat from purchasematerial where name= @name and chno = @chno"

            query8 = qrytaxewbill
        ElseIf cmbnam.Text <> "" And cmbbilno.Text = "" Then
            Dim qrytaxewbill As String = "select distinct(chno),dat from purchasematerial where name= @name"

            query8 = qrytaxewbill
        ElseIf cmbnam.Text = "" And cmbbilno.Text <> "" Then
            Dim qrytaxewbill As String = "select distinct(chno),dat from purchasematerial where chno= @chno"

            query8 = qrytaxewbill
        Else
            Dim qrytaxewbill As String = "select distinct(chno),dat from purchasematerial "

            query8 = qrytaxewbill
        End If


        cmd6 = New MySqlCommand(query8, con)
        cmd6.Parameters.AddWithValue("@name", cmbnam.Text)
        cmd6.Parameters.AddWithValue("@chno", cmbbilno.Text)

        RDR6 = cmd6.ExecuteReader

        Try
            While (RDR6.Read())
                cod = RDR6.GetValue(0)
                If cmbbilno.Text <> "" Then

                Else
                    ' The date rule matches the carpet list: with no bill number, a bill passes
                    ' only when both CheckGreaterMonth calls return True.
                    If CheckGreaterMonth(Datfrom.Text, RDR6.GetValue(1)) = True And CheckGreaterMonth(RDR6.GetValue(1), Datto.Text) = True Then
                    Else
                        Continue While
                    End If
                End If
                If Not bill_array.Contains(RDR6.GetString(0)) Then bill_array.Add(RDR6.GetString(0))
            End While
            RDR6.Close()
        Catch ex As Exception
            RDR6.Close()
        End Try

        check = False
        val = 0
        m = 0
        For i = 0 To bill_array.Count - 1
            check = False
            rate = "0"
            cmd = New MySqlCommand
            id = 0
            Dim filterd_rate As Decimal = "0"
            Dim cange_rate As Decimal = "0"
            rt = "0"
            Dim upd_rate As Decimal = "0"

            id1 = 0
            amt = "0"
            amt1 = "0"
            Dim rate_perc As Decimal = "0"

            Dim amt_perc As Decimal

            id3 = 0
            rate2 = "0"
            rate3 = "0"
            amt2 = "0"

            Dim query2 As String
            Dim query5 As String
            Dim code2 As String

            If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                Dim qrymid As String = "select * from purchasematerial where chno = @bill and name= @name and chno = @chno"

                query5 = qrymid

            ElseIf cmbnam.Text <> "" And cmbbilno.Text = "" Then
                Dim qrymid As String = "select * from purchasematerial where chno = @bill and name= @name"

                query5 = qrymid
            ElseIf cmbnam.Text = "" And cmbbilno.Text <> "" Then

                ' With only a bill number, rows are found by @chno. bill_array then holds just
                ' that number, so the result is the same as matching @bill.
                Dim qrymid As String = "select * from purchasematerial where chno = @chno"

                query5 = qrymid
            Else
                Dim qrymid As String = "select * from purchasematerial where chno = @bill"

                query5 = qrymid
            End If

            cmd = New MySqlCommand(query5, con)
            cmd.Parameters.AddWithValue("@bill", bill_array(i))
            cmd.Parameters.AddWithValue("@name", cmbnam.Text)
            cmd.Parameters.AddWithValue("@chno", cmbbilno.Text)

            RDR = cmd.ExecuteReader

            Try
                While (RDR.Read())
                    If cmbbilno.Text <> "" Then

                    Else
                        ' Here the row date is taken from column 0, the same column later used as
                        ' the list item's text.
                        If CheckGreaterMonth(Datfrom.Text, RDR.GetValue(0)) = True And CheckGreaterMonth(RDR.GetValue(0), Datto.Text) = True Then
                        Else
                            Continue While
                        End If
                    End If

                    check = False
                    ' qty is reset per row, so the addition below just reads column 6. A read
                    ' failure leaves it at 0 and the row adds nothing.
                    qty = 0
                    Dim code3 As String
                    code2 = ""
                    code3 = ""
                    size = ""
                    Try
                        qty = qty + RDR.GetValue(6)

                        size = RDR.GetString(9)

                        code2 = RDR.GetString(2)

                    Catch ex As Exception

                    End Try
                    Dim val10 As Decimal
                    Try
                        ' Column 7 is the rate and column 11 a percentage. A failure on either
                        ' read sets both to 0.
                        rt = RDR.GetValue(7)
                        val10 = RDR.GetValue(11)
                    Catch ex As Exception
                        rt = "0"
                        val10 = "0"
                    End Try
                    Try

                        ' Each row adds its rounded value rt × qty, and rate3 adds the rounded
                        ' percentage of it. For example, rt 50 and qty 12.5 give 625, and with 5
                        ' in column 11 the extra is 31.25, which is added as 31.
                        amt2 += Format(rt * qty, "0")
                        rate3 += Format(rt * qty * val10 / 100, "0")
                        ' Tot_pcs sums quantities here, which can be fractional because qty is
                        ' Decimal.
                        Tot_pcs = Tot_pcs + qty
                        rt = "0"
                        val10 = "0"

                    Catch ex As Exception

                    End Try

                End While
                con3.Open()
                rate2 = 0
                Dim query3 As String
                ' The slip number filter applies only when both supplier and bill number are
                ' filled; the other three query texts are identical.
                If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                    Dim qrypayments As String = "select amount from payments where slipno = @bill and processof='Purchase Material' and id= @id and slipno = @slipno"
                    query3 = qrypayments
                ElseIf cmbnam.Text <> "" And cmbbilno.Text = "" Then
                    Dim qrypayments As String = "select amount from payments where slipno = @bill and processof='Purchase Material' and id= @id"
                    query3 = qrypayments
                ElseIf cmbnam.Text = "" And cmbbilno.Text <> "" Then
                    Dim qrypayments As String = "select amount from payments where slipno = @bill and processof='Purchase Material' and id= @id"
                    query3 = qrypayments

                Else
                    Dim qrypayments As String = "select amount from payments where slipno = @bill and processof='Purchase Material' and id= @id"
                    query3 = qrypayments
                End If
                cmd3 = New MySqlCommand(query3, con3)
                cmd3.Parameters.AddWithValue("@bill", bill_array(i))
                ' With no supplier chosen, payments are matched to the supplier in
                ' column 2 of the last row read for this bill.
                cmd3.Parameters.AddWithValue("@id", If(cmbnam.Text = "", code2 & "", cmbnam.Text))
                cmd3.Parameters.AddWithValue("@slipno", cmbbilno.Text)

                RDR3 = cmd3.ExecuteReader

                Try
                    While (RDR3.Read())
                        rate2 += RDR3.GetValue(0)
                    End While
                Catch ex As Exception

                Finally
                    RDR3.Close()
                    con3.Close()
                End Try
                ' Unlike carpet bills, nothing is subtracted for column 11. The balance is value
                ' plus percentage minus payments, for example 625 + 31 − 400 = 256.
                rate1 = amt2 - rate2 + rate3
                grand += rate1
                amt_perc = amt_perc + rate3
                RDR3.Close()
                con3.Close()
                m = ListView1.Items.Count
                ' The item text is column 0 of the last row read for the bill. The next column
                ' names the supplier, taken from the selection or, when none is chosen, from that
                ' row.
                ListView1.Items.Add(RDR.GetString(0))
                If cmbnam.Text = "" Then
                    ListView1.Items.Item(m).SubItems.Add(code2)
                Else
                    ListView1.Items.Item(m).SubItems.Add(cmbnam.Text)
                End If
                ' Column 9 fills the third column. The rest follow the carpet layout, except that
                ' payments are shown without any column 11 amount added.
                ListView1.Items.Item(m).SubItems.Add(RDR.GetString(9))

                ListView1.Items.Item(m).SubItems.Add(amt2)
                ListView1.Items.Item(m).SubItems.Add(rate2)
                ListView1.Items.Item(m).SubItems.Add(rate3)
                ListView1.Items.Item(m).SubItems.Add(rate1)
                ListView1.Items.Item(m).SubItems.Add(grand)
                RDR.Close()
            Catch ex As Exception
                con1.Close()
                RDR.Close()
            End Try
            m = m + 1
            val = val + 1
            Tot_pcs = 0

        Next
    End Sub

End Class
