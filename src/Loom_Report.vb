' Builds loom and loom-visit reports in Excel from MySQL tables, and fills the form's filter
' lists. The print button picks one of three builders: one by buyer code covering all of that
' buyer's order sheets, a detailed visit layout, or a general layout filtered by order sheet and
' id. Each builder opens an Excel template and reads issueorder rows on the shared connection con.
' It keeps only rows that pass the date-range checks, runs nested lookups for each kept row on the
' second connection con1, and writes one worksheet row per issue. con must already be open, since
' nothing here opens it; con1 must be closed on entry, because every lookup opens and closes it.
' The finished workbook is shown, saved under a timestamped name, and its COM objects are
' released.
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms
Public Class Loom_Report

    ''' <summary>
    ''' Closes only the form; any Excel instance a report already opened stays as it is.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Chooses the report builder. The detailed visit layout wins whenever CheckBox3 is ticked.
    ''' Otherwise, a buyer code with an empty order sheet box builds the per-buyer report, and every
    ''' other case goes to print, including all boxes empty. For example, with both buyer code and
    ''' osno filled the call goes to print, where the buyer code has no effect.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        If CheckBox3.Checked = True Then
            printdet()
        Else

            If cmbbyrcod.Text <> "" And osno.Text = "" Then
                byrcodprint()
            Else
                print()
            End If
        End If
     End Sub
    ''' <summary>
    ''' Fills the buyer code combo and its autocomplete source with each distinct buyercode from
    ''' ordersheet, sorted. It uses con, which must be open. No value is assigned, so it returns the
    ''' default False.
    ''' </summary>
    Function Loadbyr() As Boolean
        Dim cmd1 As MySqlCommand
        Dim sql1 As String
        Dim reader As MySqlDataReader
        ' Only the dropdown items are cleared here; each code is added to both the dropdown and
        ' the autocomplete source.
        cmbbyrcod.Items.Clear()
        sql1 = "select distinct(buyercode) from ordersheet order by buyercode "
        cmd1 = New MySqlCommand(sql1, con)
        reader = cmd1.ExecuteReader
        While reader.Read
            cmbbyrcod.Items.Add(reader.GetValue(0))
            cmbbyrcod.AutoCompleteCustomSource.Add(reader.GetValue(0))
        End While
        ' The reader must be closed before any other command runs on con, because a connection
        ' with an open reader can't execute another command.
        reader.Close()
    End Function
    ''' <summary>
    ''' Builds the report for all order sheets of the selected buyer code. It gathers the order
    ''' sheet numbers first, then reads each one's issueorder rows in slip order and writes them
    ''' from row 6 down, with the same columns and lookups as print. Rows are filtered by the two
    ''' CheckGreaterMonth calls and, when CheckBox1 is ticked, by the received check.
    ''' </summary>
    Function byrcodprint()
        Dim MyExcelApp As New Microsoft.Office.Interop.Excel.Application
        Dim MyWorkbook As Microsoft.Office.Interop.Excel.Workbook
        ' CheckBox2 picks the template that has the visit columns 14 to 17. The same box later
        ' decides whether loomvisit is queried, so the template and the data stay matched.
        If CheckBox2.Checked = True Then
            MyWorkbook = MyExcelApp.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\Loom_Visit_Report.xls.")
        Else
            MyWorkbook = MyExcelApp.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\Loom_Report.xls.")
        End If
        ' Only the sheet named sheet1 is written; a template without it makes this line throw
        ' before any data is read.
        Dim MyWorksheet As Microsoft.Office.Interop.Excel.Worksheet = MyWorkbook.Worksheets("sheet1")
        ' write to the worksheet , all you need to specify is the cell (row, column)


        MyWorksheet.Cells(1, 1) = CompanyNam
        ' Rows 1 and 2 and the cell at row 7, column 2 are header cells written before any data;
        ' data rows start at row 6.
        MyWorksheet.Cells(2, 1) = CompanyAddress1
        MyWorksheet.Cells(7, 2) = "Loom Report"

        ' row is the next worksheet row to fill. It advances only when an issue is actually
        ' written, so skipped issues leave no gaps.
        Dim row As Integer = 6
        Dim cmd, cmd1 As New MySqlCommand
        Dim reader, reader1 As MySqlDataReader
        Dim sql, a As String
        Dim qty As String
        Dim flag As Boolean = False

        ' The order sheet numbers are buffered in a list and the reader is closed first, because
        ' each order sheet then opens its own reader on the same connection con.
        Dim olist As New List(Of String)
        sql = "select distinct(osno) from ordersheet where buyercode=@buyercode order by osno "
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@buyercode", cmbbyrcod.Text)
        reader = cmd.ExecuteReader
        While reader.Read

            olist.Add(reader.GetString(0))

        End While
        reader.Close()

        ' Runs once per order sheet. An unknown buyer code gives an empty list, so only the
        ' headers are written, and the workbook is still shown and saved.
        For z As Integer = 0 To olist.Count - 1

            sql = "select * from issueorder where osno=@osno order by slipno"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@osno", olist(z))
            reader = cmd.ExecuteReader
            While reader.Read
                ' Issue column 2 is checked against both ends of the range: first the from-date
                ' against it, then it against the to-date. A row is reported only when both calls
                ' return True. And is used rather than AndAlso, so both calls always run.
                If CheckGreaterMonth(datfrom.Text, reader.GetValue(2)) And CheckGreaterMonth(reader.GetValue(2), datto.Text) Then
                    ' With CheckBox1 ticked, issues already matched in the recieved table are left
                    ' out of the report.
                    If CheckBox1.Checked = True Then
                        Try
                            flag = False
                            ' Lookups run on con1 because con is still busy with the open
                            ' issueorder reader.
                            con1.Open()
                            ' Received rows are matched on the issue's id (column 0), order sheet
                            ' (column 1) and column 4 value.
                            sql = "select * from recieved where id=@id and osno=@osno and tno=@tno"
                            cmd1 = New MySqlCommand(sql, con1)
                            cmd1.Parameters.AddWithValue("@id", reader.GetString(0))
                            cmd1.Parameters.AddWithValue("@osno", reader.GetString(1))
                            cmd1.Parameters.AddWithValue("@tno", reader.GetString(4))
                            reader1 = cmd1.ExecuteReader
                            Do While reader1.Read
                                Try
                                    ' Received column 3 is cut to the text after its first hyphen
                                    ' and trimmed; Mid counts from 1. For "R7 - 1024", a becomes
                                    ' "1024". Text with no hyphen is kept whole.
                                    a = reader1.GetString(3)

                                    For i = 1 To a.Length
                                        If Mid(a, i, 1) = "-" Then
                                            a = Mid(a, i + 1)
                                            a = Trim(a)
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception

                                End Try
                                ' The cut text is compared with issue column 8, the same value
                                ' later passed as cno to loomvisit. One match among the received
                                ' rows is enough to mark the issue as received.
                                If a = reader.GetString(8) Then
                                    flag = True
                                    Exit Do
                                End If
                            Loop
                            reader1.Close()
                            con1.Close()
                        Catch ex As Exception
                            ' On any failure, the reader and con1 are closed so the next lookup
                            ' can open con1 again.
                            reader1.Close()
                            con1.Close()
                        End Try
                        If flag = True Then
                            ' Skips the rest of this issue, including the row increment, so the
                            ' next kept issue takes this worksheet row.
                            Continue While
                        End If
                    End If
                    Try
                        con1.Open()
                        ' Contractor columns 1 and 2 go to sheet columns 1 and 2. If several
                        ' contractor rows share the cid, the last one read stays in the cells;
                        ' with none, the cells stay empty.
                        sql = "select * from contractor where cid=@cid"
                        cmd1 = New MySqlCommand(sql, con1)
                        cmd1.Parameters.AddWithValue("@cid", reader.GetString(0))
                        reader1 = cmd1.ExecuteReader
                        While reader1.Read
                            MyWorksheet.Cells(row, 1) = reader1.GetString(1)
                            MyWorksheet.Cells(row, 2) = reader1.GetString(2)
                        End While
                        reader1.Close()
                        con1.Close()
                    Catch ex As Exception
                        reader1.Close()
                        con1.Close()
                    End Try

                    ' Sheet columns 3 to 5 take issue column 5 (the value later passed as slipno),
                    ' column 2 (the date checked above) and column 9.
                    MyWorksheet.Cells(row, 3) = reader.GetString(5)
                    MyWorksheet.Cells(row, 4) = reader.GetString(2)
                    MyWorksheet.Cells(row, 5) = reader.GetString(9)
                    ' RadioButton6 fills detail columns 6 to 9 from sheetdetails, matched on order
                    ' sheet and column 4. RadioButton3 fills columns 6 to 8 from isudetails, with
                    ' column 4 matched as wf, and puts issue column 10 in column 9. With neither
                    ' checked, columns 6 to 9 stay empty.
                    If RadioButton6.Checked = True Then
                        Try
                            con1.Open()
                            sql = "select * from sheetdetails where osno=@osno and tno=@tno"
                            cmd1 = New MySqlCommand(sql, con1)
                            cmd1.Parameters.AddWithValue("@osno", reader.GetString(1))
                            cmd1.Parameters.AddWithValue("@tno", reader.GetString(4))
                            reader1 = cmd1.ExecuteReader
                            ' If several detail rows match, each overwrites the same cells, so the
                            ' last one read is kept.
                            While reader1.Read
                                MyWorksheet.Cells(row, 6) = " " + reader1.GetString(14)
                                MyWorksheet.Cells(row, 7) = " " + reader1.GetString(2)
                                MyWorksheet.Cells(row, 8) = reader1.GetString(4)
                                MyWorksheet.Cells(row, 9) = reader1.GetString(1)
                            End While
                            reader1.Close()
                            con1.Close()
                        Catch ex As Exception
                            reader1.Close()
                            con1.Close()
                        End Try
                    ElseIf RadioButton3.Checked = True Then
                        Try
                            con1.Open()
                            sql = "select * from isudetails where osno=@osno and wf=@wf"
                            cmd1 = New MySqlCommand(sql, con1)
                            cmd1.Parameters.AddWithValue("@osno", reader.GetString(1))
                            cmd1.Parameters.AddWithValue("@wf", reader.GetString(4))
                            reader1 = cmd1.ExecuteReader
                            While reader1.Read
                                MyWorksheet.Cells(row, 6) = " " + reader1.GetString(3)
                                MyWorksheet.Cells(row, 7) = " " + reader1.GetString(4)
                                MyWorksheet.Cells(row, 8) = reader1.GetString(5)
                            End While
                            reader1.Close()
                            con1.Close()
                        Catch ex As Exception
                            reader1.Close()
                            con1.Close()
                        End Try
                        MyWorksheet.Cells(row, 9) = reader.GetString(10)
                    End If
                    ' Column 10 gets issue column 3, the multiplier used for the total in column
                    ' 11.
                    MyWorksheet.Cells(row, 10) = reader.GetString(3)
                    ' Issue column 6 holds a one-letter unit code. It is trimmed and turned into
                    ' the unit word passed to calculateArea: "M" becomes "Meter" and "I" becomes
                    ' "Inch", while any other code is passed on trimmed but unchanged.
                    qty = reader.GetString(6)
                    qty = Trim(qty)
                    If qty = "M" Then
                        qty = "Meter"
                    ElseIf qty = "F" Then
                        qty = "Feet"
                    ElseIf qty = "Y" Then
                        qty = "Yard"
                    ElseIf qty = "P" Then
                        qty = "Peice"
                    ElseIf qty = "I" Then
                        qty = "Inch"
                    End If
                    ' calculateArea gets issue column 10 and the unit word. The next line reads
                    ' cAREA straight after this call, so whatever cAREA holds at that point is
                    ' what gets multiplied.
                    calculateArea(reader.GetString(10), qty)
                    ' cAREA is converted to Double and multiplied by issue column 3, which VB
                    ' converts from text at run time. For example, cAREA "2.5" with column 3 "4"
                    ' writes 10. Unlike print, the result is not formatted here.
                    MyWorksheet.Cells(row, 11) = Convert.ToDouble(cAREA) * reader.GetString(3)
                    MyWorksheet.Cells(row, 12) = reader.GetString(1)
                    MyWorksheet.Cells(row, 13) = reader.GetString(8)
                    ' Visit columns 14 to 17 come from loomvisit rows matched on order sheet, id,
                    ' slip (issue column 5) and issue column 8. Each matching visit overwrites the
                    ' same four cells, so the last one read stays.
                    If CheckBox2.Checked = True Then
                        Try
                            con1.Open()
                            flag = False
                            sql = "select * from loomvisit where osno=@osno and id=@id and slipno=@slipno and cno=@cno"
                            cmd1 = New MySqlCommand(sql, con1)
                            cmd1.Parameters.AddWithValue("@osno", reader.GetString(1))
                            cmd1.Parameters.AddWithValue("@id", reader.GetString(0))
                            cmd1.Parameters.AddWithValue("@slipno", reader.GetString(5))
                            cmd1.Parameters.AddWithValue("@cno", reader.GetString(8))
                            reader1 = cmd1.ExecuteReader
                            While reader1.Read
                                flag = True
                                MyWorksheet.Cells(row, 14) = reader1.GetString(4)
                                MyWorksheet.Cells(row, 15) = reader1.GetString(5)
                                MyWorksheet.Cells(row, 16) = reader1.GetString(7)
                                MyWorksheet.Cells(row, 17) = reader1.GetString(6)
                            End While

                            flag = False
                            reader1.Close()
                            con1.Close()
                        Catch ex As Exception
                            reader1.Close()
                            con1.Close()
                        End Try
                    End If

                    ' Advances only after a kept issue has been written.
                    row = row + 1
                End If
            End While
            ' The reader is closed before the next order sheet runs its own query on con.
            reader.Close()
        Next

        ' Show the Excel Worksheet on the screen
        MyExcelApp.Visible = True

        ' Excel is made visible before saving, so the user sees the report whether or not the save
        ' works. The file name uses day, month, hour and minute without leading zeros, so two
        ' saves in the same minute target the same file.
        Try

            MyWorkbook.SaveAs(Application.StartupPath + "\Common Files\XL_Report\ loom_visit_report-_" & Format(Date.Now, "d_M_yyyy H_m"))
            ' The COM objects are released on both the success and the failure path, so the Excel
            ' references are dropped even if SaveAs throws.
            releaseObject(MyExcelApp)
            releaseObject(MyWorkbook)
            releaseObject(MyWorksheet)
        Catch ex As Exception
            releaseObject(MyExcelApp)
            releaseObject(MyWorkbook)
            releaseObject(MyWorksheet)

        End Try
    End Function
    ''' <summary>
    ''' Builds the detailed visit report from the Loom_Visit_Reportdet template. There is no
    ''' contractor lookup, and visits are laid out across the row instead of in fixed columns.
    ''' Header rows 3 and 4 carry the date range, the print date and the contractor text typed in
    ''' cmbid. Issue rows are chosen by the buyer combo, order sheet or id, filtered by the date
    ''' checks and, when CheckBox1 is ticked, by the received check, then written from row 6.
    ''' </summary>
    Function printdet()
        Dim MyExcelApp As New Microsoft.Office.Interop.Excel.Application
        Dim MyWorkbook As Microsoft.Office.Interop.Excel.Workbook = MyExcelApp.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\Loom_Visit_Reportdet.xls.")
        Dim MyWorksheet As Microsoft.Office.Interop.Excel.Worksheet = MyWorkbook.Worksheets("sheet1")
        ' write to the worksheet , all you need to specify is the cell (row, column)


        MyWorksheet.Cells(1, 1) = CompanyNam
        MyWorksheet.Cells(2, 1) = CompanyAddress1
        ' The print date uses "dd MM yyyy", so day and month keep their leading zeros here, unlike
        ' in the file name.
        MyWorksheet.Cells(3, 1) = "Progress of Carpet Visit Report Date From " + datfrom.Text + " To " + datto.Text + " Print Date   " + Format(Date.Now, "dd MM yyyy")
        MyWorksheet.Cells(4, 1) = "Contracter Name " + cmbid.Text
        Dim row As Integer = 6
        Dim cmd, cmd1 As New MySqlCommand
        Dim reader, reader1 As MySqlDataReader
        Dim sql, a, b As String
        Dim qty As String
        Dim flag As Boolean = False

        ' When the buyer combo has text, it alone decides the query and is matched against
        ' issueorder's endbale column; CheckBox3, which leads here, relabels Label3 to "Folio No".
        ' Otherwise order sheet and id filter alone or together, and with both empty every issue
        ' row is read in slip order.
        If cmbbyrcod.Text <> "" Then
            sql = "select * from issueorder where endbale=@endbale"
        ElseIf osno.Text <> "" And cmbid.Text = "" Then
            sql = "select * from issueorder where osno=@osno order by slipno"
        ElseIf osno.Text = "" And cmbid.Text <> "" Then
            sql = "select * from issueorder where id=@id order by slipno"
        ElseIf osno.Text <> "" And cmbid.Text <> "" Then
            sql = "select * from issueorder where id=@id and osno=@osno order by slipno"
        Else
            sql = "select * from issueorder order by slipno asc"
        End If

        cmd = New MySqlCommand(sql, con)
        ' All three parameters are added whatever query was chosen, so each branch finds the ones
        ' it names.
        cmd.Parameters.AddWithValue("@endbale", cmbbyrcod.Text)
        cmd.Parameters.AddWithValue("@osno", osno.Text)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        reader = cmd.ExecuteReader
        While reader.Read
            If CheckGreaterMonth(datfrom.Text, reader.GetValue(2)) And CheckGreaterMonth(reader.GetValue(2), datto.Text) Then
                If CheckBox1.Checked = True Then
                    Try
                        flag = False
                        con1.Open()
                        sql = "select * from recieved where id=@id and osno=@osno and tno=@tno"
                        cmd1 = New MySqlCommand(sql, con1)
                        cmd1.Parameters.AddWithValue("@id", reader.GetString(0))
                        cmd1.Parameters.AddWithValue("@osno", reader.GetString(1))
                        cmd1.Parameters.AddWithValue("@tno", reader.GetString(4))
                        reader1 = cmd1.ExecuteReader
                        Do While reader1.Read
                            Try
                                a = reader1.GetString(3)

                                For i = 1 To a.Length
                                    If Mid(a, i, 1) = "-" Then
                                        a = Mid(a, i + 1)
                                        a = Trim(a)
                                        Exit For
                                    End If
                                Next
                            Catch ex As Exception

                            End Try
                            If a = reader.GetString(8) Then
                                flag = True
                                Exit Do
                            End If
                        Loop
                        reader1.Close()
                        con1.Close()
                    Catch ex As Exception
                        reader1.Close()
                        con1.Close()
                    End Try
                    If flag = True Then
                        Continue While
                    End If

                End If

                ' Columns sit two places to the left of print's layout: slip, date and issue
                ' column 9 in columns 1 to 3, detail columns 4 to 6, the area total in 7, order
                ' sheet in 8 and issue column 8 in 9.
                MyWorksheet.Cells(row, 1) = reader.GetString(5)
                MyWorksheet.Cells(row, 2) = reader.GetString(2)
                MyWorksheet.Cells(row, 3) = reader.GetString(9)
                If RadioButton6.Checked = True Then
                    Try
                        con1.Open()
                        sql = "select * from sheetdetails where osno=@osno and tno=@tno"
                        cmd1 = New MySqlCommand(sql, con1)
                        cmd1.Parameters.AddWithValue("@osno", reader.GetString(1))
                        cmd1.Parameters.AddWithValue("@tno", reader.GetString(4))
                        reader1 = cmd1.ExecuteReader
                        While reader1.Read
                            MyWorksheet.Cells(row, 4) = " " + reader1.GetString(14)
                            MyWorksheet.Cells(row, 5) = " " + reader1.GetString(2)
                            MyWorksheet.Cells(row, 6) = reader1.GetString(1)
                        End While
                        reader1.Close()
                        con1.Close()
                    Catch ex As Exception
                        reader1.Close()
                        con1.Close()
                    End Try
                ElseIf RadioButton3.Checked = True Then
                    Try
                        con1.Open()
                        sql = "select * from isudetails where osno=@osno and wf=@wf"
                        cmd1 = New MySqlCommand(sql, con1)
                        cmd1.Parameters.AddWithValue("@osno", reader.GetString(1))
                        cmd1.Parameters.AddWithValue("@wf", reader.GetString(4))
                        reader1 = cmd1.ExecuteReader
                        While reader1.Read
                            MyWorksheet.Cells(row, 4) = " " + reader1.GetString(3)
                            MyWorksheet.Cells(row, 5) = " " + reader1.GetString(4)
                        End While
                        reader1.Close()
                        con1.Close()
                    Catch ex As Exception
                        reader1.Close()
                        con1.Close()
                    End Try

                    ' Under RadioButton3, isudetails fills only columns 4 and 5, and column 6
                    ' takes issue column 10, the same value passed to calculateArea.
                    MyWorksheet.Cells(row, 6) = reader.GetString(10)
                End If
                qty = reader.GetString(6)
                qty = Trim(qty)
                If qty = "M" Then
                    qty = "Meter"
                ElseIf qty = "F" Then
                    qty = "Feet"
                ElseIf qty = "Y" Then
                    qty = "Yard"
                ElseIf qty = "P" Then
                    qty = "Peice"
                ElseIf qty = "I" Then
                    qty = "Inch"
                End If
                calculateArea(reader.GetString(10), qty)
                ' The total area is issue column 3 times cAREA, formatted to two decimals. For
                ' example, cAREA "1.333" with column 3 "3" gives 3.999, written as "4.00".
                MyWorksheet.Cells(row, 7) = Format(Convert.ToDouble(cAREA) * reader.GetString(3), "0.00")
                MyWorksheet.Cells(row, 8) = reader.GetString(1)
                MyWorksheet.Cells(row, 9) = reader.GetString(8)
                ' Visits are always read here, whatever the state of CheckBox2.
                Try
                    con1.Open()
                    flag = False
                    ' y is the next free column for a visit. Each loomvisit row takes two cells,
                    ' filled from its columns 4 and 5, so the first visit fills columns 10 and 11,
                    ' the second 12 and 13, and so on with no limit.
                    Dim y As Integer = 10
                    sql = "select * from loomvisit where osno=@osno and id=@id and slipno=@slipno and cno=@cno"
                    cmd1 = New MySqlCommand(sql, con1)
                    cmd1.Parameters.AddWithValue("@osno", reader.GetString(1))
                    cmd1.Parameters.AddWithValue("@id", reader.GetString(0))
                    cmd1.Parameters.AddWithValue("@slipno", reader.GetString(5))
                    cmd1.Parameters.AddWithValue("@cno", reader.GetString(8))
                    reader1 = cmd1.ExecuteReader
                    While reader1.Read
                        MyWorksheet.Cells(row, y) = reader1.GetString(4)
                        y = y + 1
                        MyWorksheet.Cells(row, y) = reader1.GetString(5)
                        y = y + 1

                    End While

                    flag = False
                    reader1.Close()
                    con1.Close()
                Catch ex As Exception
                    reader1.Close()
                    con1.Close()
                End Try

                ' Only kept issues advance row; received or out-of-range issues leave no gap.
                row = row + 1
            End If
        End While
        reader.Close()
        ' Show the Excel Worksheet on the screen
        MyExcelApp.Visible = True
        Try

            ' Saved under a loom_visit_reportdet name, so it does not collide with the files from
            ' the other two builders.
            MyWorkbook.SaveAs(Application.StartupPath + "\Common Files\XL_Report\ loom_visit_reportdet-_" & Format(Date.Now, "d_M_yyyy H_m"))
            releaseObject(MyExcelApp)
            releaseObject(MyWorkbook)
            releaseObject(MyWorksheet)
        Catch ex As Exception
            releaseObject(MyExcelApp)
            releaseObject(MyWorkbook)
            releaseObject(MyWorksheet)

        End Try
    End Function
    ''' <summary>
    ''' Builds the general loom report, filtered by order sheet and id, with the same column layout
    ''' as byrcodprint. For each issue row, work runs in this order: date checks, the optional
    ''' received check, contractor lookup, issue fields, the detail lookup chosen by RadioButton6 or
    ''' RadioButton3, the unit and area total, and, with CheckBox2, the loomvisit entries within the
    ''' date range.
    ''' </summary>
    Function print()
        Dim MyExcelApp As New Microsoft.Office.Interop.Excel.Application
        Dim MyWorkbook As Microsoft.Office.Interop.Excel.Workbook
        If CheckBox2.Checked = True Then
            MyWorkbook = MyExcelApp.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\Loom_Visit_Report.xls.")
        Else
            MyWorkbook = MyExcelApp.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\Loom_Report.xls.")
        End If
        Dim MyWorksheet As Microsoft.Office.Interop.Excel.Worksheet = MyWorkbook.Worksheets("sheet1")
        ' write to the worksheet , all you need to specify is the cell (row, column)


        MyWorksheet.Cells(1, 1) = CompanyNam
        MyWorksheet.Cells(2, 1) = CompanyAddress1
        ' Row 3 gets only the print date; unlike printdet, no date range is written to the header.
        MyWorksheet.Cells(3, 1) = "Loom Visit Report Print Date   " + Format(Date.Now, "dd MM yyyy")
        Dim row As Integer = 6
        Dim cmd, cmd1 As New MySqlCommand
        Dim reader, reader1 As MySqlDataReader
        Dim sql, a, b As String
        Dim qty As String
        Dim flag As Boolean = False
        ' The buyer combo has no effect here, since Button12 sends a filled buyer code to this
        ' method only when osno also has text. With both boxes empty, every issue row is read and
        ' only the date checks narrow it down.
        If osno.Text <> "" And cmbid.Text = "" Then
            sql = "select * from issueorder where osno=@osno order by slipno"
        ElseIf osno.Text = "" And cmbid.Text <> "" Then
            sql = "select * from issueorder where id=@id order by slipno"
        ElseIf osno.Text <> "" And cmbid.Text <> "" Then
            sql = "select * from issueorder where id=@id and osno=@osno order by slipno"
        Else
            sql = "select * from issueorder order by slipno asc"
        End If

        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@osno", osno.Text)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        reader = cmd.ExecuteReader
        While reader.Read
            ' Same date-range rule as the other builders: both checks must return True for the
            ' issue to be written.
            If CheckGreaterMonth(datfrom.Text, reader.GetValue(2)) And CheckGreaterMonth(reader.GetValue(2), datto.Text) Then
                If CheckBox1.Checked = True Then
                    Try
                        flag = False
                        con1.Open()
                        sql = "select * from recieved where id=@id and osno=@osno and tno=@tno"
                        cmd1 = New MySqlCommand(sql, con1)
                        cmd1.Parameters.AddWithValue("@id", reader.GetString(0))
                        cmd1.Parameters.AddWithValue("@osno", reader.GetString(1))
                        cmd1.Parameters.AddWithValue("@tno", reader.GetString(4))
                        reader1 = cmd1.ExecuteReader
                        Do While reader1.Read
                            Try
                                a = reader1.GetString(3)

                                For i = 1 To a.Length
                                    If Mid(a, i, 1) = "-" Then
                                        a = Mid(a, i + 1)
                                        a = Trim(a)
                                        Exit For
                                    End If
                                Next
                            Catch ex As Exception

                            End Try
                            If a = reader.GetString(8) Then
                                flag = True
                                Exit Do
                            End If
                        Loop
                        reader1.Close()
                        con1.Close()
                    Catch ex As Exception
                        reader1.Close()
                        con1.Close()
                    End Try
                    If flag = True Then
                        Continue While
                    End If

                End If
                ' The contractor lookup uses its own Try, so a failure there leaves columns 1 and
                ' 2 empty but still writes the rest of the row.
                Try
                    con1.Open()
                    sql = "select * from contractor where cid=@cid"
                    cmd1 = New MySqlCommand(sql, con1)
                    cmd1.Parameters.AddWithValue("@cid", reader.GetString(0))
                    reader1 = cmd1.ExecuteReader
                    While reader1.Read
                        MyWorksheet.Cells(row, 1) = reader1.GetString(1)
                        MyWorksheet.Cells(row, 2) = reader1.GetString(2)
                    End While
                    reader1.Close()
                    con1.Close()
                Catch ex As Exception
                    reader1.Close()
                    con1.Close()
                End Try

                ' Issue column 5 is the slip value that is also passed as slipno to loomvisit
                ' below.
                MyWorksheet.Cells(row, 3) = reader.GetString(5)
                MyWorksheet.Cells(row, 4) = reader.GetString(2)
                MyWorksheet.Cells(row, 5) = reader.GetString(9)
                If RadioButton6.Checked = True Then
                    Try
                        con1.Open()
                        sql = "select * from sheetdetails where osno=@osno and tno=@tno"
                        cmd1 = New MySqlCommand(sql, con1)
                        cmd1.Parameters.AddWithValue("@osno", reader.GetString(1))
                        cmd1.Parameters.AddWithValue("@tno", reader.GetString(4))
                        reader1 = cmd1.ExecuteReader
                        While reader1.Read
                            MyWorksheet.Cells(row, 6) = " " + reader1.GetString(14)
                            MyWorksheet.Cells(row, 7) = " " + reader1.GetString(2)
                            MyWorksheet.Cells(row, 8) = reader1.GetString(4)
                            MyWorksheet.Cells(row, 9) = reader1.GetString(1)
                        End While
                        reader1.Close()
                        con1.Close()
                    Catch ex As Exception
                        reader1.Close()
                        con1.Close()
                    End Try
                ElseIf RadioButton3.Checked = True Then
                    Try
                        con1.Open()
                        sql = "select * from isudetails where osno=@osno and wf=@wf"
                        cmd1 = New MySqlCommand(sql, con1)
                        cmd1.Parameters.AddWithValue("@osno", reader.GetString(1))
                        cmd1.Parameters.AddWithValue("@wf", reader.GetString(4))
                        reader1 = cmd1.ExecuteReader
                        While reader1.Read
                            MyWorksheet.Cells(row, 6) = " " + reader1.GetString(3)
                            MyWorksheet.Cells(row, 7) = " " + reader1.GetString(4)
                            MyWorksheet.Cells(row, 8) = reader1.GetString(5)
                        End While
                        reader1.Close()
                        con1.Close()
                    Catch ex As Exception
                        reader1.Close()
                        con1.Close()
                    End Try

                    MyWorksheet.Cells(row, 9) = reader.GetString(10)
                End If
                MyWorksheet.Cells(row, 10) = reader.GetString(3)
                qty = reader.GetString(6)
                qty = Trim(qty)
                If qty = "M" Then
                    qty = "Meter"
                ElseIf qty = "F" Then
                    qty = "Feet"
                ElseIf qty = "Y" Then
                    qty = "Yard"
                ElseIf qty = "P" Then
                    qty = "Peice"
                ElseIf qty = "I" Then
                    qty = "Inch"
                End If
                calculateArea(reader.GetString(10), qty)
                ' Unlike byrcodprint, the total is formatted to two decimals, so column 11 gets
                ' text such as "10.00".
                MyWorksheet.Cells(row, 11) = Format(Convert.ToDouble(cAREA) * reader.GetString(3), "0.00")
                MyWorksheet.Cells(row, 12) = reader.GetString(1)
                MyWorksheet.Cells(row, 13) = reader.GetString(8)
                If CheckBox2.Checked = True Then
                    Try
                        con1.Open()
                        flag = False
                        Dim y As Integer = 14
                        sql = "select * from loomvisit where osno=@osno and id=@id and slipno=@slipno and cno=@cno"
                        cmd1 = New MySqlCommand(sql, con1)
                        cmd1.Parameters.AddWithValue("@osno", reader.GetString(1))
                        cmd1.Parameters.AddWithValue("@id", reader.GetString(0))
                        cmd1.Parameters.AddWithValue("@slipno", reader.GetString(5))
                        cmd1.Parameters.AddWithValue("@cno", reader.GetString(8))
                        reader1 = cmd1.ExecuteReader
                        While reader1.Read
                            ' Here each visit is also kept only when its column 5 passes the same
                            ' two CheckGreaterMonth calls. The last visit in range stays in
                            ' columns 14 to 17; with none in range, those cells stay empty.
                            If CheckGreaterMonth(datfrom.Text, reader1.GetValue(5)) And CheckGreaterMonth(reader1.GetValue(5), datto.Text) Then

                                MyWorksheet.Cells(row, 14) = reader1.GetString(4)
                                MyWorksheet.Cells(row, 15) = reader1.GetString(5)

                                MyWorksheet.Cells(row, 16) = reader1.GetString(7)
                                MyWorksheet.Cells(row, 17) = reader1.GetString(6)
                                flag = True
                            End If
                        End While
                        flag = False

                        reader1.Close()
                        con1.Close()
                    Catch ex As Exception
                        reader1.Close()
                        con1.Close()
                    End Try

                End If
                row = row + 1
            End If
        End While
        reader.Close()
        ' Show the Excel Worksheet on the screen
        MyExcelApp.Visible = True
        Try

            ' Uses the same loom_visit_report name pattern as byrcodprint, so both builders target
            ' the same file when run in the same minute.
            MyWorkbook.SaveAs(Application.StartupPath + "\Common Files\XL_Report\ loom_visit_report-_" & Format(Date.Now, "d_M_yyyy H_m"))
            releaseObject(MyExcelApp)
            releaseObject(MyWorkbook)
            releaseObject(MyWorksheet)
        Catch ex As Exception
            releaseObject(MyExcelApp)
            releaseObject(MyWorkbook)
            releaseObject(MyWorksheet)

        End Try
    End Function
    ''' <summary>
    ''' Releases one COM reference held for an Excel object and then forces a garbage collection.
    ''' Any exception from ReleaseComObject, such as for an object that is not a COM object, is
    ''' swallowed, and GC.Collect runs in Finally either way.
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
    ''' On load, the order sheet and id lists are filled first, then the buyer codes.
    ''' </summary>
    Private Sub Loom_Report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_id()
        Loadbyr()
    End Sub
    ''' <summary>
    ''' Replaces the order sheet list with the distinct osno values for the buyer code in cmbbyrcod,
    ''' sorted. An unknown or empty code leaves the list empty. No value is assigned, so it returns
    ''' the default False.
    ''' </summary>
    Function Loadbyrord() As Boolean
        Dim cmd1 As MySqlCommand
        Dim sql1 As String
        Dim reader As MySqlDataReader
        osno.Items.Clear()
        sql1 = "select distinct(osno) from ordersheet where buyercode= @buyercode order by osno "
        cmd1 = New MySqlCommand(sql1, con)
        cmd1.Parameters.AddWithValue("@buyercode", cmbbyrcod.Text)
        reader = cmd1.ExecuteReader
        While reader.Read
            osno.Items.Add(reader.GetValue(0))
            osno.AutoCompleteCustomSource.Add(reader.GetValue(0))
        End While
        reader.Close()
    End Function
    ''' <summary>
    ''' Fills the order sheet and id combos from issueorder. Each query sits in its own Try, so a
    ''' failing first query still lets the id list load. Errors are swallowed, leaving that list
    ''' partly filled or empty.
    ''' </summary>
    Function load_id()
        Dim cmd As New MySqlCommand
        Dim reader As MySqlDataReader
        Dim sql As String
        cmbid.Items.Clear()
        osno.Items.Clear()
        Try
            ' Order sheets here come from issueorder, while Loadbyrord later takes them from
            ' ordersheet for a single buyer.
            sql = "select distinct(osno) from issueorder order by id"
            cmd = New MySqlCommand(sql, con)
            reader = cmd.ExecuteReader
            While reader.Read
                osno.Items.Add(reader.GetString(0))
                osno.AutoCompleteCustomSource.Add(reader.GetString(0))
            End While
            reader.Close()
        Catch ex As Exception

        End Try
        Try
            sql = "select distinct(id) from issueorder order by id"
            cmd = New MySqlCommand(sql, con)
            reader = cmd.ExecuteReader
            While reader.Read
                cmbid.Items.Add(reader.GetString(0))
                cmbid.AutoCompleteCustomSource.Add(reader.GetString(0))
            End While
            reader.Close()
        Catch ex As Exception

        End Try


    End Function
    ''' <summary>
    ''' Picking a buyer narrows the order sheet list to that buyer's orders.
    ''' </summary>
    Private Sub cmbbyrcod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbyrcod.SelectedIndexChanged
        Loadbyrord()
    End Sub

    ''' <summary>
    ''' The detailed visit mode and the visit columns mode exclude each other: ticking either one
    ''' clears the other, though both may be clear at once. In this mode the buyer combo is labelled
    ''' as the folio number, matching printdet's endbale filter.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            Label3.Text = "Folio No"
            CheckBox2.Checked = False
        Else
            Label3.Text = "Byr.Code"
        End If
    End Sub

    ''' <summary>
    ''' Keeps the exclusion from this side, so CheckBox2 and CheckBox3 are never both ticked when
    ''' Button12 runs.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            CheckBox3.Checked = False
        End If
    End Sub
End Class
