' Builds a carpet work bill in a copy of the Fin_bill.xls Excel template from MySQL rows, then
' shows it to the user and saves it under XL_Report. With RadioButton1 checked it prices wasrec
' pieces grouped by rate and quality. Otherwise it prints loop, knot and binding sections from
' finrec, switched on by CheckBox2, CheckBox3 and CheckBox4, and prices each piece from a rate
' looked up by its cno. Every section filters by bill number in cmbbilno, else by id in cmbnam,
' else takes all rows, and drops rows outside Datfrom–Datto unless a bill is chosen; each writes
' one sheet row per group and advances the shared row counter q. Payments for the id are listed
' after the work, row 62 holds the totals and balance, and row 63 holds the balance in words.
' Nested readers run on the separate connections con, con1, con2 and con3 so an outer reader can
' stay open while inner queries run.
Imports System
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports System.Math

Imports MySql.Data.MySqlClient

Partial Public Class map_print
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the whole bill in one pass from the form's current selections and the class-level
    ''' connections. Any exception inside the outer Try quits Excel without a save prompt and is
    ''' rethrown to the caller.
    ''' </summary>
    Function print1() 'first bill jamash loop cut knot

        ' rt keeps a value from the first query of a section, and the customer header query of
        ' that section is keyed on it.
        Dim rt As String
        Dim n As Integer
        ' pc is the group area rounded to two decimals in the cut bill; it is reset to 0 for every
        ' group.
        Dim pc As Decimal
        ' ar sums the area of the in-range pieces in the current group and is reset before each
        ' group.
        Dim ar As Decimal
        ' am sums the amount of the current group; it is reset per group and again before the
        ' payment block.
        Dim am As Decimal
        ' pcs counts the pieces of the current group that pass the date filter and, outside the
        ' cut bill, also have a rate match.
        Dim pcs As Integer
        ' sumar and sumam hold the area and amount totals of one section; they are reset between
        ' the loop, knot and binding sections.
        Dim sumar As Decimal
        Dim sumam As Decimal

        ' tot counts pieces: for the whole cut bill, or per section in knot and binding, where it
        ' is reset to 0 after the knot section.
        Dim tot As Integer = 0

        ' q is the sheet row that receives the next line item; the rows above 9 hold the title and
        ' customer header.
        Dim q As Integer = 9

        Dim s As String
        Dim t As String
        Dim u As String
        Dim v As String
        Dim w As String
        Dim y As String

        ' ij keeps the rate of the latest matched piece and is printed in the rate column of loop,
        ' knot and binding rows.
        Dim ij As Decimal

        ' calpay holds the rate found for the current piece's cno. It is set to 0 before each
        ' lookup, so a piece with no match keeps 0.
        Dim calpay As Decimal = 0

        Dim pct As Integer
        Dim xlRange As Excel.Range

        ' k1 sums the listed payments and is subtracted from the work total for the balance; when
        ' no payment block runs it stays 0.
        Dim k1 As Decimal = 0
        ' Dm receives the number taken from one side of a piece's column-8 value in the knot and
        ' binding sections, before doubling.
        Dim Dm As Decimal
        Dim Dff As Decimal
        ' typeLeft and typeRight hold the text before and after the x found in column 8; they are
        ' declared at method level, so they keep their values from piece to piece.
        Dim typeLeft As String
        Dim typeRight As String

        y = "A5"
        ' Excel is started here. The normal path hands it to the user, and the outer Catch quits
        ' it.
        Dim xlApp As New Microsoft.Office.Interop.Excel.Application
        Try
        Dim xlWorkBook1 As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWorskSheet1 As Microsoft.Office.Interop.Excel.Worksheet
        ' The template path is relative to StartupPath. If the file is missing, Open throws into
        ' the outer Catch, which quits Excel and rethrows.
        xlWorkBook1 = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Fin_bill.xls")
        ' The sheet is looked up by the name "sheet1"; all cell writes below go to this one sheet.
        xlWorskSheet1 = xlWorkBook1.Worksheets("sheet1")

        Dim Number As String
        Dim Alpha As String

        Dim command As MySqlCommand
        Dim command1 As MySqlCommand
        Dim command2 As MySqlCommand
        Dim sqlstring As String
        Dim reader As MySqlDataReader
        Dim reader1 As MySqlDataReader

        Dim reader2 As MySqlDataReader

        Dim yx As String
        Dim detrate As String

        ' The title in row 3 depends only on RadioButton1, so the non-cut branch is titled as a
        ' loop bill even when only knot or binding is printed.
        If RadioButton1.Checked = True Then
            yx = "Weaving CUT Bill"
        Else
            yx = "Weaving LOOP Bill"
        End If

        ' CompanyNam and CompanyAddress1 are class-level values placed in rows 1 and 2 of column
        ' 1.
        xlWorskSheet1.Cells(1, 1) = CompanyNam
        xlWorskSheet1.Cells(2, 1) = CompanyAddress1
        xlWorskSheet1.Cells(3, 1) = yx
        ' Line items of the first section start at row 9, below the header block filled at rows 5
        ' to 7.
        q = 9 ' cut loop jamash start which line


        ' These lists act as parallel columns. ethin holds the distinct outer keys, which are
        ' rates here and gpno values in knot and binding. ram holds the qualities found for one
        ' key, and qulty repeats that key once per quality, so index i pairs ram(i) with qulty(i).
        ' ram1, rate1 and kcount pair the same way for the cut bill's innermost step.
        Dim qulty As List(Of String) = New List(Of String)
        Dim ram1 As List(Of String) = New List(Of String)
        Dim ethin As List(Of String) = New List(Of String)
        Dim kcount As List(Of String) = New List(Of String)
        Dim ram As List(Of String) = New List(Of String)
        Dim rate1 As List(Of String) = New List(Of String)
        ' k numbers the printed line items from 1 and is set back to 1 at the start of each later
        ' section.
        Dim k As Integer = 1
        ' ttll counts the pieces of the loop section and feeds both its total row and totp.
        Dim ttll As Decimal = 0
        Dim cm As String

        command = New MySqlCommand
        command1 = New MySqlCommand
        command2 = New MySqlCommand

        ' This is the cut-bill path over wasrec; the Else branch below handles finrec sections.
        If RadioButton1.Checked = True Then
            'cut jamash......................
            'get difrent rate all works

            If cmbbilno.Text <> "" Then
                'specific billno
                sqlstring = "select distinct(rate),dat from wasrec where gpno=@bill"

            ElseIf cmbnam.Text <> "" Then
                'specific karigor
                sqlstring = "select distinct(rate),dat from wasrec where id =@id order by rate"

            Else
                'all
                sqlstring = "select distinct(rate),dat from wasrec order by rate"

            End If


            ' The query text follows a fixed priority: a bill number wins over an id, and with
            ' neither filled every wasrec row is read.
            command = New MySqlCommand(sqlstring, con)
            command.Parameters.AddWithValue("@bill", cmbbilno.Text)
            command.Parameters.AddWithValue("@id", cmbnam.Text)
            ' con is never opened in this method, so it must already be open; only one reader at a
            ' time may be open on it.
            reader = command.ExecuteReader
            ethin.Clear()

            Try
                Do While reader.Read

                    'if specific rate not founded goes out

                    If cmbbilno.Text = "" Then
                        ' Without a bill number, a pair is kept only when both CheckGreaterMonth
                        ' calls return True: Datfrom against the row date, and the row date
                        ' against Datto. And does not short-circuit, so both calls always run.
                        If CheckGreaterMonth(Datfrom.Text, reader.GetValue(1)) = True And CheckGreaterMonth(reader.GetValue(1), Datto.Text) = True Then

                        Else
                            ' Jumping to Lp skips the add and goes straight to the next row,
                            ' acting as a continue.
                            GoTo Lp
                        End If

                    End If
                    ' The query returns distinct (rate, dat) pairs, so one rate can repeat across
                    ' dates; Contains keeps each rate once. Example: (50, d1), (50, d2), (60, d1)
                    ' all in range leave ethin as "50", "60".
                    If Not ethin.Contains(CStr(reader.GetValue(0))) Then ethin.Add(reader.GetValue(0))
Lp:
                Loop

                rt = reader.GetString(0)

                reader.Close()

            Catch ex As Exception
                reader.Close()

            End Try

            ' The customer header comes from wasrec rows with the rate held in rt.
            sqlstring = "select id,address,dat,instock from wasrec where rate= @rate"
            command1 = New MySqlCommand(sqlstring, con)
            ' If(rt, "") sends an empty string as the rate when rt was never set.
            command1.Parameters.AddWithValue("@rate", If(rt, ""))
            reader1 = command1.ExecuteReader

            Try
                Do While reader1.Read

                Loop

                ' Header layout: column 4 takes instock in row 5, id in row 6 and address in row
                ' 7; cell (5,8) takes the date text.
                xlWorskSheet1.Cells(5, 4) = reader1.GetValue(3)
                xlWorskSheet1.Cells(6, 4) = reader1.GetString(0)
                xlWorskSheet1.Cells(7, 4) = reader1.GetString(1)

                ' Without a bill number the header shows the chosen date range; with a bill it
                ' shows the row's own date.
                If cmbbilno.Text = "" Then
                    xlWorskSheet1.Cells(5, 8) = "Date:" & Datfrom.Text & " To " & Datto.Text
                Else
                    xlWorskSheet1.Cells(5, 8) = "Date: " & reader1.GetString(2)
                End If

                reader1.Close()

            Catch ex As Exception

                reader1.Close()

            End Try
            ' Row 8 column 2 is the heading over the rate column of the line items.
            xlWorskSheet1.Cells(8, 2) = "Rate"
            ' For each rate, the distinct qualities are fetched on con1, and then every (rate,
            ' quality) pair is priced separately.
            For n = 0 To ethin.Count - 1 ' to detrate 

                'long list

                qulty.Clear()
                ram.Clear()
                ' con1 must be closed on entry, because Open throws on an open connection. Both
                ' the success and Catch paths close it, so the next rate can reopen it.
                con1.Open()
                If cmbbilno.Text <> "" Then
                    ' In bill mode this query ignores the rate, so every quality of the bill is
                    ' paired with every rate. Pairs without matching rows end with pcs 0 and are
                    ' not printed.
                    detrate = "Select distinct(qulty) from wasrec where gpno =@bill"
                Else
                    If cmbnam.Text <> "" Then
                        detrate = "Select distinct(qulty) from wasrec where id =@id and rate =@rate"

                    Else
                        detrate = "Select distinct(qulty) from wasrec where rate =@rate"

                    End If

                End If

                command = New MySqlCommand(detrate, con1)
                command.Parameters.AddWithValue("@bill", cmbbilno.Text)
                command.Parameters.AddWithValue("@id", cmbnam.Text)
                command.Parameters.AddWithValue("@rate", ethin(n))
                ' The reader on con1 runs while con has no open reader, which lets the detail
                ' query below use con.
                reader = command.ExecuteReader
                qulty.Clear()
                Try

                    Do While reader.Read
                        ram.Add(reader.GetString(0)) ' listhin nam
                        ' qulty repeats ethin(n) so that it stays index-aligned with ram.
                        qulty.Add(ethin(n)) ' listhin rate
                    Loop
                    reader.Close()
                    con1.Close()
                Catch ex As Exception
                    reader.Close()
                    con1.Close()
                End Try

                'short list

                For i As Integer = 0 To qulty.Count - 1
                    ' These three lists are rebuilt for every (rate, quality) pair.
                    kcount.Clear()
                    ram1.Clear()
                    rate1.Clear()
                    ' con2 follows the same open-use-close rule as con1 and must be closed when
                    ' this point is reached.
                    con2.Open()
                    If cmbbilno.Text <> "" Then
                        ' Filtering on the rate itself means rate1 gets an entry only when rows
                        ' exist for this rate and quality under the current filter.
                        detrate = "select distinct(rate) from wasrec where rate =@rate and qulty =@qulty and gpno =@bill"
                    Else
                        If cmbnam.Text <> "" Then
                            detrate = "select distinct(rate) from wasrec where rate =@rate and qulty =@qulty and id =@id"

                        Else
                            detrate = "select distinct(rate) from wasrec where rate =@rate and qulty =@qulty"


                        End If

                    End If
                    command2 = New MySqlCommand(detrate, con2)
                    command2.Parameters.AddWithValue("@rate", qulty(i))
                    command2.Parameters.AddWithValue("@qulty", ram(i))
                    command2.Parameters.AddWithValue("@bill", cmbbilno.Text)
                    command2.Parameters.AddWithValue("@id", cmbnam.Text)
                    ' Each row found adds one aligned entry to rate1, ram1 and kcount.
                    reader2 = command2.ExecuteReader

                    Try
                        Do While reader2.Read
                            rate1.Add(reader2.GetString(0)) 'detrate nam
                            ram1.Add(ram(i)) ' listhin nam
                            kcount.Add(qulty(i)) ' listhin rate
                        Loop
                        reader2.Close()
                        con2.Close()
                    Catch ex As Exception
                        reader2.Close()
                        con2.Close()
                    End Try

                    ' Each j prices one group: all in-range pieces that share quality ram1(j) and
                    ' rate rate1(j).
                    For j As Integer = 0 To rate1.Count - 1
                        ' The group accumulators are cleared so that values from the previous
                        ' group do not carry over.
                        pcs = 0
                        ar = 0
                        am = 0
                        cArea = 0
                        pc = 0
                        If cmbbilno.Text <> "" Then
                            s = "select * from wasrec where qulty =@qulty and gpno =@bill and rate =@rate"
                        Else
                            If cmbnam.Text <> "" Then
                                s = "select * from wasrec where qulty =@qulty and id =@id and rate =@rate"

                            Else
                                s = "select * from wasrec where qulty =@qulty and rate =@rate"

                            End If
                        End If

                        ' Detail rows are read on con; the readers on con1 and con2 are already
                        ' closed at this point.
                        command1 = New MySqlCommand(s, con)
                        command1.Parameters.AddWithValue("@qulty", ram1(j))
                        command1.Parameters.AddWithValue("@bill", cmbbilno.Text)
                        command1.Parameters.AddWithValue("@id", cmbnam.Text)
                        command1.Parameters.AddWithValue("@rate", rate1(j))
                        reader1 = command1.ExecuteReader
                        Try

                            Do While reader1.Read

                                If cmbbilno.Text = "" Then
                                    ' Detail rows are date-checked on column 0 of the select *
                                    ' row, and only when no bill number is chosen.
                                    If CheckGreaterMonth(Datfrom.Text, reader1.GetValue(0)) = True And CheckGreaterMonth(reader1.GetValue(0), Datto.Text) = True Then

                                    Else
                                        GoTo Lp1
                                    End If
                                End If
                                pcs = pcs + 1
                                ' calculateArea is given columns 8 and 14, and the piece's area is
                                ' read from cArea right after the call.
                                calculateArea(reader1.GetString(8), reader1.GetString(14))
                                ' Each piece's area is rounded before summing, so the group sum
                                ' matches the printed figures. Example: 3.456 becomes 3.46.
                                cArea = Format(cArea, "0.00")
                                ar = ar + cArea
                                ' A piece whose unit in column 14 is "Pcs" is charged the rate
                                ' once instead of on area.
                                If reader1.GetString(14) = "Pcs" Then
                                    am = am + rate1(j)
                                Else
                                    ' Area-priced piece: an area of 3.46 at rate 50 adds 173.00 to
                                    ' am.
                                    am = am + cArea * rate1(j)
                                End If
                                ' The running amount is rounded to two decimals after every piece.
                                am = Format(am, "0.00")
Lp1:
                            Loop
                            ' pc starts at 0 for each group, so it ends up equal to the group area
                            ' rounded to two decimals.
                            pc = pc + Format(ar, "0.00")
                            ' The group figures roll into the bill totals whether or not the group
                            ' is printed; a group with no pieces adds 0.
                            sumar = sumar + pc
                            sumam = sumam + am
                            tot = tot + pcs
                            ' Only groups with at least one in-range piece get a row, so empty or
                            ' filtered pairs leave no blank lines.
                            If pcs > 0 Then
                                ' Row layout: serial in column 1, rate in columns 2 and 5, pieces
                                ' in 3, quality in 4, area in 6, amount in 7, and column 11 of the
                                ' row in 8.
                                xlWorskSheet1.Cells(q, 1) = k
                                xlWorskSheet1.Cells(q, 2) = (rate1(j))
                                xlWorskSheet1.Cells(q, 3) = pcs
                                xlWorskSheet1.Cells(q, 4) = " " & ram1(j)
                                xlWorskSheet1.Cells(q, 5) = rate1(j)
                                xlWorskSheet1.Cells(q, 6) = pc
                                xlWorskSheet1.Cells(q, 7) = am
                                xlWorskSheet1.Cells(q, 8) = reader1.GetString(11)
                                k = k + 1
                                ' q advances only after a printed row, so the next group fills the
                                ' following line.
                                q = q + 1

                            End If
                            reader1.Close()

                        Catch ex As Exception
                            reader1.Close()
                        End Try

                    Next
                Next
            Next

            'payment
            'payment show

            Dim command3 As MySqlCommand
            command3 = New MySqlCommand
            Dim amth() As String
            Dim dat As List(Of String) = New List(Of String)
            Dim dd As List(Of String) = New List(Of String)
            Dim am1 As List(Of String) = New List(Of String)
            Dim totpay As Decimal = 0
            Dim jj As Integer
            ' k1 is cleared before summing the payments.
            k1 = 0
            Dim sumar1 As Decimal

            sumar1 = 0
            am = 0
            ' con3 is opened here and closed in both the Try and the Finally; a second Close on a
            ' closed connection has no effect.
            con3.Open()

            ' Payments are matched on the id in cmbnam and the process 'Weaving Carpet'. This runs
            ' in bill mode too, where cmbnam may be empty.
            sqlstring = "select amount,dat,ddno from payments where processof='Weaving Carpet'and id= @id"
            command3 = New MySqlCommand(sqlstring, con3)
            command3.Parameters.AddWithValue("@id", cmbnam.Text)
            reader1 = command3.ExecuteReader

            am1.Clear()
            dat.Clear()
            dd.Clear()
            Try

                Do While reader1.Read

                    ' Payments are always filtered by Datfrom–Datto, unlike work rows, which skip
                    ' the date filter in bill mode.
                    If CheckGreaterMonth(Datfrom.Text, reader1.GetValue(1)) = True And CheckGreaterMonth(reader1.GetValue(1), Datto.Text) = True Then

                        am1.Add(reader1.GetValue(0))
                        dat.Add(reader1.GetValue(1))
                        dd.Add(reader1.GetValue(2))

                    End If

                Loop
                reader1.Close()
                con3.Close()

            Catch ex As Exception
                ' The rethrow reaches the outer Catch, which quits Excel.
                Throw
            Finally
                reader1.Close()
                con3.Close()
            End Try
endp:
            ' q is advanced before each write, so one blank row separates the last line item from
            ' the first payment.
            For jj = 0 To dat.Count - 1
                q = q + 1
                xlWorskSheet1.Cells(q, 2) = dat(jj)
                xlWorskSheet1.Cells(q, 3) = " Payment "
                xlWorskSheet1.Cells(q, 4) = dd(jj)
                xlWorskSheet1.Cells(q, 8) = am1(jj)
                ' am1 holds strings, which are converted when added to the Decimal k1. Example:
                ' payments "500" and "250" give k1 = 750.
                k1 = k1 + am1(jj)
            Next
            ' The payment total sits on the row after the last payment, or two rows below the
            ' items when there are none.
            q = q + 1
            xlWorskSheet1.Cells(q, 2) = "Total Payment"
            xlWorskSheet1.Cells(q, 8) = k1
            'end payment

            xlWorskSheet1.Cells(62, 4) = "Total"
            ' The totals go to the fixed row 62 whatever q reached. Example: sumam 1200 and k1 750
            ' give "Balnce Rs 450".
            xlWorskSheet1.Cells(62, 5) = tot
            xlWorskSheet1.Cells(62, 6) = sumar
            xlWorskSheet1.Cells(62, 7) = sumam
            xlWorskSheet1.Cells(62, 8) = "Balnce Rs " & sumam - k1

            ' The balance is passed to TextNumber as a string, and the returned text is framed as
            ' "Rs." … " Only" in row 63.
            Number = sumam - k1
            Alpha = TextNumber(Number)

            xlWorskSheet1.Cells(63, 2) = "Rs." & Alpha & " Only"

            'all loop jamash cut

        Else

            'all other process new

            Dim tot2 As Decimal = 0
            ' totar and totp collect area and piece counts over every printed section, and tot2
            ' collects amounts; together they fill the G.Total row.
            Dim totar As Decimal = 0
            Dim totp As Integer = 0

            Dim n3 As Integer
            ' lop records whether any piece in the current group found a rate; only such groups
            ' print.
            Dim lop As String 'cheking loop row

            'loop

            If CheckBox2.Checked = True Then

                ' The loop section chooses its query with the same bill, then id, then all
                ' priority as the cut bill, but reads finrec.
                If cmbbilno.Text <> "" Then
                    'specific billno
                    sqlstring = "select distinct(rate),dat from finrec where gpno=@bill"

                ElseIf cmbnam.Text <> "" Then
                    'specific karigor
                    sqlstring = "select distinct(rate),dat from finrec where id =@id order by rate"

                Else
                    'all
                    sqlstring = "select distinct(rate),dat from finrec order by rate"

                End If


                command = New MySqlCommand(sqlstring, con)
                command.Parameters.AddWithValue("@bill", cmbbilno.Text)
                command.Parameters.AddWithValue("@id", cmbnam.Text)
                reader = command.ExecuteReader
                ethin.Clear()

                Try
                    Do While reader.Read

                        'if specific rate not founded goes out

                        If cmbbilno.Text = "" Then
                            ' Without a bill number, a (rate, date) pair must pass both range
                            ' checks to be kept.
                            If CheckGreaterMonth(Datfrom.Text, reader.GetValue(1)) = True And CheckGreaterMonth(reader.GetValue(1), Datto.Text) = True Then

                            Else
                                GoTo Lp4
                            End If

                        End If

                        ' As in the cut bill, each rate enters ethin once even when it appears
                        ' under several dates.
                        If Not ethin.Contains(CStr(reader.GetValue(0))) Then ethin.Add(reader.GetValue(0))
Lp4:
                    Loop

                    rt = reader.GetString(0)

                    reader.Close()

                Catch ex As Exception
                    reader.Close()

                End Try

                sqlstring = "select id,address,dat,instock from finrec where rate= @rate"
                command1 = New MySqlCommand(sqlstring, con)
                ' If(rt, "") sends an empty string as the rate when rt was never set.
                command1.Parameters.AddWithValue("@rate", If(rt, ""))
                reader1 = command1.ExecuteReader
                Try

                    Do While reader1.Read
                    Loop

                    ' The header cells get the same layout as in the cut bill: instock, id and
                    ' address in column 4, and the date text at (5,8).
                    xlWorskSheet1.Cells(5, 4) = reader1.GetValue(3)
                    xlWorskSheet1.Cells(6, 4) = reader1.GetString(0)
                    xlWorskSheet1.Cells(7, 4) = reader1.GetString(1)
                    If cmbbilno.Text = "" Then
                        xlWorskSheet1.Cells(5, 8) = "Date:" & Datfrom.Text & " To " & Datto.Text
                    Else
                        xlWorskSheet1.Cells(5, 8) = "Date: " & reader1.GetString(2)
                    End If

                    ' The section heading takes the current row, and the loop line items start on
                    ' the next row.
                    xlWorskSheet1.Cells(q, 4) = " Weaving LOOP Bill "
                    q = q + 1

                    reader1.Close()
                Catch ex As Exception

                    reader1.Close()
                End Try

                'long list

                For n = 0 To ethin.Count - 1 ' to detrate 


                    qulty.Clear()
                    ram.Clear()
                    ' con1 must be closed here; both paths of the Try below close it again.
                    con1.Open()
                    If cmbbilno.Text <> "" Then
                        ' In bill mode the quality list ignores the rate, so pairs that do not
                        ' occur end with lop still False and are skipped.
                        detrate = "Select distinct(qulty) from finrec where gpno =@bill"

                    Else

                        If cmbnam.Text <> "" Then
                            detrate = "Select distinct(qulty) from finrec where id =@id and rate =@rate"

                        Else
                            detrate = "Select distinct(qulty) from finrec where rate =@rate"

                        End If

                    End If

                    command = New MySqlCommand(detrate, con1)
                    command.Parameters.AddWithValue("@bill", cmbbilno.Text)
                    command.Parameters.AddWithValue("@id", cmbnam.Text)
                    command.Parameters.AddWithValue("@rate", ethin(n))
                    reader = command.ExecuteReader
                    qulty.Clear()

                    Try

                        Do While reader.Read
                            ram.Add(reader.GetString(0)) ' listhin nam
                            qulty.Add(ethin(n)) ' listhin rate

                        Loop
                        reader.Close()
                        con1.Close()
                    Catch ex As Exception
                        reader.Close()
                        con1.Close()
                    End Try
                    'short list
                    For j As Integer = 0 To qulty.Count - 1

                        ' The group accumulators are cleared before each (rate, quality) pair.
                        pcs = 0
                        ar = 0
                        am = 0
                        cArea = 0
                        pc = 0

                        If cmbbilno.Text <> "" Then

                            'specific billno
                            s = "select * from finrec where gpno =@bill and qulty =@qulty and rate =@rate"
                        Else
                            If cmbnam.Text <> "" Then
                                s = "select * from finrec where rate =@rate and qulty =@qulty and id =@id"

                            Else
                                s = "select * from finrec where rate =@rate and qulty =@qulty"

                            End If


                        End If
                        ' reader1 stays open on con while each piece's rate lookup runs on con2.
                        command1 = New MySqlCommand(s, con)
                        command1.Parameters.AddWithValue("@bill", cmbbilno.Text)
                        command1.Parameters.AddWithValue("@qulty", ram(j))
                        command1.Parameters.AddWithValue("@rate", qulty(j))
                        command1.Parameters.AddWithValue("@id", cmbnam.Text)
                        reader1 = command1.ExecuteReader
                        ' lop and calpay start fresh for every group.
                        lop = False 'specific 
                        calpay = 0
                        Try

                            Do While reader1.Read

                                If cmbbilno.Text = "" Then

                                    ' Only when no bill number is chosen, the row's column 0 must
                                    ' fall inside Datfrom–Datto.
                                    If CheckGreaterMonth(Datfrom.Text, reader1.GetValue(0)) = True And CheckGreaterMonth(reader1.GetValue(0), Datto.Text) = True Then

                                    Else
                                        GoTo Lp6
                                    End If

                                End If
                                ' cm records whether the piece's cno has a row in finrec; it is
                                ' reset for every piece.
                                cm = False
                                ' con2 is opened and closed once per piece, so each piece costs
                                ' one extra query.
                                con2.Open()
                                calpay = 0
                                ' The lookup matches column 16 of the piece against finrec's cno
                                ' and reads that row's rate. If several rows share the cno, the
                                ' last one read sets calpay.
                                w = "select cno,rate from finrec where cno =@cno"
                                command2 = New MySqlCommand(w, con2)
                                command2.Parameters.AddWithValue("@cno", reader1.GetString(16))
                                reader2 = command2.ExecuteReader
                                Try

                                    Do While reader2.Read

                                        cm = True

                                        calpay = reader2.GetValue(1)
                                    Loop
                                    reader2.Close()
                                    con2.Close()

                                Catch ex As Exception
                                    reader2.Close()
                                    con2.Close()
                                End Try

                                ' Pieces without a cno match add neither to the count nor to the
                                ' area.
                                If cm = True Then
                                    pcs = pcs + 1
                                    ' Unlike the cut bill, each piece's area is added unrounded.
                                    calculateArea(reader1.GetString(8), reader1.GetString(14))
                                    ar = ar + cArea
                                    lop = True

                                    ' ij keeps the rate of the most recent matched piece in the
                                    ' group.
                                    ij = calpay

                                    'checkk loop row
                                End If
Lp6:
                            Loop
                            If lop = True Then
                                ' The group amount is the total area times the last matched rate.
                                ' Example: areas 2.00 and 3.00 with a last rate of 40 give 200.
                                am = am + ar * ij
                                sumar = sumar + ar
                                sumam = sumam + am
                                ttll = ttll + pcs

                                ' Column 2 shows the rate key qulty(j), while column 5 shows the
                                ' looked-up rate ij; the two can differ.
                                xlWorskSheet1.Cells(q, 1) = k
                                xlWorskSheet1.Cells(q, 2) = (qulty(j))
                                xlWorskSheet1.Cells(q, 3) = pcs
                                xlWorskSheet1.Cells(q, 4) = " " & ram(j)
                                xlWorskSheet1.Cells(q, 5) = ij
                                xlWorskSheet1.Cells(q, 6) = ar
                                xlWorskSheet1.Cells(q, 7) = am
                                xlWorskSheet1.Cells(q, 8) = reader1.GetString(11)
                                k = k + 1
                                q = q + 1
                            End If
                            ' The accumulators are cleared again after the group, whether or not
                            ' it was printed.
                            pcs = 0
                            ar = 0
                            am = 0
                            cArea = 0
                            pc = 0
                            reader1.Close()


                        Catch ex As Exception

                            reader1.Close()
                        End Try

                        'factual

                    Next


                Next

                ' The loop section's total row is written at q, right after its last line item.
                xlWorskSheet1.Cells(q, 2) = "Total Weaving LOOP "
                xlWorskSheet1.Cells(q, 3) = ttll
                xlWorskSheet1.Cells(q, 6) = sumar
                xlWorskSheet1.Cells(q, 7) = sumam
                ' Loop area is added to totar before sumar is cleared at the section change.
                totar = totar + sumar
                ' totp collects the piece count of every printed section for the G.Total row.
                totp = ttll
                ' The payment block below advances q before each payment, so payments follow the
                ' total row with one blank row between them.
                q = q + 1

                'payment show

                Dim command3 As MySqlCommand
                command3 = New MySqlCommand
                Dim amth() As String
                Dim dat As List(Of String) = New List(Of String)
                Dim dd As List(Of String) = New List(Of String)
                Dim am1 As List(Of String) = New List(Of String)
                Dim totpay As Decimal = 0
                Dim jj As Integer
                ' k1 is cleared here, so the balance uses only the payments listed in this block.
                k1 = 0
                am = 0


                con3.Open()
                sqlstring = "select amount,dat,ddno from payments where processof='Weaving Carpet'and id= @id"


                command3 = New MySqlCommand(sqlstring, con3)
                command3.Parameters.AddWithValue("@id", cmbnam.Text)
                ' This is the same payment query as in the cut bill; it runs only when CheckBox2
                ' is checked.
                reader1 = command3.ExecuteReader
                am1.Clear()
                dat.Clear()
                dd.Clear()
                Try

                    Do While reader1.Read

                        If CheckGreaterMonth(Datfrom.Text, reader1.GetValue(1)) = True And CheckGreaterMonth(reader1.GetValue(1), Datto.Text) = True Then

                            am1.Add(reader1.GetValue(0))
                            dat.Add(reader1.GetValue(1))
                            dd.Add(reader1.GetValue(2))

                        End If
                    Loop
                    reader1.Close()
                    con3.Close()
                    ' GoTo leaves the Try early; the Finally still runs and closes the reader and
                    ' con3 a second time, which is harmless.
                    GoTo Lp2

                Catch ex As Exception
                    Throw
                Finally
                    reader1.Close()
                    con3.Close()
                End Try
Lp2:
                ' Each in-range payment goes one row lower, with its date, ddno and amount.
                For jj = 0 To dat.Count - 1
                    q = q + 1
                    xlWorskSheet1.Cells(q, 2) = dat(jj)
                    xlWorskSheet1.Cells(q, 3) = " Payment "
                    xlWorskSheet1.Cells(q, 4) = dd(jj)
                    xlWorskSheet1.Cells(q, 8) = am1(jj)
                    ' String amounts convert when added to k1, as in the cut bill.
                    k1 = k1 + am1(jj)
                Next
                q = q + 1
                xlWorskSheet1.Cells(q, 2) = "Total Payment"
                ' Total Payment is written two columns apart from the next section's heading,
                ' which can share this row.
                xlWorskSheet1.Cells(q, 8) = k1

                'end payment


            End If


            ' The loop amount is added to tot2; with CheckBox2 off, sumam is still 0 here and adds
            ' nothing.
            tot2 = tot2 + sumam
            ' Totals and serial numbers restart so the knot section counts only its own pieces.
            ttll = 0
            sumar = 0
            sumam = 0
            k = 1


            'knot .....................................

            If CheckBox3.Checked = True Then

                ' Knot groups by bill number gpno instead of by rate, using the same bill, then
                ' id, then all priority.
                If cmbbilno.Text <> "" Then
                    'specific billno
                    sqlstring = "select distinct(gpno),dat from finrec where gpno=@bill"

                ElseIf cmbnam.Text <> "" Then
                    'specific karigor
                    sqlstring = "select distinct(gpno),dat from finrec where id =@id order by gpno"

                Else
                    'all
                    sqlstring = "select distinct(gpno),dat from finrec order by gpno"

                End If


                command = New MySqlCommand(sqlstring, con)
                command.Parameters.AddWithValue("@bill", cmbbilno.Text)
                command.Parameters.AddWithValue("@id", cmbnam.Text)
                reader = command.ExecuteReader
                ethin.Clear()

                Try
                    Do While reader.Read

                        'if specific rate not founded goes out

                        If cmbbilno.Text = "" Then
                            ' Without a bill number, a (gpno, date) pair must pass both range
                            ' checks to be kept.
                            If CheckGreaterMonth(Datfrom.Text, reader.GetValue(1)) = True And CheckGreaterMonth(reader.GetValue(1), Datto.Text) = True Then

                            Else
                                GoTo lp3
                            End If

                        End If
                        ' ethin now holds each gpno once.
                        If Not ethin.Contains(CStr(reader.GetValue(0))) Then ethin.Add(reader.GetValue(0))
lp3:
                    Loop

                    rt = reader.GetString(0)

                    reader.Close()

                Catch ex As Exception
                    reader.Close()

                End Try
                ' The header is taken from rows of the gpno in rt; this section does not write the
                ' instock cell.
                sqlstring = "select id,address,dat from finrec where gpno= @gpno"

                command1 = New MySqlCommand(sqlstring, con)
                command1.Parameters.AddWithValue("@gpno", If(rt, ""))
                reader1 = command1.ExecuteReader
                Try

                    Do While reader1.Read
                    Loop

                    xlWorskSheet1.Cells(6, 4) = reader1.GetString(0)
                    xlWorskSheet1.Cells(7, 4) = reader1.GetString(1)

                    If cmbbilno.Text = "" Then
                        xlWorskSheet1.Cells(5, 8) = "Date:" & Datfrom.Text & " To " & Datto.Text
                    Else
                        xlWorskSheet1.Cells(5, 8) = "Date: " & reader1.GetString(2)
                    End If
                    ' The knot heading takes the current row, and its line items start below it.
                    xlWorskSheet1.Cells(q, 4) = " Knoting Bill "
                    q = q + 1

                    reader1.Close()
                Catch ex As Exception

                    reader1.Close()
                End Try

                'long list

                For n = 0 To ethin.Count - 1 ' to detrate 


                    qulty.Clear()
                    ram.Clear()
                    con1.Open()
                    If cmbbilno.Text <> "" Then
                        ' In bill mode the bill's own gpno is used; the other texts filter on
                        ' ethin(n) through @gpno.
                        detrate = "Select distinct(qulty) from finrec where gpno =@bill"

                    Else

                        If cmbnam.Text <> "" Then
                            detrate = "Select distinct(qulty) from finrec where id =@id and gpno =@gpno"

                        Else
                            detrate = "Select distinct(qulty) from finrec where gpno =@gpno"

                        End If

                    End If

                    ' con1 carries the quality query and must be closed before Open, as in the
                    ' earlier sections.
                    command = New MySqlCommand(detrate, con1)
                    command.Parameters.AddWithValue("@bill", cmbbilno.Text)
                    command.Parameters.AddWithValue("@id", cmbnam.Text)
                    command.Parameters.AddWithValue("@gpno", ethin(n))
                    reader = command.ExecuteReader
                    qulty.Clear()

                    Try

                        Do While reader.Read
                            ram.Add(reader.GetString(0)) ' listhin nam
                            qulty.Add(ethin(n)) ' listhin rate

                        Loop
                        reader.Close()
                        con1.Close()
                    Catch ex As Exception
                        reader.Close()
                        con1.Close()
                    End Try
                    'short list
                    For j As Integer = 0 To qulty.Count - 1

                        pcs = 0
                        ar = 0
                        am = 0
                        cArea = 0
                        pc = 0

                        If cmbbilno.Text <> "" Then

                            'specific billno
                            s = "select * from finrec where gpno =@gpno and qulty =@qulty"
                        Else
                            If cmbnam.Text <> "" Then
                                s = "select * from finrec where gpno =@gpno and qulty =@qulty and id =@id"

                            Else
                                s = "select * from finrec where gpno =@gpno and qulty =@qulty"

                            End If


                        End If
                        command1 = New MySqlCommand(s, con)
                        command1.Parameters.AddWithValue("@gpno", qulty(j))
                        command1.Parameters.AddWithValue("@qulty", ram(j))
                        command1.Parameters.AddWithValue("@id", cmbnam.Text)
                        reader1 = command1.ExecuteReader

                        ' clor flags a rate match for one piece. clor1 flags one for the group; a
                        ' Dim with an initializer inside the loop body resets it to False for
                        ' every group.
                        Dim clor As String 'for checking cno rate avilable or not
                        Dim clor1 As String = False
                        Try

                            Do While reader1.Read

                                If cmbbilno.Text = "" Then

                                    ' Only when no bill number is chosen, column 0 of the piece
                                    ' must fall inside Datfrom–Datto.
                                    If CheckGreaterMonth(Datfrom.Text, reader1.GetValue(0)) = True And CheckGreaterMonth(reader1.GetValue(0), Datto.Text) = True Then

                                    Else
                                        GoTo lp5
                                    End If

                                End If

                                ' Both flags are cleared before the lookup, so a piece without a
                                ' knotrec row keeps calpay 0 and clor False.
                                calpay = 0
                                clor = False
                                con2.Open()
                                ' Knot rates come from knotrec by the piece's column 16. When
                                ' several rows match, the last one read sets calpay.
                                w = "select cno,rate from knotrec where cno =@cno"
                                command2 = New MySqlCommand(w, con2)
                                command2.Parameters.AddWithValue("@cno", reader1.GetString(16))
                                reader2 = command2.ExecuteReader
                                Try

                                    Do While reader2.Read
                                        clor = True
                                        calpay = reader2.GetValue(1)


                                    Loop
                                    reader2.Close()
                                    con2.Close()

                                Catch ex As Exception
                                    reader2.Close()
                                    con2.Close()
                                End Try

                                'chefk factula

                                n3 = 1
                                ' Only pieces with a knotrec rate are counted and priced.
                                If clor = True Then

                                    'checkk loop row
                                    pcs = pcs + 1
                                    ij = calpay

                                    ' Any parse failure inside this Try is swallowed. Dm keeps the
                                    ' value reached before the failure, which is 0 if nothing was
                                    ' parsed, and the piece is still counted.
                                    Try

                                        Dim myType As String
                                        ' Column 8 is split at an x or X, keeping the text before
                                        ' it in typeLeft and after it in typeRight; with several
                                        ' x's the last one wins. Example: "8.6x5.2" gives typeLeft
                                        ' "8.6".
                                        myType = reader1.GetString(8)

                                        Dm = 0
                                        Dff = 0

                                        For z As Integer = 1 To myType.Length
                                            If Mid(myType, z, 1) = "x" Or Mid(myType, z, 1) = "X" Then
                                                typeLeft = Mid(myType, 1, z - 1)
                                                typeRight = Mid(myType, z + 1, myType.Length)

                                            End If
                                        Next

                                        Dim n1 As Integer = 0

                                        ' At a "." Dm takes the digits before it and n1 the digits
                                        ' after it. Example: "8.6" gives Dm 8.
                                        For n3 = 1 To typeLeft.Length

                                            If Mid(typeLeft, n3, 1) = "." Then
                                                Dm = Mid(typeLeft, 1, n3 - 1)
                                                n1 = Mid(typeLeft, n3 + 1, typeLeft.Length)
                                            End If
                                        Next

                                        ' With no ".", for example "10", Dm is still 0 and takes
                                        ' the whole text, 10. A leading zero such as "0.5" also
                                        ' ends here and gives 0.5.
                                        If Dm = 0 Then
                                            Dm = typeLeft
                                        End If

                                    Catch ex As Exception
                                    End Try

                                    Dim larea As String = 0

                                    ' The doubled value is both the area added and the base for
                                    ' the amount. Example: Dm 8 gives 16, and at a rate of 3 that
                                    ' adds 48.
                                    larea = Dm * 2
                                    ar = ar + larea
                                    ' Each piece is charged at its own rate.
                                    am = am + larea * calpay
                                    clor1 = True


                                End If
lp5:
                            Loop
                            ' Groups in which no piece matched a rate print nothing and add
                            ' nothing to the totals.
                            If clor1 = True Then
                                ' The group amount is the sum of each piece's length times its
                                ' own rate; the rate column shows the last matched row's rate.
                                ' Example: lengths 16 at rate 3 and 16 at rate 4 give 112.


                                sumar = sumar + ar
                                sumam = sumam + am
                                tot = tot + pcs



                                ' The row layout matches the other sections, with column 2 showing
                                ' the gpno key.
                                xlWorskSheet1.Cells(q, 1) = k
                                xlWorskSheet1.Cells(q, 2) = (qulty(j))
                                xlWorskSheet1.Cells(q, 3) = pcs
                                xlWorskSheet1.Cells(q, 4) = " " & ram(j)
                                xlWorskSheet1.Cells(q, 5) = ij
                                xlWorskSheet1.Cells(q, 6) = ar
                                xlWorskSheet1.Cells(q, 7) = am
                                xlWorskSheet1.Cells(q, 8) = reader1.GetString(11)

                                k = k + 1
                                q = q + 1
                            End If
                            ' The group accumulators are cleared for the next quality.
                            pcs = 0
                            ar = 0
                            am = 0
                            pc = 0

                            reader1.Close()


                        Catch ex As Exception

                            reader1.Close()
                        End Try

                        'factual

                    Next


                Next

                'total  under ceated
                xlWorskSheet1.Cells(q, 2) = "Total Knoting "
                ' The knot total row takes the current row; q is advanced once after the section
                ' at the shared step below.
                xlWorskSheet1.Cells(q, 3) = tot
                xlWorskSheet1.Cells(q, 6) = sumar
                xlWorskSheet1.Cells(q, 7) = sumam
                totar = totar + sumar
                ' totp adds the knot pieces to the loop count set earlier.
                totp = totp + tot

            End If


            ' The knot amount is added to tot2; with CheckBox3 off, sumam was reset to 0 and adds
            ' nothing.
            tot2 = tot2 + sumam

            ' The knot totals and serial numbers are cleared so binding starts fresh.
            tot = 0
            sumar = 0
            sumam = 0

            k = 1

            ' This step always runs, so binding starts one row below the knot total, or one row
            ' further down when knot is off.
            q = q + 1

            'binding  ......................................

            If CheckBox4.Checked = True Then


                ' Binding groups by gpno exactly like knot, using the same bill, then id, then all
                ' priority.
                If cmbbilno.Text <> "" Then
                    'specific billno
                    sqlstring = "select distinct(gpno),dat from finrec where gpno=@bill"

                ElseIf cmbnam.Text <> "" Then
                    'specific karigor
                    sqlstring = "select distinct(gpno),dat from finrec where id =@id order by gpno"

                Else
                    'all
                    sqlstring = "select distinct(gpno),dat from finrec order by gpno"

                End If


                command = New MySqlCommand(sqlstring, con)
                command.Parameters.AddWithValue("@bill", cmbbilno.Text)
                command.Parameters.AddWithValue("@id", cmbnam.Text)
                reader = command.ExecuteReader
                ethin.Clear()

                Try
                    Do While reader.Read

                        'if specific rate not founded goes out

                        If cmbbilno.Text = "" Then
                            ' Without a bill number, a (gpno, date) pair must pass both range
                            ' checks to be kept.
                            If CheckGreaterMonth(Datfrom.Text, reader.GetValue(1)) = True And CheckGreaterMonth(reader.GetValue(1), Datto.Text) = True Then

                            Else
                                GoTo lp8
                            End If

                        End If
                        ' ethin holds each gpno once.
                        If Not ethin.Contains(CStr(reader.GetValue(0))) Then ethin.Add(reader.GetValue(0))
lp8:
                    Loop

                    rt = reader.GetString(0)

                    reader.Close()

                Catch ex As Exception
                    reader.Close()

                End Try
                ' The header is taken from rows of the gpno in rt, without the instock cell.
                sqlstring = "select id,address,dat from finrec where gpno= @gpno"

                command1 = New MySqlCommand(sqlstring, con)
                command1.Parameters.AddWithValue("@gpno", If(rt, ""))
                reader1 = command1.ExecuteReader
                Try

                    Do While reader1.Read
                    Loop

                    xlWorskSheet1.Cells(6, 4) = reader1.GetString(0)
                    xlWorskSheet1.Cells(7, 4) = reader1.GetString(1)

                    If cmbbilno.Text = "" Then
                        xlWorskSheet1.Cells(5, 8) = "Date:" & Datfrom.Text & " To " & Datto.Text
                    Else
                        xlWorskSheet1.Cells(5, 8) = "Date: " & reader1.GetString(2)
                    End If
                    ' The binding heading takes the current row, and its line items start below
                    ' it.
                    xlWorskSheet1.Cells(q, 4) = " Binding Bill"
                    q = q + 1

                    reader1.Close()
                Catch ex As Exception

                    reader1.Close()
                End Try

                'long list

                For n = 0 To ethin.Count - 1 ' to detrate 


                    qulty.Clear()
                    ram.Clear()
                    ' con1 must be closed before this Open; both paths below close it.
                    con1.Open()
                    If cmbbilno.Text <> "" Then
                        ' In bill mode the quality list is taken for the bill's own gpno.
                        detrate = "Select distinct(qulty) from finrec where gpno =@bill"

                    Else

                        If cmbnam.Text <> "" Then
                            detrate = "Select distinct(qulty) from finrec where id =@id and gpno =@gpno"

                        Else
                            detrate = "Select distinct(qulty) from finrec where gpno =@gpno"

                        End If

                    End If

                    command = New MySqlCommand(detrate, con1)
                    command.Parameters.AddWithValue("@bill", cmbbilno.Text)
                    command.Parameters.AddWithValue("@id", cmbnam.Text)
                    command.Parameters.AddWithValue("@gpno", ethin(n))
                    reader = command.ExecuteReader
                    qulty.Clear()

                    Try

                        Do While reader.Read
                            ram.Add(reader.GetString(0)) ' listhin nam
                            qulty.Add(ethin(n)) ' listhin rate

                        Loop
                        reader.Close()
                        con1.Close()
                    Catch ex As Exception
                        reader.Close()
                        con1.Close()
                    End Try
                    'short list
                    For j As Integer = 0 To qulty.Count - 1

                        pcs = 0
                        ar = 0
                        am = 0
                        cArea = 0
                        pc = 0

                        If cmbbilno.Text <> "" Then

                            'specific billno
                            s = "select * from finrec where gpno =@gpno and qulty =@qulty"
                        Else
                            If cmbnam.Text <> "" Then
                                s = "select * from finrec where gpno =@gpno and qulty =@qulty and id =@id"

                            Else
                                s = "select * from finrec where gpno =@gpno and qulty =@qulty"

                            End If


                        End If
                        command1 = New MySqlCommand(s, con)
                        command1.Parameters.AddWithValue("@gpno", qulty(j))
                        command1.Parameters.AddWithValue("@qulty", ram(j))
                        command1.Parameters.AddWithValue("@id", cmbnam.Text)
                        reader1 = command1.ExecuteReader

                        ' clor is reset for each piece, and clor1 is re-initialized to False for
                        ' every group by its Dim.
                        Dim clor As String 'for checking cno rate avilable or not
                        Dim clor1 As String = False

                        Try

                            Do While reader1.Read

                                If cmbbilno.Text = "" Then

                                    ' Only when no bill number is chosen, column 0 of the piece
                                    ' must fall inside Datfrom–Datto.
                                    If CheckGreaterMonth(Datfrom.Text, reader1.GetValue(0)) = True And CheckGreaterMonth(reader1.GetValue(0), Datto.Text) = True Then

                                    Else
                                        GoTo lp9  'binding
                                    End If

                                End If
                                ' A piece without a bindrec row keeps calpay 0 and is not counted.
                                calpay = 0
                                clor = False
                                con2.Open()
                                ' Binding rates come from bindrec by the piece's column 16; the
                                ' last matching row sets calpay.
                                w = "select cno,rate from bindrec where cno =@cno"
                                command2 = New MySqlCommand(w, con2)
                                command2.Parameters.AddWithValue("@cno", reader1.GetString(16))
                                reader2 = command2.ExecuteReader
                                Try

                                    Do While reader2.Read
                                        clor = True
                                        calpay = reader2.GetValue(1)


                                    Loop
                                    reader2.Close()
                                    con2.Close()

                                Catch ex As Exception
                                    reader2.Close()
                                    con2.Close()
                                End Try

                                ' Only pieces with a bindrec rate are counted and priced.
                                If clor = True Then

                                    pcs = pcs + 1
                                    ij = calpay

                                    ' Parse failures are swallowed, as in knot, and Dm keeps the
                                    ' value it had reached.
                                    Try

                                        Dim Dyf As Integer = 1
                                        Dim myType As String
                                        myType = reader1.GetString(8)

                                        Dm = 0
                                        Dff = 0

                                        For z As Integer = 1 To myType.Length
                                            If Mid(myType, z, 1) = "x" Or Mid(myType, z, 1) = "X" Then
                                                typeLeft = Mid(myType, 1, z - 1)
                                                typeRight = Mid(myType, z + 1, myType.Length)

                                            End If
                                        Next

                                        Dim n1 As Integer = 0

                                        ' Binding measures the text after the x. Example:
                                        ' "8.6x5.2" gives Dm 5 and larea 10; "10x7" gives Dm 7.
                                        For Dyf = 1 To typeRight.Length

                                            If Mid(typeRight, Dyf, 1) = "." Then
                                                Dm = Mid(typeRight, 1, Dyf - 1)
                                                n1 = Mid(typeRight, Dyf + 1, typeRight.Length)
                                            End If
                                        Next

                                        If Dm = 0 Then
                                            Dm = typeRight
                                        End If

                                    Catch ex As Exception
                                    End Try

                                    Dim larea As String = 0

                                    ' A length of 10 at a rate of 4 adds 40 to am.
                                    larea = Dm * 2
                                    ar = ar + larea
                                    ' Each piece is charged at its own rate.
                                    am = am + larea * calpay
                                    clor1 = True


                                End If
lp9:
                            Loop
                            ' Only groups where at least one piece found a bindrec rate are
                            ' printed.
                            If clor1 = True Then
                                sumar = sumar + ar
                                tot = tot + pcs


                                xlWorskSheet1.Cells(q, 1) = k
                                xlWorskSheet1.Cells(q, 2) = (qulty(j))
                                xlWorskSheet1.Cells(q, 3) = pcs
                                xlWorskSheet1.Cells(q, 4) = " " & ram(j)
                                xlWorskSheet1.Cells(q, 5) = ij
                                xlWorskSheet1.Cells(q, 6) = ar
                                xlWorskSheet1.Cells(q, 7) = am
                                xlWorskSheet1.Cells(q, 8) = reader1.GetString(11)

                                k = k + 1
                                q = q + 1
                                ' Binding amounts go into tot2 row by row, because no tot2 +=
                                ' sumam follows this section.
                                sumam = sumam + am
                                tot2 = tot2 + am
                            End If
                            pcs = 0
                            ar = 0
                            am = 0
                            pc = 0

                            reader1.Close()


                        Catch ex As Exception

                            reader1.Close()
                        End Try

                        'factual

                    Next


                Next

                ' The binding total row takes the current row, after the last binding item.
                xlWorskSheet1.Cells(q, 2) = "Total Binding "
                xlWorskSheet1.Cells(q, 3) = tot
                xlWorskSheet1.Cells(q, 6) = sumar
                xlWorskSheet1.Cells(q, 7) = sumam

                totar = totar + sumar
                ' totp and totar now cover every section that was printed.
                totp = totp + tot
            End If

            ' saree final
            'total amount total amount

            xlWorskSheet1.Cells(62, 4) = "G.Total"
            ' Row 62 gets the grand totals. The balance subtracts k1, which holds only the
            ' payments listed in the loop section and is 0 when CheckBox2 is off.
            xlWorskSheet1.Cells(62, 5) = totp
            xlWorskSheet1.Cells(62, 6) = totar
            xlWorskSheet1.Cells(62, 7) = tot2


            xlWorskSheet1.Cells(62, 8) = "Balnce Rs " & tot2 - k1

            ' The balance is turned into words by TextNumber for the "Rs. … Only" line in row 63.
            Number = tot2 - k1

            Alpha = TextNumber(Number)

            xlWorskSheet1.Cells(63, 2) = "Rs." & Alpha & " Only"

            ' These resets run after everything has been written and do not change the sheet.
            tot = 0
            sumar = 0
            sumam = 0
            k = 1


        End If

        ' Excel is made visible before saving, and on this path it stays open for the user.
        xlApp.Visible = True
        ' The copy is saved under XL_Report with the run time in its name, as day_month_year
        ' hour_minute_second with no padding and 24-hour hours. The template file itself is not
        ' overwritten.
        xlWorkBook1.SaveAs(Application.StartupPath & "\Common Files\XL_Report\Fin_Bill_" & Format(DateTime.Now, "d_M_yyyy H_m_s"))

        ' Only the COM references are released; the workbook stays open in the visible Excel.
        releaseObject(xlApp)
        releaseObject(xlWorkBook1)
        releaseObject(xlWorskSheet1)
        Catch ex As Exception
            ' DisplayAlerts is turned off so Quit does not ask to save the edited template; the
            ' exception is then rethrown.
            xlApp.DisplayAlerts = False
            xlApp.Quit()
            releaseObject(xlApp)
            Throw
        End Try

    End Function


End Class
