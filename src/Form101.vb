' Shows what was received against a slip number, a challan number or a contractor id, and exports
' those listings to Excel. The radio buttons set the list columns and fill ComboBox1 with distinct
' values from the recieved table. Picking a value fills the contractor labels, and Button1 runs
' slipShow, challanShow or idShow to list received rows with an area and a totals row. Nested
' readers each get their own connection (con1 to con4), because a MySQL connection allows only one
' open reader at a time. Button4 prints rec_dt and Label6, which only slipShow sets, so it should
' run after a slip listing.
Imports MySql.Data.MySqlClient
Public Class Form101

    ''' <summary>
    ''' Receive date text (column 12) of the last received row that slipShow processed. It is
    ''' overwritten for each row and later written into the Button4 printout.
    ''' </summary>
    Dim rec_dt As String = ""
    ''' <summary>
    ''' Sets 11 columns, subitems 0 to 10. slipShow fills all of them, and Button4 reads subitems 1
    ''' and 3 to 10 by position, so changing the order here shifts both.
    ''' </summary>
    Function headerSlip() As Boolean
        ListView1.Columns.Clear()
        ListView1.Columns.Add("Date", 100)
        ListView1.Columns.Add("Challan No.", 100)
        ListView1.Columns.Add("Quality", 100)
        ListView1.Columns.Add("Design", 100)
        ListView1.Columns.Add("Color", 100)
        ListView1.Columns.Add("Size", 80)
        ListView1.Columns.Add("Quantity", 80)
        ListView1.Columns.Add("Area", 80)
        ListView1.Columns.Add("Weight", 80)
        ListView1.Columns.Add("Iss.Qty", 80)
        ListView1.Columns.Add("Bal.Qty", 80)

    End Function

    ''' <summary>
    ''' Sets 8 columns, subitems 0 to 7. challanShow fills them in this order, and printchallan
    ''' copies indexes 0 to 7 by position.
    ''' </summary>
    Function headerChallan() As Boolean
        ListView1.Columns.Clear()
        ListView1.Columns.Add("Date", 100)
        ListView1.Columns.Add("Slip No.", 100)
        ListView1.Columns.Add("Quality", 100)
        ListView1.Columns.Add("Design", 100)
        ListView1.Columns.Add("Color", 100)
        ListView1.Columns.Add("Size", 100)
        ListView1.Columns.Add("Quantity", 100)
        ListView1.Columns.Add("Area", 100)

    End Function

    ''' <summary>
    ''' Sets 9 columns, subitems 0 to 8. idShow fills them in this order, and printid copies indexes
    ''' 0 to 8.
    ''' </summary>
    Function headerId() As Boolean
        ListView1.Columns.Clear()
        ListView1.Columns.Add("Date", 100)
        ListView1.Columns.Add("Slip No.", 100)
        ListView1.Columns.Add("Challan No.", 100)
        ListView1.Columns.Add("Quality", 100)
        ListView1.Columns.Add("Design", 100)
        ListView1.Columns.Add("Color", 100)
        ListView1.Columns.Add("Size", 100)
        ListView1.Columns.Add("Quantity", 100)
        ListView1.Columns.Add("Area", 100)

    End Function


    ''' <summary>
    ''' Clears the combo list and its text, then adds each distinct slip number from recieved. The
    ''' command runs on con, which this method never opens, so con must already be open.
    ''' </summary>
    Function loadslip() As Boolean
        ComboBox1.Items.Clear()
        ComboBox1.Text = ""
        Dim rd As MySqlDataReader
        Dim ls As String = "select distinct(slipno) from recieved"
        Dim cmd As New MySqlCommand(ls, con)
        ' ExecuteReader sits outside the Try, so a query failure goes to the caller.
        ' rbSlip_CheckedChanged catches it; Form1_Load does not.
        rd = cmd.ExecuteReader
        Try
            While rd.Read
                ComboBox1.Items.Add(rd.GetValue(0))
            End While
            rd.Close()

        Catch ex As Exception

        Finally
            rd.Close()
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as loadslip, but lists distinct challan numbers.
    ''' </summary>
    Function loadchallan() As Boolean
        ComboBox1.Items.Clear()
        ComboBox1.Text = ""
        Dim rd As MySqlDataReader
        Dim ls As String = "select distinct(challan) from recieved"
        Dim cmd As New MySqlCommand(ls, con)
        rd = cmd.ExecuteReader
        Try
            While rd.Read
                ComboBox1.Items.Add(rd.GetValue(0))
            End While
            rd.Close()

        Catch ex As Exception

        Finally
            rd.Close()
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as loadslip, but lists distinct contractor ids.
    ''' </summary>
    Function loadContractor() As Boolean
        ComboBox1.Items.Clear()
        ComboBox1.Text = ""
        Dim rd As MySqlDataReader
        Dim ls As String = "select distinct(id) from recieved"
        Dim cmd As New MySqlCommand(ls, con)
        rd = cmd.ExecuteReader
        Try
            While rd.Read
                ComboBox1.Items.Add(rd.GetValue(0))
            End While
            rd.Close()
        Catch ex As Exception
        Finally
            rd.Close()
        End Try
    End Function

    ''' <summary>
    ''' Builds the slip listing. It takes one list row per recieved row of the selected slip, with
    ''' quality/design/color, weight, area, issued quantity and balance. It then adds a totals row
    ''' of pieces, area and weight. It opens con1 to con4 for nested readers and closes them in
    ''' Finally.
    ''' </summary>
    Function slipShow() As Boolean
        ListView1.Items.Clear()
        Dim i As Integer = 0
        Dim da As Double = 0

        Dim pcs As String = 0
        Dim query As String
        Dim sDA As Double = 0
        Dim slt As Integer = 0
        Dim rdr, rdr1 As MySqlDataReader

        Dim cmd, cmda As MySqlCommand
        Dim st, sp, bal As Decimal
        Dim sw As Decimal = 0
        Dim rec_qty As Decimal = 0
        bal = 0
        st = 0
        Dim dd As Decimal = 0
        ' The filter is a single slip number, so this returns at most one row. If the slip has no
        ' issueorder row, the loop body never runs, nothing is listed and no totals row is added.
        query = "select distinct(slipno) from  issueorder where slipno=@slipno"
        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@slipno", ComboBox1.Text)
        rdr = cmd.ExecuteReader
        Try
        While rdr.Read
            ' con3 stays busy with rli for the whole inner loop, so the other lookups use con1,
            ' con2 and con4.
            con3.Open()
            query = "select len,quantity from issueorder where slipno=@slipno "
            cmd = New MySqlCommand(query, con3)
            cmd.Parameters.AddWithValue("@slipno", ComboBox1.Text)
            Dim rli As MySqlDataReader
            rli = cmd.ExecuteReader()
            ' Only the first issueorder row of the slip is read. Its len value (column 0) is the
            ' unit letter used for the area of every received row below.
            rli.Read()
            con1.Open()

            ' Each recieved row of the slip becomes one list row, with i as its index in
            ' ListView1.
            query = " select * from recieved where slipno=@slipno"
            cmda = New MySqlCommand(query, con1)
            cmda.Parameters.AddWithValue("@slipno", ComboBox1.Text)
            rdr1 = cmda.ExecuteReader

            sp = 0

            While rdr1.Read

                rec_dt = rdr1.GetString(12)
                ' Per-row accumulators are reset so values from the previous received row do not
                ' carry over.
                sp = 0 : rec_qty = 0 : dd = 0
                con2.Open()
                ' Column 1 of the last processed row is left in Label6, and Button4 prints it next
                ' to the slip number.
                Label6.Text = rdr1.GetValue(1)
                Dim rd3, rd4, rd5 As MySqlDataReader
                Dim query2 As String
                ' CheckBox1 picks the lookup. Checked, it reads quality, design and color from
                ' sheetdetails by osno and tno. Unchecked, it reads quality, ph and wp from
                ' isudetails by osno, wf and slipno.
                If CheckBox1.Checked Then
                    query2 = "select quality,design,color from sheetdetails where osno=@osno and tno=@tno "
                Else
                    query2 = "select quality, ph, wp from isudetails where osno=@osno and  wf=@wf and  slipno=@slipno"
                End If
                cmd = New MySqlCommand(query2, con2)
                ' All four parameters are added whichever query text was chosen, so either text
                ' finds the names it uses. Column 4 of the received row feeds both @tno and @wf.
                cmd.Parameters.AddWithValue("@osno", rdr1.GetValue(1))
                cmd.Parameters.AddWithValue("@tno", rdr1.GetValue(4))
                cmd.Parameters.AddWithValue("@wf", rdr1.GetValue(4))
                cmd.Parameters.AddWithValue("@slipno", ComboBox1.Text)
                rd4 = cmd.ExecuteReader
                ' Only the first matching detail row is used for the quality, design and color
                ' cells.
                rd4.Read()
                ' Cells go in header order: date (col 12), challan (col 6), the three detail
                ' values, then size (col 11).
                ListView1.Items.Add(rdr1.GetValue(12))
                ListView1.Items(i).SubItems.Add((rdr1.GetValue(6)))
                ListView1.Items(i).SubItems.Add((rd4.GetValue(0)))
                ListView1.Items(i).SubItems.Add((rd4.GetValue(1)))
                ListView1.Items(i).SubItems.Add((rd4.GetValue(2)))
                ListView1.Items(i).SubItems.Add((rdr1.GetValue(11)))
                ' The weight text in column 10 is converted to Decimal by implicit conversion.
                ' Text that is not a number throws here.
                dd = rdr1.GetString(10)
                con4.Open()
                ' rec_qty sums quantity over every recieved row sharing this osno, tno and slip.
                ' Receipts of 3 and 2 give 5, and each of those list rows shows that same combined
                ' figure in its balance.
                query2 = "select quantity,weight from recieved where osno=@osno and tno=@tno and slipno=@slipno"
                cmd = New MySqlCommand(query2, con4)
                cmd.Parameters.AddWithValue("@osno", rdr1.GetValue(1))
                cmd.Parameters.AddWithValue("@tno", rdr1.GetValue(4))
                cmd.Parameters.AddWithValue("@slipno", ComboBox1.Text)
                rd5 = cmd.ExecuteReader
                Do While rd5.Read
                    rec_qty += rd5.GetString(0)
                Loop

                rd5.Close()
                con4.Close()
                ListView1.Items(i).SubItems.Add((rdr1.GetValue(7)))
                ' sp holds this row's piece count; slt builds the pieces total shown on the totals
                ' row.
                sp = rdr1.GetValue(7) : slt += rdr1.GetValue(7)
                If rli.GetValue(0) = "M" Then
                    calculateArea(rdr1.GetValue(11), "Meter")
                    pcs = "Sq.Mtr."
                ElseIf rli.GetValue(0) = "F" Then
                    calculateArea(rdr1.GetValue(11), "Feet")
                    pcs = "Sq.Feet"
                ElseIf rli.GetValue(0) = "Y" Then
                    calculateArea(rdr1.GetValue(11), "Yard")
                    pcs = "Sq.Yard"
                ElseIf rli.GetValue(0) = "I" Then
                    calculateArea(rdr1.GetValue(11), "Inch")
                    pcs = "Sq.Feet"
                ElseIf rli.GetValue(0) = "P" Then
                    calculateArea(rdr1.GetValue(11), "Piece")
                End If

                Dim den As Double
                ' cAREA is read right after calculateArea runs for this size. The row area is that
                ' value times the piece count. For example, 2.5 times 4 pieces shows "10.00
                ' Sq.Mtr." and adds 10 to sDA.
                den = cAREA * rdr1.GetValue(7)
                sDA += den
                ListView1.Items(i).SubItems.Add(Format(den, "0.00") & " " & pcs)
                ListView1.Items(i).SubItems.Add(Format(dd, "0.000"))

                ' rd4 must be closed before con2 runs another command. con2 is closed and reopened
                ' before the issued-quantity lookup.
                rd4.Close()
                con2.Close()
                con2.Open()
                Dim quaty As Decimal = 0
                ' The loop keeps overwriting quaty, so when several issueorder rows match, the
                ' last one read is the issued quantity.
                query2 = "select quantity from issueorder where osno=@osno and tno=@tno and slipno=@slipno"
                cmd = New MySqlCommand(query2, con2)
                cmd.Parameters.AddWithValue("@osno", rdr1.GetValue(1))
                cmd.Parameters.AddWithValue("@tno", rdr1.GetValue(4))
                cmd.Parameters.AddWithValue("@slipno", ComboBox1.Text)
                rd3 = cmd.ExecuteReader
                Do While rd3.Read
                    quaty = rd3.GetString(0)
                Loop
                rd3.Close()

                con2.Close()
                st = st + quaty
                ' bal adds up weights for the totals row's Kgs figure.
                bal = bal + dd
                sw = sw + sp
                ListView1.Items(i).SubItems.Add(Format(quaty, "0"))
                ' Balance is issued minus received for this osno/tno. For example, 10 issued and 5
                ' received shows Bal.Qty 5.
                ListView1.Items(i).SubItems.Add(Format(quaty - rec_qty, "0"))
                quaty = 0
                i = i + 1
                da = 0
            End While
            rli.Close()
            con3.Close()
            con1.Close()
            rdr1.Close()
        End While
        ' The totals row is added only when at least one data row exists. i then equals the number
        ' of data rows, so Items(i) is the row just added.
        If ListView1.Items.Count = 0 Then
        Else

            ListView1.Items.Add("")
            ListView1.Items(i).BackColor = Color.MistyRose


            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("Total")
            ListView1.Items(i).SubItems.Add(slt & " Pcs ")
            ' The total area carries the unit label of the last row processed.
            ListView1.Items(i).SubItems.Add(Format(sDA, "0.00") & "  " & pcs)
            ListView1.Items(i).SubItems.Add(Format(bal, "0.000") & " Kgs. ")
            ListView1.Items(i).SubItems.Add("--")
            ListView1.Items(i).SubItems.Add("--")

        End If
        rdr.Close()
        Finally
            rdr.Close()
            con1.Close()
            con2.Close()
            con3.Close()
            con4.Close()
        End Try

    End Function

    ''' <summary>
    ''' Builds the challan listing. It makes one outer pass per slip that appears under the challan
    ''' and one list row per received row of that slip and challan, then a totals row of pieces and
    ''' area. Any error shows a message box instead of propagating.
    ''' </summary>
    Function challanShow() As Boolean
        ListView1.Items.Clear()
        Dim da As Double = 0
        Dim i As Integer = 0
        Dim pcs As Integer = 0
        Dim sDA As Double = 0

        Dim cmd, cmda, cmdb As MySqlCommand
        Dim rdr As MySqlDataReader = Nothing
        Try
            ' Distinct (challan, slipno) pairs: a challan spread over two slips gives two outer
            ' passes.
            Dim query As String = "select distinct(challan),slipno from  recieved where challan=@challan"
            cmd = New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@challan", ComboBox1.Text)
            Dim rdr1, rdr2 As MySqlDataReader
            rdr = cmd.ExecuteReader
            While rdr.Read

                con3.Open()
                ' The unit letter comes from the first issueorder row of the current slip. ra
                ' stays open on con3 during the inner loop.
                query = "select len from issueorder where slipno=@slipno "
                cmdb = New MySqlCommand(query, con3)
                cmdb.Parameters.AddWithValue("@slipno", rdr.GetValue(1))
                Dim ra As MySqlDataReader
                ra = cmdb.ExecuteReader
                ra.Read()
                ' con1 is closed first, ignoring errors, so that Open below does not throw when
                ' con1 was left open.
                Try
                    con1.Close()
                Catch ex As Exception

                End Try
                con1.Open()
                query = " select * from recieved where slipno=@slipno and challan =@challan"
                cmda = New MySqlCommand(query, con1)
                cmda.Parameters.AddWithValue("@slipno", rdr.GetValue(1))
                cmda.Parameters.AddWithValue("@challan", ComboBox1.Text)
                rdr1 = cmda.ExecuteReader

                While rdr1.Read
                    con2.Open()
                    ' Quality, design and color are columns 14, 2 and 4 of the full sheetdetails
                    ' row, not columns named in the query.
                    query = "select * from sheetdetails where osno=@osno and tno=@tno "
                    cmd = New MySqlCommand(query, con2)
                    cmd.Parameters.AddWithValue("@osno", rdr1.GetValue(1))
                    cmd.Parameters.AddWithValue("@tno", rdr1.GetValue(4))
                    rdr2 = cmd.ExecuteReader
                    rdr2.Read()
                    ListView1.Items.Add(rdr1.GetValue(12))
                    ListView1.Items(i).SubItems.Add(rdr.GetValue(1))
                    ListView1.Items(i).SubItems.Add(rdr2.GetValue(14))
                    ListView1.Items(i).SubItems.Add(rdr2.GetValue(2))
                    ListView1.Items(i).SubItems.Add(rdr2.GetValue(4))
                    ListView1.Items(i).SubItems.Add((rdr1.GetValue(11)))
                    ListView1.Items(i).SubItems.Add((rdr1.GetValue(7)))
                    ' pcs sums the piece counts (column 7) for the totals row.
                    pcs = pcs + rdr1.GetValue(7)
                    If ra.GetValue(0) = "M" Then
                        calculateArea(rdr1.GetValue(11), "Meter")
                    ElseIf ra.GetValue(0) = "F" Then
                        calculateArea(rdr1.GetValue(11), "Feet")
                    ElseIf ra.GetValue(0) = "Y" Then
                        calculateArea(rdr1.GetValue(11), "Yard")
                    ElseIf ra.GetValue(0) = "I" Then
                        calculateArea(rdr1.GetValue(11), "Inch")
                    ElseIf ra.GetValue(0) = "P" Then
                        calculateArea(rdr1.GetValue(11), "Piece")
                    End If
                    Dim den As Double
                    ' Row area is cAREA after calculateArea times the piece count, as in slipShow,
                    ' but without a unit label.
                    den = cAREA * rdr1.GetValue(7)
                    sDA += den
                    ListView1.Items(i).SubItems.Add(Format(den, "0.00"))

                    i += 1 : da = 0
                    rdr2.Close()
                    con2.Close()

                End While
                ra.Close()
                con3.Close()
                con1.Close()
                rdr1.Close()
            End While

            ' Totals row: "Total" sits under Size, pieces under Quantity and the summed area under
            ' Area. It is added only when data rows exist.
            If ListView1.Items.Count = 0 Then
            Else

                ListView1.Items.Add("")
                ListView1.Items(i).BackColor = Color.MistyRose
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("Total")
                ListView1.Items(i).SubItems.Add(pcs)
                ListView1.Items(i).SubItems.Add(Format(sDA, "0.00"))


            End If
            rdr.Close()
        Catch ex As Exception
            ' Any failure in the listing shows this message; the rows added before it stay in the
            ' list.
            MsgBox("Error While Reading Data", MsgBoxStyle.Exclamation, "Read Error")
        Finally
            If rdr IsNot Nothing Then rdr.Close()
            con1.Close()
            con2.Close()
            con3.Close()
        End Try
    End Function

    ''' <summary>
    ''' Builds the contractor listing for the id in ComboBox1, restricted by date. rbUpto compares
    ''' each distinct receive date against DateTimePicker1. rbDateTo compares it against
    ''' DateTimePicker2 and DateTimePicker3. Button1_Click ensures one of the two is checked before
    ''' calling.
    ''' </summary>
    Function idShow() As Boolean
        ListView1.Items.Clear()
        Dim da As Double = 0
        Dim i As Integer = 0
        Dim pcs As Integer = 0
        Dim sDA As Double = 0

        If rbUpto.Checked Then
            ' Dates are taken distinct so each receive date is tested once; all rows for an
            ' accepted date are then listed together.
            Dim query As String = "select distinct(recdate) from recieved where id=@id "
            Dim cmd As MySqlCommand

            cmd = New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
            Dim rdr, rdr1, rdr2, rdr3 As MySqlDataReader
            rdr = cmd.ExecuteReader
            While rdr.Read

                ' A date is listed when CheckGreaterMonth(DateTimePicker1 text, date) returns
                ' False.
                If CheckGreaterMonth(DateTimePicker1.Text, rdr.GetString(0)) = False Then
                    ' con1 is closed before Open so a connection left open by an earlier pass does
                    ' not make Open throw.
                    con1.Close()
                    con1.Open()
                    query = "select * from recieved where recdate=@recdate and id=@id"
                    cmd = New MySqlCommand(query, con1)
                    cmd.Parameters.AddWithValue("@recdate", rdr.GetValue(0))
                    cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
                    rdr1 = cmd.ExecuteReader
                    While rdr1.Read

                        con3.Open()
                        query = "select * from  sheetdetails where osno= @osno and tno=@tno "
                        cmd = New MySqlCommand(query, con3)
                        cmd.Parameters.AddWithValue("@osno", rdr1.GetValue(1))
                        cmd.Parameters.AddWithValue("@tno", rdr1.GetValue(4))
                        rdr2 = cmd.ExecuteReader

                        While rdr2.Read

                        End While
                        ' Cells go in header order: date (col 12), slip (col 2), challan (col 6),
                        ' three sheetdetails columns, size (col 11) and pieces (col 7).
                        ListView1.Items.Add(rdr1.GetValue(12))
                        ListView1.Items(i).SubItems.Add(rdr1.GetValue(2))
                        ListView1.Items(i).SubItems.Add(rdr1.GetValue(6))
                        ListView1.Items(i).SubItems.Add(rdr2.GetValue(14))
                        ListView1.Items(i).SubItems.Add(rdr2.GetValue(2))
                        ListView1.Items(i).SubItems.Add(rdr2.GetValue(4))
                        ListView1.Items(i).SubItems.Add((rdr1.GetValue(11)))
                        ListView1.Items(i).SubItems.Add((rdr1.GetValue(7)))
                        pcs = pcs + rdr1.GetValue(7)
                        con2.Open()
                        ' The unit lookup is per slip and contractor id. calculateArea runs once
                        ' for each matching issueorder row, so cAREA holds the result of the last
                        ' one.
                        query = "select len from  issueorder where slipno= @slipno  and id =@id"
                        cmd = New MySqlCommand(query, con2)
                        cmd.Parameters.AddWithValue("@slipno", rdr1.GetValue(2))
                        cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
                        rdr3 = cmd.ExecuteReader
                        Do While rdr3.Read

                            If rdr3.GetValue(0) = "M" Then
                                calculateArea(rdr1.GetValue(11), "Meter")
                            ElseIf rdr3.GetValue(0) = "F" Then
                                calculateArea(rdr1.GetValue(11), "Feet")
                            ElseIf rdr3.GetValue(0) = "Y" Then
                                calculateArea(rdr1.GetValue(11), "Yard")
                            ElseIf rdr3.GetValue(0) = "I" Then
                                calculateArea(rdr1.GetValue(11), "Inch")
                            ElseIf rdr3.GetValue(0) = "P" Then
                                calculateArea(rdr1.GetValue(11), "Piece")
                            End If

                        Loop
                        Dim den As Double
                        ' Row area is cAREA times the piece count. sDA adds it to the totals row.
                        den = cAREA * rdr1.GetValue(7)
                        ListView1.Items(i).SubItems.Add(Format(den, "0.00"))
                        sDA += den
                        i += 1 : da = 0
                        rdr2.Close()
                        con3.Close()
                        rdr3.Close()
                        con2.Close()

                    End While
                    rdr1.Close()
                    con1.Close()
                End If
            End While

            ' The totals row has one more blank than in challanShow, so "Total" lands under Size
            ' (index 6), pieces under Quantity and area under Area.
            If ListView1.Items.Count = 0 Then
            Else

                ListView1.Items.Add("")
                ListView1.Items(i).BackColor = Color.MistyRose
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("Total")
                ListView1.Items(i).SubItems.Add(pcs)
                ListView1.Items(i).SubItems.Add(Format(sDA, "0.00"))

            End If
            rdr.Close()

        ElseIf rbDateTo.Checked Then
            ' Date-range mode: same listing as rbUpto, with a two-sided date test.
            Dim query As String = "select distinct(recdate) from recieved where id= @id"
            Dim cmd As New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
            Dim rdr, rdr1, rdr2, rdr3 As MySqlDataReader
            rdr = cmd.ExecuteReader
            While rdr.Read
                ' A date is listed when CheckGreaterMonth with DateTimePicker2 is True and
                ' CheckGreaterMonth with DateTimePicker3 is False.
                If CheckGreaterMonth(DateTimePicker2.Text, rdr.GetValue(0)) And Not CheckGreaterMonth(DateTimePicker3.Text, rdr.GetValue(0)) Then
                    con1.Close()
                    con1.Open()
                    query = "select * from recieved where recdate=@recdate and id=@id"
                    cmd = New MySqlCommand(query, con1)
                    cmd.Parameters.AddWithValue("@recdate", rdr.GetValue(0))
                    cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
                    rdr1 = cmd.ExecuteReader
                    While rdr1.Read

                        con3.Open()
                        query = "select * from  sheetdetails where osno= @osno and tno=@tno "
                        cmd = New MySqlCommand(query, con3)
                        cmd.Parameters.AddWithValue("@osno", rdr1.GetValue(1))
                        cmd.Parameters.AddWithValue("@tno", rdr1.GetValue(4))
                        rdr2 = cmd.ExecuteReader

                        While rdr2.Read

                        End While
                        ListView1.Items.Add(rdr1.GetValue(12))
                        ListView1.Items(i).SubItems.Add(rdr1.GetValue(2))
                        ListView1.Items(i).SubItems.Add(rdr1.GetValue(6))
                        ListView1.Items(i).SubItems.Add(rdr2.GetValue(14))
                        ListView1.Items(i).SubItems.Add(rdr2.GetValue(2))
                        ListView1.Items(i).SubItems.Add(rdr2.GetValue(4))
                        ListView1.Items(i).SubItems.Add((rdr1.GetValue(11)))
                        ListView1.Items(i).SubItems.Add((rdr1.GetValue(7)))
                        pcs = pcs + rdr1.GetValue(7)
                        con2.Open()
                        query = "select len from  issueorder where slipno= @slipno  and id =@id"
                        cmd = New MySqlCommand(query, con2)
                        cmd.Parameters.AddWithValue("@slipno", rdr1.GetValue(2))
                        cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
                        rdr3 = cmd.ExecuteReader
                        Do While rdr3.Read

                            If rdr3.GetValue(0) = "M" Then
                                calculateArea(rdr1.GetValue(11), "Meter")
                            ElseIf rdr3.GetValue(0) = "F" Then
                                calculateArea(rdr1.GetValue(11), "Feet")
                            ElseIf rdr3.GetValue(0) = "Y" Then
                                calculateArea(rdr1.GetValue(11), "Yard")
                            ElseIf rdr3.GetValue(0) = "I" Then
                                calculateArea(rdr1.GetValue(11), "Inch")
                            ElseIf rdr3.GetValue(0) = "P" Then
                                calculateArea(rdr1.GetValue(11), "Piece")
                            End If

                        Loop
                        Dim den As Double
                        den = cAREA * rdr1.GetValue(7)
                        ListView1.Items(i).SubItems.Add(Format(den, "0.00"))
                        sDA += den
                        ' This mode adds a tenth cell with column 5 formatted to two decimals.
                        ' headerId has no column for it, and printid copies only up to index 8.
                        ListView1.Items(i).SubItems.Add(Format(rdr1.GetValue(5), "0.00"))
                        i += 1 : da = 0
                        rdr2.Close()
                        con3.Close()
                        rdr3.Close()
                        con2.Close()

                    End While
                    rdr1.Close()
                    con1.Close()
                End If
            End While

            If ListView1.Items.Count = 0 Then
            Else

                ListView1.Items.Add("")
                ListView1.Items(i).BackColor = Color.MistyRose
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("Total")
                ListView1.Items(i).SubItems.Add(pcs)
                ListView1.Items(i).SubItems.Add(Format(sDA, "0.00"))

            End If
            rdr.Close()

        End If
    End Function

    ''' <summary>
    ''' At startup the combo is filled with slip numbers, with no error handling around the query.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        loadslip()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, and this handler does not test
    ''' Checked, so it also runs when slip mode is left. It shows the slip print button (Button4),
    ''' hides the challan one (Button3) and hides the date controls.
    ''' </summary>
    Private Sub rbSlip_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSlip.CheckedChanged
        Button3.Visible = False
        Button4.Visible = True
        GroupBox2.Visible = True
        Label2.Visible = True
        Label2.Text = "Slip No."
        ComboBox1.Visible = True
        rbDateTo.Visible = False
        rbUpto.Visible = False
        DateTimePicker1.Visible = False
        DateTimePicker2.Visible = False
        DateTimePicker3.Visible = False
        headerSlip()
        Try
            loadslip()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the two date-mode radio buttons but keeps all pickers hidden until one of them changes
    ''' state. It hides Button4 and leaves Button3 as it was.
    ''' </summary>
    Private Sub rbId_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbId.CheckedChanged
        GroupBox2.Visible = True
        Label2.Visible = True
        Label2.Text = "Contractor Id"
        ComboBox1.Visible = True
        rbDateTo.Visible = True
        rbUpto.Visible = True
        DateTimePicker1.Visible = False
        DateTimePicker2.Visible = False
        DateTimePicker3.Visible = False
        loadContractor()
        Button4.Visible = False

        headerId()

    End Sub

    ''' <summary>
    ''' Runs the listing for the checked mode after checking that a value was entered. Id mode also
    ''' needs a date mode chosen.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If rbSlip.Checked Then
            ' In Visual Basic, comparing a String with Nothing using = treats Nothing as "", so an
            ' empty combo text also stops here.
            If ComboBox1.Text = Nothing Then
                MsgBox("Please Select Slip No.")
                Exit Sub
            End If
            slipShow()

        ElseIf rbChallan.Checked Then
            If ComboBox1.Text = Nothing Then
                MsgBox("Please Select Challan No.")
                Exit Sub
            End If
            challanShow()

        ElseIf rbId.Checked Then
            If ComboBox1.Text = Nothing Then
                MsgBox("Please Select Contactor Id")
                Exit Sub
            End If
            If rbUpto.Checked = False And rbDateTo.Checked = False Then
                MsgBox("Please Select Any One From ,  Date Upto Or Date To")
                Exit Sub
            End If
            idShow()

        End If


    End Sub


    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()

    End Sub

    ''' <summary>
    ''' Challan mode: shows Button3 (printchallan), hides Button4 and the date controls, and fills
    ''' the combo with challan numbers.
    ''' </summary>
    Private Sub rbChallan_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbChallan.CheckedChanged
        GroupBox2.Visible = True
        Label2.Visible = True
        Label2.Text = "Challan No."
        ComboBox1.Visible = True
        rbDateTo.Visible = False
        rbUpto.Visible = False
        DateTimePicker1.Visible = False
        DateTimePicker2.Visible = False
        DateTimePicker3.Visible = False
        headerChallan()
        loadchallan()
        Button3.Visible = True
        Button4.Visible = False

    End Sub

    ''' <summary>
    ''' Fills the contractor id, name, mobile and the issueorder dd value for the chosen slip or
    ''' challan. Id mode fills only the name. Errors are caught without a message, and Finally
    ''' closes both readers and con1.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        Dim rdr As MySqlDataReader = Nothing
        Dim rd1 As MySqlDataReader = Nothing
        Try
            Dim query As String
            Dim cmd As MySqlCommand
            If rbSlip.Checked Then
                lbSlip.Visible = True : lbDD.Visible = True : Label3.Visible = True : Label3.Text = "Slip No." : Label5.Visible = True
                lbSlip.Text = ComboBox1.Text
                query = "select id from recieved where slipno=@slipno "
                cmd = New MySqlCommand(query, con)
                cmd.Parameters.AddWithValue("@slipno", ComboBox1.Text)
                ' The contractor id comes from the first recieved row of the slip.
                rdr = cmd.ExecuteReader
                rdr.Read()
                lbId.Text = rdr.GetValue(0)
                con1.Open()
                query = "select nam,mobile from contractor where cid=@cid"
                cmd = New MySqlCommand(query, con1)
                cmd.Parameters.AddWithValue("@cid", rdr.GetValue(0))
                Dim rd As MySqlDataReader
                rd = cmd.ExecuteReader
                rd.Read()
                lbName.Text = rd.GetValue(0)
                lblmob.Text = rd.GetValue(1)
                rd.Close()
                con1.Close()
                ' rdr must be closed before con runs the dd query below, because con allows only
                ' one open reader.
                rdr.Close()
                query = "select dd from issueorder where slipno=@slipno "
                cmd = New MySqlCommand(query, con)
                cmd.Parameters.AddWithValue("@slipno", ComboBox1.Text)


                ' lbDD shows the dd column of the first issueorder row for the slip.
                rd1 = cmd.ExecuteReader
                rd1.Read()

                lbDD.Text = rd1.GetValue(0)
                rd1.Close()
                lbSlip.Text = ComboBox1.Text
            ElseIf rbChallan.Checked = True Then
                lbSlip.Visible = True : lbDD.Visible = True : Label3.Visible = True : Label3.Text = "Challan No." : Label5.Visible = True
                lbSlip.Text = ComboBox1.Text
                ' Here rdr stays open on con until the end of this branch, so the name and dd
                ' lookups go through con1. The dd lookup uses the slip number from the challan's
                ' first row.
                query = "select id,slipno from recieved where challan=@challan "
                cmd = New MySqlCommand(query, con)
                cmd.Parameters.AddWithValue("@challan", ComboBox1.Text)
                rdr = cmd.ExecuteReader
                rdr.Read()
                lbId.Text = rdr.GetValue(0)
                con1.Open()
                query = "select nam from contractor where cid=@cid"
                cmd = New MySqlCommand(query, con1)
                cmd.Parameters.AddWithValue("@cid", rdr.GetValue(0))
                Dim rd As MySqlDataReader
                rd = cmd.ExecuteReader
                rd.Read()
                lbName.Text = rd.GetValue(0)
                rd.Close()
                con1.Close()
                ' con1 is reopened after the name lookup so the dd query gets a connection with no
                ' open reader.
                con1.Open()
                query = "select dd from issueorder where slipno=@slipno "
                cmd = New MySqlCommand(query, con1)
                cmd.Parameters.AddWithValue("@slipno", rdr.GetValue(1))

                rd1 = cmd.ExecuteReader
                rd1.Read()
                lbDD.Text = rd1.GetValue(0)
                rd1.Close()
                con1.Close()
                rdr.Close()
            ElseIf rbId.Checked Then
                ' Id mode hides the slip/dd labels and looks up only the contractor name. lbId is
                ' taken straight from the combo text.
                lbSlip.Visible = False : lbDD.Visible = False : Label3.Visible = False : Label5.Visible = False
                lbSlip.Text = ComboBox1.Text
                lbId.Text = ComboBox1.Text
                con1.Open()
                Dim drln As MySqlDataReader
                Dim ql As String = "select nam from contractor where cid=@cid"
                Dim cmn As New MySqlCommand(ql, con1)
                cmn.Parameters.AddWithValue("@cid", ComboBox1.Text)
                drln = cmn.ExecuteReader()
                drln.Read()
                lbName.Text = drln.GetValue(0)
                drln.Close()
                con1.Close()
            End If
        Catch ex As Exception

        Finally
            If rdr IsNot Nothing Then rdr.Close()
            If rd1 IsNot Nothing Then rd1.Close()
            con1.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Upto mode uses only DateTimePicker1.
    ''' </summary>
    Private Sub rbUpto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUpto.CheckedChanged
        DateTimePicker1.Visible = True
        DateTimePicker2.Visible = False
        DateTimePicker3.Visible = False
    End Sub

    ''' <summary>
    ''' Range mode uses DateTimePicker2 as one bound and DateTimePicker3 as the other.
    ''' </summary>
    Private Sub rbDateTo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDateTo.CheckedChanged
        DateTimePicker1.Visible = False
        DateTimePicker2.Visible = True
        DateTimePicker3.Visible = True
    End Sub


    ''' <summary>
    ''' Releases a COM object from Excel interop and forces a garbage collection. Failures are
    ''' ignored, so it can be called on each Excel object in turn.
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
    ''' Copies the slip listing into the slip.xls template. Header text goes to fixed cells, and
    ''' list rows start at sheet row 9. Only subitems 0 to 7 are copied. The workbook is left open
    ''' in a visible Excel and saved under XL_Report with a time-stamped name.
    ''' </summary>
    Function printslip() As Boolean

        Dim mult As Integer = 9
        Dim ii As Integer = 0
        Try
            Dim xlApp As Microsoft.Office.Interop.Excel.Application
            Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
            Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet


            xlApp = New Microsoft.Office.Interop.Excel.ApplicationClass

            xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\slip.xls")
            xlWorkSheet = xlWorkBook.Worksheets("sheet1")


            xlWorkSheet.Cells(1, 1) = ""
            xlWorkSheet.Cells(2, 1) = ""


            xlWorkSheet.Cells(4, 1) = "Receiving Report By Slip No."
            xlWorkSheet.Cells(6, 2) = "Slip No." & "  " & ComboBox1.Text
            xlWorkSheet.Cells(7, 2) = "print Date" & "   " & Format(Date.Now, "d/M/yyyy ")
            xlWorkSheet.Cells(6, 6) = "Contractor Id:" & "     " & lbId.Text
            xlWorkSheet.Cells(7, 6) = "Contractor Name:" & "   " & lbName.Text

            ' Each list row goes to the next sheet row, starting at 9. For example, three list
            ' rows fill rows 9, 10 and 11.
            For ii = 0 To (ListView1.Items.Count - 1)
                xlWorkSheet.Cells(mult, 2) = ListView1.Items(ii).Text
                xlWorkSheet.Cells(mult, 3) = ListView1.Items(ii).SubItems(1).Text
                ' A leading apostrophe makes Excel store the quality and design cells as text
                ' rather than converting them to numbers or dates.
                xlWorkSheet.Cells(mult, 4) = "'" & ListView1.Items(ii).SubItems(2).Text
                xlWorkSheet.Cells(mult, 5) = "'" & ListView1.Items(ii).SubItems(3).Text
                xlWorkSheet.Cells(mult, 6) = ListView1.Items(ii).SubItems(4).Text
                xlWorkSheet.Cells(mult, 7) = ListView1.Items(ii).SubItems(5).Text
                xlWorkSheet.Cells(mult, 8) = ListView1.Items(ii).SubItems(6).Text
                xlWorkSheet.Cells(mult, 9) = ListView1.Items(ii).SubItems(7).Text
                mult = mult + 1

            Next
            xlApp.Application.Visible = True
            Try
                ' The time stamp to the second keeps repeated exports from reusing a file name. A
                ' failed save is ignored, and the COM objects are then not released.
                xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\Recieving_Report_slip_" & Format(Date.Now, "d_M_yyyy H_m_s"))


                releaseObject(xlApp)
                releaseObject(xlWorkBook)
                releaseObject(xlWorkSheet)


            Catch exs As Exception

            End Try
        Catch ex As Exception
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try
    End Function


    ''' <summary>
    ''' Copies the challan listing into the prnt_rec_crpt.xls template. Column titles go on row 12
    ''' and list rows start at row 13, each moved one column right. Excel is left visible and the
    ''' workbook is saved with a time-stamped name.
    ''' </summary>
    Function printchallan() As Boolean


        Dim mult As Integer = 13
        Dim ii As Integer = 0
        Try
            Dim xlApp As Microsoft.Office.Interop.Excel.Application
            Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
            Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet


            xlApp = New Microsoft.Office.Interop.Excel.ApplicationClass

            xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\prnt_rec_crpt.xls")
            xlWorkSheet = xlWorkBook.Worksheets("sheet1")

            xlWorkSheet.Cells(1, 1) = ""
            xlWorkSheet.Cells(2, 1) = ""


            xlWorkSheet.Cells(5, 1) = "Receiving Report By Challan No."
            ' The challan number and contractor id go into fixed template cells C8 and C10.
            xlWorkSheet.Cells(8, 3) = ComboBox1.Text
            xlWorkSheet.Cells(10, 3) = lbId.Text
            xlWorkSheet.Cells(12, 1) = ""
            xlWorkSheet.Cells(12, 2) = "Date"
            xlWorkSheet.Cells(12, 3) = "Slip No."
            xlWorkSheet.Cells(12, 4) = "Quality"
            xlWorkSheet.Cells(12, 5) = "Design"
            xlWorkSheet.Cells(12, 6) = "Color"
            xlWorkSheet.Cells(12, 7) = "Size"
            xlWorkSheet.Cells(12, 8) = "Quantity"
            xlWorkSheet.Cells(12, 9) = "Area"

            ' The eight list columns (indexes 0 to 7) go to sheet columns 2 to 9. Quality and
            ' design get the text-forcing apostrophe.
            For ii = 0 To (ListView1.Items.Count - 1)
                xlWorkSheet.Cells(mult, 2) = ListView1.Items(ii).Text
                xlWorkSheet.Cells(mult, 3) = ListView1.Items(ii).SubItems(1).Text
                xlWorkSheet.Cells(mult, 4) = "'" & ListView1.Items(ii).SubItems(2).Text
                xlWorkSheet.Cells(mult, 5) = "'" & ListView1.Items(ii).SubItems(3).Text
                xlWorkSheet.Cells(mult, 6) = ListView1.Items(ii).SubItems(4).Text
                xlWorkSheet.Cells(mult, 7) = ListView1.Items(ii).SubItems(5).Text
                xlWorkSheet.Cells(mult, 8) = ListView1.Items(ii).SubItems(6).Text
                xlWorkSheet.Cells(mult, 9) = ListView1.Items(ii).SubItems(7).Text
                mult = mult + 1
            Next
            xlApp.Application.Visible = True
            Try
                ' The save and the COM release share one Try, so a failed save skips the release
                ' silently.
                xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\Recieving_Report_Challan_" & Format(Date.Now, "d_M_yyyy H_m_s"))


                releaseObject(xlApp)
                releaseObject(xlWorkBook)
                releaseObject(xlWorkSheet)


            Catch exs As Exception

            End Try
        Catch ex As Exception
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try
    End Function


    ''' <summary>
    ''' Copies the contractor listing into the id.xls template from row 9. All nine list columns
    ''' (indexes 0 to 8) go to sheet columns 1 to 9. Excel is left visible and the workbook is saved
    ''' with a time-stamped name.
    ''' </summary>
    Function printid() As Boolean
        Dim mult As Integer = 9
        Dim ii As Integer = 0
        Try
            Dim xlApp As Microsoft.Office.Interop.Excel.Application
            Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
            Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet


            xlApp = New Microsoft.Office.Interop.Excel.ApplicationClass

            xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\id.xls")
            xlWorkSheet = xlWorkBook.Worksheets("sheet1")

            xlWorkSheet.Cells(1, 1) = ""
            xlWorkSheet.Cells(2, 1) = ""

            xlWorkSheet.Cells(4, 1) = "Receiving Report By Id"
            xlWorkSheet.Cells(7, 1) = "print Date" & "   " & Format(Date.Now, "d/M/yyyy ")
            xlWorkSheet.Cells(6, 6) = "Contractor Id:" & "     " & lbId.Text
            xlWorkSheet.Cells(7, 6) = "Contractor Name:" & "   " & lbName.Text
            For ii = 0 To (ListView1.Items.Count - 1)
                xlWorkSheet.Cells(mult, 1) = ListView1.Items(ii).Text
                xlWorkSheet.Cells(mult, 2) = ListView1.Items(ii).SubItems(1).Text
                xlWorkSheet.Cells(mult, 3) = ListView1.Items(ii).SubItems(2).Text
                ' Subitems 3 and 4 hold quality and design in the id listing, so they get the
                ' text-forcing apostrophe.
                xlWorkSheet.Cells(mult, 4) = "'" & ListView1.Items(ii).SubItems(3).Text
                xlWorkSheet.Cells(mult, 5) = "'" & ListView1.Items(ii).SubItems(4).Text
                xlWorkSheet.Cells(mult, 6) = ListView1.Items(ii).SubItems(5).Text
                xlWorkSheet.Cells(mult, 7) = ListView1.Items(ii).SubItems(6).Text
                xlWorkSheet.Cells(mult, 8) = ListView1.Items(ii).SubItems(7).Text
                xlWorkSheet.Cells(mult, 9) = ListView1.Items(ii).SubItems(8).Text
                mult = mult + 1
            Next
            xlApp.Application.Visible = True
            Try
                xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\Recieving_Report_id_" & Format(Date.Now, "d_M_yyyy H_m_s"))


                releaseObject(xlApp)
                releaseObject(xlWorkBook)
                releaseObject(xlWorkSheet)


            Catch exs As Exception

            End Try
        Catch ex As Exception
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Button3 is shown only in challan mode.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        printchallan()
    End Sub

    ''' <summary>
    ''' Prints the slip listing as an order sheet on the prnt_rec_crpt.xls template. It reads
    ''' subitems up to index 10, which only the 11-column rows of slipShow provide. It also uses
    ''' rec_dt and Label6, which slipShow leaves set.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If ListView1.Items.Count = 0 Then
            MsgBox("Nothing To Print")
        Else
            Dim xlApp As Microsoft.Office.Interop.Excel.Application
            Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
            Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet

            xlApp = New Microsoft.Office.Interop.Excel.ApplicationClass

            xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\prnt_rec_crpt.xls")
            xlWorkSheet = xlWorkBook.Worksheets("sheet1")

            ' The first two template rows get the CompanyNam and CompanyAddress1 values.
            xlWorkSheet.Cells(1, 1) = CompanyNam
            xlWorkSheet.Cells(2, 1) = CompanyAddress1
            xlWorkSheet.Cells(9, 9) = lbDD.Text
            ' rec_dt is the receive date of the last row slipShow processed, not of a row chosen
            ' here.
            xlWorkSheet.Cells(9, 7) = rec_dt
            ' Column 1 of the last received row and the slip number are printed together, for
            ' example "A12 / 305".
            xlWorkSheet.Cells(10, 8) = Label6.Text & " / " & lbSlip.Text
            xlWorkSheet.Cells(10, 3) = lbId.Text
            xlWorkSheet.Cells(9, 2) = lblmob.Text

            Dim mult As Integer = 13
            For ii = 0 To (ListView1.Items.Count - 1)

                ' Sheet column 1 gets the design (subitem 3) with a leading space.
                xlWorkSheet.Cells(mult, 1) = " " & ListView1.Items(ii).SubItems(3).Text
                ' The last list row is the totals row when slipShow added one. It gets a blank
                ' process cell; every other row gets "Weaving".
                If ii = ListView1.Items.Count - 1 Then
                    xlWorkSheet.Cells(mult, 2) = " "
                Else
                    ' Cell C8 is rewritten on each data row, so it ends with the challan number of
                    ' the last data row.
                    xlWorkSheet.Cells(8, 3) = ListView1.Items(ii).SubItems(1).Text
                    xlWorkSheet.Cells(mult, 2) = "Weaving"
                End If
                ' Sheet columns 3 to 9 take size, color, area, weight, quantity, issued and
                ' balance (subitems 5, 4, 7, 8, 6, 9, 10), which is not the on-screen order.
                xlWorkSheet.Cells(mult, 3) = ListView1.Items(ii).SubItems(5).Text
                xlWorkSheet.Cells(mult, 4) = ListView1.Items(ii).SubItems(4).Text
                xlWorkSheet.Cells(mult, 5) = ListView1.Items(ii).SubItems(7).Text
                xlWorkSheet.Cells(mult, 6) = ListView1.Items(ii).SubItems(8).Text
                xlWorkSheet.Cells(mult, 7) = ListView1.Items(ii).SubItems(6).Text
                xlWorkSheet.Cells(mult, 8) = ListView1.Items(ii).SubItems(9).Text
                xlWorkSheet.Cells(mult, 9) = ListView1.Items(ii).SubItems(10).Text
                mult = mult + 1

            Next
            ' The signature line goes three rows below the last filled row. Two data rows plus
            ' totals fill rows 13 to 15, mult becomes 16, and the signature lands on row 19.
            mult = mult + 3
            xlWorkSheet.Cells(mult, 8) = "Authorised Signatory"
            xlApp.Application.Visible = True
            Try
                ' The file name is the combo text plus the date only, so a second print of the
                ' same slip on the same day targets the same name. A failed save is ignored.
                xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\OrderSheet_" & ComboBox1.Text & Format(Date.Now, "dd_MM_yyyy"))


            Catch ex As Exception

            End Try
            ' Unlike the print functions, the COM objects are released here even when the save
            ' fails.
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)
        End If

    End Sub

End Class
