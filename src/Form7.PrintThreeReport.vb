' Builds an order-balance Excel report from MySQL tables by filling the .xls template, one
' worksheet row per carpet number. odrno_data_PrintIII reports the single order typed in txtodrno.
' printIII_byrcode first collects order numbers for the buyer code in byercode, then runs the same
' per-carpet logic for each of them. For every carpet the status column starts as "---" and is
' overwritten in turn by "ON LOOM", "READY" and "PACKED" as matching rows turn up in issueorder,
' recieved and packingdetail. Both methods need TORVAVIK.components.con to be open already and
' con1 and con2 to be closed, because they open and close those two for each carpet while a reader
' stays open on con.
Imports MySql.Data.MySqlClient
Imports System.Data
Imports System.Data.DataTable
Imports System.Drawing.Printing
Imports System.Collections.Generic
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

#Region "ordbal excel"
    ''' <summary>
    ''' Writes the report for one order and leaves the Excel window visible; the function sets no
    ''' return value, so its only result is the filled workbook saved under XL_report.
    ''' </summary>
    Public Function odrno_data_PrintIII()
        'ordbal excel detail
        Dim cmd, cmd1, cmd2 As MySqlCommand
        ' Bounds of the carpet-number run taken from each sheetdetails row; the string columns are
        ' converted implicitly to Integer, so they must hold whole numbers.
        Dim fromcrp, toccrp As Integer
        Dim ispacked As Boolean


        ' rowindex is the next worksheet row to fill; colindex is incremented once per carpet but
        ' never used to address a cell.
        Dim rowindex, colindex As Integer
        Dim osno As String = ""
        Dim str, str1, str2 As String

        Dim reader, reader1, reader2 As MySqlDataReader
        Dim crp As Integer
        Dim xlexcel As Excel.Application = New Excel.ApplicationClass()

        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet As Excel.Worksheet

        ' The template path is relative to the executable folder, and the template must contain a
        ' sheet named "sheet1" for the next line to succeed.
        xlWorkBook = xlexcel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\ordbal_report.xls")
        xlWorkSheet = xlWorkBook.Worksheets("sheet1")
        xlWorkSheet.Cells(1, 1) = TORVAVIK.components.CompanyNam
        xlWorkSheet.Cells(2, 1) = TORVAVIK.components.CompanyAddress1
        ' Rows 1 to 3 hold the heading, so data rows begin at row 5.
        rowindex = 5
        colindex = 1

        xlWorkSheet.Cells(3, 1) = "Balance Special Order after dispatching UPDATE AS ON   " & Format(Date.Today, "dd.MM.yyyy")

        cmd = New MySqlCommand
        cmd1 = New MySqlCommand
        cmd2 = New MySqlCommand
        ispacked = False
        osno = ""
        ' Each sheetdetails row of the order describes a run of carpet numbers, and every number
        ' in the run becomes its own worksheet row.
        str = "select * from  sheetdetails where osno=@osno"
        cmd = New MySqlCommand(str, TORVAVIK.components.con)
        cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
        ' This reader stays open on con for the whole loop, which is why the nested queries go
        ' through con1 and con2: a MySqlConnection carries only one open reader at a time.
        reader = cmd.ExecuteReader
        Try

        Do While reader.Read
            fromcrp = reader.GetString(9)
            toccrp = reader.GetString(10)
            ' Example: a row with 101 in column 9 and 103 in column 10 yields carpets 101, 102 and
            ' 103 at worksheet rows 5, 6 and 7; if the start exceeds the end, no row is written
            ' for that sheetdetails row.
            For crp = fromcrp To toccrp

                ispacked = False
                ' con1 is opened afresh for each carpet and closed again on both branches of the
                ' ispacked test below, which it must be before the next iteration's Open.
                TORVAVIK.components.con1.Open()
                str1 = "select * from  ordersheet where osno=@osno"
                cmd1 = New MySqlCommand(str1, TORVAVIK.components.con1)
                cmd1.Parameters.AddWithValue("@osno", txtodrno.Text)
                reader1 = cmd1.ExecuteReader
                Do While reader1.Read

                Loop
                ' Columns 1 to 4 take the carpet number, an ordersheet value, the order number and
                ' a sheetdetails value.
                xlWorkSheet.Cells(rowindex, 1) = crp
                xlWorkSheet.Cells(rowindex, 2) = reader1.GetString(1)
                xlWorkSheet.Cells(rowindex, 3) = txtodrno.Text
                xlWorkSheet.Cells(rowindex, 4) = reader.GetString(3)

                ' Defaults for a carpet with no issue record: status "---", columns 12, 14 and 15
                ' at 0 and column 16 at 1; the checks below overwrite them.
                xlWorkSheet.Cells(rowindex, 11) = "---"
                xlWorkSheet.Cells(rowindex, 12) = 0
                xlWorkSheet.Cells(rowindex, 13) = "-----"
                xlWorkSheet.Cells(rowindex, 14) = 0
                xlWorkSheet.Cells(rowindex, 15) = 0
                xlWorkSheet.Cells(rowindex, 16) = 1

                Dim airno As String = ""
                ' Only the first airno returned for this order and for the tno in sheetdetails
                ' column 8 is kept; with no match the cell is left empty.
                TORVAVIK.components.con2.Open()
                str2 = "select distinct(airno) from  orderoptions where osno=@osno and tno=@tno"
                cmd2 = New MySqlCommand(str2, TORVAVIK.components.con2)
                cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                cmd2.Parameters.AddWithValue("@tno", reader.GetString(8))
                reader2 = cmd2.ExecuteReader
                Do While reader2.Read
                    airno = reader2.GetString(0)
                    Exit Do
                Loop
                reader2.Close()
                xlWorkSheet.Cells(rowindex, 5) = airno

                xlWorkSheet.Cells(rowindex, 6) = " " & reader.GetString(2)
                xlWorkSheet.Cells(rowindex, 7) = reader.GetString(4)

                xlWorkSheet.Cells(rowindex, 8) = reader.GetString(1)
                ' Column 9 gets a constant 1 on every carpet row.
                xlWorkSheet.Cells(rowindex, 9) = 1
                xlWorkSheet.Cells(rowindex, 10) = reader1.GetString(9)
                'DESPACING DATA GATHERING
                Dim slipno As String = ""
                ' A carpet counts as issued when issueorder has a row whose startbale equals the
                ' carpet number as text; only the first such row is looked at.
                str2 = "select distinct(osno),dat,slipno,id from  issueorder where osno=@osno  and startbale=@startbale"
                cmd2 = New MySqlCommand(str2, TORVAVIK.components.con2)
                cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                cmd2.Parameters.AddWithValue("@startbale", CStr(crp))
                reader2 = cmd2.ExecuteReader
                Do While reader2.Read
                    ispacked = True
                    Exit Do
                Loop
                ' On a match the status becomes "ON LOOM", column 12 becomes 1 and column 13 takes
                ' the id from that issueorder row.
                If ispacked Then
                    slipno = reader2.GetString(2)
                    xlWorkSheet.Cells(rowindex, 11) = "ON LOOM"
                    xlWorkSheet.Cells(rowindex, 12) = 1
                    xlWorkSheet.Cells(rowindex, 13) = reader2.GetString(3)

                    ' Both inner readers and connections are closed here so that con1 and con2 can
                    ' be reopened by the bale-range and packing queries that follow.
                    reader2.Close()
                    TORVAVIK.components.con2.Close()

                    reader1.Close()
                    TORVAVIK.components.con1.Close()
                    ' ispacked is reused for the received check, so it is reset before that query.
                    ispacked = False
                    Dim sbaleno As Integer = 0
                    Dim ebaleno As Integer = 0
                    ' startbale and endbale of the issue record give the bale range; if this query
                    ' throws, both stay 0 and the received check is skipped.
                    Try
                        TORVAVIK.components.con2.Open()
                        str2 = "select distinct(startbale),endbale from  issueorder where osno=@osno  and startbale=@startbale"
                        cmd2 = New MySqlCommand(str2, TORVAVIK.components.con2)
                        cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                        cmd2.Parameters.AddWithValue("@startbale", CStr(crp))
                        reader2 = cmd2.ExecuteReader
                        Do While reader2.Read
                            sbaleno = reader2.GetString(0)
                            ebaleno = reader2.GetString(1)
                            Exit Do
                        Loop
                        reader2.Close()
                        TORVAVIK.components.con2.Close()
                    Catch ex As Exception
                        reader2.Close()
                        TORVAVIK.components.con2.Close()
                    End Try
                    ' Both ends must be non-zero; with the range 101 to 105, the key used against
                    ' recieved and packingdetail is the text "101-105".
                    If sbaleno <> 0 And ebaleno <> 0 Then

                        'PACKING DATA GATHERING
                        TORVAVIK.components.con2.Open()
                        str2 = "select distinct(recdate) from  recieved where osno=@osno and baleno=@baleno"
                        cmd2 = New MySqlCommand(str2, TORVAVIK.components.con2)
                        cmd2.Parameters.AddWithValue("@osno", txtodrno.Text)
                        cmd2.Parameters.AddWithValue("@baleno", sbaleno & "-" & ebaleno)
                        reader2 = cmd2.ExecuteReader
                        Do While reader2.Read
                            ispacked = True
                            Exit Do
                        Loop
                        ' A received row for that range raises the status to "READY" and sets
                        ' column 14 to 1.
                        If ispacked Then
                            xlWorkSheet.Cells(rowindex, 11) = "READY"
                            xlWorkSheet.Cells(rowindex, 14) = 1

                        End If
                        reader2.Close()
                        TORVAVIK.components.con2.Close()

                    End If

                    ' The packing check runs whether or not the received check ran; with no bale
                    ' range the key is "0-0". A packingdetail match sets the status to "PACKED",
                    ' column 15 to 1 and column 16 to 0, overriding "READY" or "ON LOOM". Errors
                    ' here are caught and only close reader1 and con1.
                    Try
                        TORVAVIK.components.con1.Open()
                        str1 = "select distinct(PackingListNo) from  packingdetail where OrderNo=@osno and CarpetNo=@carpetno"
                        cmd1 = New MySqlCommand(str1, TORVAVIK.components.con1)
                        cmd1.Parameters.AddWithValue("@osno", txtodrno.Text)
                        cmd1.Parameters.AddWithValue("@carpetno", sbaleno & "-" & ebaleno)
                        reader1 = cmd1.ExecuteReader
                        Do While reader1.Read
                            xlWorkSheet.Cells(rowindex, 11) = "PACKED"
                            xlWorkSheet.Cells(rowindex, 15) = 1
                            xlWorkSheet.Cells(rowindex, 16) = 0

                            Exit Do
                        Loop
                        reader1.Close()
                        TORVAVIK.components.con1.Close()
                    Catch ex As Exception
                        reader1.Close()
                        TORVAVIK.components.con1.Close()
                    End Try

                Else
                    ' With no issue record the defaults written above remain, and both inner
                    ' readers and connections are closed before the next carpet.
                    reader2.Close()
                    TORVAVIK.components.con2.Close()
                    reader1.Close()
                    TORVAVIK.components.con1.Close()
                End If

                ' rowindex advances after every carpet, which keeps one row per carpet number in
                ' range order.
                colindex = colindex + 1
                rowindex = rowindex + 1
                slipno = ""
                ispacked = False
            Next
        Loop
        Finally
            ' Runs even when a query throws: it closes the outer reader and both inner
            ' connections, but leaves con open for the caller.
            reader.Close()
            TORVAVIK.components.con1.Close()
            TORVAVIK.components.con2.Close()
        End Try

        ' The workbook is shown before saving, so the user sees it even if the save fails.
        xlexcel.Application.Visible = True

        ' Any exception from SaveAs is swallowed, and the releaseObject calls after it are then
        ' skipped.
        Try

            ' The name uses a 24-hour hour with no zero padding.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Print_ordbal" & Format(DateTime.Now, "d_M_yyyy_H_m_s"), , , , , , Excel.XlSaveAsAccessMode.xlNoChange)

            ' Called on the application, the workbook and the worksheet, in that order.
            releaseObject(xlexcel)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Builds the same report for every order of the buyer code in byercode, appending the orders
    ''' one after another in a single worksheet.
    ''' </summary>
    Public Function printIII_byrcode()
        'ordbal excel detail
        Dim cmd, cmd1, cmd2 As MySqlCommand
        Dim fromcrp, toccrp As Integer
        Dim ispacked As Boolean
        Dim rowindex, colindex As Integer
        Dim osno As String = ""
        Dim str, str1, str2 As String
        Dim i As Integer
        ' Holds the distinct order numbers found for the buyer. It is filled and its reader closed
        ' before any sheetdetails query runs, since both use con.
        Dim ordno As New List(Of String)
        Dim reader, reader1, reader2 As MySqlDataReader
        Dim crp As Integer
        Dim xlexcel As Excel.Application = New Excel.ApplicationClass()

        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet As Excel.Worksheet

        xlWorkBook = xlexcel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\ordbal_report.xls")
        xlWorkSheet = xlWorkBook.Worksheets("sheet1")
        xlWorkSheet.Cells(1, 1) = TORVAVIK.components.CompanyNam
        xlWorkSheet.Cells(2, 1) = TORVAVIK.components.CompanyAddress1
        rowindex = 5
        colindex = 1

        xlWorkSheet.Cells(3, 1) = "Balance Special Order after dispatching UPDATE AS ON   " & Format(Date.Today, "dd.MM.yyyy")

        cmd = New MySqlCommand
        cmd1 = New MySqlCommand
        cmd2 = New MySqlCommand
        ispacked = False
        osno = ""
        ' With both a buyer code and an order number, only that order is reported, and only if it
        ' belongs to that buyer; with a buyer code alone, every order of the buyer is reported.
        If byercode.Text <> "" And txtodrno.Text <> "" Then
            str = "select distinct(osno) from  ordersheet where buyercode=@buyercode and osno=@osno"
        Else
            str = "select distinct(osno) from  ordersheet where buyercode=@buyercode"
        End If

        cmd = New MySqlCommand(str, TORVAVIK.components.con)
        cmd.Parameters.AddWithValue("@buyercode", byercode.Text)
        ' @osno is added for both query forms; the buyer-only query simply does not reference it.
        cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
        reader = cmd.ExecuteReader
        Do While reader.Read
            ordno.Add(reader.GetString(0))
        Loop
        reader.Close()
        ' With no matching orders this loop does not run, and the template is still shown and
        ' saved with only its heading filled.
        For i = 0 To ordno.Count - 1
            str = "select * from  sheetdetails where osno=@osno"
            cmd = New MySqlCommand(str, TORVAVIK.components.con)
            cmd.Parameters.AddWithValue("@osno", ordno(i))
            ' A new reader is opened on con for each order and closed in the Finally below before
            ' the next order's ExecuteReader.
            reader = cmd.ExecuteReader
            Try

            Do While reader.Read
                fromcrp = reader.GetString(9)
                toccrp = reader.GetString(10)
                ' The per-carpet logic matches odrno_data_PrintIII, with ordno(i) in place of the
                ' typed order number.
                For crp = fromcrp To toccrp

                    ispacked = False
                    TORVAVIK.components.con1.Open()
                    str1 = "select * from  ordersheet where osno=@osno"
                    cmd1 = New MySqlCommand(str1, TORVAVIK.components.con1)
                    cmd1.Parameters.AddWithValue("@osno", ordno(i))
                    reader1 = cmd1.ExecuteReader
                    Do While reader1.Read

                    Loop
                    xlWorkSheet.Cells(rowindex, 1) = crp
                    xlWorkSheet.Cells(rowindex, 2) = reader1.GetString(1)
                    ' Column 3 takes the order number of the current pass, so rows from different
                    ' orders can be told apart.
                    xlWorkSheet.Cells(rowindex, 3) = ordno(i)
                    xlWorkSheet.Cells(rowindex, 4) = reader.GetString(3)

                    xlWorkSheet.Cells(rowindex, 11) = "---"
                    xlWorkSheet.Cells(rowindex, 12) = 0
                    xlWorkSheet.Cells(rowindex, 13) = "-----"
                    xlWorkSheet.Cells(rowindex, 14) = 0
                    xlWorkSheet.Cells(rowindex, 15) = 0
                    xlWorkSheet.Cells(rowindex, 16) = 1

                    Dim airno As String = ""
                    TORVAVIK.components.con2.Open()
                    str2 = "select distinct(airno) from  orderoptions where osno=@osno and tno=@tno"
                    cmd2 = New MySqlCommand(str2, TORVAVIK.components.con2)
                    cmd2.Parameters.AddWithValue("@osno", ordno(i))
                    cmd2.Parameters.AddWithValue("@tno", reader.GetString(8))
                    reader2 = cmd2.ExecuteReader
                    Do While reader2.Read
                        airno = reader2.GetString(0)
                        Exit Do
                    Loop
                    reader2.Close()
                    xlWorkSheet.Cells(rowindex, 5) = airno

                    xlWorkSheet.Cells(rowindex, 6) = " " & reader.GetString(2)
                    xlWorkSheet.Cells(rowindex, 7) = reader.GetString(4)

                    xlWorkSheet.Cells(rowindex, 8) = reader.GetString(1)
                    xlWorkSheet.Cells(rowindex, 9) = 1
                    xlWorkSheet.Cells(rowindex, 10) = reader1.GetString(9)
                    'DESPACING DATA GATHERING
                    Dim slipno As String = ""
                    str2 = "select distinct(osno),dat,slipno,id from  issueorder where osno=@osno  and startbale=@startbale"
                    cmd2 = New MySqlCommand(str2, TORVAVIK.components.con2)
                    cmd2.Parameters.AddWithValue("@osno", ordno(i))
                    cmd2.Parameters.AddWithValue("@startbale", CStr(crp))
                    reader2 = cmd2.ExecuteReader
                    Do While reader2.Read
                        ispacked = True
                        Exit Do
                    Loop
                    If ispacked Then
                        slipno = reader2.GetString(2)
                        xlWorkSheet.Cells(rowindex, 11) = "ON LOOM"
                        xlWorkSheet.Cells(rowindex, 12) = 1
                        xlWorkSheet.Cells(rowindex, 13) = reader2.GetString(3)

                        reader2.Close()
                        TORVAVIK.components.con2.Close()

                        reader1.Close()
                        TORVAVIK.components.con1.Close()
                        ispacked = False
                        Dim sbaleno As Integer = 0
                        Dim ebaleno As Integer = 0
                        Try
                            TORVAVIK.components.con2.Open()
                            str2 = "select distinct(startbale),endbale from  issueorder where osno=@osno  and startbale=@startbale"
                            cmd2 = New MySqlCommand(str2, TORVAVIK.components.con2)
                            cmd2.Parameters.AddWithValue("@osno", ordno(i))
                            cmd2.Parameters.AddWithValue("@startbale", CStr(crp))
                            reader2 = cmd2.ExecuteReader
                            Do While reader2.Read
                                sbaleno = reader2.GetString(0)
                                ebaleno = reader2.GetString(1)
                                Exit Do
                            Loop
                            reader2.Close()
                            TORVAVIK.components.con2.Close()
                        Catch ex As Exception
                            reader2.Close()
                            TORVAVIK.components.con2.Close()
                        End Try
                        If sbaleno <> 0 And ebaleno <> 0 Then

                            'PACKING DATA GATHERING
                            TORVAVIK.components.con2.Open()
                            str2 = "select distinct(recdate) from  recieved where osno=@osno and baleno=@baleno"
                            cmd2 = New MySqlCommand(str2, TORVAVIK.components.con2)
                            cmd2.Parameters.AddWithValue("@osno", ordno(i))
                            cmd2.Parameters.AddWithValue("@baleno", sbaleno & "-" & ebaleno)
                            reader2 = cmd2.ExecuteReader
                            Do While reader2.Read
                                ispacked = True
                                Exit Do
                            Loop
                            If ispacked Then
                                xlWorkSheet.Cells(rowindex, 11) = "READY"
                                xlWorkSheet.Cells(rowindex, 14) = 1

                            End If
                            reader2.Close()
                            TORVAVIK.components.con2.Close()

                        End If

                        Try
                            TORVAVIK.components.con1.Open()
                            str1 = "select distinct(PackingListNo) from  packingdetail where OrderNo=@osno and CarpetNo=@carpetno"
                            cmd1 = New MySqlCommand(str1, TORVAVIK.components.con1)
                            cmd1.Parameters.AddWithValue("@osno", ordno(i))
                            cmd1.Parameters.AddWithValue("@carpetno", sbaleno & "-" & ebaleno)
                            reader1 = cmd1.ExecuteReader
                            Do While reader1.Read
                                xlWorkSheet.Cells(rowindex, 11) = "PACKED"
                                xlWorkSheet.Cells(rowindex, 15) = 1
                                xlWorkSheet.Cells(rowindex, 16) = 0

                                Exit Do
                            Loop
                            reader1.Close()
                            TORVAVIK.components.con1.Close()
                        Catch ex As Exception
                            reader1.Close()
                            TORVAVIK.components.con1.Close()
                        End Try

                    Else
                        reader2.Close()
                        TORVAVIK.components.con2.Close()
                        reader1.Close()
                        TORVAVIK.components.con1.Close()
                    End If

                    colindex = colindex + 1
                    ' rowindex is not reset between orders, so each order's carpets follow the
                    ' rows of the order before it.
                    rowindex = rowindex + 1
                    slipno = ""
                    ispacked = False
                Next
            Loop
            Finally
            ' There is no Catch, so a query error in one order leaves the method after this
            ' cleanup and the orders after it are not processed.
            reader.Close()
            TORVAVIK.components.con1.Close()
            TORVAVIK.components.con2.Close()
            End Try
        Next

        xlexcel.Application.Visible = True

        Try

            ' Uses the same timestamped name pattern as the single-order report, so both write to
            ' the same folder with the same prefix.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Print_ordbal" & Format(DateTime.Now, "d_M_yyyy_H_m_s"), , , , , , Excel.XlSaveAsAccessMode.xlNoChange)

            releaseObject(xlexcel)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)
        Catch ex As Exception

        End Try
    End Function
#End Region


End Class
