Imports MySql.Data.MySqlClient
Imports TORVAVIK.components
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class map_print
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the bill in the Excel template. With RadioButton1 it prices cut weaving from
    ''' wasrec. Otherwise it reads finrec for up to three sections: loop (CheckBox2), knotting
    ''' (CheckBox3) and binding (CheckBox4). Each section takes its rate from strerec, knotrec
    ''' or bindrec.
    ''' </summary>
    Public Function print()
        ' print is declared without an As clause, so it returns Object. No Return is reached, so
        ' callers get Nothing; the work it does is the workbook it fills and saves.
        Dim msg As String
        Dim gch As String
        Dim balpra As Decimal
        Dim ea, eb As String
        ' In the knotting and binding sections, nCTN and lCTN take the whole part of the first and
        ' second size dimensions, and nQTY and lQTY take the digits after the dot.
        Dim nCTN, lCTN As Decimal
        Dim nQTY, lQTY As Integer
        ' NCNTN_WT is a String that carries a number. Each value stored in it becomes text and is
        ' converted back when it is added or multiplied.
        Dim NCNTN_WT As String
        ' Tot_ctn counts the pieces on the printed lines of the current section. In the cut branch
        ' it counts the whole bill, and it is reset between the finrec sections.
        Dim Tot_ctn As Integer = 0
        Dim rate As Decimal
        Dim Gctn As Integer
        ' Garea and AR_T_wt hold the quantity and the amount of the line being built, and they are
        ' zeroed before each line.
        Dim Garea, AR_T_wt As Decimal
        rate = 0
        Gctn = 0
        Garea = 0
        AR_T_wt = 0
        ' Gtqty is the quantity written to column F of a line, and it is set from Garea once the
        ' line's rows are read.
        Dim Gtqty As Decimal
        Dim qty_weight As Decimal
        Dim qty As String
        Dim gcmd, Qcmd, rcmd, pcmd As MySqlCommand
        Dim grdr, rdr, prdr As MySqlDataReader
        ' x, u, v and w hold the query texts for the quality, bill, row and rate lookups. pu first
        ' holds the sheet title, and the cut branch later reuses it for the rate query.
        Dim x, u, v, w, cellStart, pu As String
        Dim row As Integer
        ' ar_tqty and ar_weight are the running quantity and amount of the current section. They
        ' are written on its total row and then folded into the grand totals.
        Dim ar_tqty As Decimal
        Dim ar_weight As Decimal
        Dim range1 As Excel.Range
        ' The lists are filled per bill, per quality and per rate and are read only by index, so
        ' lists filled together must stay the same length.
        Dim GqtyList, GbillList, ratelist, quyList As List(Of String)
        Dim k As Integer

        ar_weight = 0
        ar_tqty = 0
        Gtqty = 0
        cellStart = "A5"
        ' The Excel application is created before the Try, so the Catch at the end can still reach
        ' it and quit it when anything inside fails.
        Dim oexcel As New Excel.Application
        Try
        Dim obook As Excel.Workbook
        Dim osheet As Excel.Worksheet
        ' The template is opened from a fixed folder under the program's startup path. A missing
        ' file makes Open throw, and the outer Catch then quits Excel and rethrows.
        obook = oexcel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Fin_bill.xls")
        ' The worksheet is looked up by name, so the template must contain a sheet called sheet1.
        osheet = obook.Worksheets("sheet1")
        ' RadioButton1 selects the cut branch, which reads wasrec. The Else branch reads finrec
        ' for the loop, knotting and binding sections.
        If RadioButton1.Checked Then
            pu = "Weaving CUT Bill"
        Else
            ' The Else branch always titles the sheet as a LOOP bill, even when only knotting or
            ' binding is checked.
            pu = "Weaving LOOP Bill"
        End If

        ' Rows 1 to 3 of column A take the company name, the first address line and the title
        ' chosen above.
        osheet.Cells(1, 1) = CompanyNam
        osheet.Cells(2, 1) = CompanyAddress1
        osheet.Cells(3, 1) = pu
        ' row is the next sheet row to write. Item lines start at row 9, below the header block in
        ' rows 5 to 7.
        row = 9

        Dim GPquyList, GtypeList As List(Of String)
        Dim quy As String
        GPquyList = New List(Of String)
        GtypeList = New List(Of String)
        GbillList = New List(Of String)
        GqtyList = New List(Of String)
        quyList = New List(Of String)
        ratelist = New List(Of String)

        ' tsl is the serial number printed in column A, and it goes up only when a line is
        ' actually written.
        Dim tsl As Integer = 1
        qty_weight = 0
        gcmd = New MySqlCommand
        Qcmd = New MySqlCommand
        rcmd = New MySqlCommand
        ' A bill number takes precedence over the contractor name. With neither, every bill is
        ' read and the date range alone narrows it.
        If RadioButton1.Checked Then
            If cmbbilno.Text <> "" Then
                ' DISTINCT applies to the pair of bill number and date, so a bill whose rows carry
                ' several dates comes back once per date. The Contains check below keeps one entry
                ' per bill.
                u = "select distinct(gpno),dat from wasrec where gpno=@bill"
            ElseIf cmbnam.Text <> "" Then
                u = "select distinct(gpno),dat from wasrec where id =@name order by gpno"
            Else
                u = "select distinct(gpno),dat from wasrec order by gpno"
            End If

            ' con is used here but never opened or closed in print, so it must already be open
            ' before print is called, or ExecuteReader throws.
            gcmd = New MySqlCommand(u, con)
            ' Both parameters are always added, so whichever of the three query texts was
            ' chosen finds the one it names.
            gcmd.Parameters.AddWithValue("@bill", cmbbilno.Text)
            gcmd.Parameters.AddWithValue("@name", cmbnam.Text)
            grdr = gcmd.ExecuteReader
            ' GbillList is cleared before every fill because each section reuses the same list.
            GbillList.Clear()
            Try
                While grdr.Read
                    ' The date range is applied only when no bill number is given. A chosen
                    ' bill is printed whatever its date. A bill is kept only when
                    ' CheckGreaterMonth returns True both for Datfrom against its date and for
                    ' its date against Datto.
                    If cmbbilno.Text = "" Then
                        ' A bill can return one row per date, so it is kept as soon as any one of
                        ' its dates passes the test.
                        If CheckGreaterMonth(Datfrom.Text, grdr.GetValue(1)) = True And CheckGreaterMonth(grdr.GetValue(1), Datto.Text) = True Then

                        Else
                            Continue While
                        End If
                    End If
                    ' GbillList holds strings, so the bill value is compared as text through CStr
                    ' and converted to String when it is added.
                    If Not GbillList.Contains(CStr(grdr.GetValue(0))) Then
                        GbillList.Add(grdr.GetValue(0))
                    End If
                End While
                gch = grdr.GetString(0)
                grdr.Close()

            Catch ex As Exception
                ' The Catch only closes the reader so that con can run the next query. GbillList
                ' keeps whatever bills were read before the error.
                grdr.Close()
            End Try

            v = "select id,address,dat,instock from wasrec where gpno= @gpno"
            rcmd = New MySqlCommand(v, con)
            rcmd.Parameters.AddWithValue("@gpno", gch)
            rdr = rcmd.ExecuteReader
            Try
                While rdr.Read

                End While
                ' Header cells D5, D6 and D7 take instock, id and address. H5 takes the date
                ' range when no bill number is given, and the bill's own date otherwise.
                osheet.Cells(5, 4) = rdr.GetValue(3)
                osheet.Cells(6, 4) = rdr.GetString(0)
                osheet.Cells(7, 4) = rdr.GetString(1)
                If cmbbilno.Text = "" Then
                    osheet.Cells(5, 8) = "Date:" & Datfrom.Text & " To " & Datto.Text
                Else
                    osheet.Cells(5, 8) = "Date: " & rdr.GetString(2)
                End If
                rdr.Close()
            Catch ex As Exception
                rdr.Close()
            End Try

            ' GqtyList repeats the bill number once for each distinct quality. GqtyList(y) and
            ' GPquyList(y) therefore pair by index.
            For k = 0 To GbillList.Count - 1
                ' Both lists are cleared for each bill, so a line never mixes the qualities of two
                ' bills.
                GqtyList.Clear()
                GPquyList.Clear()
                ' con1 must be closed on every path, because the next bill opens it again, and
                ' Open on an open connection throws.
                con1.Open()
                ' With a bill number, GbillList holds only that bill, so filtering on @bill gives
                ' the same qualities that filtering on @gpno would.
                If cmbbilno.Text <> "" Then
                    x = "Select distinct(qulty) from wasrec where gpno =@bill"
                ElseIf cmbnam.Text <> "" Then
                    ' With a contractor name, the qualities are limited to that contractor's rows
                    ' inside the current bill.
                    x = "Select distinct(qulty) from wasrec where id =@name and gpno =@gpno"
                Else
                    x = "Select distinct(qulty) from wasrec where gpno =@gpno"
                End If
                Qcmd = New MySqlCommand(x, con1)
                Qcmd.Parameters.AddWithValue("@bill", cmbbilno.Text)
                Qcmd.Parameters.AddWithValue("@name", cmbnam.Text)
                Qcmd.Parameters.AddWithValue("@gpno", GbillList(k))
                ' The quality reader runs on con1, so it does not compete with any reader that is
                ' open on con.
                prdr = Qcmd.ExecuteReader
                GqtyList.Clear()
                Try
                    ' Each quality adds one pair: the quality goes into GPquyList and the current
                    ' bill goes into GqtyList.
                    While prdr.Read

                        GPquyList.Add(prdr.GetString(0))
                        GqtyList.Add(GbillList(k))
                    End While
                    prdr.Close()
                    con1.Close()
                Catch ex As Exception
                    prdr.Close()
                    con1.Close()
                End Try

                Dim y As Integer = 0
                ' For each bill and quality pair, one printed line is made per distinct rate.
                ' ratelist, GtypeList and quyList stay parallel by index.
                For y = 0 To GqtyList.Count - 1
                    quyList.Clear()
                    GtypeList.Clear()
                    ratelist.Clear()
                    ' The rate lists are rebuilt for each quality on con2. con2 is opened and
                    ' closed around this one reader so the next quality can open it again.
                    con2.Open()
                    If cmbbilno.Text <> "" Then
                        ' The bill-number branch tests the same bill through both @gpno and @bill.
                        ' GqtyList holds that very bill, so the two conditions agree.
                        pu = "select distinct(rate) from wasrec where gpno =@gpno and qulty =@qulty and gpno =@bill"
                    ElseIf cmbnam.Text <> "" Then
                        pu = "select distinct(rate) from wasrec where gpno =@gpno and qulty =@qulty and id =@name"
                    Else
                        pu = "select distinct(rate) from wasrec where gpno =@gpno and qulty =@qulty"
                    End If
                    pcmd = New MySqlCommand(pu, con2)
                    pcmd.Parameters.AddWithValue("@gpno", GqtyList(y))
                    pcmd.Parameters.AddWithValue("@qulty", GPquyList(y))
                    pcmd.Parameters.AddWithValue("@bill", cmbbilno.Text)
                    pcmd.Parameters.AddWithValue("@name", cmbnam.Text)

                    ' Rates are read with GetString, so ratelist keeps them as text. They are
                    ' converted when the amount is computed and are printed as read.
                    Dim drd As MySqlDataReader = pcmd.ExecuteReader
                    Try
                        While drd.Read()
                            ' Each distinct rate adds one entry to all three lists, so a quality
                            ' billed at two rates within a bill gets two printed lines.
                            ratelist.Add(drd.GetString(0))
                            GtypeList.Add(GPquyList(y))
                            quyList.Add(GqtyList(y))
                        End While
                        drd.Close()
                        con2.Close()
                    Catch ex As Exception
                        drd.Close()
                        con2.Close()
                    End Try

                    Dim i As Integer = 0
                    ' Each value of i is one printed line: a single bill, quality and rate.
                    For i = 0 To quyList.Count - 1
                        Gctn = 0
                        Garea = 0
                        AR_T_wt = 0
                        ' cAREA is zeroed here and read after each calculateArea call below.
                        cAREA = 0
                        Gtqty = 0
                        If cmbbilno.Text <> "" Then
                            ' The bill-number and no-filter texts are the same because the bill is
                            ' already fixed through @gpno. Only the contractor branch adds id.
                            v = "select * from wasrec where gpno =@gpno and qulty =@qulty and rate =@rate"
                        ElseIf cmbnam.Text <> "" Then
                            v = "select * from wasrec where gpno =@gpno and qulty =@qulty and id =@name and rate =@rate"
                        Else
                            v = "select * from wasrec where gpno =@gpno and qulty =@qulty and rate =@rate"
                        End If
                        ' The rows of the line are read on con, and every counter for the line is
                        ' filled while this reader is open.
                        rcmd = New MySqlCommand(v, con)
                        rcmd.Parameters.AddWithValue("@gpno", quyList(i))
                        rcmd.Parameters.AddWithValue("@qulty", GtypeList(i))
                        rcmd.Parameters.AddWithValue("@rate", ratelist(i))
                        rcmd.Parameters.AddWithValue("@name", cmbnam.Text)
                        rdr = rcmd.ExecuteReader
                        Try
                            While rdr.Read
                                If cmbbilno.Text = "" Then
                                    ' Column 0 of the row is the value compared with the date
                                    ' range here, and the comparison is made only when no bill
                                    ' number is given.
                                    If CheckGreaterMonth(Datfrom.Text, rdr.GetValue(0)) = True And CheckGreaterMonth(rdr.GetValue(0), Datto.Text) = True Then

                                    Else
                                        Continue While
                                    End If
                                End If
                                ' Gctn counts each row of the line that passes the date test, one
                                ' row per piece.
                                Gctn = Gctn + 1
                                ' Column 8 holds the size text that the knotting and binding
                                ' sections split at "x". Column 14 is the unit that is also tested
                                ' for "Pcs" below.
                                calculateArea(rdr.GetString(8), rdr.GetString(14)) 'for Area
                                ' Each piece's area is rounded to two decimals before it is
                                ' summed. For example, 2.346 and 1.004 add up as 2.35 + 1.00 =
                                ' 3.35.
                                Garea = Garea + Format(cAREA, "0.00")
                            End While
                            ' The unit in column 14 decides the pricing. With "Pcs", the
                            ' amount is pieces × rate, for example 4 × 150 = 600. Otherwise it
                            ' is area × rate, for example 12.50 × 40 = 500.00. rate is text
                            ' and is converted for the multiplication.
                            If rdr.GetString(14) = "Pcs" Then
                                AR_T_wt = AR_T_wt + (Gctn * ratelist(i))
                            Else
                                AR_T_wt = AR_T_wt + (Garea * ratelist(i))
                            End If
                            ' Format returns text, and assigning that text to the Decimal converts
                            ' it back, which rounds the amount to two decimals. For example,
                            ' 123.456 becomes 123.46.
                            AR_T_wt = Format(AR_T_wt, "0.00")

                            ' Gtqty starts at 0 for each line, so it ends as the line's area
                            ' rounded to two decimals.
                            Gtqty = Gtqty + Format(Garea, "0.00")

                            ' The rounded area and amount are added to the running totals, which
                            ' are written on row 62 at the end.
                            ar_tqty = ar_tqty + Gtqty
                            ar_weight = ar_weight + AR_T_wt
                            Tot_ctn = Tot_ctn + Gctn
                            ' A rate line with no piece inside the date range prints nothing,
                            ' and it adds zero to the running totals.
                            If (Gctn > 0) Then
                                ' The columns are A serial, B bill number, C pieces, D
                                ' quality, E rate, F area, G amount and H column 11 of the
                                ' row.
                                osheet.Cells(row, 1) = tsl
                                ' Column B shows the bill number taken from quyList, not a
                                ' quality.
                                osheet.Cells(row, 2) = quyList(i)
                                osheet.Cells(row, 3) = Gctn
                                osheet.Cells(row, 4) = " " & GtypeList(i)
                                osheet.Cells(row, 5) = ratelist(i)
                                osheet.Cells(row, 6) = Gtqty
                                osheet.Cells(row, 7) = AR_T_wt
                                osheet.Cells(row, 8) = rdr.GetString(11)
                                ' tsl and row advance together, so the serial numbers stay in step
                                ' with the printed rows.
                                tsl += 1
                                row += 1
                            End If
                            rdr.Close()
                        Catch ex As Exception
                            rdr.Close()
                        End Try
                    Next
                Next
            Next
            Dim np As New MySqlCommand
            Dim bn As New List(Of String)
            Dim me1 As New List(Of String)
            Dim re1 As New List(Of String)
            Dim balam As Decimal = 0
            ' balpra sums the payment amounts, and the sum is subtracted from the billed total on
            ' row 62.
            balpra = 0
            Dim pam As Decimal = 0
            AR_T_wt = 0
            Dim pr1rdr As MySqlDataReader
            Dim tt, string_data As String
            ' con3 must be closed when this runs, because Open on an open connection throws. The
            ' Finally below closes it again.
            con3.Open()
            Dim iss As Integer
            ' Payments are selected by contractor and by the 'Weaving Carpet' process only,
            ' never by bill number. The date range is always applied to them, even when a bill
            ' number is chosen.
            msg = "select amount,dat,ddno from payments where processof='Weaving Carpet'and id= @name"
            np = New MySqlCommand(msg, con3)
            np.Parameters.AddWithValue("@name", cmbnam.Text)
            pr1rdr = np.ExecuteReader
            bn.Clear()
            me1.Clear()
            re1.Clear()
            Try
                While pr1rdr.Read

                    ' A payment's date is column 1, dat, and the payment is kept only when
                    ' CheckGreaterMonth places that date inside the range at both ends.
                    If CheckGreaterMonth(Datfrom.Text, pr1rdr.GetValue(1)) = True And CheckGreaterMonth(pr1rdr.GetValue(1), Datto.Text) = True Then
                        ' bn, me1 and re1 stay parallel: amount, date and ddno.
                        bn.Add(pr1rdr.GetValue(0))
                        me1.Add(pr1rdr.GetValue(1))
                        re1.Add(pr1rdr.GetValue(2))
                    End If
                End While
                pr1rdr.Close()
                con3.Close()
            Catch ex As Exception
                ' Throw passes the error on unchanged to the outer Catch, which quits Excel. The
                ' Finally runs first.
                Throw
            Finally
                pr1rdr.Close()
                con3.Close()
            End Try
            ' Payments start one blank row below the last item line. If the last item sits on
            ' row 14, the first payment goes on row 16.
            For iss = 0 To me1.Count - 1
                row = row + 1
                ' Each payment row shows the date in B, the word Payment in C, ddno in D and the
                ' amount in H.
                osheet.Cells(row, 2) = me1(iss)
                osheet.Cells(row, 3) = " Payment "
                osheet.Cells(row, 4) = re1(iss)
                osheet.Cells(row, 8) = bn(iss)
                ' bn holds each amount as text, and adding it to the Decimal balpra converts it
                ' back. For example, amounts of 2000 and 3000 give 5000.
                balpra = balpra + bn(iss)
            Next
            ' When no payment falls in the range, this Total Payment row lands two rows below the
            ' last item line and shows 0.
            row = row + 1
            osheet.Cells(row, 2) = "Total Payment"
            osheet.Cells(row, 8) = balpra
            ' Totals always go to fixed row 62 and the amount in words to row 63, whatever the
            ' number of lines written. Items and payments must end before row 62.
            osheet.Cells(62, 4) = "Total"
            ' E62 holds the piece count, F62 the area and G62 the amount of all cut lines.
            osheet.Cells(62, 5) = Tot_ctn
            osheet.Cells(62, 6) = ar_tqty
            osheet.Cells(62, 7) = ar_weight
            ' The net equals the billed amount minus payments. For example, 12500.00 − 5000 =
            ' 7500.00.
            osheet.Cells(62, 8) = ar_weight - balpra
            ' TextNumber receives the net amount as text produced by CStr under the current
            ' culture.
            tt = CStr(ar_weight - balpra)
            string_data = TextNumber(tt)
            osheet.Cells(63, 2) = "Rs." & string_data & " Only"
        Else
            ' gweight and T_b_c collect amount and area across all enabled sections for the
            ' G.Total row.
            Dim Gtqty_weight As Decimal = 0
            Dim gweight As Decimal = 0
            Dim T_b_c As Decimal = 0
            ' GtqtuyAMT is an Integer count of pieces across the sections that ran, and it is
            ' written to E62.
            Dim GtqtuyAMT As Integer = 0
            Dim pcs As Integer
            Dim tt, string_data As String
            ' CheckBox2 enables the loop section. When it is off, this block's bill list, header,
            ' lines and payments are all skipped.
            If CheckBox2.Checked Then
                If cmbbilno.Text <> "" Then
                    ' These bill queries read finrec, the same table that the knotting and binding
                    ' sections read, so one bill can appear in all three sections.
                    u = "select distinct(gpno),dat from finrec where gpno=@bill"
                ElseIf cmbnam.Text <> "" Then
                    u = "select distinct(gpno),dat from finrec where id =@name order by gpno"
                Else
                    u = "select distinct(gpno),dat from finrec order by gpno"
                End If

                gcmd = New MySqlCommand(u, con)
                gcmd.Parameters.AddWithValue("@bill", cmbbilno.Text)
                gcmd.Parameters.AddWithValue("@name", cmbnam.Text)
                grdr = gcmd.ExecuteReader
                GbillList.Clear()
                Try
                    While grdr.Read
                        If cmbbilno.Text = "" Then
                            If CheckGreaterMonth(Datfrom.Text, grdr.GetValue(1)) = True And CheckGreaterMonth(grdr.GetValue(1), Datto.Text) = True Then

                            Else
                                Continue While
                            End If
                        End If
                        If Not GbillList.Contains(CStr(grdr.GetValue(0))) Then
                            GbillList.Add(grdr.GetValue(0))
                        End If
                    End While
                    gch = grdr.GetString(0)
                    grdr.Close()

                Catch ex As Exception
                    grdr.Close()
                End Try

                ' Only the loop section fills D5 with instock. When the loop section is off, D5
                ' keeps what the template holds.
                v = "select id,address,dat,instock from finrec where gpno= @gpno"
                rcmd = New MySqlCommand(v, con)
                rcmd.Parameters.AddWithValue("@gpno", gch)
                rdr = rcmd.ExecuteReader
                Try
                    While rdr.Read

                    End While
                    osheet.Cells(5, 4) = rdr.GetValue(3)
                    osheet.Cells(6, 4) = rdr.GetString(0)
                    osheet.Cells(7, 4) = rdr.GetString(1)
                    If cmbbilno.Text = "" Then
                        osheet.Cells(5, 8) = "Date:" & Datfrom.Text & " To " & Datto.Text
                    Else
                        osheet.Cells(5, 8) = "Date: " & rdr.GetString(2)
                    End If
                    ' The section heading goes on the current row, and lines start below it.
                    osheet.Cells(row, 4) = " Weaving LOOP Bill "
                    row = row + 1
                    rdr.Close()
                Catch ex As Exception
                    rdr.Close()
                End Try


                ' For each bill, its qualities are read on con1, and each quality then gives at
                ' most one printed line.
                For k = 0 To GbillList.Count - 1
                    GqtyList.Clear()
                    GPquyList.Clear()
                    con1.Open()
                    If cmbbilno.Text <> "" Then
                        x = "Select distinct(qulty) from finrec where gpno =@bill"
                    ElseIf cmbnam.Text <> "" Then
                        x = "Select distinct(qulty) from finrec where id =@name and gpno =@gpno"
                    Else
                        x = "Select distinct(qulty) from finrec where gpno =@gpno"
                    End If
                    Qcmd = New MySqlCommand(x, con1)
                    Qcmd.Parameters.AddWithValue("@bill", cmbbilno.Text)
                    Qcmd.Parameters.AddWithValue("@name", cmbnam.Text)
                    Qcmd.Parameters.AddWithValue("@gpno", GbillList(k))
                    prdr = Qcmd.ExecuteReader
                    GqtyList.Clear()
                    Try
                        While prdr.Read

                            GPquyList.Add(prdr.GetString(0))
                            GqtyList.Add(GbillList(k))
                        End While
                        prdr.Close()
                        con1.Close()
                    Catch ex As Exception
                        prdr.Close()
                        con1.Close()
                    End Try

                    Dim y As Integer = 0
                    ' Unlike the cut branch, a line here covers a whole quality and is not split
                    ' by rate, because the rate comes from strerec for each piece.
                    For y = 0 To GqtyList.Count - 1
                        Gctn = 0
                        Garea = 0
                        AR_T_wt = 0
                        cAREA = 0
                        Gtqty = 0
                        If cmbbilno.Text <> "" Then
                            ' With a bill number, GqtyList already holds only that bill, so the
                            ' query needs no @bill.
                            v = "select * from finrec where gpno =@gpno and qulty =@qulty"
                        ElseIf cmbnam.Text <> "" Then
                            v = "select * from finrec where gpno =@gpno and qulty =@qulty and id =@name"
                        Else
                            v = "select * from finrec where gpno =@gpno and qulty =@qulty"
                        End If

                        rcmd = New MySqlCommand(v, con)
                        rcmd.Parameters.AddWithValue("@gpno", GqtyList(y))
                        rcmd.Parameters.AddWithValue("@qulty", GPquyList(y))
                        rcmd.Parameters.AddWithValue("@name", cmbnam.Text)
                        rdr = rcmd.ExecuteReader
                        ' rl and gc hold the text of a Boolean. If converts that text back, so
                        ' only True or False may be stored in them.
                        Dim rl As String = False
                        ' Gtqty_weight holds the rate of the current piece. It is reset so a piece
                        ' with no rate row starts from 0.
                        Gtqty_weight = 0
                        Try
                            While rdr.Read
                                If cmbbilno.Text = "" Then
                                    If CheckGreaterMonth(Datfrom.Text, rdr.GetValue(0)) = True And CheckGreaterMonth(rdr.GetValue(0), Datto.Text) = True Then

                                    Else
                                        Continue While
                                    End If
                                End If
                                ''Gtype fetch
                                Dim gc As String = False

                                Dim grdr1 As MySqlDataReader
                                ' The rate lookup runs on con2 because rdr still holds con
                                ' open, and a MySqlConnection serves one open reader at a
                                ' time. con2 is closed on both paths so the next piece can
                                ' open it again.
                                con2.Open()
                                Gtqty_weight = 0
                                ' A piece counts only if its cno (column 16 of finrec) has a
                                ' row in strerec. If several rows match, the last rate read
                                ' wins. Pieces with no match are neither counted nor priced.
                                w = "select cno,rate from strerec where cno =@cno"
                                gcmd = New MySqlCommand(w, con2)
                                gcmd.Parameters.AddWithValue("@cno", rdr.GetString(16))
                                grdr1 = gcmd.ExecuteReader
                                Try
                                    While grdr1.Read
                                        gc = True
                                        ' The rate is read as an Object and converted to Decimal
                                        ' when it is assigned.
                                        Gtqty_weight = grdr1.GetValue(1)
                                    End While
                                    grdr1.Close()
                                    con2.Close()
                                Catch ex As Exception
                                    grdr1.Close()
                                    con2.Close()
                                End Try

                                ' gc holds "True" or "False" as text, and If converts that text to
                                ' Boolean here.
                                If gc Then
                                    Gctn = Gctn + 1
                                    ' calculateArea runs only for matched pieces, so unmatched
                                    ' pieces add no area.
                                    calculateArea(rdr.GetString(8), rdr.GetString(14)) 'for Area
                                    ' In the loop section, areas are summed without per-piece
                                    ' rounding.
                                    Garea = Garea + cAREA
                                    ' Each piece is billed at its own rate. For example, 10.5
                                    ' × 30 = 315.
                                    AR_T_wt = AR_T_wt + (cAREA * Gtqty_weight)
                                    rl = True
                                    ' rate is overwritten for every matched piece, so the
                                    ' printed line uses the rate of the last matched piece in
                                    ' this quality.
                                    rate = Gtqty_weight
                                End If
                            End While
                            ' rl becomes True only when at least one piece of the quality matched
                            ' a strerec row. Otherwise nothing is printed or totalled for that
                            ' quality.
                            If rl Then

                                ' Gtqty was zeroed before the line, so this sets it to the line's
                                ' area.
                                Gtqty = Gtqty + Garea
                                ar_tqty = ar_tqty + Gtqty
                                ar_weight = ar_weight + AR_T_wt

                                Tot_ctn = Tot_ctn + Gctn

                                ' The columns match the cut branch. G sums each piece at its own
                                ' rate while E shows only the last rate, so E × F can differ from
                                ' G: pieces of 10 at 30 and 5 at 40 give 500 in G, 40 in E and 15
                                ' in F.
                                osheet.Cells(row, 1) = tsl
                                osheet.Cells(row, 2) = GqtyList(y)
                                osheet.Cells(row, 3) = Gctn
                                osheet.Cells(row, 4) = " " & GPquyList(y)
                                osheet.Cells(row, 5) = rate
                                osheet.Cells(row, 6) = Gtqty
                                osheet.Cells(row, 7) = AR_T_wt
                                osheet.Cells(row, 8) = rdr.GetString(11)
                                tsl += 1
                                row += 1

                            End If
                            ' The counters are cleared so the next quality starts from zero.
                            Gctn = 0
                            Garea = 0
                            AR_T_wt = 0
                            cAREA = 0
                            Gtqty = 0
                            rdr.Close()
                        Catch ex As Exception
                            rdr.Close()
                        End Try
                    Next
                Next
                ' The section total is written on the row after the last line, in the same columns
                ' as the lines: pieces in C, area in F and amount in G.
                osheet.Cells(row, 2) = "Total Weaving LOOP "
                osheet.Cells(row, 3) = Tot_ctn
                osheet.Cells(row, 6) = ar_tqty
                osheet.Cells(row, 7) = ar_weight
                ' The section's area is added to the grand area before the counters are reset
                ' below.
                T_b_c = T_b_c + ar_tqty
                ' The loop section is the first to set GtqtuyAMT, so it assigns the count, and the
                ' later sections add to it.
                GtqtuyAMT = Tot_ctn
                ' row moves past the total, and each payment adds one more row before writing, so
                ' one blank row is left under the total.
                row = row + 1
                Dim bn As New MySqlCommand
                Dim ap As New List(Of String)
                Dim me1 As New List(Of String)
                Dim re1 As New List(Of String)
                Dim balam As Decimal = 0
                Dim pr1rdr As MySqlDataReader
                balpra = 0
                AR_T_wt = 0
                con3.Open()
                Dim iss As Integer
                ' Payments are read only inside the loop section. When CheckBox2 is off,
                ' balpra keeps its default of 0 and the G.Total net equals the gross amount.
                msg = "select amount,dat,ddno from payments where processof='Weaving Carpet'and id= @name"
                ' In this branch bn is a command, not the amount list of the cut branch. The
                ' amounts go into ap instead.
                bn = New MySqlCommand(msg, con3)
                bn.Parameters.AddWithValue("@name", cmbnam.Text)
                pr1rdr = bn.ExecuteReader
                ap.Clear()
                me1.Clear()
                re1.Clear()
                Try
                    While pr1rdr.Read
                        If CheckGreaterMonth(Datfrom.Text, pr1rdr.GetValue(1)) = True And CheckGreaterMonth(pr1rdr.GetValue(1), Datto.Text) = True Then

                            ' Amounts go into ap here, and the three lists are read by the same
                            ' index when printed.
                            ap.Add(pr1rdr.GetValue(0))
                            me1.Add(pr1rdr.GetValue(1))
                            re1.Add(pr1rdr.GetValue(2))
                        End If
                    End While
                    pr1rdr.Close()
                    con3.Close()
                Catch ex As Exception
                    Throw
                Finally
                    pr1rdr.Close()
                    con3.Close()
                End Try
                For iss = 0 To me1.Count - 1
                    row = row + 1
                    osheet.Cells(row, 2) = me1(iss)
                    osheet.Cells(row, 3) = " Payment "
                    osheet.Cells(row, 4) = re1(iss)
                    osheet.Cells(row, 8) = ap(iss)
                    balpra = balpra + ap(iss)
                Next
                ' row is not advanced after Total Payment, so the next section heading, if one is
                ' written, goes on this same row in column D.
                row = row + 1
                osheet.Cells(row, 2) = "Total Payment"
                osheet.Cells(row, 8) = balpra
            End If
            ' The loop amount enters the grand total here. The per-section counters and serial
            ' numbers then restart for knotting.
            gweight = gweight + ar_weight
            ''total
            Tot_ctn = 0 : ar_tqty = 0 : ar_weight = 0
            ' Serial numbers restart at 1 for the knotting section.
            tsl = 1
            ' for knoting bill
            If CheckBox3.Checked Then
                ' The knotting section reads the same finrec bills and qualities as the loop
                ' section. Only the rate table and the way the quantity is measured differ.
                If cmbbilno.Text <> "" Then
                    u = "select distinct(gpno),dat from finrec where gpno=@bill"
                ElseIf cmbnam.Text <> "" Then
                    u = "select distinct(gpno),dat from finrec where id =@name order by gpno"
                Else
                    u = "select distinct(gpno),dat from finrec order by gpno"
                End If

                gcmd = New MySqlCommand(u, con)
                gcmd.Parameters.AddWithValue("@bill", cmbbilno.Text)
                gcmd.Parameters.AddWithValue("@name", cmbnam.Text)
                grdr = gcmd.ExecuteReader
                GbillList.Clear()
                Try
                    While grdr.Read
                        If cmbbilno.Text = "" Then
                            If CheckGreaterMonth(Datfrom.Text, grdr.GetValue(1)) = True And CheckGreaterMonth(grdr.GetValue(1), Datto.Text) = True Then

                            Else
                                Continue While
                            End If
                        End If
                        If Not GbillList.Contains(CStr(grdr.GetValue(0))) Then
                            GbillList.Add(grdr.GetValue(0))
                        End If
                    End While
                    gch = grdr.GetString(0)
                    grdr.Close()

                Catch ex As Exception
                    grdr.Close()
                End Try

                ' The knotting and binding headers rewrite D6, D7 and H5 but not D5, which
                ' keeps the instock value written earlier.
                v = "select id,address,dat from finrec where gpno= @gpno"
                rcmd = New MySqlCommand(v, con)
                rcmd.Parameters.AddWithValue("@gpno", gch)
                rdr = rcmd.ExecuteReader
                Try
                    While rdr.Read

                    End While
                    osheet.Cells(6, 4) = rdr.GetString(0)
                    osheet.Cells(7, 4) = rdr.GetString(1)
                    If cmbbilno.Text = "" Then
                        osheet.Cells(5, 8) = "Date:" & Datfrom.Text & " To " & Datto.Text
                    Else
                        osheet.Cells(5, 8) = "Date: " & rdr.GetString(2)
                    End If
                    osheet.Cells(row, 4) = " Knoting Bill "
                    row = row + 1
                    rdr.Close()
                Catch ex As Exception
                    rdr.Close()
                End Try


                For k = 0 To GbillList.Count - 1
                    GqtyList.Clear()
                    GPquyList.Clear()
                    con1.Open()
                    If cmbbilno.Text <> "" Then
                        x = "Select distinct(qulty) from finrec where gpno =@bill"
                    ElseIf cmbnam.Text <> "" Then
                        x = "Select distinct(qulty) from finrec where id =@name and gpno =@gpno"
                    Else
                        x = "Select distinct(qulty) from finrec where gpno =@gpno"
                    End If
                    Qcmd = New MySqlCommand(x, con1)
                    Qcmd.Parameters.AddWithValue("@bill", cmbbilno.Text)
                    Qcmd.Parameters.AddWithValue("@name", cmbnam.Text)
                    Qcmd.Parameters.AddWithValue("@gpno", GbillList(k))
                    prdr = Qcmd.ExecuteReader
                    GqtyList.Clear()
                    Try
                        While prdr.Read

                            GPquyList.Add(prdr.GetString(0))
                            GqtyList.Add(GbillList(k))
                        End While
                        prdr.Close()
                        con1.Close()
                    Catch ex As Exception
                        prdr.Close()
                        con1.Close()
                    End Try

                    Dim y As Integer = 0
                    For y = 0 To GqtyList.Count - 1
                        ' Every per-line counter is zeroed before each quality.
                        Gctn = 0
                        Garea = 0
                        AR_T_wt = 0
                        cAREA = 0
                        Gtqty = 0
                        If cmbbilno.Text <> "" Then
                            v = "select * from finrec where gpno =@gpno and qulty =@qulty"
                        ElseIf cmbnam.Text <> "" Then
                            v = "select * from finrec where gpno =@gpno and qulty =@qulty and id =@name"
                        Else
                            v = "select * from finrec where gpno =@gpno and qulty =@qulty"
                        End If

                        rcmd = New MySqlCommand(v, con)
                        rcmd.Parameters.AddWithValue("@gpno", GqtyList(y))
                        rcmd.Parameters.AddWithValue("@qulty", GPquyList(y))
                        rcmd.Parameters.AddWithValue("@name", cmbnam.Text)
                        rdr = rcmd.ExecuteReader
                        Dim rl As String = False
                        Try
                            While rdr.Read
                                If cmbbilno.Text = "" Then
                                    If CheckGreaterMonth(Datfrom.Text, rdr.GetValue(0)) = True And CheckGreaterMonth(rdr.GetValue(0), Datto.Text) = True Then

                                    Else
                                        Continue While
                                    End If
                                End If
                                ' Gtqty_weight is reset for each piece before its knotrec lookup.
                                Gtqty_weight = 0
                                ''Gtype fetch
                                Dim gc As String = False
                                Dim grdr1 As MySqlDataReader
                                con2.Open()
                                ' A piece is priced for knotting only when its cno has a row in
                                ' knotrec. When several rows match, the last rate read is used.
                                w = "select cno,rate from knotrec where cno =@cno"
                                gcmd = New MySqlCommand(w, con2)
                                gcmd.Parameters.AddWithValue("@cno", rdr.GetString(16))
                                grdr1 = gcmd.ExecuteReader
                                Try
                                    While grdr1.Read
                                        gc = True
                                        Gtqty_weight = grdr1.GetValue(1)
                                    End While
                                    grdr1.Close()
                                    con2.Close()
                                Catch ex As Exception
                                    grdr1.Close()
                                    con2.Close()
                                End Try
                                If gc Then
                                    Gctn = Gctn + 1
                                    ' rate keeps the rate of the last matched piece, and column E
                                    ' of the line shows that rate.
                                    rate = Gtqty_weight
                                    Try
                                        ' Column 8 is split at the last "x" into ea (first
                                        ' dimension) and eb (second). For "5.6x8.2", ea is
                                        ' "5.6" and eb is "8.2".
                                        Dim len As Integer = 1
                                        ' Type is the size text from column 8 of the finrec row.
                                        Dim Type As String = rdr.GetString(8)
                                        ' nCTN must start at 0 for each piece because the fallback
                                        ' below tests it for 0.
                                        lCTN = 0 : nCTN = 0
                                        For len = 1 To Type.Length
                                            ' Both x and X separate the dimensions. Mid counts
                                            ' from 1, so len - 1 characters come before the
                                            ' separator.
                                            If Mid(Type, len, 1) = "x" Or Mid(Type, len, 1) = "X" Then
                                                ea = Mid(Type, 1, len - 1)
                                                ' A Mid length that runs past the end returns the
                                                ' rest of the text, so eb is everything after the
                                                ' separator.
                                                eb = Mid(Type, len + 1, Type.Length)
                                            End If
                                        Next

                                        ' The whole part of ea before the last "." becomes
                                        ' nCTN and the part after it becomes nQTY. For "5.6",
                                        ' nCTN is 5 and nQTY is 6. When ea has no ".", nCTN
                                        ' stays 0 and the fallback below takes all of ea.
                                        nQTY = 0
                                        ' ea and eb are declared for the whole method, so a size
                                        ' with no x keeps the parts of an earlier piece. With no
                                        ' earlier piece ea is Nothing, ea.Length throws, and the
                                        ' empty Catch leaves nCTN at 0.
                                        For len = 1 To ea.Length
                                            If Mid(ea, len, 1) = "." Then
                                                nCTN = Mid(ea, 1, len - 1)
                                                ' nCTN takes the text before the dot, converted to
                                                ' Decimal. With several dots, the last one decides.
                                                nQTY = Mid(ea, len + 1, ea.Length)
                                            End If
                                        Next
                                        ' This fallback also covers a first dimension with no
                                        ' ".", as in "5x8", where nCTN becomes 5.
                                        If nCTN = 0 Then
                                            nCTN = ea
                                        End If
                                    Catch ex As Exception
                                    End Try

                                    ' A piece whose size fails to convert is still counted and
                                    ' priced, using whatever value nCTN had reached before the
                                    ' error, or 0 if none.
                                    NCNTN_WT = 0
                                    ' Knotting measures twice the whole first dimension. For
                                    ' "5.6x8.2" that is 10, and at a rate of 3 the line adds
                                    ' 30. NCNTN_WT is text that is converted back when added
                                    ' to Garea.
                                    NCNTN_WT = nCTN * 2
                                    ' In this section Garea sums the doubled dimensions instead of
                                    ' areas, and that sum is what column F shows.
                                    Garea = Garea + NCNTN_WT
                                    ' Each piece is billed at its own rate.
                                    AR_T_wt = AR_T_wt + (NCNTN_WT * rate)
                                    rl = True
                                End If
                            End While
                            ' The knotting line uses the same columns as the loop section, with F
                            ' holding the total of the doubled dimensions.
                            If rl Then
                                Gtqty = Gtqty + Garea
                                ar_tqty = ar_tqty + Gtqty
                                ar_weight = ar_weight + AR_T_wt
                                Tot_ctn = Tot_ctn + Gctn
                                osheet.Cells(row, 1) = tsl
                                osheet.Cells(row, 2) = GqtyList(y)
                                osheet.Cells(row, 3) = Gctn
                                osheet.Cells(row, 4) = " " & GPquyList(y)
                                osheet.Cells(row, 5) = rate
                                osheet.Cells(row, 6) = Gtqty
                                osheet.Cells(row, 7) = AR_T_wt
                                osheet.Cells(row, 8) = rdr.GetString(11)
                                tsl += 1
                                row += 1
                            End If
                            ' The counters are zeroed after each quality, and rdr is closed so
                            ' that con can run the next quality's query.
                            Gtqty = 0 : AR_T_wt = 0 : Gctn = 0 : Garea = 0 : rdr.Close()
                        Catch ex As Exception
                            rdr.Close()
                        End Try
                    Next
                Next
                ' The Total Knoting row follows the last line. row is not advanced after it, so
                ' the row step below puts the binding heading directly under this total.
                osheet.Cells(row, 2) = "Total Knoting "
                osheet.Cells(row, 3) = Tot_ctn
                osheet.Cells(row, 6) = ar_tqty
                osheet.Cells(row, 7) = ar_weight
                T_b_c = T_b_c + ar_tqty
                GtqtuyAMT = GtqtuyAMT + Tot_ctn
            End If
            ' Knotting's amount joins gweight here. When CheckBox3 is off, ar_weight is still 0
            ' from the earlier reset, so nothing is added.
            gweight = gweight + ar_weight
            Tot_ctn = 0 : ar_tqty = 0 : ar_weight = 0
            tsl = 1
            ' One row is skipped after the knotting block whether or not it ran.
            row = row + 1
            ' CheckBox4 enables binding, which measures the second dimension where knotting
            ' measures the first.
            If CheckBox4.Checked Then
                If cmbbilno.Text <> "" Then
                    u = "select distinct(gpno),dat from finrec where gpno=@bill"
                ElseIf cmbnam.Text <> "" Then
                    u = "select distinct(gpno),dat from finrec where id =@name order by gpno"
                Else
                    u = "select distinct(gpno),dat from finrec order by gpno"
                End If

                gcmd = New MySqlCommand(u, con)
                gcmd.Parameters.AddWithValue("@bill", cmbbilno.Text)
                gcmd.Parameters.AddWithValue("@name", cmbnam.Text)
                grdr = gcmd.ExecuteReader
                GbillList.Clear()
                Try
                    While grdr.Read
                        If cmbbilno.Text = "" Then
                            If CheckGreaterMonth(Datfrom.Text, grdr.GetValue(1)) = True And CheckGreaterMonth(grdr.GetValue(1), Datto.Text) = True Then

                            Else
                                Continue While
                            End If
                        End If
                        If Not GbillList.Contains(CStr(grdr.GetValue(0))) Then
                            GbillList.Add(grdr.GetValue(0))
                        End If
                    End While
                    gch = grdr.GetString(0)
                    grdr.Close()

                Catch ex As Exception
                    grdr.Close()
                End Try

                v = "select id,address,dat from finrec where gpno= @gpno"
                rcmd = New MySqlCommand(v, con)
                rcmd.Parameters.AddWithValue("@gpno", gch)
                rdr = rcmd.ExecuteReader
                Try
                    While rdr.Read

                    End While
                    osheet.Cells(6, 4) = rdr.GetString(0)
                    osheet.Cells(7, 4) = rdr.GetString(1)
                    If cmbbilno.Text = "" Then
                        osheet.Cells(5, 8) = "Date:" & Datfrom.Text & " To " & Datto.Text
                    Else
                        osheet.Cells(5, 8) = "Date: " & rdr.GetString(2)
                    End If
                    osheet.Cells(row, 4) = " Binding Bill"
                    row = row + 1
                    rdr.Close()
                Catch ex As Exception
                    rdr.Close()
                End Try


                For k = 0 To GbillList.Count - 1
                    GqtyList.Clear()
                    GPquyList.Clear()
                    con1.Open()
                    If cmbbilno.Text <> "" Then
                        x = "Select distinct(qulty) from finrec where gpno =@bill"
                    ElseIf cmbnam.Text <> "" Then
                        x = "Select distinct(qulty) from finrec where id =@name and gpno =@gpno"
                    Else
                        x = "Select distinct(qulty) from finrec where gpno =@gpno"
                    End If
                    Qcmd = New MySqlCommand(x, con1)
                    Qcmd.Parameters.AddWithValue("@bill", cmbbilno.Text)
                    Qcmd.Parameters.AddWithValue("@name", cmbnam.Text)
                    Qcmd.Parameters.AddWithValue("@gpno", GbillList(k))
                    prdr = Qcmd.ExecuteReader
                    GqtyList.Clear()
                    Try
                        While prdr.Read

                            GPquyList.Add(prdr.GetString(0))
                            GqtyList.Add(GbillList(k))
                        End While
                        prdr.Close()
                        con1.Close()
                    Catch ex As Exception
                        prdr.Close()
                        con1.Close()
                    End Try
                    Dim y As Integer = 0
                    For y = 0 To GqtyList.Count - 1
                        Gctn = 0
                        Garea = 0
                        AR_T_wt = 0
                        cAREA = 0
                        Gtqty = 0
                        If cmbbilno.Text <> "" Then
                            v = "select * from finrec where gpno =@gpno and qulty =@qulty"
                        ElseIf cmbnam.Text <> "" Then
                            v = "select * from finrec where gpno =@gpno and qulty =@qulty and id =@name"
                        Else
                            v = "select * from finrec where gpno =@gpno and qulty =@qulty"
                        End If

                        rcmd = New MySqlCommand(v, con)
                        rcmd.Parameters.AddWithValue("@gpno", GqtyList(y))
                        rcmd.Parameters.AddWithValue("@qulty", GPquyList(y))
                        rcmd.Parameters.AddWithValue("@name", cmbnam.Text)
                        rdr = rcmd.ExecuteReader
                        Dim rl As String = False
                        Try
                            While rdr.Read
                                If cmbbilno.Text = "" Then
                                    If CheckGreaterMonth(Datfrom.Text, rdr.GetValue(0)) = True And CheckGreaterMonth(rdr.GetValue(0), Datto.Text) = True Then

                                    Else
                                        Continue While
                                    End If
                                End If
                                Gtqty_weight = 0
                                ''Gtype fetch
                                Dim gc As String = False
                                Dim grdr1 As MySqlDataReader
                                con2.Open()
                                ' Binding rates come from bindrec under the same matching rule: a
                                ' piece counts only if its cno has a row there, and the last rate
                                ' read wins.
                                w = "select cno,rate from bindrec where cno =@cno"
                                gcmd = New MySqlCommand(w, con2)
                                gcmd.Parameters.AddWithValue("@cno", rdr.GetString(16))
                                grdr1 = gcmd.ExecuteReader
                                Try
                                    While grdr1.Read
                                        gc = True
                                        Gtqty_weight = grdr1.GetValue(1)
                                    End While
                                    grdr1.Close()
                                    con2.Close()
                                Catch ex As Exception
                                    grdr1.Close()
                                    con2.Close()
                                End Try
                                If gc Then
                                    Gctn = Gctn + 1
                                    rate = Gtqty_weight
                                    Try
                                        Dim len As Integer = 1
                                        Dim Type As String = rdr.GetString(8)
                                        lCTN = 0 : nCTN = 0
                                        For len = 1 To Type.Length
                                            If Mid(Type, len, 1) = "x" Or Mid(Type, len, 1) = "X" Then
                                                ea = Mid(Type, 1, len - 1)
                                                eb = Mid(Type, len + 1, Type.Length)
                                            End If
                                        Next

                                        ' Binding splits eb, the part after the x, at its last
                                        ' dot. For "5.6x8.2", lCTN is 8 and lQTY is 2.
                                        lQTY = 0
                                        For len = 1 To eb.Length
                                            If Mid(eb, len, 1) = "." Then
                                                lCTN = Mid(eb, 1, len - 1)
                                                lQTY = Mid(eb, len + 1, eb.Length)
                                            End If
                                        Next
                                        ' When eb has no dot, as in "5x8", lCTN takes all of eb,
                                        ' which here is 8.
                                        If lCTN = 0 Then
                                            lCTN = eb
                                        End If
                                    Catch ex As Exception
                                    End Try

                                    NCNTN_WT = 0
                                    ' Binding measures twice the whole second dimension. For
                                    ' "5.6x8.2" that is 16, and at a rate of 2 the piece adds 32.
                                    NCNTN_WT = lCTN * 2
                                    Garea = Garea + NCNTN_WT
                                    AR_T_wt = AR_T_wt + (NCNTN_WT * rate)
                                    rl = True
                                End If
                            End While
                            If rl Then
                                Gtqty = Gtqty + Garea
                                ar_tqty = ar_tqty + Gtqty
                                ' Tot_ctn and ar_tqty follow the knotting pattern, and the amount
                                ' is added further down together with gweight.
                                Tot_ctn = Tot_ctn + Gctn

                                osheet.Cells(row, 1) = tsl
                                osheet.Cells(row, 2) = GqtyList(y)
                                osheet.Cells(row, 3) = Gctn
                                osheet.Cells(row, 4) = " " & GPquyList(y)
                                osheet.Cells(row, 5) = rate
                                osheet.Cells(row, 6) = Gtqty
                                osheet.Cells(row, 7) = AR_T_wt
                                osheet.Cells(row, 8) = rdr.GetString(11)
                                tsl += 1
                                row += 1
                                ' Binding adds each line's amount straight into gweight.
                                ' Unlike the loop and knotting sections, no step after this
                                ' block adds ar_weight to gweight, so this line is binding's
                                ' only way into the grand total.
                                ar_weight = ar_weight + AR_T_wt
                                gweight = gweight + AR_T_wt

                            End If
                            Gtqty = 0 : AR_T_wt = 0 : Gctn = 0 : Garea = 0 : rdr.Close()
                        Catch ex As Exception
                            rdr.Close()
                        End Try
                    Next
                Next
                ' The binding total row follows the last line, and its ar_weight equals what
                ' binding added to gweight.
                osheet.Cells(row, 2) = "Total Binding "
                osheet.Cells(row, 3) = Tot_ctn
                osheet.Cells(row, 6) = ar_tqty
                osheet.Cells(row, 7) = ar_weight
                T_b_c = T_b_c + ar_tqty
                GtqtuyAMT = GtqtuyAMT + Tot_ctn
            End If
            ' G.Total sits on row 62. Net is the grand amount minus balpra, which holds the
            ' payments listed in the loop section.
            osheet.Cells(62, 4) = "G.Total"
            ' E62 is the piece count of every section that ran, and F62 sums their areas and
            ' doubled-dimension lengths.
            osheet.Cells(62, 5) = GtqtuyAMT
            osheet.Cells(62, 6) = T_b_c
            osheet.Cells(62, 7) = gweight
            osheet.Cells(62, 8) = gweight - balpra
            ' The net is turned into text with CStr and passed to TextNumber, and B63 receives the
            ' result between Rs. and Only.
            tt = CStr(gweight - balpra)
            string_data = TextNumber(tt)
            osheet.Cells(63, 2) = "Rs." & string_data & " Only"
            Tot_ctn = 0 : ar_tqty = 0 : ar_weight = 0
            tsl = 1
        End If
        ' Excel is left open and visible, and the workbook is not closed. It is saved under
        ' XL_Report with a timestamped name, so the template in ReportToExcel is not
        ' overwritten.
        oexcel.Visible = True
        ' The file name uses underscores where a date or time would normally have slashes and
        ' colons, which Windows file names cannot contain. The pattern writes day, month, year,
        ' hour, minute and second without leading zeros.
        obook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\Fin_Bill_" & Format(Date.Now, "d_M_yyyy H_m_s"))
        ' After the save, releaseObject is called once each for the application, the workbook and
        ' the sheet.
        releaseObject(oexcel)
        releaseObject(obook)
        releaseObject(osheet)
        Catch ex As Exception
            ' DisplayAlerts is turned off so Quit does not stop to ask about saving the open
            ' workbook.
            oexcel.DisplayAlerts = False
            oexcel.Quit()
            releaseObject(oexcel)
            ' Once Excel is closed, the original exception is rethrown to the caller with its
            ' stack trace intact.
            Throw
        End Try
    End Function
End Class
