' Builds a sale-item ledger in ListView1 for the party chosen in cmbnam. It shows an
' opening-balance row, then for each date one charge row per finiss record and one green row per
' payment reference, each with a running balance, and finally a Total row. Dates are gathered from
' finiss and from 'Sale Item' payments and merged without duplicates. They are kept to the
' Datfrom–Datto window through CheckGreaterMonth unless a bill number is chosen in cmbbilno, and
' ordered by a bubble sort that uses the same function. The outer reader stays open on con while
' nested queries run on con3, con2 and con4, since a MySqlConnection allows only one open data
' reader at a time.
Imports MySql.Data.MySqlClient
Partial Public Class Payment_summery2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Sub load_datapur()
        ' Rows are addressed by the index p, which starts at 0, so the list must be empty before
        ' the opening row is added at index 0.
        ListView1.Items.Clear()
        Dim pay As Decimal
        Dim cmd, cmd2, cmd3, cmd4 As MySqlCommand
        Dim a As List(Of String) = New List(Of String)()
        Dim tot_qty As Decimal
        Dim rd As MySqlDataReader
        Dim k As Integer = 0
        Dim sql As String
        Dim sql1 As String
        Dim sql2 As String
        Dim m As Decimal
        Dim bal As Decimal = 0
        Dim msg As String = ""
        Dim DAT As String
        ' flag is declared as a String but holds False or True, and it is tested against True
        ' below; it records whether any netbal row fell inside the date window.
        Dim flag As String = False
        Dim prv_bal As Decimal
        Dim tot_dr As Decimal = 0
        Dim tot_cr As Decimal = 0
        Dim totpur As String
        Dim b, tot_bal, pribal, knot, gtot, totbal, totcr As Decimal
        Dim p As Integer = 0
        Dim l As Integer
        ' The opening balance comes from netbal. When several rows pass the window check, the last
        ' one read supplies both the date and prv_bal. When none pass, prv_bal stays 0.
        sql = "select * from netbal where id= @id and remark2 ='Sale Item'"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        rd = cmd.ExecuteReader
        Try
            While rd.Read
                ' A row counts when CheckGreaterMonth accepts both (Datfrom, row date) and (row
                ' date, Datto). And does not short-circuit, so both calls always run.
                If CheckGreaterMonth(Datfrom.Text, rd.GetValue(1)) And CheckGreaterMonth(rd.GetValue(1), Datto.Text) Then
                    msg = rd.GetString(1)
                    prv_bal = rd.GetValue(2)
                    flag = True
                End If
            End While
            rd.Close()
        Catch ex As Exception
            rd.Close()
            ' A failure here is rethrown, unlike the date queries below, which swallow errors and
            ' carry on with whatever dates were collected.
            Throw
        End Try
        ' With no netbal match, the opening row is dated with the start of the window instead.
        If flag = True Then
            msg = msg
        Else
            msg = Datfrom.Text
        End If
        ' The opening row fills the same columns as charge rows: amount, surcharge, total, paid
        ' and balance. prv_bal goes in amount, total and balance, and the surcharge and paid
        ' columns are zero.
        ListView1.Items.Add(msg)
        ListView1.Items.Item(p).SubItems.Add("Opening Balance")
        ListView1.Items(p).SubItems.Add("Opn.Bal.")
        ListView1.Items(p).SubItems.Add(prv_bal)
        ListView1.Items(p).SubItems.Add("0.00")
        ListView1.Items(p).SubItems.Add("0.00")
        ListView1.Items(p).SubItems.Add(prv_bal)
        ListView1.Items(p).SubItems.Add(prv_bal)
        p = p + 1
        ' bal is the running balance. Each charge row adds to it and each payment row subtracts
        ' from it.
        bal = bal + prv_bal
        ' With a bill number the dates are limited by gpno and the window check is skipped.
        ' Without one, every date for the party is read and then filtered by Datfrom/Datto.
        If cmbbilno.Text <> "" Then
            sql = "select distinct(dat) from finiss where id= @id and gpno = @billno"
        Else
            sql = "select distinct(dat) from finiss where id= @id"
        End If
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        cmd.Parameters.AddWithValue("@billno", cmbbilno.Text)
        rd = cmd.ExecuteReader
        Try
            While rd.Read
                If cmbbilno.Text <> "" Then
                Else
                    If CheckGreaterMonth(Datfrom.Text, rd.GetValue(0)) And CheckGreaterMonth(rd.GetValue(0), Datto.Text) Then
                    Else
                        Continue While
                    End If
                End If
                ' The dates are kept as strings exactly as the reader returns them, and later
                ' queries match on those same strings.
                a.Add(rd.GetString(0))
            End While
            rd.Close()
        Catch ex As Exception
            rd.Close()
        End Try
        ' Payment dates use slipno as the bill number. They are merged into a so that days with
        ' only payments still get their own section.
        If cmbbilno.Text <> "" Then
            sql = "select distinct(dat) from payments where processof='Sale Item'and id= @id and slipno = @billno"
        Else
            sql = "select distinct(dat) from payments where processof='Sale Item'and id= @id"
        End If
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        cmd.Parameters.AddWithValue("@billno", cmbbilno.Text)
        rd = cmd.ExecuteReader
        Try
            While rd.Read
                If cmbbilno.Text <> "" Then
                Else
                    If CheckGreaterMonth(Datfrom.Text, rd.GetValue(0)) And CheckGreaterMonth(rd.GetValue(0), Datto.Text) Then
                    Else
                        Continue While
                    End If
                End If
                ' A linear search keeps a free of duplicates, so a day with both finiss and
                ' payment records is processed once.
                Dim TEMP As Boolean = False
                For k = 0 To a.Count - 1
                    If rd.GetString(0) = a.Item(k) Then
                        TEMP = True
                        Exit For
                    End If
                Next
                If TEMP = False Then
                    a.Add(rd.GetString(0))
                End If
            End While
            rd.Close()
        Catch ex As Exception
            rd.Close()
        End Try
        tot_qty = 0
        totcr = 0
        tot_cr = 0
        tot_dr = 0
        ' This is a bubble sort. Each pass swaps an adjacent pair when CheckGreaterMonth(a(j-1),
        ' a(j)) is False, and pass i stops at count-i because the tail is already settled. With
        ' zero or one date the loops do not run.
        For i = 1 To a.Count - 1
            For j = 1 To (a.Count - i)
                If (CheckGreaterMonth(a(j - 1), a(j))) Then
                Else
                    Dim tempid As String
                    tempid = a(j)
                    a(j) = a(j - 1)
                    a(j - 1) = tempid
                End If
            Next
        Next
        Dim rw As Boolean = False
        l = 0
        For i = 0 To a.Count - 1
            ' rw is reset to False here and inside each row, and nothing sets it True, so the
            ' payment block below runs for every date.
            rw = False
            Dim pbill As Decimal = 0
            cmd3 = New MySqlCommand
            gtot = 0
            pribal = 0
            knot = 0
            totbal = 0
            Dim Qty As Decimal = 0
            Dim spress As Decimal = 0
            totpur = ""
            b = 0
            pay = 0
            ' The filter follows which of party and bill number are given. Every variant binds all
            ' three parameters, including unused ones.
            If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                sql1 = "select * from finiss where dat=@dat and id= @id and gpno = @billno"
            ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
                sql1 = "select * from finiss where dat=@dat and gpno = @billno"
            ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
                sql1 = "select * from finiss where dat=@dat and id= @id"
            End If
            cmd = New MySqlCommand(sql1, con)
            cmd.Parameters.AddWithValue("@dat", a(i))
            cmd.Parameters.AddWithValue("@id", cmbnam.Text)
            cmd.Parameters.AddWithValue("@billno", cmbbilno.Text)
            rd = cmd.ExecuteReader
            Try
                While rd.Read
                    Try
                    totpur = rd.GetValue(2)
                    If cmbbilno.Text <> "" Then
                    Else
                        ' The per-row window check is repeated here because this query selects by
                        ' exact date only.
                        If CheckGreaterMonth(Datfrom.Text, rd.GetValue(0)) And CheckGreaterMonth(rd.GetValue(0), Datto.Text) Then
                        Else
                            Continue While
                        End If
                    End If

                    pay = 0
                    rw = False
                    ' Column 9 is the rate. It is shown in the description and multiplied into the
                    ' amount.
                    pay = rd.GetValue(9)
                    Dim ddate12, bquantm, bqtydd, desc12 As String

                    Dim val4 As String
                    ddate12 = ""
                    bquantm = ""
                    bqtydd = ""
                    desc12 = ""
                    Dim sspress As Decimal = 0
                    Try
                        ddate12 = Convert.ToString(rd.GetValue(5))
                        bquantm = Convert.ToString(rd.GetValue(6))
                        bqtydd = Convert.ToString(rd.GetValue(8))
                        desc12 = Convert.ToString(rd.GetValue(1))
                        ListView1.Items.Add(rd.GetString(0))
                        ' The description sub-item joins columns 5 and 6 with the rate, separated
                        ' by slashes.
                        ListView1.Items(p).SubItems.Add(ddate12 & "/" & bquantm & "/" & pay)
                        ListView1.Items(p).SubItems.Add(desc12)
                    Catch ex As Exception

                    End Try
                    Try
                        ' If quantity or percentage cannot be read, both fall back to 0. A zero
                        ' quantity makes the row's amount equal to minus AMT11.
                        Qty = rd.GetValue(10)
                        sspress = rd.GetValue(4)

                    Catch ex As Exception
                        Qty = "0"
                        sspress = "0"
                    End Try
                    Dim AMT11 As Decimal
                    Try
                        ' Column 15 is a flat deduction subtracted from the gross amount. Column
                        ' 14 holds the unit name.
                        AMT11 = rd.GetValue(15)

                    Catch ex As Exception
                        AMT11 = "0"
                    End Try
                    Dim units As String = ""
                    Try
                        units = rd.GetValue(14)
                    Catch ex As Exception
                        units = ""
                    End Try
                    Try
                        val4 = rd.GetValue(8)
                    Catch ex As Exception
                        val4 = ""
                    End Try

                    ' cAREA is a class-level field. calculateArea is called with the column 8 text
                    ' and the unit, and the result is read back from cAREA.
                    cAREA = 0
                    Dim cunit As String = ""
                    If units = "Feet" Then
                        cunit = "Feet"
                    ElseIf units = "Meter" Then
                        cunit = "Meter"
                    ElseIf units = "Yard" Then
                        cunit = "Yard"
                    ElseIf units = "Inch" Then
                        cunit = "Inch"
                    Else
                    End If
                    Dim AMT1 As Decimal
                    Dim AREA As Decimal

                    ' Only Meter, Feet and Yard get an area computed. Inch and any other or empty
                    ' unit fall through to an area of 1.
                    If cunit = "Meter" Or cunit = "Feet" Or cunit = "Yard" Then
                        AREA = 0
                        Try
                            calculateArea(val4, cunit)
                            AREA = Format(cAREA, "0.0000")
                        Catch ex As Exception

                        End Try
                    Else
                        cAREA = 1
                        AREA = cAREA
                    End If
                    ' An area of 1 or less, including 0 after a failed calculation, is treated as
                    ' 1, so the amount never drops below Qty times rate.
                    If AREA > 1 Then
                        AREA = Format(AREA, "0.000")
                    Else
                        AREA = 1
                    End If
                    Try
                        ' For example, with area 1, Qty 10, rate 50 and deduction 20, b = 1×10×50
                        ' − 20 = 480. At 5 percent in column 4, spress = 480×5/100 = 24.
                        b = Format((AREA * Qty * pay) - (AMT11), "0.00")
                        spress = Format(((((AREA * Qty * pay) - (AMT11)) * (sspress)) / 100), "0.00")
                        ListView1.Items(p).SubItems.Add(b)
                        ' Tot_pcs is a class-level total that grows by the rate of every charge
                        ' row. It is not reset in this method.
                        Tot_pcs = Tot_pcs + pay

                        Qty = "0"
                        sspress = "0"
                    Catch ex As Exception
                        ListView1.Items(p).SubItems.Add("0")
                    End Try

                    Dim knot_pay As Decimal = 0
                    Dim tot_pay As Decimal = 0
                    Dim bal1 As Decimal
                    ' con3 is opened fresh for each charge row and closed both in the Finally
                    ' block and in the outer handlers, because con is still busy with rd.
                    con3.Open()
                    If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                        sql2 = "select amount from payments where dat=@dat  and processof='Sale Item'and id= @id and slipno = @billno"
                    ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
                        sql2 = "select amount from payments where dat=@dat  and processof='Sale Item' and slipno = @billno"
                    ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
                        sql2 = "select amount from payments where dat=@dat  and processof='Sale Item'and id= @id"
                    End If
                    cmd2 = New MySqlCommand(sql2, con3)
                    cmd2.Parameters.AddWithValue("@dat", a(i))
                    cmd2.Parameters.AddWithValue("@id", cmbnam.Text)
                    cmd2.Parameters.AddWithValue("@billno", cmbbilno.Text)
                    Dim rd3 As MySqlDataReader = cmd2.ExecuteReader
                    tot_pay = b - knot_pay - gtot + spress
                    ' The second assignment sets tot_pay. gtot is reset to 0 for each date, so
                    ' tot_pay is b + spress, which is 480 + 24 = 504 in the example above, and
                    ' that amount is added to bal.
                    tot_pay = b - gtot + spress
                    bal = bal + tot_pay
                    bal1 = spress
                    ListView1.Items(p).SubItems.Add(spress)
                    ListView1.Items(p).SubItems.Add(tot_pay)
                    Try

                        While rd3.Read
                        End While
                        rd3.Close()
                        con3.Close()
                        ListView1.Items(p).SubItems.Add(gtot)
                    Catch ex As Exception
                        ListView1.Items(p).SubItems.Add("0")
                    Finally
                        rd3.Close()
                        con3.Close()
                    End Try
                    ' The balance column shows bal after this row's total is added.
                    ListView1.Items(p).SubItems.Add(bal)
                    ' tot_dr sums the amounts, tot_cr the surcharges, and tot_qty both together.
                    ' These feed the Total row.
                    tot_qty = tot_qty + (b + spress)
                    tot_cr = tot_cr + spress
                    tot_dr = tot_dr + b
                    p = p + 1
                    l = l + 1
                    Catch ex As Exception
                        con3.Close()
                        ' After a failure partway through a row, p is resynced to the item count
                        ' so the next row's sub-items land on the new item rather than a
                        ' half-filled one.
                        p = ListView1.Items.Count
                    End Try
                End While
                rd.Close()
            Catch ex As Exception
                con3.Close()
                rd.Close()
            End Try
            If rw = False Then
                ' Payments for the date are grouped by ddno. For each reference, the amounts are
                ' summed on con4 while rd2 holds con2.
                con2.Open()
                Try
                If cmbbilno.Text <> "" Then
                    sql = "select distinct(ddno) from payments where dat=@dat and processof='Sale Item'and id= @id and slipno = @billno"
                Else
                    ' This query always filters by party id, even when only a bill number was
                    ' chosen.
                    sql = "select distinct(ddno) from payments where dat=@dat and processof='Sale Item'and id= @id"
                End If
                cmd = New MySqlCommand(sql, con2)
                cmd.Parameters.AddWithValue("@dat", a(i))
                cmd.Parameters.AddWithValue("@id", cmbnam.Text)
                cmd.Parameters.AddWithValue("@billno", cmbbilno.Text)
                Dim rd2 As MySqlDataReader = cmd.ExecuteReader
                While rd2.Read
                    Dim bot As Decimal = 0
                    con4.Open()
                    If cmbbilno.Text <> "" Then
                        sql2 = "select amount,ddno,remarks from payments where dat=@dat and processof='Sale Item'and id= @id and ddno =@ddno and slipno = @billno"
                    Else
                        sql2 = "select amount,ddno,remarks from payments where dat=@dat and processof='Sale Item'and id= @id and ddno =@ddno"
                    End If
                    cmd2 = New MySqlCommand(sql2, con4)
                    cmd2.Parameters.AddWithValue("@dat", a(i))
                    cmd2.Parameters.AddWithValue("@id", cmbnam.Text)
                    cmd2.Parameters.AddWithValue("@ddno", rd2.GetString(0))
                    cmd2.Parameters.AddWithValue("@billno", cmbbilno.Text)
                    Dim rd3 As MySqlDataReader = cmd2.ExecuteReader
                    Dim namee As String
                    Dim billh As String
                    Try
                        While rd3.Read
                            ' bot accumulates every amount for the reference. namee and billh keep
                            ' the last row's ddno and remarks, which label the row.
                            bot = bot + rd3.GetValue(0)
                            namee = rd3.GetValue(1)
                            billh = Convert.ToString(rd3.GetValue(2))
                        End While

                        rd3.Close()
                    Catch ex As Exception
                        rd3.Close()
                        con4.Close()
                    End Try
                    con4.Close()
                    totcr = totcr + bot
                    ' A reference totalling 0 adds no row, and its zero total leaves totcr
                    ' unchanged.
                    If bot = 0 Then
                    Else
                        ListView1.Items.Add(a(i))
                        ListView1.Items(p).SubItems.Add("Pyt.Aganst Sale  " + billh)
                        ListView1.Items(p).SubItems.Add(namee)
                        ListView1.Items(p).SubItems.Add("0")
                        ListView1.Items(p).SubItems.Add("0")
                        ListView1.Items(p).SubItems.Add("0")
                        ListView1.Items(p).SubItems.Add(bot)
                        ' Payment rows are tinted green and put bot in the paid column, with zeros
                        ' for amount, surcharge and total.
                        ListView1.Items(p).BackColor = Color.LightGreen
                        ' A payment lowers the running balance. For example, 504 owed followed by
                        ' a payment of 300 leaves 204.
                        bal = bal - bot
                        ListView1.Items(p).SubItems.Add(bal)
                        p = p + 1
                    End If
                End While
                rd2.Close()
                con2.Close()
                Finally
                    con4.Close()
                    con2.Close()
                End Try
            End If
        Next
        ' p now equals the item count, so the Total row is written at index p.
        ListView1.Items.Add("Total")
        ListView1.Items(p).SubItems.Add("---")
        ListView1.Items(p).SubItems.Add("---")
        ListView1.Items(p).SubItems.Add(Format(tot_dr, "0.00"))
        ListView1.Items(p).SubItems.Add(Format(tot_cr, "0.00"))
        ListView1.Items(p).SubItems.Add(Format(tot_qty, "0.00"))
        ListView1.Items(p).SubItems.Add(Format(totcr, "0.00"))
        ' The closing figure is charges plus surcharges minus payments. It leaves out prv_bal, so
        ' it differs from the last running balance by the opening amount.
        ListView1.Items(p).SubItems.Add(Format(tot_qty - totcr, "0.00"))
    End Sub

End Class
