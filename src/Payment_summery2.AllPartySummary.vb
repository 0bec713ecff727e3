' Builds two party-wise balance reports in ListView1, one from woven-carpet receipts and one from
' carpet purchases, both limited to the Datfrom–Datto range and optionally narrowed by cmbtype.
' Each method first collects party ids into list1. For every id it takes an opening balance from
' netbal, totals area-based amounts and deductions from the party's receipt or purchase rows, sums
' payments for the matching process, and adds one row with the balance; a final Total row sums all
' parties. The queries share connections: con must already be open, while con1 and con3 must be
' closed on entry because they are opened and closed around nested reads. Area is read from the
' shared cAREA field, which is reset before each calculateArea call and read after it.
Imports MySql.Data.MySqlClient

Partial Public Class Payment_summery2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    ''' <summary>
    ''' Datto and Datfrom give the ends of the date range; their Text is passed to
    ''' CheckGreaterMonth, Datfrom always as the first argument and Datto always as the second.
    ''' </summary>
    Friend WithEvents Datto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Datfrom As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' An empty cmbtype means every party; otherwise load_saldatall matches it against
    ''' contractor.contractor and load_datallpur against contractor.type.
    ''' </summary>
    Friend WithEvents cmbtype As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Weaving report: each party's amount is area × rate × pieces over its in-range recieved rows,
    ''' less penalties and weaving payments, plus incentive and opening balance.
    ''' </summary>
    Sub load_saldatall()

        Dim net As Decimal
        ListView1.Items.Clear()
        ' Clear also removes the columns, so the headers are rebuilt on every call; this lets the
        ' two reports show different captions in the same ListView.
        ListView1.Clear()
        ListView1.Columns.Add("sno", 60)
        ListView1.Columns.Add("name", 300)
        ListView1.Columns.Add("Weav.Amt.", 100)
        ListView1.Columns.Add("Penality", 100)
        ListView1.Columns.Add("Opn.Bal.", 100)
        ListView1.Columns.Add("Advance", 100)
        ListView1.Columns.Add("Incentive", 100)
        ListView1.Columns.Add("Balance", 120)
        ' netticketarea, ope, tairtima, cnetpayment, ccavlue and namt are per-party values zeroed
        ' after each party; tareaz, tpff, tais, totatincv, cnaqpff, cpx and net run across all
        ' parties and feed the Total row.
        Dim netticketarea As Decimal
        Dim cmd, cmd1 As MySqlCommand
        Dim sno As Integer = 1
        Dim list1 As New List(Of String)
        Dim tareaz As Decimal
        Dim tpff As Decimal
        Dim tais As Decimal
        Dim ope As Decimal
        Dim tairtima As Decimal
        Dim c As Integer
        Dim cotnamt As Decimal
        Dim cnaqpff As Decimal = 0
        Dim cpx As Integer = 0
        Dim ccavlue As Decimal = 0
        Dim namt As Decimal
        Dim assign As Boolean = False
        Dim idd, cslip, clist, c2list As String
        Dim sno1 As Integer
        Dim clistasdsd As MySqlDataReader
        Dim totatincv As Decimal
        Me.Cursor = Cursors.WaitCursor
        If cmbtype.Text <> "" Then
            ' With a filter, only contractor cids that also have at least one recieved row become
            ' report ids.
            c2list = "select distinct(cid) from contractor where contractor=@contractor" + " order by cid "
            cmd = New MySqlCommand(c2list, con)
            cmd.Parameters.AddWithValue("@contractor", cmbtype.Text)
            Dim odcontract As MySqlDataReader = cmd.ExecuteReader
            Dim odcontract1 As MySqlDataReader
            Try
                While odcontract.Read
                    ' The inner query runs on con1 because con is still busy with the open
                    ' odcontract reader; con1 is opened and closed once per contractor row.
                    con1.Open()
                    clist = "select distinct(id) from recieved where id=@id" + " order by id "
                    cmd1 = New MySqlCommand(clist, con1)
                    cmd1.Parameters.AddWithValue("@id", odcontract.GetString(0))
                    odcontract1 = cmd1.ExecuteReader
                    Try
                        While odcontract1.Read
                            list1.Add(odcontract1.GetString(0))
                            ' Leaving after the first row adds each matching id at most once, even
                            ' if recieved holds many rows for it.
                            Exit While
                        End While
                        odcontract1.Close()
                        con1.Close()
                    Catch ex As Exception
                        odcontract1.Close()
                        con1.Close()
                    End Try
                End While
                odcontract.Close()
            Catch ex As Exception
                odcontract.Close()
            End Try
        Else
            ' Without a filter, every distinct id that appears in recieved is reported, whether or
            ' not it is a listed contractor.
            clist = "select distinct(id) from recieved" + " order by id "
            cmd = New MySqlCommand(clist, con)
            clistasdsd = cmd.ExecuteReader
            Try
                While clistasdsd.Read
                    list1.Add(clistasdsd.GetString(0))
                End While
                clistasdsd.Close()
            Catch ex As Exception
                clistasdsd.Close()
            End Try
        End If
        For sno1 = 0 To list1.Count - 1
            assign = False
            cslip = "select * from netbal where id=@id"
            cmd = New MySqlCommand(cslip, con)
            cmd.Parameters.AddWithValue("@id", list1(sno1))
            clistasdsd = cmd.ExecuteReader
            While clistasdsd.Read
                ' VB's And evaluates both CheckGreaterMonth calls. When several netbal rows pass
                ' the range test, the last one read sets the opening balance.
                If CheckGreaterMonth(Datfrom.Text, clistasdsd.GetValue(1)) And CheckGreaterMonth(clistasdsd.GetValue(1), Datto.Text) Then
                    ope = clistasdsd.GetValue(2)
                End If
            End While
            clistasdsd.Close()
            Dim cmd2 As New MySqlCommand
            Dim Assign37 As Boolean = False
            Dim cvalve7 As Decimal = 0
            Dim netticket7 As Decimal = 0
            Dim netbal7 As Decimal = 0
            Dim c7 As Integer = 0
            Dim odid As Integer = 0
            Dim cnetpayment As Decimal
            cslip = "select * from recieved where id=@id"
            cmd = New MySqlCommand(cslip, con)
            cmd.Parameters.AddWithValue("@id", list1(sno1))
            clistasdsd = cmd.ExecuteReader
            Dim cv1 As Decimal = "0"
            Dim cavlue As Decimal = "0"
            Try
                While clistasdsd.Read
                    ' Column 12 holds the row date. Only rows that pass both range checks
                    ' contribute, and Assign37 marks that the party had at least one such row.
                    If CheckGreaterMonth(Datfrom.Text, clistasdsd.GetValue(12)) And CheckGreaterMonth(clistasdsd.GetValue(12), Datto.Text) Then
                        odid = 0
                        assign = False
                        Assign37 = True
                        ' Resetting cAREA keeps a previous row's area from carrying over when the
                        ' unit code matches nothing or calculateArea throws.
                        cAREA = 0
                        Try
                            ' Column 13 is a unit code. If it matches none of these, calculateArea
                            ' is not called and the area stays 0.
                            If clistasdsd.GetString(13) = "M" Then
                                calculateArea(clistasdsd.GetString(11), "Meter")
                            ElseIf clistasdsd.GetString(13) = "F" Then
                                calculateArea(clistasdsd.GetString(11), "Feet")
                            ElseIf clistasdsd.GetString(13) = "Y" Then
                                calculateArea(clistasdsd.GetString(11), "Yard")
                            ElseIf clistasdsd.GetString(13) = "I" Then
                                calculateArea(clistasdsd.GetString(11), "Inch")
                            ElseIf clistasdsd.GetString(13) = "P" Then
                                calculateArea(clistasdsd.GetString(11), "Piece")
                            End If
                        Catch ex As Exception
                        End Try
                        ' Column 7 is the piece count that multiplies every amount below. Column 8
                        ' is summed into cnetpayment, which is shown under the Penality heading.
                        odid = clistasdsd.GetString(7)
                        netbal7 = clistasdsd.GetString(8)
                        cnetpayment = cnetpayment + netbal7
                        con1.Open()
                        Dim od2cslip As String
                        Dim od2qty As String
                        Dim od2des As String
                        Dim sqlcmd7 As String
                        Dim cmd17 As String
                        Dim odd As MySqlDataReader
                        od2cslip = ""
                        od2qty = ""
                        od2des = ""
                        idd = ""
                        ' Looks up the issue details matching this row's osno, wf and slip number;
                        ' if several rows match, the last one read supplies the quality and design
                        ' used for the rate lookup.
                        cmd17 = "select * from isudetails where osno=@osno and wf=@wf and Slipno=@slipno"
                        cmd2 = New MySqlCommand(cmd17, con1)
                        cmd2.Parameters.AddWithValue("@osno", clistasdsd.GetString(1))
                        cmd2.Parameters.AddWithValue("@wf", clistasdsd.GetString(4))
                        cmd2.Parameters.AddWithValue("@slipno", clistasdsd.GetString(2))
                        odd = cmd2.ExecuteReader
                        Try
                            While odd.Read
                                assign = True
                                od2cslip = odd.GetString(3)
                                od2qty = odd.GetString(4)
                                od2des = odd.GetString(5)
                                idd = clistasdsd.GetString(2)
                            End While
                        Catch ex As Exception
                            odd.Close()
                        End Try
                        odd.Close()
                        cavlue = "0"
                        ' Rate row for the quality and design just found: column 3 is the weaving
                        ' rate (cv1) and column 5 the incentive rate (cavlue).
                        sqlcmd7 = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
                        cmd2 = New MySqlCommand(sqlcmd7, con1)
                        cmd2.Parameters.AddWithValue("@osno", clistasdsd.GetString(1))
                        cmd2.Parameters.AddWithValue("@qlty", od2cslip)
                        cmd2.Parameters.AddWithValue("@design", od2qty)
                        cmd2.Parameters.AddWithValue("@slipno", idd)
                        Try
                            odd = cmd2.ExecuteReader
                            While odd.Read
                                cv1 = odd.GetString(3)
                                cavlue = odd.GetString(5)
                            End While
                        Catch ex As Exception
                            ' A failed rate query zeroes both rates, so the row adds area and
                            ' pieces but no money. If the query simply returns no row, cv1 keeps
                            ' its earlier value while cavlue stays 0.
                            cv1 = "0"
                            cavlue = "0"
                        End Try
                        Try
                            ' Example: area 6, rate 25.5 and 2 pieces give "306.00", stored as
                            ' 306. Format rounds each row to two decimals before it is added.
                            netticket7 = Format(((cAREA * cv1) * odid), "0.00")
                            netticketarea = netticketarea + netticket7
                            cavlue = Format(((cAREA * cavlue) * odid), "0.00")
                            ccavlue = ccavlue + cavlue
                            cpx = cpx + odid
                            ' cnaqpff totals area × pieces across all parties; the Total row uses
                            ' it for the average rate.
                            cnaqpff = cnaqpff + (cAREA * odid)
                            odd.Close()
                            con1.Close()
                        Catch ex As Exception
                            odd.Close()
                            con1.Close()
                        End Try
                    End If
                End While
                ' Payments run on con3 because con still holds the open recieved reader and con1
                ' was closed per row.
                con3.Open()
                clist = "select * from payments where processof='weaving'and id=@id"
                cmd = New MySqlCommand(clist, con3)
                cmd.Parameters.AddWithValue("@id", list1(sno1))
                Dim odcontract1 As MySqlDataReader = cmd.ExecuteReader
                Dim cauto As Decimal
                cauto = 0
                While odcontract1.Read
                    ' Column 0 is the payment date and column 3 the amount; only in-range weaving
                    ' payments are summed.
                    If CheckGreaterMonth(Datfrom.Text, odcontract1.GetValue(0)) And CheckGreaterMonth(odcontract1.GetValue(0), Datto.Text) Then
                        cauto = cauto + odcontract1.GetValue(3)
                    End If
                End While

                tareaz = tareaz + netticketarea
                tairtima = tairtima + cauto
                tais = tais + tairtima
                tpff = tpff + cnetpayment
                totatincv = totatincv + ccavlue
                ' Example: weaving 5000, payments 1000, penalty 200, incentive 300 and opening 500
                ' give 5000 − 1000 − 200 + 300 + 500 = 4600. Because namt is zeroed per party, the
                ' Balance column shows this party's figure alone.
                cotnamt = netticketarea - tairtima - cnetpayment + ccavlue + ope
                namt = namt + cotnamt

                odcontract1.Close()
                con3.Close()
                ' A party with no in-range receipt gets no row, even when it has payments or an
                ' opening balance. Its balance is also left out of net, although its payments
                ' still reach tais.
                If Assign37 = True Then
                    ListView1.Items.Add(sno)
                    ' c counts the rows added so far, so Items(c) is the row just added, and sno =
                    ' c + 1 is the next serial number.
                    ListView1.Items(c).SubItems.Add(list1(sno1))
                    ListView1.Items(c).SubItems.Add(netticketarea)
                    ListView1.Items(c).SubItems.Add(cnetpayment)
                    ListView1.Items(c).SubItems.Add(ope)
                    ListView1.Items(c).SubItems.Add(tairtima)
                    ListView1.Items(c).SubItems.Add(ccavlue)
                    ListView1.Items(c).SubItems.Add(namt)
                    c = c + 1
                    sno = c + 1
                    net = net + namt
                End If
                ' Zeroing here keeps one party's figures from leaking into the next party.
                netticket7 = 0
                netbal7 = 0
                cauto = 0
                cotnamt = 0
                ope = 0
                netticketarea = 0
                namt = 0
                tairtima = 0
                cnetpayment = 0
                ccavlue = 0
                cavlue = 0
                clistasdsd.Close()
            Catch ex As Exception

                ' After a failure the party is skipped without a row. Connections and the reader
                ' are closed so that the next iteration can reopen con1 and con3.
                con1.Close()
                con3.Close()
                clistasdsd.Close()
                netticketarea = 0
                cnetpayment = 0
                ccavlue = 0
                ope = 0
                namt = 0
                tairtima = 0
                cotnamt = 0

            End Try
        Next
        Dim totalavg As Decimal = 0
        Try
            ' Decimal division by zero throws, so when no area was found the catch leaves the
            ' average at 0.
            totalavg = tareaz / cnaqpff
        Catch ex As Exception
        End Try
        totalavg = Format(totalavg, "0.00")

        ListView1.Items.Add("Total")
        ' The Total row is added at index c, right after the last party row. Its name cell holds
        ' the piece count, total area and average rate, for example 40 pieces over 200 area with
        ' 5000 total give Avg.Rate. 25.00.
        ListView1.Items(c).SubItems.Add("  " & cpx & " Pcs.  Area " & cnaqpff & " Sq.Mtr. Avg.Rate. " & totalavg)
        ListView1.Items(c).SubItems.Add(tareaz)
        ListView1.Items(c).SubItems.Add(tpff)
        ListView1.Items(c).SubItems.Add("---")
        ListView1.Items(c).SubItems.Add(tais)
        ListView1.Items(c).SubItems.Add(totatincv)
        ListView1.Items(c).SubItems.Add(net)


        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Purchase report: same layout and balance formula as load_saldatall, built from purchase rows
    ''' keyed by sid and from 'Purchase Carpet' payments.
    ''' </summary>
    Sub load_datallpur()

        Dim net As Decimal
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
        Dim netticketarea As Decimal
        Dim cmd, cmd1 As MySqlCommand
        Dim sno As Integer = 1
        Dim list1 As New List(Of String)
        Dim tareaz As Decimal
        Dim tpff As Decimal
        Dim tais As Decimal
        Dim ope As Decimal
        Dim tairtima As Decimal
        Dim c As Integer
        Dim cotnamt As Decimal
        Dim cnaqpff As Decimal = 0
        Dim cpx As Integer = 0
        Dim ccavlue As Decimal = 0
        Dim namt As Decimal
        Dim assign As Boolean = False
        Dim idd, cslip, clist, c2list As String
        Dim sno1 As Integer
        Dim assign1 As Boolean
        Dim clistasdsd As MySqlDataReader
        Dim totatincv As Decimal

        Me.Cursor = Cursors.WaitCursor
        If cmbtype.Text <> "" Then
            ' With a filter, parties are contractor cids whose type equals the cmbtype text.
            c2list = "select distinct(cid) from contractor where type =@type" + " order by cid "
            cmd = New MySqlCommand(c2list, con)
            cmd.Parameters.AddWithValue("@type", cmbtype.Text)
            Dim odcontract As MySqlDataReader = cmd.ExecuteReader
            Dim odcontract1 As MySqlDataReader
            Try
                While odcontract.Read
                    con1.Open()
                    ' Confirms the cid on con1 while con holds odcontract open, and adds each cid
                    ' once.
                    clist = "select distinct(cid) from contractor where cid=@cid" + " order by cid "
                    cmd1 = New MySqlCommand(clist, con1)
                    cmd1.Parameters.AddWithValue("@cid", odcontract.GetString(0))
                    odcontract1 = cmd1.ExecuteReader
                    Try
                        While odcontract1.Read
                            list1.Add(odcontract1.GetString(0))
                            Exit While
                        End While
                        odcontract1.Close()
                        con1.Close()
                    Catch ex As Exception
                        odcontract1.Close()
                        con1.Close()
                    End Try
                End While
                odcontract.Close()
            Catch ex As Exception
                odcontract.Close()
            End Try
        Else
            ' Without a filter, every distinct contractor cid is listed, including cids with no
            ' purchases.
            clist = "select distinct(cid) from contractor" + " order by cid "
            cmd = New MySqlCommand(clist, con)
            clistasdsd = cmd.ExecuteReader
            Try
                While clistasdsd.Read
                    list1.Add(clistasdsd.GetString(0))
                End While
                clistasdsd.Close()
            Catch ex As Exception
                clistasdsd.Close()
            End Try
        End If
        ' assign decides whether a row is shown; unlike the weaving report, it is set by an
        ' in-range opening balance as well as by an in-range purchase.
        For sno1 = 0 To list1.Count - 1
            assign1 = False
            assign = False
            cslip = "select * from netbal where id=@id"
            cmd = New MySqlCommand(cslip, con)
            cmd.Parameters.AddWithValue("@id", list1(sno1))
            clistasdsd = cmd.ExecuteReader
            While clistasdsd.Read
                If CheckGreaterMonth(Datfrom.Text, clistasdsd.GetValue(1)) And CheckGreaterMonth(clistasdsd.GetValue(1), Datto.Text) Then
                    ope = clistasdsd.GetValue(2)
                    assign = True
                End If
            End While
            clistasdsd.Close()
            Dim cmd2 As New MySqlCommand
            Dim odid As Integer = 0
            Dim cvalve7 As Decimal = 0
            Dim netticket7 As Decimal = 0
            Dim netbal7 As Decimal = 0
            Dim c7 As Integer = 0
            Dim cmonth1 As String = ""
            Dim cnetpayment As Decimal
            cslip = "select * from purchase where sid=@sid"
            cmd = New MySqlCommand(cslip, con)
            cmd.Parameters.AddWithValue("@sid", list1(sno1))
            clistasdsd = cmd.ExecuteReader
            Dim cv1 As Decimal = "0"
            Dim cavlue As Decimal = "0"
            Try
                While clistasdsd.Read
                    ' Column 2 is compared numerically with 999. A non-numeric value throws a
                    ' conversion error, which sends the whole party to the catch below, so that
                    ' party gets no row.
                    cmonth1 = clistasdsd.GetValue(2)
                    If cmonth1 < 999 Then
                        ' In purchase rows the date is column 1, the size is column 7 and the unit
                        ' code is column 10.
                        If CheckGreaterMonth(Datfrom.Text, clistasdsd.GetValue(1)) And CheckGreaterMonth(clistasdsd.GetValue(1), Datto.Text) Then
                            odid = 0
                            assign1 = False
                            assign = True
                            cAREA = 0
                            Try
                                If clistasdsd.GetString(10) = "M" Then
                                    calculateArea(clistasdsd.GetString(7), "Meter")
                                ElseIf clistasdsd.GetString(10) = "F" Then
                                    calculateArea(clistasdsd.GetString(7), "Feet")
                                ElseIf clistasdsd.GetString(10) = "Y" Then
                                    calculateArea(clistasdsd.GetString(7), "Yard")
                                ElseIf clistasdsd.GetString(10) = "I" Then
                                    calculateArea(clistasdsd.GetString(7), "Inch")
                                ElseIf clistasdsd.GetString(10) = "P" Then
                                    calculateArea(clistasdsd.GetString(7), "Piece")
                                End If
                            Catch ex As Exception
                            End Try
                            ' Each purchase row counts as one piece, so the amount is simply area
                            ' × rate.
                            odid = "1"
                            ' Column 11 is summed into cnetpayment, which is shown under the
                            ' Penality heading.
                            netbal7 = clistasdsd.GetString(11)
                            cnetpayment = cnetpayment + netbal7
                            Dim od2cslip As String = ""
                            Dim od2qty As String = ""
                            Dim od2des As String = ""
                            idd = ""
                            assign1 = True
                            od2cslip = clistasdsd.GetString(5)
                            od2qty = clistasdsd.GetString(6)
                            od2des = clistasdsd.GetString(8)
                            idd = clistasdsd.GetString(2)
                            ' The rate comes from column 9 of the purchase row itself, with no
                            ' separate rate table.
                            cv1 = clistasdsd.GetString(9)
                            ' The incentive rate is always 0 here, so every party's Incentive
                            ' value and totatincv stay 0.
                            cavlue = "0"
                            Try
                                ' The "0" format rounds each row to whole units, for example area
                                ' 2.5 × rate 30.3 = 75.75 becomes 76.
                                netticket7 = Format(((cAREA * cv1) * odid), "0")
                                netticketarea = netticketarea + netticket7
                                cavlue = Format(((cAREA * cavlue) * odid), "0")
                                ccavlue = ccavlue + cavlue
                                cpx = cpx + odid
                                cnaqpff = cnaqpff + (cAREA * odid)
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                End While
                con3.Open()
                ' Only payments whose processof is 'Purchase Carpet' reduce a party's balance in
                ' this report.
                clist = "select * from payments where processof='Purchase Carpet'and id=@id"
                cmd = New MySqlCommand(clist, con3)
                cmd.Parameters.AddWithValue("@id", list1(sno1))
                Dim odcontract1 As MySqlDataReader = cmd.ExecuteReader
                Dim cauto As Decimal
                cauto = 0
                While odcontract1.Read
                    If CheckGreaterMonth(Datfrom.Text, odcontract1.GetValue(0)) And CheckGreaterMonth(odcontract1.GetValue(0), Datto.Text) Then
                        cauto = cauto + odcontract1.GetValue(3)
                    End If
                End While
                tareaz = tareaz + netticketarea
                tairtima = tairtima + cauto
                tais = tais + tairtima
                tpff = tpff + cnetpayment
                totatincv = totatincv + ccavlue
                cotnamt = netticketarea - tairtima - cnetpayment + ccavlue + ope
                namt = namt + cotnamt

                odcontract1.Close()
                con3.Close()

                ' The Payment column shows tairtima, the in-range payments summed above.
                If assign = True Then
                    ListView1.Items.Add(sno)
                    ListView1.Items(c).SubItems.Add(list1(sno1))
                    ListView1.Items(c).SubItems.Add(netticketarea)
                    ListView1.Items(c).SubItems.Add(cnetpayment)
                    ListView1.Items(c).SubItems.Add(ope)
                    ListView1.Items(c).SubItems.Add(tairtima)
                    ListView1.Items(c).SubItems.Add(ccavlue)
                    ListView1.Items(c).SubItems.Add(namt)
                    c = c + 1
                    sno = c + 1
                    net = net + namt
                End If
                netticket7 = 0
                netbal7 = 0
                cauto = 0
                cotnamt = 0
                ope = 0
                netticketarea = 0
                namt = 0
                tairtima = 0
                cnetpayment = 0
                ccavlue = 0
                cavlue = 0
                clistasdsd.Close()
            Catch ex As Exception
                ' The catch closes con3 and the reader and zeroes the party values so that the
                ' next party starts clean; no row is added for the failed party.
                con3.Close()
                clistasdsd.Close()
                netticketarea = 0
                cnetpayment = 0
                ccavlue = 0
                ope = 0
                namt = 0
                tairtima = 0
                cotnamt = 0

            End Try
        Next
        Dim totalavg As Decimal = 0
        Try
            totalavg = tareaz / cnaqpff
        Catch ex As Exception
        End Try
        ' The Total row's average rate is also rounded to a whole number, matching the per-row
        ' rounding above.
        totalavg = Format(totalavg, "0")

        ListView1.Items.Add("Total")
        ListView1.Items(c).SubItems.Add("  " & cpx & " Pcs.  Area " & cnaqpff & " Sq.Mtr. Avg.Rate. " & totalavg)
        ListView1.Items(c).SubItems.Add(tareaz)
        ListView1.Items(c).SubItems.Add(tpff)
        ListView1.Items(c).SubItems.Add("---")
        ListView1.Items(c).SubItems.Add(tais)
        ListView1.Items(c).SubItems.Add(totatincv)
        ListView1.Items(c).SubItems.Add(net)

        Me.Cursor = Cursors.Default
    End Sub
End Class
