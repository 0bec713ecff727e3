' Builds a weaving bill in an Excel workbook from the MySQL tables wasrec (CUT work) and finrec
' (LOOP work), then deducts recorded payments to show a balance. print2 opens a template workbook,
' fills the header cells and writes one detail row per rate and quality group from row 10 down.
' Rows are selected by the chosen bill number if one is set, otherwise by the chosen id, otherwise
' all rows; when no bill number is set, rows are also limited to the Datfrom–Datto range. Running
' totals carry from the CUT section into the optional LOOP section, so the combined total and the
' grand total on row 62 cover both sections. The payments listed for the id are then subtracted,
' and the workbook is shown and saved under a timestamped name.
Partial Class map_print
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads its inputs from the form controls cmbbilno, cmbnam, Datfrom, Datto and CheckBox2, and
    ''' relies on calculateArea leaving its result in cAREA, which is read straight after each call.
    ''' </summary>
    Function print2()
        Dim strsql, str2, stb, str As String
        Dim cmd, cmd2 As MySql.Data.MySqlClient.MySqlCommand
        Dim dr, dr1 As MySql.Data.MySqlClient.MySqlDataReader
        Dim gtotqty, gtotrate, gtotamt As Decimal
        Dim rate As String
        Dim chk, ys As Decimal
        Dim rate_list, qlty_list, irate_list As List(Of String)
        Dim tot_cmd, i, xst, tpc1 As Integer
        Dim tstk, tst, tprc As Decimal
        Dim tk As Integer
        Dim trate As Decimal
        Dim Rate_list1 As List(Of String)
        Dim carpetarea As List(Of String)
        tot_cmd = 0 : tk = 0 : tst = 0 : tstk = 0
        Dim dd As String
        Dim inv_rowct As Integer
        Dim lrate, pamount, mamt As Decimal
        Dim dr2 As MySql.Data.MySqlClient.MySqlDataReader
        Dim cmd1 As MySql.Data.MySqlClient.MySqlCommand
        Dim print As Boolean : lrate = 0 : gtotamt = 0 : gtotrate = 0
        trate = 0 : dd = "A5"
        ' The Excel instance is created before the Try so that the Catch at the end can still quit
        ' and release it when any later step throws.
        Dim xlapp As New Microsoft.Office.Interop.Excel.Application
        Try
        ' The cell positions used below (header rows 1–9, details from row 10, totals on rows
        ' 62–63) follow the layout of this template.
        Dim xlbooks As Microsoft.Office.Interop.Excel.Workbook = xlapp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Fin_bill.xls")
        Dim xlsheet As Microsoft.Office.Interop.Excel.Worksheet = xlbooks.Worksheets("sheet1")
        Dim ct_no As String = "Weaving CUT + LOOP Bill"
        xlsheet.Cells(1, 1) = (CompanyNam)
        xlsheet.Cells(2, 1) = (CompanyAddress1)
        xlsheet.Cells(3, 1) = (ct_no)
        ' inv_rowct is the next free detail row, shared by the CUT, LOOP and payment sections, so
        ' each section continues below the previous one.
        inv_rowct = 10

        rate_list = New List(Of String)
        irate_list = New List(Of String)
        qlty_list = New List(Of String)
        Dim irate_list1 As New List(Of String)
        Dim qlty_list1 As New List(Of String)
        carpetarea = New List(Of String)

        xst = 1 : chk = 0
        cmd = New MySql.Data.MySqlClient.MySqlCommand
        cmd1 = New MySql.Data.MySqlClient.MySqlCommand
        cmd2 = New MySql.Data.MySqlClient.MySqlCommand
        'CUT_Start
        If cmbbilno.Text <> "" Then
            ' A bill number takes precedence over a name; with neither selected, every wasrec row
            ' is considered.
            strsql = "select distinct(rate),dat from wasrec where gpno=@gpno"
        Else
            If cmbnam.Text <> "" Then
                strsql = "select distinct(rate),dat from wasrec where id =@id order by rate"
            Else
                strsql = "select distinct(rate),dat from wasrec order by rate"
            End If
        End If

        cmd = New MySql.Data.MySqlClient.MySqlCommand(strsql, con)
        ' Both parameters are added every time so one command serves all three query texts; the
        ' chosen text decides which of them it references.
        cmd.Parameters.AddWithValue("@gpno", cmbbilno.Text)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        dr1 = cmd.ExecuteReader
        rate_list.Clear()
        Try
            While dr1.Read
                If cmbbilno.Text = "" Then
                    ' The date range only applies when no bill number is chosen; a row is kept
                    ' when both CheckGreaterMonth calls return True, and And evaluates both calls
                    ' in either case.
                    If (CheckGreaterMonth(Datfrom.Text, dr1.GetValue(1)) And CheckGreaterMonth(dr1.GetValue(1), Datto.Text)) = True Then

                    Else
                        GoTo plc
                    End If
                End If
                ' DISTINCT applies to the (rate, dat) pair, so the same rate on two dates comes
                ' back twice; the Contains check keeps rate_list to one entry per rate, e.g. rows
                ' (50, d1), (50, d2), (60, d1) give [50, 60].
                If Not rate_list.Contains(dr1.GetValue(0)) Then rate_list.Add(dr1.GetValue(0))
plc:
            End While

            rate = dr1.GetString(0)
            dr1.Close()
        Catch ex As Exception
            dr1.Close()
        End Try

        stb = "select id,address,dat,instock from wasrec where rate= @rate"

        cmd1 = New MySql.Data.MySqlClient.MySqlCommand(stb, con)
        ' If(rate, "") sends an empty string when rate was never assigned.
        cmd1.Parameters.AddWithValue("@rate", If(rate, ""))
        dr2 = cmd1.ExecuteReader
        Try
            While dr2.Read
            End While


            ' Header cells take instock, id and address from the row the reader is on; any
            ' exception here is absorbed by the Catch, which only closes the reader.
            xlsheet.Cells(5, 4) = dr2.GetValue(3)
            xlsheet.Cells(6, 4) = dr2.GetString(0)
            xlsheet.Cells(7, 4) = dr2.GetString(1)
            ' With a bill number the date cell shows that row's dat value; otherwise it shows the
            ' selected range.
            If cmbbilno.Text = "" Then
                xlsheet.Cells(5, 8) = ("Date:" & Datfrom.Text & " To " & Datto.Text)
            Else
                xlsheet.Cells(5, 8) = ("Date: " & dr2.GetString(2))
            End If
            dr2.Close()

        Catch ex As Exception
            dr2.Close()
        End Try

        xlsheet.Cells(8, 2) = ("Rate")
        xlsheet.Cells(9, 4) = (" Weaving CUT Bill ")

        For k = 0 To rate_list.Count - 1
            irate_list.Clear()
            qlty_list.Clear()
            con1.Open()

            If cmbbilno.Text <> "" Then
                str2 = "Select distinct(qulty) from wasrec where gpno =@gpno and rate =@rate"
            Else
                If cmbnam.Text <> "" Then
                    str2 = "Select distinct(qulty) from wasrec where id =@id and rate =@rate"
                Else
                    str2 = "Select distinct(qulty) from wasrec where rate =@rate"
                End If
            End If
            ' Qualities are read on con1, which is opened and closed around each rate.
            cmd = New MySql.Data.MySqlClient.MySqlCommand(str2, con1)
            cmd.Parameters.AddWithValue("@gpno", cmbbilno.Text)
            cmd.Parameters.AddWithValue("@id", cmbnam.Text)
            cmd.Parameters.AddWithValue("@rate", rate_list(k))
            dr = cmd.ExecuteReader
            irate_list.Clear()
            Try
                While dr.Read
                    ' qlty_list and irate_list are parallel: entry i pairs a quality with the
                    ' current rate, e.g. rate 50 with qualities A and B gives [A, B] and [50, 50].
                    qlty_list.Add(dr.GetString(0))
                    irate_list.Add(rate_list(k))
                End While
                dr.Close()
                con1.Close()

            Catch ex As Exception
                dr.Close()
                con1.Close()
            End Try

            For i = 0 To irate_list.Count - 1
                irate_list1.Clear()
                qlty_list1.Clear()
                carpetarea.Clear()
                con2.Open()

                If cmbbilno.Text <> "" Then
                    str2 = "select distinct(rate) from wasrec where rate =@rate and qulty =@qulty and gpno =@gpno"
                Else
                    If cmbnam.Text <> "" Then
                        str2 = "select distinct(rate) from wasrec where rate =@rate and qulty =@qulty and id =@id"
                    Else
                        str2 = "select distinct(rate) from wasrec where rate =@rate and qulty =@qulty"
                    End If
                End If
                ' Because the query filters on rate = @rate, DISTINCT returns at most one value,
                ' the rate as stored; that value fills carpetarea and is used below as the money
                ' multiplier, with qlty_list1 and irate_list1 kept index-aligned with it.
                cmd = New MySql.Data.MySqlClient.MySqlCommand(str2, con2)
                cmd.Parameters.AddWithValue("@rate", irate_list(i))
                cmd.Parameters.AddWithValue("@qulty", qlty_list(i))
                cmd.Parameters.AddWithValue("@gpno", cmbbilno.Text)
                cmd.Parameters.AddWithValue("@id", cmbnam.Text)
                dr = cmd.ExecuteReader
                Try
                    While dr.Read
                        carpetarea.Add(dr.GetString(0))
                        qlty_list1.Add(qlty_list(i))
                        irate_list1.Add(irate_list(i))

                    End While
                    dr.Close()
                    con2.Close()

                Catch ex As Exception
                    dr.Close()
                    con2.Close()
                End Try

                For r = 0 To irate_list1.Count - 1

                    ' All per-group counters, including the shared cAREA, restart at zero for each
                    ' rate and quality group.
                    tk = 0 : tst = 0 : tstk = 0 : cAREA = 0 : trate = 0
                    If cmbbilno.Text <> "" Then
                        strsql = "select * from wasrec where rate =@rate and qulty =@qulty and rate =@crate and gpno =@gpno"
                    Else
                        If cmbnam.Text <> "" Then
                            strsql = "select * from wasrec where rate =@rate and qulty =@qulty and id =@id and rate =@crate"
                        Else
                            strsql = "select * from wasrec where rate =@rate and qulty =@qulty and rate =@crate"
                        End If
                    End If
                    cmd1 = New MySql.Data.MySqlClient.MySqlCommand(strsql, con)
                    cmd1.Parameters.AddWithValue("@rate", irate_list1(r))
                    cmd1.Parameters.AddWithValue("@qulty", qlty_list1(r))
                    cmd1.Parameters.AddWithValue("@crate", carpetarea(r))
                    cmd1.Parameters.AddWithValue("@gpno", cmbbilno.Text)
                    cmd1.Parameters.AddWithValue("@id", cmbnam.Text)
                    dr2 = cmd1.ExecuteReader
                    Try
                        While dr2.Read
                            If cmbbilno.Text = "" Then
                                ' Here the first column of the selected row is treated as the date
                                ' for the range check.
                                If (CheckGreaterMonth(Datfrom.Text, dr2.GetValue(0)) And CheckGreaterMonth(dr2.GetValue(0), Datto.Text)) = True Then

                                Else
                                    GoTo loc
                                End If
                            End If


                            tk = tk + 1
                            calculateArea(dr2.GetString(8), dr2.GetString(14))
                            ' Each area is rounded to two decimals through Format before being
                            ' added, so tst is a sum of already rounded areas.
                            tst = tst + Format(cAREA, "0.00")
loc:
                        End While
                        ' The unit in column 14 picks the formula: "Pcs" bills by piece count (3
                        ' pieces at rate 50 give 150), anything else bills by area (12.50 area at
                        ' rate 50 gives 625).
                        If dr2.GetString(14) = "Pcs" Then
                            tstk = tstk + (tk * carpetarea(r))
                        Else
                            tstk = tstk + (tst * carpetarea(r))
                        End If

                        tstk = Format(tstk, "0.00")
                        trate = trate + Format(tst, "0.00")
                        ' The grand accumulators are not reset before the LOOP section, so the
                        ' LOOP totals are added on top of the CUT totals.
                        gtotrate = gtotrate + trate
                        gtotamt = gtotamt + tstk
                        tot_cmd = tot_cmd + tk

                        ' Groups with no row inside the date range produce no line and do not
                        ' advance the serial number xst.
                        If tk > 0 Then
                            xlsheet.Cells(inv_rowct, 1) = (xst)
                            xlsheet.Cells(inv_rowct, 2) = irate_list1(r)
                            xlsheet.Cells(inv_rowct, 3) = (tk)
                            xlsheet.Cells(inv_rowct, 4) = (" " & qlty_list1(r))
                            xlsheet.Cells(inv_rowct, 5) = (carpetarea(r))
                            xlsheet.Cells(inv_rowct, 6) = (trate)
                            xlsheet.Cells(inv_rowct, 7) = (tstk)

                            ' Column 8 of the bill line comes from column 11 of the reader's
                            ' current row.
                            xlsheet.Cells(inv_rowct, 8) = (dr2.GetString(11))
                            xst = xst + 1
                            inv_rowct = inv_rowct + 1
                        End If

                        dr2.Close()
                    Catch ex As Exception
                        dr2.Close()
                    End Try

                Next

            Next

        Next

        ' This CUT-only total on row 62 is overwritten later by the grand total, which writes the
        ' same cells.
        xlsheet.Cells(62, 4) = ("Total")
        xlsheet.Cells(62, 5) = (tot_cmd)
        xlsheet.Cells(62, 6) = (gtotrate)
        xlsheet.Cells(62, 7) = (gtotamt)
        str = gtotamt
        ' The text returned by TextNumber for the amount is placed between "Rs." and "Only".
        stb = TextNumber(str)
        xlsheet.Cells(63, 2) = ("Rs." & stb & " Only")

        '------------------LOOP_Start

        mamt = 0 : tprc = 0 : gtotqty = 0 : tpc1 = 0
        ' The LOOP section runs only when CheckBox2 is checked; if it is unchecked, gtotqty and
        ' tpc1 stay 0, so the grand total row shows no count or area even though tprc holds the
        ' CUT amount.
        If CheckBox2.Checked = True Then
            If cmbbilno.Text <> "" Then
                strsql = "select distinct(rate),dat from finrec where gpno=@gpno"
            Else
                If cmbnam.Text <> "" Then
                    strsql = "select distinct(rate),dat from finrec where id =@id order by rate"
                Else
                    strsql = "select distinct(rate),dat from finrec order by rate"
                End If
            End If

            cmd = New MySql.Data.MySqlClient.MySqlCommand(strsql, con)
            cmd.Parameters.AddWithValue("@gpno", cmbbilno.Text)
            cmd.Parameters.AddWithValue("@id", cmbnam.Text)
            ' Rates are gathered from finrec in the same way as the CUT section, including the
            ' de-duplication and the date check.
            dr1 = cmd.ExecuteReader
            rate_list.Clear()
            Try
                While dr1.Read
                    If cmbbilno.Text = "" Then
                        If (CheckGreaterMonth(Datfrom.Text, dr1.GetValue(1)) And CheckGreaterMonth(dr1.GetValue(1), Datto.Text)) = True Then

                        Else
                            GoTo ploc
                        End If
                    End If

                    If Not rate_list.Contains(dr1.GetValue(0)) Then rate_list.Add(dr1.GetValue(0))
ploc:
                End While

                rate = dr1.GetString(0)
                dr1.Close()
            Catch ex As Exception
                dr1.Close()
            End Try

            ' The header cells are written again from finrec, replacing the values written from
            ' wasrec.
            stb = "select id,address,dat,instock from finrec where rate= @rate"

            cmd1 = New MySql.Data.MySqlClient.MySqlCommand(stb, con)
            cmd1.Parameters.AddWithValue("@rate", If(rate, ""))
            dr2 = cmd1.ExecuteReader
            Try
                While dr2.Read
                End While


                xlsheet.Cells(5, 4) = dr2.GetValue(3)
                xlsheet.Cells(6, 4) = dr2.GetString(0)
                xlsheet.Cells(7, 4) = dr2.GetString(1)
                If cmbbilno.Text = "" Then
                    xlsheet.Cells(5, 8) = ("Date:" & Datfrom.Text & " To " & Datto.Text)
                Else
                    xlsheet.Cells(5, 8) = ("Date: " & dr2.GetString(2))
                End If
                ' The LOOP heading is written at the current row inside the Try, so it is skipped
                ' if the header read throws before reaching it.
                xlsheet.Cells(inv_rowct, 4) = (" Weaving LOOP Bill ")
                inv_rowct = inv_rowct + 1
                dr2.Close()

            Catch ex As Exception
                dr2.Close()
            End Try

            For k = 0 To rate_list.Count - 1

                irate_list.Clear()
                qlty_list.Clear()
                con1.Open()
                If cmbbilno.Text <> "" Then
                    str2 = "Select distinct(qulty) from finrec where gpno =@gpno and rate =@rate"
                Else
                    If cmbnam.Text <> "" Then
                        str2 = "Select distinct(qulty) from finrec where id =@id and rate =@rate"
                    Else
                        str2 = "Select distinct(qulty) from finrec where rate =@rate"
                    End If
                End If
                cmd = New MySql.Data.MySqlClient.MySqlCommand(str2, con1)
                cmd.Parameters.AddWithValue("@gpno", cmbbilno.Text)
                cmd.Parameters.AddWithValue("@id", cmbnam.Text)
                cmd.Parameters.AddWithValue("@rate", rate_list(k))
                dr = cmd.ExecuteReader
                irate_list.Clear()
                Try
                    While dr.Read
                        qlty_list.Add(dr.GetString(0))
                        irate_list.Add(rate_list(k))
                    End While
                    dr.Close()
                    con1.Close()

                Catch ex As Exception
                    dr.Close()
                    con1.Close()
                End Try

                ' Unlike CUT, LOOP has no third grouping level; the multiplier comes from a
                ' per-row lookup instead.
                For i = 0 To irate_list.Count - 1
                    tk = 0 : tst = 0 : tstk = 0 : cAREA = 0 : trate = 0
                    If cmbbilno.Text <> "" Then
                        strsql = "select * from finrec where rate =@rate and qulty =@qulty and gpno =@gpno"
                    Else
                        If cmbnam.Text <> "" Then
                            strsql = "select * from finrec where rate =@rate and qulty =@qulty and id =@id"
                        Else
                            strsql = "select * from finrec where rate =@rate and qulty =@qulty"
                        End If
                    End If

                    cmd1 = New MySql.Data.MySqlClient.MySqlCommand(strsql, con)
                    cmd1.Parameters.AddWithValue("@rate", irate_list(i))
                    cmd1.Parameters.AddWithValue("@qulty", qlty_list(i))
                    cmd1.Parameters.AddWithValue("@gpno", cmbbilno.Text)
                    cmd1.Parameters.AddWithValue("@id", cmbnam.Text)
                    dr2 = cmd1.ExecuteReader
                    ' print records whether any row in the group matched a cno lookup; only then
                    ' is a bill line written.
                    print = False : mamt = 0


                    Try

                        While dr2.Read
                            If cmbbilno.Text = "" Then
                                If (CheckGreaterMonth(Datfrom.Text, dr2.GetValue(0)) And CheckGreaterMonth(dr2.GetValue(0), Datto.Text)) = True Then

                                Else
                                    GoTo loc_1

                                End If
                            End If


                            Dim p As Boolean = False
                            ' A separate connection is needed because dr2 is still open on con,
                            ' and MySql.Data allows only one open reader per connection.
                            con2.Open()
                            mamt = 0
                            str = "select cno,rate from finrec where cno =@cno"
                            cmd2 = New MySql.Data.MySqlClient.MySqlCommand(str, con2)
                            cmd2.Parameters.AddWithValue("@cno", dr2.GetString(16))
                            dr1 = cmd2.ExecuteReader
                            Try

                                While dr1.Read
                                    ' mamt ends up as the rate of the last row returned for this
                                    ' cno, and p shows that at least one row was found.
                                    p = True : mamt = dr1.GetValue(1)
                                End While
                                dr1.Close()
                                con2.Close()

                            Catch ex As Exception
                                dr1.Close()
                                con2.Close()
                            End Try

                            ' Rows whose cno lookup returns nothing are left out of the count, the
                            ' area and the rate.
                            If p = True Then

                                tk = tk + 1
                                calculateArea(dr2.GetString(8), dr2.GetString(14))
                                tst = tst + cAREA
                                print = True
                                lrate = mamt
                            End If
loc_1:
                        End While

                        If print = True Then
                            ' The whole group's area is multiplied by the rate from the last
                            ' counted row, e.g. areas 2.0 and 3.5 with lrate 40 give 5.5 × 40 =
                            ' 220.
                            tstk = tstk + (tst * lrate)
                            trate = trate + tst
                            ' These accumulators still hold the CUT totals, so after this section
                            ' they hold the combined CUT + LOOP figures.
                            gtotrate = gtotrate + trate
                            gtotamt = gtotamt + tstk
                            tot_cmd = tot_cmd + tk

                            xlsheet.Cells(inv_rowct, 1) = (xst)
                            xlsheet.Cells(inv_rowct, 2) = irate_list(i)
                            xlsheet.Cells(inv_rowct, 3) = (tk)
                            xlsheet.Cells(inv_rowct, 4) = (" " & qlty_list(i))

                            xlsheet.Cells(inv_rowct, 5) = (lrate)
                            xlsheet.Cells(inv_rowct, 6) = (trate)
                            xlsheet.Cells(inv_rowct, 7) = (tstk)
                            ' Column 8 takes column 11 of the reader's current row, as in the CUT
                            ' section.
                            xlsheet.Cells(inv_rowct, 8) = (dr2.GetString(11))
                            xst = xst + 1
                            inv_rowct = inv_rowct + 1
                        End If
                        ' The group counters are cleared before closing so the next quality starts
                        ' from zero.
                        tk = 0 : tst = 0 : tstk = 0 : cAREA = 0 : trate = 0
                        dr2.Close()

                    Catch ex As Exception
                        dr2.Close()
                    End Try

                Next

            Next
            ' A blank row is left before the combined total line.
            inv_rowct = inv_rowct + 1
            xlsheet.Cells(inv_rowct, 2) = ("Total Weaving CUT + LOOP ")
            xlsheet.Cells(inv_rowct, 3) = (tot_cmd)

            xlsheet.Cells(inv_rowct, 6) = (gtotrate)
            xlsheet.Cells(inv_rowct, 7) = (gtotamt)

            ' gtotqty and tpc1 keep the combined area and count for the grand total, because the
            ' running totals are cleared just below.
            gtotqty = gtotqty + gtotrate

            tpc1 = tot_cmd
            inv_rowct = inv_rowct + 1
        End If

        ' tprc keeps the billed amount (CUT alone, or CUT + LOOP) before gtotamt is cleared.
        tprc = tprc + gtotamt
        tot_cmd = 0 : gtotrate = 0 : gtotamt = 0

        xst = 1
        cmd = New MySql.Data.MySqlClient.MySqlCommand
        irate_list1 = New List(Of String)
        Rate_list1 = New List(Of String)
        qlty_list1 = New List(Of String)
        pamount = 0 : ys = 0 : tstk = 0

        'DAILY_PAYMENT
        con3.Open()
        ' Payments are matched by id only, using the name box even when a bill number is chosen,
        ' and only rows whose processof is the literal "Weaving Carpet" are included.
        strsql = "select amount,dat,ddno from payments where processof='" & "Weaving Carpet" & "'and id= @id"

        cmd = New MySql.Data.MySqlClient.MySqlCommand(strsql, con3)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        dr = cmd.ExecuteReader

        irate_list1.Clear()
        Rate_list1.Clear()
        qlty_list1.Clear()
        Try

            While dr.Read
                ' Unlike the work queries, payments are always limited to the date range.
                If (CheckGreaterMonth(Datfrom.Text, dr.GetValue(1)) And CheckGreaterMonth(dr.GetValue(1), Datto.Text)) = True Then
                    ' The three lists are reused for payments: irate_list1 holds amounts,
                    ' Rate_list1 holds dates and qlty_list1 holds ddno values, all index-aligned.
                    irate_list1.Add(dr.GetValue(0)) : Rate_list1.Add(dr.GetValue(1)) : qlty_list1.Add(dr.GetValue(2))
                End If
            End While
            dr.Close()
            con3.Close()
        Catch ex As Exception
            ' The exception is rethrown so that the outer Catch quits Excel; the Finally closes
            ' the reader and connection in both cases.
            Throw
        Finally
            dr.Close()
            con3.Close()
        End Try

        ' Each payment gets its own row under the bill lines: date, the word Payment, ddno, and
        ' the amount in column 8.
        For i = 0 To Rate_list1.Count - 1

            inv_rowct = inv_rowct + 1
            xlsheet.Cells(inv_rowct, 2) = Rate_list1(i)
            xlsheet.Cells(inv_rowct, 3) = (" Payment ")
            xlsheet.Cells(inv_rowct, 4) = qlty_list1(i)
            xlsheet.Cells(inv_rowct, 8) = (irate_list1(i))
            ' ys sums the payment amounts, converting each stored string to Decimal implicitly.
            ys = ys + irate_list1(i)
        Next
        inv_rowct = inv_rowct + 1
        xlsheet.Cells(inv_rowct, 2) = ("Total Payment")
        xlsheet.Cells(inv_rowct, 8) = (ys)

        'GRAND_TOTAL
        xlsheet.Cells(62, 4) = ("G.Total")
        ' Rows 62 and 63 are overwritten here with the grand figures, replacing the CUT-only total
        ' written earlier.
        xlsheet.Cells(62, 5) = (tpc1)

        xlsheet.Cells(62, 6) = (gtotqty)
        xlsheet.Cells(62, 7) = (tprc)
        ' The balance is billed amount minus payments, e.g. tprc 5000 and payments of 700 and 500
        ' give "Balnce Rs 3800".
        xlsheet.Cells(62, 8) = ("Balnce Rs " & (tprc - ys))

        ' The Decimal difference is converted to a string implicitly before TextNumber produces
        ' the text for row 63.
        str = tprc - ys
        stb = TextNumber(str)

        xlsheet.Cells(63, 2) = ("Rs." & stb & " Only")

        tot_cmd = 0 : gtotrate = 0 : gtotamt = 0
        xst = 1
        xlapp.Visible = True

        ' The date-and-time suffix gives each save its own file name, down to the second.
        xlbooks.SaveAs(Application.StartupPath & "\Common Files\XL_Report\Fin_Bill_" & Format(Date.Now, "d_M_yyyy H_m_s"))
        ' The COM references are released after saving; Excel itself stays open and visible for
        ' the user.
        releaseObject(xlapp)
        releaseObject(xlbooks)
        releaseObject(xlsheet)
        Catch ex As Exception
            ' DisplayAlerts is turned off so that Quit closes the unsaved workbook without a
            ' prompt; the exception is then rethrown to the caller.
            xlapp.DisplayAlerts = False
            xlapp.Quit()
            releaseObject(xlapp)
            Throw
        End Try
    End Function

End Class
