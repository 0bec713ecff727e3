' Builds a purchase ledger in ListView1 for the name in cmbnam, the bill number in cmbbilno, or
' both, limited to dates between Datfrom and Datto. load_purmat0 first writes an opening-balance
' row from netbal. It then collects the distinct dates that have purchases or 'Purchase Item'
' payments and sorts them. For each date it writes one row per bill with amount, tax and running
' balance, then one green row per payment reference that lowers the balance. The running balance
' is kept in oda and the index of the row being filled in pc, so rows must be added in exactly
' this order. Nested reads use con2, con3 and con4 while a reader on con is still open, because a
' MySql.Data connection allows only one open reader at a time.
Imports MySql.Data.MySqlClient
Imports PELTARO757365722073657474696e67
Partial Public Class Payment_summery2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Sub load_purmat0()

        ' The list is rebuilt from scratch, so pc can start at 0 and always match the index of the
        ' row just added.
        ListView1.Items.Clear()
        Dim lap As New List(Of String)
        Dim ap1 As String

        Dim op_bal_date As String = ""
        Dim opn_balance As Decimal = 0

        Dim opbl As String
        Dim ddr As MySqlDataReader
        Dim cmdis As MySqlCommand
        Dim i As Integer
        Dim cmdno As Integer
        Dim sql As String
        Dim s As String
        Dim st As String

        Dim pc As Integer = 0
        Dim oda As Decimal = 0
        cmdno = 0
        opbl = False


        '************************************ OPN BALANCE *************
        sql = "select * from netbal where id= @nam and remark2='Purchase Item'"
        cmdis = New MySqlCommand(sql, con)
        cmdis.Parameters.AddWithValue("@nam", cmbnam.Text)
        ddr = cmdis.ExecuteReader
        Try
            ' Every netbal row whose date passes both range checks overwrites the previous one, so
            ' the last matching row read supplies the opening date and amount.
            Do While ddr.Read

                ' Both CheckGreaterMonth calls must succeed, keeping only dates that the helper
                ' places between Datfrom and Datto.
                If CheckGreaterMonth(Datfrom.Text, ddr.GetValue(1)) = True And CheckGreaterMonth(ddr.GetValue(1), Datto.Text) = True Then
                    op_bal_date = ddr.GetString(1)
                    opn_balance = ddr.GetValue(2)
                    opbl = True
                End If
            Loop
            ddr.Close()
        Catch ex As Exception
            ddr.Close()
            Throw
        End Try
        If opbl = True Then
            op_bal_date = op_bal_date
        Else
            ' Without an opening balance in range, the opening row is dated at the start of the
            ' range and carries an amount of 0.
            op_bal_date = Datfrom.Text
        End If

        ' Row layout used throughout: date, description, reference, bill amount, payment, tax,
        ' then total and balance columns; the opening amount fills the last three.
        ListView1.Items.Add(op_bal_date)
        ListView1.Items(pc).SubItems.Add("Opn.Bal.")
        ListView1.Items(pc).SubItems.Add("Opn Bal.")
        ListView1.Items(pc).SubItems.Add(opn_balance)
        ListView1.Items(pc).SubItems.Add("0.00")
        ListView1.Items(pc).SubItems.Add("0.00")

        ListView1.Items(pc).SubItems.Add(opn_balance)
        ListView1.Items(pc).SubItems.Add(opn_balance)
        ListView1.Items(pc).SubItems.Add(opn_balance)

        pc = pc + 1
        ' oda starts at the opening balance. Every later bill adds to it and every payment
        ' subtracts from it.
        oda = oda + opn_balance
        '*************************************END OF OPN BALANCE********
        If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
            sql = "select distinct(dat) from purchasematerial where name= @nam and chno= @bilno"
        ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
            sql = "select distinct(dat) from purchasematerial where chno= @bilno"
        ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
            sql = "select distinct(dat) from purchasematerial where name= @nam"

        End If

        cmdis = New MySqlCommand(sql, con)
        cmdis.Parameters.AddWithValue("@nam", cmbnam.Text)
        ' Both parameters are added whichever query was chosen; each query uses only the
        ' placeholders it names.
        cmdis.Parameters.AddWithValue("@bilno", cmbbilno.Text)
        ddr = cmdis.ExecuteReader
        Do While ddr.Read
            ' Purchase dates come back distinct from the query, so lap gets each in-range purchase
            ' date once.
            If CheckGreaterMonth(Datfrom.Text, ddr.GetValue(0)) = True And CheckGreaterMonth(ddr.GetValue(0), Datto.Text) = True Then
                lap.Add(ddr.GetString(0))
            End If

        Loop
        ddr.Close()
        If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
            sql = "select distinct(dat) from payments where processof ='Purchase Item' and id= @nam and slipno = @bilno"
        ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
            sql = "select distinct(dat) from payments where processof ='Purchase Item' and slipno = @bilno"
        ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
            sql = "select distinct(dat) from payments where processof ='Purchase Item' and id= @nam"
        End If
        Dim chk As Boolean
        cmdis = New MySqlCommand(sql, con)
        cmdis.Parameters.AddWithValue("@nam", cmbnam.Text)
        cmdis.Parameters.AddWithValue("@bilno", cmbbilno.Text)
        ddr = cmdis.ExecuteReader
        Do While ddr.Read

            ' The range check is applied to payment dates only when no bill number is given; with
            ' a bill number every payment date for that slip is merged in.
            If cmbbilno.Text = "" Then
                If CheckGreaterMonth(Datfrom.Text, ddr.GetValue(0)) = True And CheckGreaterMonth(ddr.GetValue(0), Datto.Text) = True Then

                    chk = False
                    ' Linear search so a date already present from purchases is not added twice.
                    For i = 0 To lap.Count - 1
                        If ddr.GetString(0) = lap.Item(i) Then
                            chk = True
                            Exit For
                        End If
                    Next
                    If chk = False Then
                        lap.Add(ddr.GetString(0))
                    End If

                End If
            Else
                chk = False
                For i = 0 To lap.Count - 1
                    If ddr.GetString(0) = lap.Item(i) Then
                        chk = True
                        Exit For
                    End If
                Next
                If chk = False Then
                    lap.Add(ddr.GetString(0))
                End If

            End If

        Loop
        ddr.Close()
        ' Bubble sort. Adjacent dates are swapped whenever CheckGreaterMonth does not confirm
        ' their order, which leaves the list in the helper's ascending order. With three dates,
        ' pass i=1 compares pairs (0,1) and (1,2), and pass i=2 compares only (0,1).
        For i = 1 To lap.Count - 1

            For j = 1 To lap.Count - i
                If CheckGreaterMonth(lap.Item(j - 1), lap.Item(j)) = True Then

                Else
                    ap1 = lap.Item(j)
                    lap.Item(j) = lap.Item(j - 1)
                    lap.Item(j - 1) = ap1

                End If

            Next
        Next
        '****find distict chnno
        Dim found2 As Boolean = False
        ' Each date produces its bill rows first and its payment rows after, so within one date
        ' the balance rises before it falls.
        For qq = 0 To lap.Count - 1
            Dim abc As Decimal
            Dim rdr As MySqlDataReader
            Dim rd2 As MySqlDataReader
            Dim lotno As String
            Dim t_vat As Decimal
            Dim vatt As Decimal
            Dim chno As String
            Dim vatp As Decimal
            Dim area As Decimal
            Dim rtbr As Decimal
            Dim rtar As Decimal
            Dim voss As String
            Dim sqlmll As String
            Dim vts As Decimal
            Dim typess As String
            found2 = False
            Dim orno As Decimal
            ' Distinct bill numbers for this date; each one becomes a single ledger row.
            If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                sql = "select distinct(chno) from purchasematerial where dat= @dat and name= @nam and chno= @bilno"
            ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
                sql = "select distinct(chno) from purchasematerial where dat= @dat and chno= @bilno"
            ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
                sql = "select distinct(chno) from purchasematerial where dat= @dat and name= @nam"

            End If

            cmdis = New MySqlCommand(sql, con)
            cmdis.Parameters.AddWithValue("@dat", lap.Item(qq))
            cmdis.Parameters.AddWithValue("@nam", cmbnam.Text)
            cmdis.Parameters.AddWithValue("@bilno", cmbbilno.Text)
            rdr = cmdis.ExecuteReader()
            Try
            Do While rdr.Read
                lotno = ""

                ' These totals are reset per bill, so vatp and vts hold only the current bill's
                ' lines.
                cmdno = 0
                abc = 0
                vatt = 0
                vatp = 0
                vts = 0

                area = 0


                lotno = rdr.GetString(0)
                ' con2 is opened per bill and must be closed before the next bill. The success
                ' path closes it after the line loop, the failure path in the Catch.
                con2.Open()


                '**qty and rate rtr.vat
                If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                    ' With a bill number and a name, or with a name only, the query text is the
                    ' same; @chno is bound to the current bill in both cases.
                    sqlmll = "select quantity,rate,vat,lotno,type,orderno from purchasematerial where dat= @dat and chno= @chno and name= @nam"
                ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
                    sqlmll = "select quantity,rate,vat,lotno,type,orderno from purchasematerial where dat= @dat and chno= @chno"
                ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
                    sqlmll = "select quantity,rate,vat,lotno,type,orderno from purchasematerial where dat= @dat and chno= @chno and name= @nam"

                End If

                Dim cmdsuper As MySqlCommand
                cmdsuper = New MySqlCommand(sqlmll, con2)
                cmdsuper.Parameters.AddWithValue("@dat", lap.Item(qq))
                cmdsuper.Parameters.AddWithValue("@chno", rdr.GetString(0))
                cmdsuper.Parameters.AddWithValue("@nam", cmbnam.Text)

                Dim ddr23 As MySqlDataReader
                ddr23 = cmdsuper.ExecuteReader()
                vatp = 0
                Dim nof As Integer = 0

                Try
                    Do While ddr23.Read
                        ' lotno is overwritten by each line's lot number, so the row label later
                        ' shows the lot of the last line read.
                        lotno = ddr23.GetString(3)
                        typess = ddr23.GetValue(4)
                        nof = ddr23.GetValue(1)
                        If lotno <> "" Then
                            ' cAREA is zeroed first, so the value read after calculateArea is
                            ' whatever that call leaves in the shared field.
                            cAREA = 0
                            '*****UNITS
                            Dim unitc As String = ""

                            If typess = "Feet" Then
                                unitc = "Feet"
                            ElseIf typess = "Meter" Then
                                unitc = "Meter"
                            ElseIf typess = "Yard" Then
                                unitc = "Yard"

                            ElseIf typess = "Inch" Then
                                unitc = "Inch"

                            Else

                                ' Any type other than the four listed is measured in Feet.
                                unitc = "Feet"
                            End If
                            rtar = 0
                            rtbr = 0

                            Try
                                calculateArea(lotno, unitc)
                                ' Format rounds the area to four places as text, which is
                                ' converted back to Decimal. If calculateArea throws, the error is
                                ' passed on.
                                rtbr = Format(cAREA, "0.0000")

                            Catch
                                Throw
                            End Try
                            rtar = rtbr * nof

                        Else
                            ' A line without a lot number uses an area factor of 1, so its amount
                            ' is simply quantity times rate, less orno.
                            cAREA = 1
                            rtbr = cAREA
                            rtar = 0

                        End If
                        Try
                            ' orderno is read as text and converted to Decimal. A null or
                            ' non-numeric value throws, and the Catch then uses 0.
                            orno = ddr23.GetString(5)

                        Catch
                            orno = 0

                        End Try


                        ' Worked example: quantity 10, rate 5, area 2.5 and orno 0 give 125. With
                        ' vat 5, the tax is 125 × 5 / 100 = 6.25.
                        abc = (LineValue(ddr23.GetValue(0)) * LineValue(ddr23.GetValue(1)) * rtbr) - orno

                        ' Format returns text, which is converted back to Decimal, so the value is
                        ' rounded to two places; for example, 12.3456 becomes 12.35.
                        abc = Format(abc, "0.00")


                        vatt = (abc * LineValue(ddr23.GetValue(2))) / 100
                        vatt = Format(vatt, "0.00")


                        ' The rounded line amounts and taxes are summed into the bill totals, so
                        ' the bill total equals the sum of the rounded lines.
                        vatp = vatp + Format(abc, "0.00")
                        vts = vts + Format(vatt, "0.00")


                    Loop
                    ' If a line fails, the error is passed on and no partial bill amount or tax
                    ' is shown.
                    con2.Close()
                    ddr23.Close()


                Catch ex As Exception
                    con2.Close()
                    ddr23.Close()
                    Throw
                End Try
                ' A second reader on con3 fetches a full purchasematerial row for this bill so
                ' that columns 4 and 5 can label the ledger row.
                con3.Open()
                If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                    s = "select * from purchasematerial where dat= @dat and chno= @chno and name= @nam"
                ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
                    s = "select * from purchasematerial where dat= @dat and chno= @chno"
                ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
                    s = "select * from purchasematerial where dat= @dat and chno= @chno and name= @nam"

                End If


                cmdsuper = New MySqlCommand(s, con3)
                cmdsuper.Parameters.AddWithValue("@dat", lap.Item(qq))
                cmdsuper.Parameters.AddWithValue("@chno", rdr.GetString(0))
                cmdsuper.Parameters.AddWithValue("@nam", cmbnam.Text)
                Dim ddr2 As MySqlDataReader
                ddr2 = cmdsuper.ExecuteReader
                Try
                    ' Only the first matching row is used. Any error while filling the row goes to
                    ' the empty Catch, and the Finally still closes ddr2 and con3.
                    ddr2.Read()
                    found2 = True
                    If cmdno = 0 Then
                        ListView1.Items.Add(lap.Item(qq))
                        ' The description joins purchasematerial columns 4 and 5 with the last lot
                        ' number seen for this bill.
                        ListView1.Items(pc).SubItems.Add(ddr2.GetValue(4) & " / " & ddr2.GetValue(5) & " / " & lotno)
                        ListView1.Items(pc).SubItems.Add(rdr.GetString(0))

                    Else
                        ListView1.Items.Add("-")
                        ListView1.Items(pc).SubItems.Add("-")
                        ListView1.Items(pc).SubItems.Add("-")
                    End If

                    ListView1.Items(pc).SubItems.Add(vatp)

                    ListView1.Items(pc).SubItems.Add("0")
                    Dim retar As Decimal = 0

                    Dim tot3 As Decimal = 0

                    ListView1.Items(pc).SubItems.Add(vts)
                    ' retar is always 0 here, so a bill's total is its amount plus tax; 125 + 6.25
                    ' gives 131.25.
                    tot3 = vatp + vts - retar


                    oda = oda + tot3
                    If cmdno = 0 Then
                        ListView1.Items(pc).SubItems.Add(tot3)

                        ' The balance is written twice, matching the two balance columns of the
                        ' opening row.
                        ListView1.Items(pc).SubItems.Add(oda)
                        ListView1.Items(pc).SubItems.Add(oda)

                    Else
                        ListView1.Items(pc).SubItems.Add(0)

                        ListView1.Items(pc).SubItems.Add(0 - retar)

                        ListView1.Items(pc).SubItems.Add(oda)
                    End If


                    pc = pc + 1
                    ' cmdno counts rows written for the current bill and is reset to 0 for each
                    ' bill read from rdr.
                    cmdno = cmdno + 1

                Catch
                Finally
                    ddr2.Close()
                    con3.Close()
                End Try
            Loop
            Finally
                ' Runs however the bill loop ends, closing rdr and any of con2 or con3 still left
                ' open after an error.
                rdr.Close()
                If con2.State <> System.Data.ConnectionState.Closed Then con2.Close()
                If con3.State <> System.Data.ConnectionState.Closed Then con3.Close()
            End Try

            ' Payments for this date are grouped by ddno, and each group is summed on con4 while
            ' ddr11 keeps con2 busy.
            con2.Open()

            If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                sql = "select distinct(ddno) from payments where dat= @dat and processof='Purchase Item' and id= @nam and slipno = @bilno"
            ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
                sql = "select distinct(ddno) from payments where dat= @dat and processof='Purchase Item' and slipno= @bilno"
            ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
                sql = "select distinct(ddno) from payments where dat= @dat and processof='Purchase Item' and id= @nam"

            End If
            Dim cmdsuper1 As MySqlCommand
            cmdsuper1 = New MySqlCommand(sql, con2)
            cmdsuper1.Parameters.AddWithValue("@dat", lap.Item(qq))
            cmdsuper1.Parameters.AddWithValue("@nam", cmbnam.Text)
            cmdsuper1.Parameters.AddWithValue("@bilno", cmbbilno.Text)
            Dim ddr11 As MySqlDataReader
            ddr11 = cmdsuper1.ExecuteReader
            Do While ddr11.Read
                Dim lnote As String
                Dim gen As Decimal = 0
                con4.Open()
                If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                    st = "select amount,ddno,remarks from payments where dat= @dat and processof='Purchase Item' and id= @nam and ddno = @ddno and slipno = @bilno"
                ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
                    st = "select amount,ddno,remarks from payments where dat= @dat and processof='Purchase Item' and slipno= @bilno and ddno = @ddno"
                ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
                    st = "select amount,ddno,remarks from payments where dat= @dat and processof='Purchase Item' and id= @nam and ddno = @ddno"

                End If


                Dim cmdsu As MySqlCommand
                cmdsu = New MySqlCommand(st, con4)
                cmdsu.Parameters.AddWithValue("@dat", lap.Item(qq))
                cmdsu.Parameters.AddWithValue("@nam", cmbnam.Text)
                cmdsu.Parameters.AddWithValue("@bilno", cmbbilno.Text)
                cmdsu.Parameters.AddWithValue("@ddno", ddr11.GetString(0))
                Dim ddrt As MySqlDataReader
                ddrt = cmdsu.ExecuteReader
                Try
                    Do While ddrt.Read
                        ' gen sums every payment amount with this ddno. lnote takes column 1 of
                        ' the last row, which is the ddno itself.
                        gen = gen + ddrt.GetValue(0)
                        lnote = ddrt.GetValue(1)
                    Loop
                    ddrt.Close()
                    con4.Close()
                Catch
                    ddrt.Close()
                    con4.Close()
                End Try

                Dim prs As String = "Purchase Item"
                ' A payment group whose amounts sum to zero produces no row.
                If gen <> 0 Then
                    ListView1.Items.Add(lap.Item(qq))
                    ListView1.Items(pc).SubItems.Add("Pay Aganst  " & prs)
                    ListView1.Items(pc).SubItems.Add(lnote)
                    ListView1.Items(pc).SubItems.Add("0")
                    ListView1.Items(pc).SubItems.Add(gen)
                    ListView1.Items(pc).SubItems.Add("0")
                    ListView1.Items(pc).SubItems.Add("0")

                    ListView1.Items(pc).BackColor = Color.LightGreen

                    ' Payments lower the balance; a balance of 131.25 after a payment group of 100
                    ' shows 31.25.
                    oda = oda - gen

                    ListView1.Items(pc).SubItems.Add(oda)
                    pc = pc + 1


                End If
            Loop
            ' con2 is reopened for the next date at the top of this loop, so it has to be closed
            ' here first.
            con2.Close()
            ddr11.Close()
            '*******************end of pay agnst
        Next
    End Sub

End Class
