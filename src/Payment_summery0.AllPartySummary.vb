' Builds party-wise account summaries in ListView1 for the period between Datfrom and Datto.
' load_saldatall covers weaving receipts and load_datallpur covers carpet purchases. Each first
' collects party ids, either filtered by cmbtype or not. For each id it takes the opening balance
' from netbal, values the goods as area × rate × count, adds up payments, and writes one row with
' the running balance, then a Total row at the end. con is used without being opened here, so it
' must already be open. Nested queries run on con1 and con3, which are opened and closed around
' each use because a MySQL connection can serve only one open data reader at a time.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components
Partial Public Class Payment_summery0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled from scratch by both subs; columns are rebuilt on every call.
    ''' </summary>
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    ''' <summary>
    ''' The Text of Datfrom and Datto is passed to CheckGreaterMonth as the two bounds of every date
    ''' filter.
    ''' </summary>
    Friend WithEvents Datto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Datfrom As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' An empty Text means all parties; otherwise load_saldatall matches it against
    ''' contractor.contractor and load_datallpur against contractor.type.
    ''' </summary>
    Friend WithEvents cmbtype As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Lists each weaving party with received goods in the period: value, penalty, opening balance,
    ''' payments, incentive and balance, followed by a Total row.
    ''' </summary>
    Sub load_saldatall()
        ListView1.Items.Clear()
        ' ListView.Clear removes the columns as well as the items, so the headers added below
        ' never pile up on repeated calls.
        ListView1.Clear()
        ListView1.Columns.Add("sno", 60)
        ListView1.Columns.Add("name", 300)
        ListView1.Columns.Add("Weav.Amt.", 100)
        ListView1.Columns.Add("Penality", 100)
        ListView1.Columns.Add("Opn.Bal.", 100)
        ListView1.Columns.Add("Advance", 100)
        ListView1.Columns.Add("Incentive", 100)
        ListView1.Columns.Add("Balance", 120)

        Dim qry3, qry, qry1, qry2 As String
        Dim cmd1, cmd2 As MySqlCommand
        Dim dr, dr1, dr2, dr4, vvvi As MySqlDataReader
        Dim ck As Integer = 0
        Dim idarray As New List(Of String)
        Dim total, total1, total2, total3, total5, tnsp, recoupc, pur, onb, ee1 As Decimal
        Dim pdc0, pob, nptot, pep, eep1, eq01, ep01, recvbal, recvbal0, avrate0 As Decimal
        Dim cntr, cntvar, tqtyt As Integer
        Dim month As String
        Dim co As Integer
        Dim cmbqry As String
        Dim counttor2 As Integer
        ee1 = 0
        month = "" : co = 1
        onb = 0
        Dim ck2 As Integer = 0
        ' tnsp, total1, total2, total3, recvbal0, tqtyt and ee1 accumulate across all parties for
        ' the Total row. pdc0, nptot, pob, recoupc, total5 and onb are per-party values that are
        ' set back to zero at the end of each loop pass.
        pur = 0 : recvbal0 = 0 : tqtyt = 0 : total = 0 : cntvar = 0 : tnsp = 0 : pdc0 = 0 : nptot = 0 : total5 = 0 : recoupc = 0 : total2 = 0 : total1 = 0 : eq01 = 0 : pob = 0 : ep01 = 0
        Dim flage1 As Boolean = False
        Me.Cursor = Cursors.WaitCursor
        Dim i As Integer = 0
        Dim flage2 As Boolean
        If cmbtype.Text <> "" Then
            cmbqry = "select distinct(cid) from contractor where contractor=@contractor order by cid "
            cmd1 = New MySqlCommand(cmbqry, con)
            cmd1.Parameters.AddWithValue("@contractor", cmbtype.Text)
            dr1 = cmd1.ExecuteReader()
            Try
                While dr1.Read

                    ' dr1 still holds con open, so the per-contractor lookup needs its own
                    ' connection, opened and closed on each pass.
                    con1.Open()

                    qry3 = "select distinct(id) from recieved where id=@id order by id "
                    cmd2 = New MySqlCommand(qry3, con1)
                    cmd2.Parameters.AddWithValue("@id", dr1.GetString(0))
                    dr2 = cmd2.ExecuteReader()
                    Try
                        While dr2.Read()
                            idarray.Add(dr2.GetString(0))
                            ' Exit While adds a cid at most once, and only if it has at least one
                            ' recieved row, so contractors with no receipts are left out.
                            Exit While
                        End While
                        dr2.Close()
                        con1.Close()
                    Catch ex As Exception
                        dr2.Close()
                        con1.Close()
                    End Try

                End While
                dr1.Close()
            Catch ex As Exception
                dr1.Close()
            End Try

        Else

            ' With no filter, every id that appears in recieved is summarised.
            qry = "select distinct(id) from recieved order by id "
            cmd1 = New MySqlCommand(qry, con)
            dr = cmd1.ExecuteReader()
            Try
                While dr.Read()
                    idarray.Add(dr.GetString(0))
                End While
                dr.Close()

            Catch ex As Exception
                dr.Close()
            End Try
        End If

        For counttor2 = 0 To idarray.Count - 1
            flage1 = False
            qry = "select * from netbal where id=@id"

            cmd1 = New MySqlCommand(qry, con)
            cmd1.Parameters.AddWithValue("@id", idarray(counttor2))

            dr = cmd1.ExecuteReader()
            While dr.Read()
                ' If several netbal rows fall inside the period, the last one read supplies the
                ' opening balance.
                If CheckGreaterMonth(Datfrom.Text, dr.GetValue(1)) = True And CheckGreaterMonth(dr.GetValue(1), Datto.Text) = True Then
                    onb = dr.GetValue(2)
                End If
            End While
            dr.Close()
            Dim cmd As New MySqlCommand
            flage2 = False
            ' These values restart for each party; flage2 records whether any receipt fell in the
            ' period.
            recvbal = 0 : eep1 = 0 : pep = 0 : cntr = 0 : cntvar = 0
            qry = "select * from recieved where id=@id"
            cmd1 = New MySqlCommand(qry, con)
            cmd1.Parameters.AddWithValue("@id", idarray(counttor2))
            dr = cmd1.ExecuteReader()
            eq01 = 0
            ep01 = 0
            Try
                While dr.Read()
                    ' Column 12 holds the receipt date; rows outside the period add nothing to
                    ' this party.
                    If CheckGreaterMonth(Datfrom.Text, dr.GetValue(12)) = True And CheckGreaterMonth(dr.GetValue(12), Datto.Text) = True Then
                        cntr = 0
                        flage1 = False
                        flage2 = True
                        ' The area used below is read from cAREA after calculateArea runs. Zeroing
                        ' it first means a row with an unknown unit code, or a failed size parse,
                        ' adds no area or value.
                        cAREA = 0

                        Try

                            ' The unit code picks the unit for calculateArea, which reads the size
                            ' text in column 11. Any other code skips calculateArea, and on an
                            ' error the area stays 0.
                            If dr.GetString(13) = "M" Then
                                calculateArea(dr.GetString(11), "Meter")
                            ElseIf dr.GetString(13) = "F" Then
                                calculateArea(dr.GetString(11), "Feet")
                            ElseIf dr.GetString(13) = "Y" Then
                                calculateArea(dr.GetString(11), "Yard")
                            ElseIf dr.GetString(13) = "I" Then
                                calculateArea(dr.GetString(11), "Inch")
                            ElseIf dr.GetString(13) = "P" Then
                                calculateArea(dr.GetString(11), "Piece")
                            End If
                        Catch ex As Exception
                        End Try

                        ' The count and penalty text are converted implicitly. A non-numeric value
                        ' throws to the outer Catch, which skips the rest of this party's rows and
                        ' its list row.
                        cntr = dr.GetString(7)
                        pep = dr.GetString(8)
                        nptot = nptot + pep
                        con1.Open()
                        Dim ptrn As String = ""
                        Dim pdesi As String = ""
                        Dim ppdesi As String = ""
                        Dim pslipno As String = ""
                        ' When several isudetails rows match, the last one read supplies quality
                        ' and design. With no match they stay empty, so the rate lookup below
                        ' finds nothing.
                        qry2 = "select * from isudetails where osno=@osno and wf=@wf and Slipno=@slipno"
                        cmd = New MySqlCommand(qry2, con1)
                        cmd.Parameters.AddWithValue("@osno", dr.GetString(1))
                        cmd.Parameters.AddWithValue("@wf", dr.GetString(4))
                        cmd.Parameters.AddWithValue("@slipno", dr.GetString(2))
                        dr4 = cmd.ExecuteReader
                        Try
                            While dr4.Read()
                                flage1 = True
                                ptrn = dr4.GetString(3)
                                pdesi = dr4.GetString(4)
                                ppdesi = dr4.GetString(5)
                                pslipno = dr.GetString(2)
                            End While
                        Catch ex As Exception
                            dr4.Close()
                        End Try
                        dr4.Close()
                        ' ep01 is zeroed before the rate lookup, so a receipt with no
                        ' isumasterrate row earns no incentive.
                        ep01 = 0
                        qry2 = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"

                        cmd = New MySqlCommand(qry2, con1)
                        cmd.Parameters.AddWithValue("@osno", dr.GetString(1))
                        cmd.Parameters.AddWithValue("@qlty", ptrn)
                        cmd.Parameters.AddWithValue("@design", pdesi)
                        cmd.Parameters.AddWithValue("@slipno", pslipno)
                        Try
                            dr4 = cmd.ExecuteReader
                            While dr4.Read()
                                ' Column 3 holds the weaving rate and column 5 the incentive rate
                                ' per unit of area.
                                eq01 = dr4.GetString(3)
                                ep01 = dr4.GetString(5)
                            End While
                        Catch ex As Exception
                            eq01 = 0
                            ep01 = 0
                        End Try
                        Try
                            ' For example, an area of 6, a rate of 250 and a count of 2 give
                            ' 3000.00 of weaving value; an incentive rate of 10 gives 120.00. Both
                            ' are rounded to two decimals before being added up.
                            eep1 = Format(cAREA * eq01 * cntr, "0.00")
                            pdc0 = pdc0 + eep1
                            ep01 = Format(cAREA * ep01 * cntr, "0.00")
                            pob = pob + ep01

                            tqtyt = tqtyt + cntr
                            ' recvbal0 is the total area over all parties and is later used to
                            ' compute the average rate.
                            recvbal0 = recvbal0 + (cAREA * cntr)

                            dr4.Close()
                            con1.Close()
                        Catch ex As Exception
                            dr4.Close()
                            con1.Close()
                        End Try
                    End If
                End While

                ' Payments are read on con3 because dr still holds con open.
                con3.Open()

                qry1 = "select * from payments where processof='weaving'and id=@id"
                cmd2 = New MySqlCommand(qry1, con3)
                cmd2.Parameters.AddWithValue("@id", idarray(counttor2))
                vvvi = cmd2.ExecuteReader
                pur = 0
                While vvvi.Read()
                    ' Column 0 is the payment date and column 3 the amount; only in-period
                    ' payments are counted.
                    If CheckGreaterMonth(Datfrom.Text, vvvi.GetValue(0)) = True And CheckGreaterMonth(vvvi.GetValue(0), Datto.Text) = True Then
                        pur = pur + vvvi.GetValue(3)
                    End If
                End While

                tnsp = tnsp + pdc0
                recoupc = recoupc + pur
                ' total1 and total2 are added to even when no list row is written for this party,
                ' so the Total row also counts parties that had payments but no receipts.
                total1 = total1 + recoupc
                total2 = total2 + nptot
                total3 = total3 + pob
                ' The balance is value − payments − penalty + incentive + opening balance; for
                ' example 3000 − 1000 − 200 + 120 + 500 = 2420.
                total = pdc0 - recoupc - nptot + pob + onb
                total5 = total5 + total
                vvvi.Close()
                con3.Close()
                ' A row appears only when at least one receipt fell in the period; opening balance
                ' or payments alone do not add one.
                If flage2 = True Then

                    ListView1.Items.Add(co)
                    ' ck2 is the index of the row just added, and co the serial number shown in
                    ' the first column.
                    ListView1.Items(ck2).SubItems.Add(idarray(counttor2))
                    ListView1.Items(ck2).SubItems.Add(pdc0)
                    ListView1.Items(ck2).SubItems.Add(nptot)
                    ListView1.Items(ck2).SubItems.Add(onb)
                    ListView1.Items(ck2).SubItems.Add(recoupc)
                    ListView1.Items(ck2).SubItems.Add(pob)
                    ' total5 was zero before this party, so this column shows only this party's
                    ' balance, while ee1 carries the grand total.
                    ListView1.Items(ck2).SubItems.Add(total5)

                    ck2 = ck2 + 1
                    co = ck2 + 1
                    ee1 = ee1 + total5

                End If

                dr.Close()
            Catch ex As Exception
                con1.Close()
                con3.Close()
                dr.Close()
            End Try
            ' Assigning Nothing to a Decimal sets it to zero, which clears the per-party values
            ' for the next id.
            eep1 = Nothing
            pep = Nothing
            pur = Nothing
            total = Nothing
            onb = Nothing
            pdc0 = Nothing
            total5 = Nothing
            recoupc = Nothing
            nptot = Nothing
            pob = Nothing
            ep01 = Nothing
        Next
        avrate0 = Nothing
        Try
            ' With no area at all, Decimal division by zero throws; the empty Catch leaves the
            ' average rate at 0.
            avrate0 = tnsp / recvbal0
        Catch ex As Exception

        End Try

        ' The rate is formatted to two decimals and converted back to Decimal for the Total row
        ' text.
        avrate0 = Format(avrate0, "0.00")
        ListView1.Items.Add("Total")
        ListView1.Items(ck2).SubItems.Add("  " & tqtyt & " Pcs.  Area " & recvbal0 & " Sq.Mtr. Avg.Rate. " & avrate0)
        ListView1.Items(ck2).SubItems.Add(tnsp)
        ListView1.Items(ck2).SubItems.Add(total2)
        ' Opening balances are not summed, so the Total row shows a placeholder in that column.
        ListView1.Items(ck2).SubItems.Add("---")
        ListView1.Items(ck2).SubItems.Add(total1)
        ListView1.Items(ck2).SubItems.Add(total3)
        ListView1.Items(ck2).SubItems.Add(ee1)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same summary for carpet purchases: parties are taken from contractor, the goods from
    ''' purchase, and the payments come from rows marked Purchase Carpet.
    ''' </summary>
    Sub load_datallpur()
        ListView1.Items.Clear()
        ListView1.Clear()
        ListView1.Columns.Add("sno", 60)
        ListView1.Columns.Add("name", 300)
        ListView1.Columns.Add("Weav.Amt.", 100)
        ListView1.Columns.Add("Penality", 100)
        ListView1.Columns.Add("Opn.Bal.", 100)
        ListView1.Columns.Add("Payment", 100)
        ListView1.Columns.Add("Incentive", 100)
        ListView1.Columns.Add("Balance", 120)

        Dim flageRecF As Boolean
        Dim qry3, qry, qry1 As String
        Dim cmd1, cmd2 As MySqlCommand
        Dim dr, dr1, dr2, vvvi As MySqlDataReader
        Dim ck As Integer = 0
        Dim idarray As New List(Of String)
        Dim total, total2, total3, total4, total5, totaleer, recoupc, pur, onb, ee1 As Decimal
        Dim eep, pd01, nptot, pep, idayy, eep1, ep01, recvbal, recvbal0, avrate0 As Decimal
        Dim cntr, cntvar, tqtyt As Integer
        Dim withoutGray As String
        Dim month As String
        Dim co As Integer
        Dim cmbqry As String
        Dim counttor2 As Integer
        ee1 = 0
        flageRecF = False
        month = "" : co = 1
        onb = 0
        Dim ck2 As Integer = 0
        pur = 0 : recvbal0 = 0 : tqtyt = 0 : total = 0 : counttor2 = 0 : cntvar = 0 : total4 = 0 : eep = 0 : nptot = 0 : total5 = 0 : recoupc = 0 : total2 = 0 : total3 = 0 : eep1 = 0 : pd01 = 0 : ep01 = 0
        Dim flage1 As Boolean = False
        Me.Cursor = Cursors.WaitCursor
        Dim i As Integer = 0

        If cmbtype.Text <> "" Then
            cmbqry = "select distinct(cid) from contractor where type =@type order by cid "
            cmd1 = New MySqlCommand(cmbqry, con)
            cmd1.Parameters.AddWithValue("@type", cmbtype.Text)
            ' dr1 yields the cids of the chosen contractor type.
            dr1 = cmd1.ExecuteReader()
            Try
                While dr1.Read

                    con1.Open()
                    ' This query returns the same cid it is given, so each cid from dr1 is added
                    ' once. A contractor is listed whether or not it has purchases.
                    qry3 = "select distinct(cid) from contractor where cid=@cid order by cid "
                    cmd2 = New MySqlCommand(qry3, con1)
                    cmd2.Parameters.AddWithValue("@cid", dr1.GetString(0))
                    dr2 = cmd2.ExecuteReader()
                    Try
                        While dr2.Read()
                            idarray.Add(dr2.GetString(0))
                            Exit While
                        End While
                        dr2.Close()
                        con1.Close()
                    Catch ex As Exception
                        dr2.Close()
                        con1.Close()
                    End Try

                End While
                dr1.Close()
            Catch ex As Exception
                dr1.Close()
            End Try

        Else

            ' With no filter, every contractor cid is a candidate.
            qry = "select distinct(cid) from contractor order by cid "
            cmd1 = New MySqlCommand(qry, con)
            dr = cmd1.ExecuteReader()
            Try
                While dr.Read()
                    idarray.Add(dr.GetString(0))
                End While
                dr.Close()

            Catch ex As Exception
                dr.Close()
            End Try
        End If

        For counttor2 = 0 To idarray.Count - 1
            flage1 = False
            flageRecF = False

            qry = "select * from netbal where id=@id"

            cmd1 = New MySqlCommand(qry, con)
            cmd1.Parameters.AddWithValue("@id", idarray(counttor2))

            dr = cmd1.ExecuteReader()

            While dr.Read()
                If CheckGreaterMonth(Datfrom.Text, dr.GetValue(1)) = True And CheckGreaterMonth(dr.GetValue(1), Datto.Text) = True Then

                    onb = dr.GetValue(2)
                    ' Here an in-period opening balance alone is enough to give the party a row,
                    ' unlike the weaving summary.
                    flageRecF = True
                End If
            End While
            dr.Close()

            Dim cmd As New MySqlCommand
            withoutGray = ""
            recvbal = 0 : idayy = 0 : pep = 0 : cntr = 0 : cntvar = 0
            ' Purchases are matched on sid, with the contractor cid as the key.
            qry = "select * from purchase where sid=@sid"
            cmd1 = New MySqlCommand(qry, con)
            cmd1.Parameters.AddWithValue("@sid", idarray(counttor2))
            dr = cmd1.ExecuteReader()
            eep1 = 0
            ep01 = 0

            Try
                While dr.Read()
                    withoutGray = dr.GetValue(2)
                    ' Column 2 must convert to a number below 999 for the row to count.
                    ' Non-numeric text throws to the outer Catch and ends this party's processing.
                    If CDbl(withoutGray) < 999 Then
                        If CheckGreaterMonth(Datfrom.Text, dr.GetValue(1)) = True And CheckGreaterMonth(dr.GetValue(1), Datto.Text) = True Then
                            cntr = 0
                            flage1 = False
                            flageRecF = True
                            ' Reset so that an unknown unit code in column 10 gives zero area and
                            ' zero value.
                            cAREA = 0

                            Try

                                If dr.GetString(10) = "M" Then
                                    calculateArea(dr.GetString(7), "Meter")
                                ElseIf dr.GetString(10) = "F" Then
                                    calculateArea(dr.GetString(7), "Feet")
                                ElseIf dr.GetString(10) = "Y" Then
                                    calculateArea(dr.GetString(7), "Yard")
                                ElseIf dr.GetString(10) = "I" Then
                                    calculateArea(dr.GetString(7), "Inch")
                                ElseIf dr.GetString(10) = "P" Then
                                    calculateArea(dr.GetString(7), "Piece")
                                End If
                            Catch ex As Exception
                            End Try

                            ' Each purchase row counts as a single piece, so the value is area ×
                            ' rate.
                            cntr = "1"
                            pep = dr.GetString(11)
                            nptot = nptot + pep
                            Dim ptrn As String = ""
                            Dim pdesi As String = ""
                            Dim ppdesi As String = ""
                            Dim pslipno As String = ""
                            flage1 = True

                            ptrn = dr.GetString(5)
                            pdesi = dr.GetString(6)
                            ppdesi = dr.GetString(8)
                            pslipno = dr.GetString(2)

                            ' Column 9 is the purchase rate. The incentive is fixed at 0, so the
                            ' Incentive column and totaleer stay 0.
                            eep1 = dr.GetString(9)
                            ep01 = "0"

                            Try
                                ' Rounded to whole units; for example, an area of 2.77 at a rate
                                ' of 110 gives 304.7, shown as 305.
                                idayy = Format(cAREA * eep1 * cntr, "0")
                                eep = eep + idayy
                                ep01 = Format(cAREA * ep01 * cntr, "0")
                                pd01 = pd01 + ep01
                                tqtyt = tqtyt + cntr
                                ' The area is summed over all parties for the average rate in the
                                ' Total row.
                                recvbal0 = recvbal0 + (cAREA * cntr)
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                End While

                con3.Open()

                ' Only payments whose processof is exactly Purchase Carpet and whose date is in
                ' the period are added to pur.
                qry1 = "select * from payments where processof='Purchase Carpet'and id=@id"
                cmd2 = New MySqlCommand(qry1, con3)
                cmd2.Parameters.AddWithValue("@id", idarray(counttor2))
                vvvi = cmd2.ExecuteReader
                pur = 0
                While vvvi.Read()
                    If CheckGreaterMonth(Datfrom.Text, vvvi.GetValue(0)) = True And CheckGreaterMonth(vvvi.GetValue(0), Datto.Text) = True Then
                        pur = pur + vvvi.GetValue(3)
                    End If
                End While

                total4 = total4 + eep
                recoupc = recoupc + pur
                ' As in the weaving summary, these totals also grow for parties that end up with
                ' no list row.
                total3 = total3 + recoupc
                total2 = total2 + nptot
                totaleer = totaleer + pd01
                ' Balance = purchase value − payments − penalty + incentive (always 0 here) +
                ' opening balance.
                total = eep - recoupc - nptot + pd01 + onb
                total5 = total5 + total
                vvvi.Close()
                con3.Close()
                ' flageRecF is true if either an opening balance or a purchase fell in the period.
                If flageRecF = True Then

                    ListView1.Items.Add(co)
                    ListView1.Items(ck2).SubItems.Add(idarray(counttor2))
                    ListView1.Items(ck2).SubItems.Add(eep)
                    ListView1.Items(ck2).SubItems.Add(nptot)
                    ListView1.Items(ck2).SubItems.Add(onb)
                    ListView1.Items(ck2).SubItems.Add(recoupc)
                    ListView1.Items(ck2).SubItems.Add(pd01)
                    ListView1.Items(ck2).SubItems.Add(total5)

                    ck2 = ck2 + 1
                    co = ck2 + 1
                    ee1 = ee1 + total5

                End If

                dr.Close()
            Catch ex As Exception
                con3.Close()
                dr.Close()
            End Try
            ' Setting these Decimals to Nothing zeroes them before the next party.
            idayy = Nothing
            pep = Nothing
            pur = Nothing
            total = Nothing
            onb = Nothing
            eep = Nothing
            total5 = Nothing
            recoupc = Nothing
            nptot = Nothing
            pd01 = Nothing
            ep01 = Nothing
        Next
        avrate0 = Nothing
        Try
            ' A zero total area makes this throw; avrate0 then stays 0.
            avrate0 = total4 / recvbal0
        Catch ex As Exception
        End Try

        ' The average rate is shown as a whole number here, unlike the two decimals used in the
        ' weaving summary.
        avrate0 = Format(avrate0, "0")
        ListView1.Items.Add("Total")
        ListView1.Items(ck2).SubItems.Add("  " & tqtyt & " Pcs.  Area " & recvbal0 & " Sq.Mtr. Avg.Rate. " & avrate0)
        ListView1.Items(ck2).SubItems.Add(total4)
        ListView1.Items(ck2).SubItems.Add(total2)
        ' Opening balances are not totalled, so this column shows a placeholder.
        ListView1.Items(ck2).SubItems.Add("---")
        ListView1.Items(ck2).SubItems.Add(total3)
        ListView1.Items(ck2).SubItems.Add(totaleer)
        ListView1.Items(ck2).SubItems.Add(ee1)

        Me.Cursor = Cursors.Default
    End Sub

End Class
