' Builds a combined weaving bill as an Excel workbook: it opens a template, fills it from MySQL
' records and saves a copy whose name carries a timestamp. Rows are chosen by the bill number in
' cmbbilno, or else by the id in cmbnam, or else all rows; a date range from Datfrom to Datto
' applies whenever no bill number is given. The CUT section always reads wasrec. The LOOP,
' knotting and binding sections read finrec only when their checkbox is ticked, and they price
' each record through a separate rate table looked up by its code column. Each section walks gpno,
' then quality (and rate, for CUT), writing one sheet row per group while rowno, RowNunb and the
' running totals carry into a grand total; dated payments are then subtracted from that total. The
' nested readers use the separate connections con, con1, con2 and con3, so one reader can stay
' open while another query runs on a different connection.
Imports Excel = Microsoft.Office.Interop.Excel
Imports MySql.Data.MySqlClient
Partial Public Class map_print
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inputs come from the form: cmbbilno, cmbnam, Datfrom, Datto and CheckBox2 to CheckBox4. con
    ''' is never opened or closed here, so it must already be open when this is called; con1, con2
    ''' and con3 are opened and closed around each query.
    ''' </summary>
    Function print22()
        Dim bill As String
        Dim TextBilNo As String

        Dim totdaam As Decimal = 0
        Dim totoar As Decimal = 0
        Dim knotareaqty As Integer = 0
        ' Detail lines start at sheet row 10, below the header block in rows 1 to 9. Row 62 and
        ' row 63 hold the totals and the amount text.
        Dim rowno As Integer = 10
        Dim cell_no As String = "A5"
        Dim Prod As Decimal = 0
        Dim satcen As Integer
        Dim cmd1 As New MySqlCommand
        Dim gno1 As String
        Dim tottoar As Decimal
        Dim totGreat_area As Decimal
        Dim tottot As Integer
        Dim Area As String
        Dim strTemp As String
        Dim m1, m2 As String
        Dim m3, m4 As Decimal
        Dim mx As Integer
        Dim fgd As MySqlDataReader
        Dim sortcat As String
        Dim exlrange As Excel.Range
        Dim sortsrno As String
        Dim fgcmd As New MySqlCommand

        ' The Excel instance is created outside the Try so the Catch at the end can still quit it
        ' when anything inside fails.
        Dim exlapp As New Excel.Application()
        Try
        Dim exlwkbk As Excel.Workbook = exlapp.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\Fin_bill.xls")
        Dim exlwksht As Excel.Worksheet = exlwkbk.Worksheets("sheet1")
        Dim billno_1 As String = "Weaving CUT + LOOP Bill"
        exlwksht.Cells(1, 1) = CompanyNam
        exlwksht.Cells(2, 1) = CompanyAddress1
        exlwksht.Cells(3, 1) = billno_1

        ' These lists work as parallel columns. gno holds distinct gpno values; variety repeats
        ' the current gpno once for each quality in varietyeb, so variety(i) and varietyeb(i) form
        ' a pair. For CUT, numb, varietyed and numbered likewise pair gpno, quality and rate index
        ' by index.
        Dim varietyeb As New List(Of String)
        Dim varietyed As New List(Of String)
        Dim gno As New List(Of String)
        Dim variety As New List(Of String)
        Dim numb As New List(Of String)
        Dim numbered As New List(Of String)

        Dim RowNunb As Integer
        RowNunb = 1
        ' RowNunb is the serial number shown in column 1, and it restarts at 1 for each section.
        ' rowno is the physical sheet row, and it only moves forward.
        Dim Sumcarpetarea As Decimal = 0

        '++++++++++++++++++++++++++++ MAIN BILL OF CARPET FROM HERE ++++++++++++++++++++++++++
        '++++++++++++++++++++++++++++ MAIN BILD OF CARPET FROM HERE ++++++++++++++++++++++++++
        '++++++++++++++++++++++++++++ MAIN BILD OF CARPET FROM HERE ++++++++++++++++++++++++++
        Dim cmd As New MySqlCommand
        Dim dresulte As MySqlDataReader
        Dim SQuerye As String
        Dim totbit As Decimal = 0
        Dim TotProdbin As Integer = 0
        Dim area1 As Decimal = 0
        Dim totbitcon As Decimal = 0
        Dim LSQuerye As String
        Dim RLSQuerye As String
        Dim _start As String
        Dim LTotProdCan As Decimal
        Dim find As String

        ' A bill number takes precedence over an id; with neither set, every gpno is listed. Both
        ' parameters are always added, whichever query text is chosen.
        If cmbbilno.Text <> "" Then
            SQuerye = "select distinct(gpno),dat from wasrec where gpno=@bilno"
        Else
            If cmbnam.Text <> "" Then
                SQuerye = "select distinct(gpno),dat from wasrec where id =@nam order by gpno"
            Else
                SQuerye = "select distinct(gpno),dat from wasrec order by gpno"
            End If
        End If

        cmd = New MySqlCommand(SQuerye, con)
        cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
        cmd.Parameters.AddWithValue("@nam", cmbnam.Text)
        dresulte = cmd.ExecuteReader
        gno.Clear()
        Try
            While dresulte.Read = True
                If cmbbilno.Text = "" Then
                    ' Without a bill number, a row is kept only when both CheckGreaterMonth calls
                    ' return True, with Datfrom before the row's date and the row's date before
                    ' Datto. Rows failing either check are skipped by Continue While. With a bill
                    ' number set, no date check is made.
                    If CheckGreaterMonth(Datfrom.Text, dresulte.GetValue(1)) = True And CheckGreaterMonth(dresulte.GetValue(1), Datto.Text) = True Then
                    Else : Continue While
                    End If
                End If
                ' distinct(gpno),dat returns one row per gpno and date pair, so the same gpno can
                ' come back several times; the Contains check keeps each gpno once in gno.
                If Not gno.Contains(CStr(dresulte.GetValue(0))) Then gno.Add(dresulte.GetValue(0))
            End While
            gno1 = dresulte.GetString(0)
            dresulte.Close()
        Catch ex As Exception
            ' Closing the reader in the Catch frees con for the next ExecuteReader on it; a second
            ' reader cannot be opened on a connection while one is still open.
            dresulte.Close()
        End Try

        ' The party details in column 4 of rows 5 to 7 and the date text in cell (5,8) are filled
        ' from the wasrec rows of gno1. Each later section that runs rewrites some of these cells
        ' from finrec.
        LSQuerye = "select id,address,dat,instock from wasrec where gpno= @gpno"
        cmd1 = New MySqlCommand(LSQuerye, con)
        cmd1.Parameters.AddWithValue("@gpno", gno1)
        dresulte = cmd1.ExecuteReader
        Try
            While dresulte.Read = True
            End While
            exlwksht.Cells(5, 4) = dresulte.GetValue(3)
            exlwksht.Cells(6, 4) = dresulte.GetString(0)
            exlwksht.Cells(7, 4) = dresulte.GetString(1)
            ' With a bill number, the record's own date is printed; otherwise the selected range
            ' is printed, for example "Date:01/04 To 30/04" with the texts as typed.
            If cmbbilno.Text = "" Then
                exlwksht.Cells(5, 8) = "Date:" & Datfrom.Text & " To " & Datto.Text
            Else
                exlwksht.Cells(5, 8) = "Date: " & dresulte.GetString(2)
            End If
            dresulte.Close()
        Catch ex As Exception
            dresulte.Close()
        End Try
        exlwksht.Cells(9, 4) = " Weaving CUT Bill "

        ' For each gpno, the distinct qualities are gathered on con1 while con stays free for the
        ' later detail query. When a bill number is set, the quality query filters on @bilno
        ' rather than gno(j); gno then holds only that bill anyway.
        For j = 0 To gno.Count - 1
            variety.Clear()
            varietyeb.Clear()
            ' con1 is closed on both the normal and the error path. Opening an already open
            ' MySqlConnection throws, so a missed Close would break the next pass of this loop.
            con1.Open()
            If cmbbilno.Text <> "" Then
                find = "Select distinct(qulty) from wasrec where gpno =@bilno"
            Else
                If cmbnam.Text <> "" Then
                    find = "Select distinct(qulty) from wasrec where id =@nam and gpno =@gpno"
                Else
                    find = "Select distinct(qulty) from wasrec where gpno =@gpno"
                End If
            End If
            Dim cmd3 As New MySqlCommand(find, con1)
            cmd3.Parameters.AddWithValue("@bilno", cmbbilno.Text)
            cmd3.Parameters.AddWithValue("@nam", cmbnam.Text)
            cmd3.Parameters.AddWithValue("@gpno", gno(j))
            Dim dresult3 As MySqlDataReader
            dresult3 = cmd3.ExecuteReader
            variety.Clear()
            Try
                While dresult3.Read = True
                    varietyeb.Add(dresult3.GetString(0))
                    variety.Add(gno(j))
                End While
                dresult3.Close()
                con1.Close()
            Catch ex As Exception
                dresult3.Close()
                con1.Close()
            End Try
            ' Each (gpno, quality) pair is split further by distinct rate, so a quality billed at
            ' two rates produces two sheet lines.
            For i = 0 To variety.Count - 1
                numb.Clear()
                varietyed.Clear()
                numbered.Clear()
                con2.Open()
                If cmbbilno.Text <> "" Then
                    RLSQuerye = "select distinct(rate) from wasrec where gpno =@gpno and qulty =@qulty and gpno =@bilno"
                Else
                    If cmbnam.Text <> "" Then
                        RLSQuerye = "select distinct(rate) from wasrec where gpno =@gpno and qulty =@qulty and id =@nam"
                    Else
                        RLSQuerye = "select distinct(rate) from wasrec where gpno =@gpno and qulty =@qulty"
                    End If
                End If
                Dim cmd7 As New MySqlCommand(RLSQuerye, con2)
                cmd7.Parameters.AddWithValue("@gpno", variety(i))
                cmd7.Parameters.AddWithValue("@qulty", varietyeb(i))
                cmd7.Parameters.AddWithValue("@bilno", cmbbilno.Text)
                cmd7.Parameters.AddWithValue("@nam", cmbnam.Text)
                Dim dresult7 As MySqlDataReader
                dresult7 = cmd7.ExecuteReader
                Try
                    While dresult7.Read = True
                        numbered.Add(dresult7.GetString(0))
                        varietyed.Add(varietyeb(i))
                        numb.Add(variety(i))
                    End While
                    dresult7.Close()
                    con2.Close()
                Catch ex As Exception
                    dresult7.Close()
                    con2.Close()
                End Try
                ' One pass here yields one bill line for a (gpno, quality, rate) triple. The group
                ' counters and the shared cAREA field are cleared first so nothing leaks from the
                ' previous group.
                For k = 0 To numb.Count - 1
                    TotProdbin = 0
                    area1 = 0
                    totbitcon = 0
                    cAREA = 0
                    totbit = 0
                    If cmbbilno.Text <> "" Then
                        LSQuerye = "select * from wasrec where gpno =@gpno and qulty =@qulty and rate =@rate"
                    Else
                        If cmbnam.Text <> "" Then
                            LSQuerye = "select * from wasrec where gpno =@gpno and qulty =@qulty and id =@nam and rate =@rate"
                        Else
                            LSQuerye = "select * from wasrec where gpno =@gpno and qulty =@qulty and rate =@rate"
                        End If
                    End If
                    cmd1 = New MySqlCommand(LSQuerye, con)
                    cmd1.Parameters.AddWithValue("@gpno", numb(k))
                    cmd1.Parameters.AddWithValue("@qulty", varietyed(k))
                    cmd1.Parameters.AddWithValue("@nam", cmbnam.Text)
                    cmd1.Parameters.AddWithValue("@rate", numbered(k))
                    dresulte = cmd1.ExecuteReader
                    Try
                        While dresulte.Read = True
                            If cmbbilno.Text = "" Then
                                ' In this detail query the date check uses column 0 of the wasrec
                                ' row, not the dat column used in the gpno scan.
                                If CheckGreaterMonth(Datfrom.Text, dresulte.GetValue(0)) = True And CheckGreaterMonth(dresulte.GetValue(0), Datto.Text) = True Then
                                Else : Continue While
                                End If
                            End If
                            TotProdbin = TotProdbin + 1
                            ' calculateArea is given column 8 and column 14 of the record, and the
                            ' area is read back from cAREA. Each record's area is rounded to two
                            ' places before being added, so 3.456 and 2.004 add up as 3.46 + 2.00
                            ' = 5.46.
                            calculateArea(dresulte.GetString(8), dresulte.GetString(14))
                            area1 = area1 + Format(cAREA, "0.00")
                        End While
                        ' The unit column decides how the rate applies: "Pcs" bills by count and
                        ' anything else bills by area. For example, 5 pieces at rate 40 give 200,
                        ' while an area of 12.5 at rate 40 gives 500.
                        If dresulte.GetString(14) = "Pcs" Then
                            totbitcon = totbitcon + (TotProdbin * numbered(k))
                        Else
                            totbitcon = totbitcon + (area1 * numbered(k))
                        End If
                        ' Format returns text that is converted back to Decimal on assignment, so
                        ' the amount ends up rounded to two places; 123.456 becomes 123.46.
                        totbitcon = Format(totbitcon, "0.00")
                        totbit = totbit + Format(area1, "0.00")
                        ' These section totals are not reset before the LOOP section, so the LOOP
                        ' figures add onto the CUT figures.
                        totdaam = totdaam + totbit
                        totoar = totoar + totbitcon
                        knotareaqty = knotareaqty + TotProdbin
                        ' Only groups where at least one record passed the date filter get a sheet
                        ' line; empty groups neither write a row nor advance rowno or RowNunb.
                        If TotProdbin > 0 Then

                            exlwksht.Cells(rowno, 1) = RowNunb
                            exlwksht.Cells(rowno, 2) = numb(k)
                            exlwksht.Cells(rowno, 3) = TotProdbin
                            exlwksht.Cells(rowno, 4) = " " & varietyed(k)
                            exlwksht.Cells(rowno, 5) = numbered(k)
                            exlwksht.Cells(rowno, 6) = totbit
                            exlwksht.Cells(rowno, 7) = totbitcon
                            exlwksht.Cells(rowno, 8) = dresulte.GetString(11)
                            RowNunb = RowNunb + 1
                            rowno = rowno + 1

                        End If
                        dresulte.Close()
                    Catch ex As Exception
                        dresulte.Close()
                    End Try
                Next
            Next
        Next
        ' These CUT totals go into row 62 and row 63, but the same cells are rewritten with the
        ' grand total near the end, so they only remain if that later step is not reached.
        exlwksht.Cells(62, 4) = "Total"
        exlwksht.Cells(62, 5) = knotareaqty
        exlwksht.Cells(62, 6) = totdaam
        exlwksht.Cells(62, 7) = totoar

        TextBilNo = totoar
        bill = TextNumber(TextBilNo)
        exlwksht.Cells(63, 2) = "Rs." & bill & " Only"

        LTotProdCan = 0
        totGreat_area = 0
        tottoar = 0
        tottot = 0
        ' The LOOP section uses finrec with the same gpno and quality walk but no split by rate,
        ' because each record is priced individually through strerec.
        If CheckBox2.Checked = True Then
            If cmbbilno.Text <> "" Then
                SQuerye = "select distinct(gpno),dat from finrec where gpno=@bilno"
            Else
                If cmbnam.Text <> "" Then
                    SQuerye = "select distinct(gpno),dat from finrec where id =@nam order by gpno"
                Else
                    SQuerye = "select distinct(gpno),dat from finrec order by gpno"
                End If
            End If

            cmd = New MySqlCommand(SQuerye, con)
            cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
            cmd.Parameters.AddWithValue("@nam", cmbnam.Text)
            dresulte = cmd.ExecuteReader
            gno.Clear()
            Try
                While dresulte.Read = True
                    If cmbbilno.Text = "" Then
                        If CheckGreaterMonth(Datfrom.Text, dresulte.GetValue(1)) = True And CheckGreaterMonth(dresulte.GetValue(1), Datto.Text) = True Then
                        Else : Continue While
                        End If
                    End If
                    ' As in the CUT scan, repeated gpno values from different dates are kept only
                    ' once.
                    If Not gno.Contains(CStr(dresulte.GetValue(0))) Then gno.Add(dresulte.GetValue(0))
                End While
                gno1 = dresulte.GetString(0)
                dresulte.Close()
            Catch ex As Exception
                dresulte.Close()
            End Try


            LSQuerye = "select id,address,dat,instock from finrec where gpno= @gpno"
            cmd1 = New MySqlCommand(LSQuerye, con)
            cmd1.Parameters.AddWithValue("@gpno", gno1)
            dresulte = cmd1.ExecuteReader
            Try
                While dresulte.Read = True
                End While

                exlwksht.Cells(5, 4) = dresulte.GetValue(3)
                exlwksht.Cells(6, 4) = dresulte.GetString(0)
                exlwksht.Cells(7, 4) = dresulte.GetString(1)
                If cmbbilno.Text = "" Then
                    exlwksht.Cells(5, 8) = "Date:" & Datfrom.Text & " To " & Datto.Text
                Else
                    exlwksht.Cells(5, 8) = "Date: " & dresulte.GetString(2)
                End If
                ' The section heading takes the next free row after the CUT lines, and rowno then
                ' moves past it.
                exlwksht.Cells(rowno, 4) = " Weaving LOOP Bill "
                rowno = rowno + 1
                dresulte.Close()
            Catch ex As Exception
                dresulte.Close()
            End Try

            For j = 0 To gno.Count - 1
                variety.Clear()
                varietyeb.Clear()
                con1.Open()
                If cmbbilno.Text <> "" Then
                    find = "Select distinct(qulty) from finrec where gpno =@bilno"
                Else
                    If cmbnam.Text <> "" Then
                        find = "Select distinct(qulty) from finrec where id =@nam and gpno =@gpno"
                    Else
                        find = "Select distinct(qulty) from finrec where gpno =@gpno"
                    End If
                End If
                Dim cmd3 As New MySqlCommand(find, con1)
                cmd3.Parameters.AddWithValue("@bilno", cmbbilno.Text)
                cmd3.Parameters.AddWithValue("@nam", cmbnam.Text)
                cmd3.Parameters.AddWithValue("@gpno", gno(j))
                Dim dresult3 As MySqlDataReader
                dresult3 = cmd3.ExecuteReader
                variety.Clear()
                Try
                    While dresult3.Read = True
                        varietyeb.Add(dresult3.GetString(0))
                        variety.Add(gno(j))
                    End While
                    dresult3.Close()
                    con1.Close()
                Catch ex As Exception
                    dresult3.Close()
                    con1.Close()
                End Try
                For i = 0 To variety.Count - 1
                    TotProdbin = 0
                    area1 = 0
                    totbitcon = 0
                    cAREA = 0
                    totbit = 0
                    If cmbbilno.Text <> "" Then
                        LSQuerye = "select * from finrec where gpno =@gpno and qulty =@qulty"
                    Else
                        If cmbnam.Text <> "" Then
                            LSQuerye = "select * from finrec where gpno =@gpno and qulty =@qulty and id =@nam"
                        Else
                            LSQuerye = "select * from finrec where gpno =@gpno and qulty =@qulty"
                        End If
                    End If
                    cmd1 = New MySqlCommand(LSQuerye, con)
                    cmd1.Parameters.AddWithValue("@gpno", variety(i))
                    cmd1.Parameters.AddWithValue("@qulty", varietyeb(i))
                    cmd1.Parameters.AddWithValue("@nam", cmbnam.Text)
                    dresulte = cmd1.ExecuteReader
                    ' flage records whether any record in this group found a rate; a group with no
                    ' priced records writes no line.
                    Dim flage As String = False
                    LTotProdCan = 0


                    Try
                        While dresulte.Read = True
                            If cmbbilno.Text = "" Then
                                If CheckGreaterMonth(Datfrom.Text, dresulte.GetValue(0)) = True And CheckGreaterMonth(dresulte.GetValue(0), Datto.Text) = True Then
                                Else : Continue While
                                End If
                            End If
                            Dim ffflag As String = False
                            con2.Open()
                            LTotProdCan = 0
                            _start = "select cno,rate from strerec where cno =@cno"
                            fgcmd = New MySqlCommand(_start, con2)
                            ' Column 16 of the finrec record is looked up as cno in strerec. If
                            ' several strerec rows match, the last rate read wins. If none match,
                            ' ffflag stays False and the record is left out of the count, the area
                            ' and the amount.
                            fgcmd.Parameters.AddWithValue("@cno", dresulte.GetString(16))
                            fgd = fgcmd.ExecuteReader
                            ' con2 is opened and closed once for every finrec record. The outer
                            ' reader keeps con busy, so the rate lookup needs its own connection.
                            Try
                                While fgd.Read = True
                                    ffflag = True
                                    LTotProdCan = fgd.GetValue(1)

                                End While
                                fgd.Close()
                                con2.Close()
                            Catch ex As Exception
                                fgd.Close()
                                con2.Close()
                            End Try
                            If ffflag = True Then
                                TotProdbin = TotProdbin + 1
                                calculateArea(dresulte.GetString(8), dresulte.GetString(14))
                                area1 = area1 + cAREA
                                ' Each record is billed at its own rate: areas 10 at 4 and 12 at
                                ' 5 give 40 + 60 = 100. Prod keeps the rate of the last priced
                                ' record for the rate column.
                                totbitcon = totbitcon + cAREA * LTotProdCan
                                flage = True
                                ' Prod outlives the loop, so a group with no priced records does
                                ' not reset it; that does not matter because such a group writes
                                ' no line.
                                Prod = LTotProdCan
                            End If
                        End While
                        ' The group's area, amount and count are added to the section totals only
                        ' when at least one record was priced.
                        If flage = True Then
                            totbit = totbit + area1
                            totdaam = totdaam + totbit
                            totoar = totoar + totbitcon
                            knotareaqty = knotareaqty + TotProdbin

                            exlwksht.Cells(rowno, 1) = RowNunb
                            exlwksht.Cells(rowno, 2) = variety(i)
                            exlwksht.Cells(rowno, 3) = TotProdbin
                            exlwksht.Cells(rowno, 4) = " " & varietyeb(i)
                            exlwksht.Cells(rowno, 5) = Prod
                            exlwksht.Cells(rowno, 6) = totbit
                            exlwksht.Cells(rowno, 7) = totbitcon
                            exlwksht.Cells(rowno, 8) = dresulte.GetString(11)
                            rowno = rowno + 1
                            RowNunb = RowNunb + 1

                        End If
                        ' The group figures are cleared again after each group as well as before
                        ' it, so a group that throws midway still starts the next one from zero.
                        TotProdbin = 0
                        area1 = 0
                        totbitcon = 0
                        cAREA = 0
                        totbit = 0

                        dresulte.Close()
                    Catch ex As Exception
                        dresulte.Close()
                    End Try
                Next
            Next
            ' A blank row is left before the combined total. Because the totals were not reset
            ' after CUT, this row shows CUT and LOOP together; for example, 12 CUT pieces worth
            ' 500 and 8 LOOP pieces worth 300 show as 20 and 800.
            rowno = rowno + 1
            exlwksht.Cells(rowno, 2) = "Total Weaving CUT + LOOP "
            exlwksht.Cells(rowno, 3) = knotareaqty
            exlwksht.Cells(rowno, 6) = totdaam
            exlwksht.Cells(rowno, 7) = totoar
            ' tottoar and tottot pick up the combined CUT and LOOP quantity and area only inside
            ' this branch. When CheckBox2 is not ticked they stay at zero here.
            tottoar = tottoar + totdaam
            tottot = knotareaqty
            rowno = rowno + 1
        End If

        ' This runs whether or not the LOOP section ran, so the CUT amount always reaches
        ' totGreat_area. The running figures are then cleared so the knotting section builds its
        ' own subtotal, with serial numbers starting again at 1.
        totGreat_area = totGreat_area + totoar
        knotareaqty = 0
        totdaam = 0
        totoar = 0
        RowNunb = 1

        If CheckBox3.Checked = True Then
            If cmbbilno.Text <> "" Then
                SQuerye = "select distinct(gpno),dat from finrec where gpno=@bilno"
            Else
                If cmbnam.Text <> "" Then
                    SQuerye = "select distinct(gpno),dat from finrec where id =@nam order by gpno"
                Else
                    SQuerye = "select distinct(gpno),dat from finrec order by gpno"
                End If
            End If

            cmd = New MySqlCommand(SQuerye, con)
            cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
            cmd.Parameters.AddWithValue("@nam", cmbnam.Text)
            dresulte = cmd.ExecuteReader
            gno.Clear()
            Try
                While dresulte.Read = True
                    If cmbbilno.Text = "" Then
                        If CheckGreaterMonth(Datfrom.Text, dresulte.GetValue(1)) = True And CheckGreaterMonth(dresulte.GetValue(1), Datto.Text) = True Then
                        Else : Continue While
                        End If
                    End If
                    If Not gno.Contains(CStr(dresulte.GetValue(0))) Then gno.Add(dresulte.GetValue(0))
                End While
                gno1 = dresulte.GetString(0)
                dresulte.Close()
            Catch ex As Exception
                dresulte.Close()
            End Try

            ' This header query has no instock column, so cell (5,4) keeps whatever an earlier
            ' section wrote there.
            LSQuerye = "select id,address,dat from finrec where gpno= @gpno"
            cmd1 = New MySqlCommand(LSQuerye, con)
            cmd1.Parameters.AddWithValue("@gpno", gno1)
            dresulte = cmd1.ExecuteReader
            Try
                While dresulte.Read = True
                End While
                exlwksht.Cells(6, 4) = dresulte.GetString(0)
                exlwksht.Cells(7, 4) = dresulte.GetString(1)
                If cmbbilno.Text = "" Then
                    exlwksht.Cells(5, 8) = "Date:" & Datfrom.Text & " To " & Datto.Text
                Else
                    exlwksht.Cells(5, 8) = "Date: " & dresulte.GetString(2)
                End If
                exlwksht.Cells(rowno, 4) = " Knoting Bill "
                rowno = rowno + 1
                dresulte.Close()
            Catch ex As Exception
                dresulte.Close()
            End Try

            For j = 0 To gno.Count - 1
                variety.Clear()
                varietyeb.Clear()
                con1.Open()
                If cmbbilno.Text <> "" Then
                    find = "Select distinct(qulty) from finrec where gpno =@bilno"
                Else
                    If cmbnam.Text <> "" Then
                        find = "Select distinct(qulty) from finrec where id =@nam and gpno =@gpno"
                    Else
                        find = "Select distinct(qulty) from finrec where gpno =@gpno"
                    End If
                End If
                Dim cmd3 As New MySqlCommand(find, con1)
                cmd3.Parameters.AddWithValue("@bilno", cmbbilno.Text)
                cmd3.Parameters.AddWithValue("@nam", cmbnam.Text)
                cmd3.Parameters.AddWithValue("@gpno", gno(j))
                Dim dresult3 As MySqlDataReader
                dresult3 = cmd3.ExecuteReader
                variety.Clear()
                Try
                    While dresult3.Read = True
                        varietyeb.Add(dresult3.GetString(0))
                        variety.Add(gno(j))
                    End While
                    dresult3.Close()
                    con1.Close()
                Catch ex As Exception
                    dresult3.Close()
                    con1.Close()
                End Try
                For i = 0 To variety.Count - 1
                    TotProdbin = 0
                    area1 = 0
                    totbitcon = 0
                    cAREA = 0
                    totbit = 0
                    If cmbbilno.Text <> "" Then
                        LSQuerye = "select * from finrec where gpno =@gpno and qulty =@qulty"
                    Else
                        If cmbnam.Text <> "" Then
                            LSQuerye = "select * from finrec where gpno =@gpno and qulty =@qulty and id =@nam"
                        Else
                            LSQuerye = "select * from finrec where gpno =@gpno and qulty =@qulty"
                        End If
                    End If
                    cmd1 = New MySqlCommand(LSQuerye, con)
                    cmd1.Parameters.AddWithValue("@gpno", variety(i))
                    cmd1.Parameters.AddWithValue("@qulty", varietyeb(i))
                    cmd1.Parameters.AddWithValue("@nam", cmbnam.Text)
                    dresulte = cmd1.ExecuteReader
                    Dim flage As String = False
                    Try
                        While dresulte.Read = True
                            If cmbbilno.Text = "" Then
                                If CheckGreaterMonth(Datfrom.Text, dresulte.GetValue(0)) = True And CheckGreaterMonth(dresulte.GetValue(0), Datto.Text) = True Then
                                Else : Continue While
                                End If
                            End If
                            LTotProdCan = 0
                            Dim flag As String = False
                            con2.Open()
                            ' Knotting rates come from knotrec, keyed by the same column 16 code;
                            ' a record without a matching rate is skipped entirely.
                            _start = "select cno,rate from knotrec where cno =@cno"
                            fgcmd = New MySqlCommand(_start, con2)
                            fgcmd.Parameters.AddWithValue("@cno", dresulte.GetString(16))
                            fgd = fgcmd.ExecuteReader
                            Try
                                While fgd.Read = True
                                    flag = True
                                    LTotProdCan = fgd.GetValue(1)
                                End While
                                fgd.Close()
                                con2.Close()
                            Catch ex As Exception
                                fgd.Close()
                                con2.Close()
                            End Try

                            Dim m As Integer = 1
                            If flag = True Then
                                TotProdbin = TotProdbin + 1
                                Prod = LTotProdCan
                                Try
                                    strTemp = dresulte.GetString(8)
                                    m4 = 0
                                    m3 = 0
                                    ' The size text in column 8 is split at an "x" or "X": m1
                                    ' takes the part before it and m2 the part after. If there are
                                    ' several, the last one wins. With no "x", m1 keeps the value
                                    ' from the previous record; on the first record it is still
                                    ' Nothing, so m1.Length throws, the empty Catch swallows it
                                    ' and m3 stays 0.
                                    For mx = 1 To strTemp.Length
                                        If Mid(strTemp, mx, 1) = "x" Or Mid(strTemp, mx, 1) = "X" Then
                                            m1 = Mid(strTemp, 1, mx - 1)
                                            m2 = Mid(strTemp, mx + 1, strTemp.Length)
                                        End If
                                    Next
                                    Dim m00 As Integer = 0
                                    ' m3 takes the whole-number part of m1, the text before its
                                    ' ".". For "5.6x8.2", m1 is "5.6" and m3 is 5.
                                    For m = 1 To m1.Length
                                        If Mid(m1, m, 1) = "." Then
                                            m3 = Mid(m1, 1, m - 1)
                                            m00 = Mid(m1, m + 1, m1.Length)
                                        End If
                                    Next
                                    ' When no "." was found, or the whole part was 0, m3 takes the
                                    ' full text of m1. So "6x9" gives 6, and "0.5x3" gives 0.5.
                                    If m3 = 0 Then
                                        m3 = m1
                                    End If
                                Catch ex As Exception
                                End Try
                                Area = 0

                                ' The knotting area is twice the first dimension's whole part;
                                ' "5.6x8.2" gives 5 * 2 = 10, which billed at rate 3 adds 30. Area
                                ' is a String, so the product is stored as text and converted back
                                ' when it is added.
                                Area = m3 * 2

                                area1 = area1 + Area
                                totbitcon = totbitcon + Area * LTotProdCan

                                flage = True

                            End If

                        End While
                        If flage = True Then
                            totbit = totbit + area1
                            totdaam = totdaam + totbit
                            totoar = totoar + totbitcon
                            knotareaqty = knotareaqty + TotProdbin

                            exlwksht.Cells(rowno, 1) = RowNunb
                            exlwksht.Cells(rowno, 2) = variety(i)
                            exlwksht.Cells(rowno, 3) = TotProdbin
                            exlwksht.Cells(rowno, 4) = " " & varietyeb(i)
                            exlwksht.Cells(rowno, 5) = Prod
                            exlwksht.Cells(rowno, 6) = totbit
                            exlwksht.Cells(rowno, 7) = totbitcon
                            exlwksht.Cells(rowno, 8) = dresulte.GetString(11)
                            RowNunb = RowNunb + 1
                            rowno = rowno + 1

                        End If
                        totbit = 0
                        totbitcon = 0
                        TotProdbin = 0
                        area1 = 0
                        dresulte.Close()
                    Catch ex As Exception
                        dresulte.Close()
                    End Try
                Next
            Next
            ' The knotting total is written on the row right after the last knotting line, with no
            ' blank row before it. Here the count, area and amount cover knotting only.
            exlwksht.Cells(rowno, 2) = "Total Knoting "
            exlwksht.Cells(rowno, 3) = knotareaqty
            exlwksht.Cells(rowno, 6) = totdaam
            exlwksht.Cells(rowno, 7) = totoar
            ' These add the knotting count and area to the grand figures, while the knotting
            ' amount in totoar is added to totGreat_area just below.
            tottoar = tottoar + totdaam
            tottot = tottot + knotareaqty
        End If

        '=============================================== BINDING =================================

        totGreat_area = totGreat_area + totoar
        ' The knotting amount has just been added to totGreat_area. These resets give binding its
        ' own subtotal, and the extra row keeps the binding heading off the knotting total row.
        knotareaqty = 0
        totdaam = 0
        totoar = 0
        RowNunb = 1
        rowno = rowno + 1

        If CheckBox4.Checked = True Then
            If cmbbilno.Text <> "" Then
                SQuerye = "select distinct(gpno),dat from finrec where gpno=@bilno"
            Else
                If cmbnam.Text <> "" Then
                    SQuerye = "select distinct(gpno),dat from finrec where id =@nam order by gpno"
                Else
                    SQuerye = "select distinct(gpno),dat from finrec order by gpno"
                End If
            End If

            cmd = New MySqlCommand(SQuerye, con)
            cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
            cmd.Parameters.AddWithValue("@nam", cmbnam.Text)
            dresulte = cmd.ExecuteReader
            gno.Clear()
            Try
                While dresulte.Read = True
                    If cmbbilno.Text = "" Then
                        If CheckGreaterMonth(Datfrom.Text, dresulte.GetValue(1)) = True And CheckGreaterMonth(dresulte.GetValue(1), Datto.Text) = True Then
                        Else : Continue While
                        End If
                    End If
                    If Not gno.Contains(CStr(dresulte.GetValue(0))) Then gno.Add(dresulte.GetValue(0))
                End While
                gno1 = dresulte.GetString(0)
                dresulte.Close()
            Catch ex As Exception
                dresulte.Close()
            End Try

            LSQuerye = "select id,address,dat from finrec where gpno= @gpno"
            cmd1 = New MySqlCommand(LSQuerye, con)
            cmd1.Parameters.AddWithValue("@gpno", gno1)
            dresulte = cmd1.ExecuteReader
            Try
                While dresulte.Read = True
                End While
                exlwksht.Cells(6, 4) = dresulte.GetString(0)
                exlwksht.Cells(7, 4) = dresulte.GetString(1)
                If cmbbilno.Text = "" Then
                    exlwksht.Cells(5, 8) = "Date:" & Datfrom.Text & " To " & Datto.Text
                Else
                    exlwksht.Cells(5, 8) = "Date: " & dresulte.GetString(2)
                End If
                exlwksht.Cells(rowno, 4) = " Binding Bill"
                rowno = rowno + 1
                dresulte.Close()
            Catch ex As Exception
                dresulte.Close()
            End Try

            For j = 0 To gno.Count - 1
                variety.Clear()
                varietyeb.Clear()
                con1.Open()
                If cmbbilno.Text <> "" Then
                    find = "Select distinct(qulty) from finrec where gpno =@bilno"
                Else
                    If cmbnam.Text <> "" Then
                        find = "Select distinct(qulty) from finrec where id =@nam and gpno =@gpno"
                    Else
                        find = "Select distinct(qulty) from finrec where gpno =@gpno"
                    End If
                End If
                Dim cmd3 As New MySqlCommand(find, con1)
                cmd3.Parameters.AddWithValue("@bilno", cmbbilno.Text)
                cmd3.Parameters.AddWithValue("@nam", cmbnam.Text)
                cmd3.Parameters.AddWithValue("@gpno", gno(j))
                Dim dresult3 As MySqlDataReader
                dresult3 = cmd3.ExecuteReader
                variety.Clear()
                Try
                    While dresult3.Read = True
                        varietyeb.Add(dresult3.GetString(0))
                        variety.Add(gno(j))
                    End While
                    dresult3.Close()
                    con1.Close()
                Catch ex As Exception
                    dresult3.Close()
                    con1.Close()
                End Try
                For i = 0 To variety.Count - 1
                    TotProdbin = 0
                    area1 = 0
                    totbitcon = 0
                    cAREA = 0
                    totbit = 0
                    If cmbbilno.Text <> "" Then
                        LSQuerye = "select * from finrec where gpno =@gpno and qulty =@qulty"
                    Else
                        If cmbnam.Text <> "" Then
                            LSQuerye = "select * from finrec where gpno =@gpno and qulty =@qulty and id =@nam"
                        Else
                            LSQuerye = "select * from finrec where gpno =@gpno and qulty =@qulty"
                        End If
                    End If
                    cmd1 = New MySqlCommand(LSQuerye, con)
                    cmd1.Parameters.AddWithValue("@gpno", variety(i))
                    cmd1.Parameters.AddWithValue("@qulty", varietyeb(i))
                    cmd1.Parameters.AddWithValue("@nam", cmbnam.Text)
                    dresulte = cmd1.ExecuteReader
                    Dim flage As String = False
                    Try
                        While dresulte.Read = True
                            If cmbbilno.Text = "" Then
                                If CheckGreaterMonth(Datfrom.Text, dresulte.GetValue(0)) = True And CheckGreaterMonth(dresulte.GetValue(0), Datto.Text) = True Then
                                Else : Continue While
                                End If
                            End If
                            LTotProdCan = 0
                            Dim FLAG As String = False
                            con2.Open()
                            ' Binding rates come from bindrec, keyed by the column 16 code, and
                            ' follow the same skip rule for missing rates.
                            _start = "select cno,rate from bindrec where cno =@cno"
                            fgcmd = New MySqlCommand(_start, con2)
                            fgcmd.Parameters.AddWithValue("@cno", dresulte.GetString(16))
                            fgd = fgcmd.ExecuteReader
                            Try
                                While fgd.Read = True
                                    FLAG = True
                                    LTotProdCan = fgd.GetValue(1)
                                End While
                                fgd.Close()
                                con2.Close()
                            Catch ex As Exception
                                fgd.Close()
                                con2.Close()
                            End Try
                            If FLAG = True Then
                                TotProdbin = TotProdbin + 1
                                Prod = LTotProdCan

                                Try
                                    Dim m As Integer = 1
                                    strTemp = dresulte.GetString(8)
                                    m4 = 0
                                    m3 = 0
                                    For mx = 1 To strTemp.Length
                                        If Mid(strTemp, mx, 1) = "x" Or Mid(strTemp, mx, 1) = "X" Then
                                            m1 = Mid(strTemp, 1, mx - 1)
                                            m2 = Mid(strTemp, mx + 1, strTemp.Length)

                                        End If
                                    Next
                                    Dim m00 As Integer = 0

                                    ' Binding uses the dimension after the "x" instead: for
                                    ' "5.6x8.2", m2 is "8.2", m4 becomes 8 and the area is 16. If
                                    ' m2 has no "." or a zero whole part, the full m2 text is
                                    ' used.
                                    For m = 1 To m2.Length
                                        If Mid(m2, m, 1) = "." Then
                                            m4 = Mid(m2, 1, m - 1)
                                            m00 = Mid(m2, m + 1, m2.Length)
                                        End If
                                    Next
                                    If m4 = 0 Then
                                        m4 = m2
                                    End If
                                Catch ex As Exception
                                End Try
                                Area = 0
                                Area = m4 * 2
                                area1 = area1 + Area
                                totbitcon = totbitcon + Area * LTotProdCan

                                flage = True

                            End If

                        End While
                        ' Unlike the other sections, binding adds each group's amount to totoar
                        ' and totGreat_area straight away, line by line. No section-level addition
                        ' to totGreat_area follows, so this is the only way binding amounts reach
                        ' the grand total.
                        If flage = True Then
                            totbit = totbit + area1
                            totdaam = totdaam + totbit
                            knotareaqty = knotareaqty + TotProdbin
                            exlwksht.Cells(rowno, 1) = RowNunb
                            exlwksht.Cells(rowno, 2) = variety(i)
                            exlwksht.Cells(rowno, 3) = TotProdbin
                            exlwksht.Cells(rowno, 4) = " " & varietyeb(i)
                            exlwksht.Cells(rowno, 5) = Prod
                            exlwksht.Cells(rowno, 6) = totbit
                            exlwksht.Cells(rowno, 7) = totbitcon
                            exlwksht.Cells(rowno, 8) = dresulte.GetString(11)
                            RowNunb = RowNunb + 1
                            rowno = rowno + 1
                            totoar = totoar + totbitcon
                            totGreat_area = totGreat_area + totbitcon
                        End If
                        totbit = 0
                        totbitcon = 0
                        TotProdbin = 0
                        area1 = 0
                        dresulte.Close()
                    Catch ex As Exception
                        dresulte.Close()
                    End Try

                Next
            Next
            exlwksht.Cells(rowno, 2) = "Total Binding "
            exlwksht.Cells(rowno, 3) = knotareaqty
            exlwksht.Cells(rowno, 6) = totdaam
            exlwksht.Cells(rowno, 7) = totoar
            tottoar = tottoar + totdaam
            tottot = tottot + knotareaqty
        End If


        '=========================here for payment=========================================
        Dim cmd8 As New MySqlCommand
        Dim payno = New List(Of String)()
        Dim psrno = New List(Of String)()
        Dim psrnosr = New List(Of String)()
        Dim rete As MySqlDataReader
        Dim pag_qty As Decimal = 0
        Dim ss As String
        Dim Totamount As Decimal = 0
        totbitcon = 0
        con3.Open()
        ' Payments are always filtered by the id in cmbnam and by the date range, even when a bill
        ' number was chosen. Only rows whose process is "Weaving Carpet" are read.
        ss = "select amount,dat,ddno from payments where processof='Weaving Carpet'and id= @nam"
        cmd8 = New MySqlCommand(ss, con3)
        cmd8.Parameters.AddWithValue("@nam", cmbnam.Text)
        rete = cmd8.ExecuteReader
        payno.Clear()
        psrno.Clear()
        psrnosr.Clear()

        Try
            While rete.Read = True
                ' The same CheckGreaterMonth pair as the bill sections is applied to each
                ' payment's date, and matching payments are kept in three parallel lists of
                ' amount, date and reference.
                If CheckGreaterMonth(Datfrom.Text, rete.GetValue(1)) = True And CheckGreaterMonth(rete.GetValue(1), Datto.Text) = True Then
                    payno.Add(rete.GetValue(0))
                    psrno.Add(rete.GetValue(1))
                    psrnosr.Add(rete.GetValue(2))
                Else : Continue While
                End If

            End While
            rete.Close()
            con3.Close()
        Catch ex As Exception
            Throw
        Finally
            rete.Close()
            con3.Close()
        End Try

        ' Each payment gets its own row below the last section: the date in column 2, the
        ' reference in column 4 and the amount in column 8. The text amounts are converted to
        ' Decimal as they are summed.
        For y = 0 To psrno.Count - 1
            rowno = rowno + 1
            exlwksht.Cells(rowno, 2) = psrno(y)
            exlwksht.Cells(rowno, 3) = " Payment "
            exlwksht.Cells(rowno, 4) = psrnosr(y)
            exlwksht.Cells(rowno, 8) = payno(y)
            Totamount = Totamount + payno(y)
        Next

        rowno = rowno + 1
        exlwksht.Cells(rowno, 2) = "Total Payment"
        exlwksht.Cells(rowno, 8) = Totamount

        ' Row 62 now holds the grand count, area and amount, plus the net due after payments. For
        ' example, bills of 1500 less payments of 400 leave 1100 in column 8.
        exlwksht.Cells(62, 4) = "G.Total"
        exlwksht.Cells(62, 5) = tottot
        exlwksht.Cells(62, 6) = tottoar
        exlwksht.Cells(62, 7) = totGreat_area
        exlwksht.Cells(62, 8) = totGreat_area - Totamount
        ' The amount written out as text on row 63 is this net figure, not the gross bill.
        TextBilNo = CStr(totGreat_area - Totamount)

        bill = TextNumber(TextBilNo)
        exlwksht.Cells(63, 2) = "Rs." & bill & " Only"

        knotareaqty = 0
        totdaam = 0
        totoar = 0
        RowNunb = 1
        tottoar = 0

        ' Excel is shown before saving; after a successful run it is not quit, so the workbook stays
        ' open for the user.
        exlapp.Visible = True
        ' Time parts have no leading zeros and use a 24-hour clock, so 2:05:07 in
        ' the afternoon becomes 14_5_7.
        exlwkbk.SaveAs(Application.StartupPath + "\Common Files\XL_Report\Fin_Bill_" & Format(DateTime.Now, "d_M_yyyy H_m_s"))

        releaseObject(exlapp)
        releaseObject(exlwkbk)
        releaseObject(exlwksht)
        Catch ex As Exception
            exlapp.DisplayAlerts = False
            exlapp.Quit()
            releaseObject(exlapp)
            Throw
        End Try

    End Function


End Class
