' Builds a two-part stock chart in an Excel workbook opened from a template, filling it from MySQL
' tables of finished stock (finishedstock) and raw stock (finishingstock). In each part the
' distinct sizes become columns, split into length and breadth through SeperateSize and the shared
' Len and Bre fields. Each in-stock design, quality and color combination becomes a row whose
' cells hold the piece count for each size. Below each grid come a per-size pieces row, an area
' row and two grand totals; the finished part writes Excel formulas, the raw part writes computed
' numbers. The workbook is then saved under a dated name and the interop objects are handed to
' releaseObject.
Imports MySql.Data.MySqlClient.MySqlConnection
Imports MySql.Data.MySqlClient.MySqlDataReader
Imports MySql.Data.MySqlClient.MySqlCommand
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class StockReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Written by SeperateSize and read right after each call, so a caller must use them before the
    ''' next split overwrites them.
    ''' </summary>
    Private Len As String
    Private Bre As String

    ''' <summary>
    ''' The shared con connection must already be open, since readers run on it without opening it;
    ''' con1, con2 and con3 must be closed on entry because they are opened here.
    ''' </summary>
    Public Function printchart()
        Dim number As Integer
        Dim area1 As Integer = Nothing
        Dim area2 As Integer = Nothing

        Dim sizecount As Integer = 0
        Dim stkqnty As Integer = 0
        Dim qntylist As List(Of Integer)
        Dim sizelist As New List(Of String)()
        sizelist.Clear()
        qntylist = New List(Of Integer)()

        Dim ro As Integer = 0
        Dim colname As String = "A5"
        Dim ExcelFile As String
        Dim excel As New Excel.ApplicationClass
        ' The chart is written into this template, so its fixed rows and columns set where the
        ' headers and grid land.
        Dim wb As Excel.Workbook = excel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Chart_Stock_Details.xls")
        Dim sheet1 As Excel.Worksheet = wb.Worksheets("sheet1")
        Dim val As Object

        ' The application is made visible before any cells are written, so the sheet can be
        ' watched filling in.
        excel.Visible = True
        sheet1.Cells(2, 6) = TORVAVIK.components.CompanyNam
        sheet1.Cells(3, 11) = "Print Date : " & Format(Date.Today, "d/M/yyyy")

        Dim c_no As Long = 4

        Dim cmd As MySql.Data.MySqlClient.MySqlCommand

        ' The order of this result is the left-to-right order of the size columns in the finished
        ' part.
        val = "select distinct(siz) from finishedstock where instock=1 order by siz"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(val, TORVAVIK.components.con)
        Dim rss As MySql.Data.MySqlClient.MySqlDataReader
        rss = cmd.ExecuteReader
        While rss.Read
            sizelist.Add(rss.GetString(0))
            sizecount = sizecount + 1
        End While
        rss.Close()
        ' sizecount is reused below as a loop index, so its count from the read loop is discarded.
        sizecount = 0
        If sizelist.Count > 0 Then
            sheet1.Cells(4, 1) = "Fin.Stock"
            sheet1.Cells(4, 3) = "Size"
            ' Sizes start at column 4; for "8x10", row 4 gets 8 and row 5 gets 10 in the same
            ' column.
            For sizecount = 0 To sizelist.Count - 1

                SeperateSize(sizelist.Item(sizecount))
                sheet1.Cells(4, c_no) = Len
                sheet1.Cells(5, c_no) = Bre
                c_no += 1
            Next
            sheet1.Cells(6, 1) = "Quality"
            sheet1.Cells(6, 2) = "Design"
            sheet1.Cells(6, 3) = "Color"

            ro = 7

            Dim quacount As Integer = 0
            Dim cmd11 As MySql.Data.MySqlClient.MySqlCommand
            Dim SQD As Object = "select distinct(design) from finishedstock where instock=1"
            Dim cmd11_read As MySql.Data.MySqlClient.MySqlDataReader

            cmd11 = New MySql.Data.MySqlClient.MySqlCommand(SQD, TORVAVIK.components.con)
            cmd11_read = cmd11.ExecuteReader
            Try
            ' Design, quality, color and count readers are nested, and a MySQL connection carries
            ' only one open data reader at a time, so con holds the design reader, con1 the
            ' qualities, con2 the colors and con3 the per-size count.
            While cmd11_read.Read

                Dim cmd111 As MySql.Data.MySqlClient.MySqlCommand
                ' This is opened once per design and closed after its qualities are read, or in the
                ' Finally below if an exception escapes before the close.
                TORVAVIK.components.con1.Open()
                Dim design As String = cmd11_read.GetString(0)

                Dim SQD1 As Object = "Select distinct(quality) from finishedstock where design=@design and instock=1 order by quality "
                Dim cmd111_read As MySql.Data.MySqlClient.MySqlDataReader
                cmd111 = New MySql.Data.MySqlClient.MySqlCommand(SQD1, TORVAVIK.components.con1)
                ' Values come from the current rows of the outer readers and are bound as
                ' parameters, not pasted into the SQL text.
                cmd111.Parameters.AddWithValue("@design", cmd11_read.GetString(0))
                cmd111_read = cmd111.ExecuteReader
                While cmd111_read.Read
                    Dim quality As String = cmd111_read.GetString(0)
                    Dim cmd1111 As MySql.Data.MySqlClient.MySqlCommand
                    TORVAVIK.components.con2.Open()
                    Dim SQD11 As Object = "select distinct(color) from finishedstock where design=@design and quality=@quality and instock=1"

                    Dim cmd1111_READ As MySql.Data.MySqlClient.MySqlDataReader
                    cmd1111 = New MySql.Data.MySqlClient.MySqlCommand(SQD11, TORVAVIK.components.con2)
                    cmd1111.Parameters.AddWithValue("@design", cmd11_read.GetString(0))
                    cmd1111.Parameters.AddWithValue("@quality", cmd111_read.GetString(0))
                    cmd1111_READ = cmd1111.ExecuteReader
                    While cmd1111_READ.Read
                        Dim Color As String = cmd1111_READ.GetString(0)
                        ' One sheet row is written per color, with the quality prefixed by a
                        ' space.
                        sheet1.Cells(ro, 1) = " " & quality
                        sheet1.Cells(ro, 2) = design
                        sheet1.Cells(ro, 3) = Color
                        For sizecount = 0 To sizelist.Count - 1
                            quacount = 0
                            ' con3 is opened and closed once per size cell, so C color rows across
                            ' S sizes cost C times S opens.
                            TORVAVIK.components.con3.Open()
                            Dim SQ = "select instock from finishedstock where design=@design and quality=@quality and color=@color and siz=@siz  and instock=1"
                            Dim cmdq As New MySql.Data.MySqlClient.MySqlCommand(SQ, TORVAVIK.components.con3)
                            cmdq.Parameters.AddWithValue("@design", cmd11_read.GetString(0))
                            cmdq.Parameters.AddWithValue("@quality", cmd111_read.GetString(0))
                            cmdq.Parameters.AddWithValue("@color", cmd1111_READ.GetString(0))
                            cmdq.Parameters.AddWithValue("@siz", sizelist.Item(sizecount))
                            Dim rd As MySql.Data.MySqlClient.MySqlDataReader
                            rd = cmdq.ExecuteReader
                            ' Each matching in-stock row counts as one piece; three matching rows
                            ' give a count of 3.
                            While rd.Read
                                quacount = quacount + 1
                            End While

                            ' A zero count leaves the cell blank rather than writing 0.
                            If quacount = 0 Then
                            Else
                                sheet1.Cells(ro, sizecount + 4) = quacount
                                qntylist.Add(quacount)
                                Dim ijkl As Integer = 4
                                Dim jk As Integer = 0
                                Dim Area As Decimal = Nothing
                                For jk = 0 To number - 1
                                    SeperateSize(sizelist.Item(jk))
                                    Area = CDbl(Len) * CDbl((Bre)) / 10000 * quacount
                                    sheet1.Cells(ro + 1, sizecount + 5) = Format(Area, "0.00")
                                    ijkl = ijkl + 1
                                Next
                            End If
                            c_no = c_no + 1
                            rd.Close()
                            TORVAVIK.components.con3.Close()
                        Next
                        ro = ro + 1
                    End While
                    cmd1111_READ.Close()
                    TORVAVIK.components.con2.Close()

                End While
                cmd111_read.Close()
                TORVAVIK.components.con1.Close()
            End While
            Finally
                ' Runs on success or failure so no reader or connection opened in the loop is left
                ' open; con is not closed here because it was not opened here.
                cmd11_read.Close()
                TORVAVIK.components.con3.Close()
                TORVAVIK.components.con2.Close()
                TORVAVIK.components.con1.Close()
            End Try
            ' ro is already one past the last data row, so this leaves one blank row before the
            ' pieces row.
            ro = ro + 1
            sheet1.Cells(ro, 3) = "Pcs."
            sheet1.Cells(ro + 1, 3) = "Area"
            Dim chrpos As Integer = 1
            Dim totstkqnty As Integer = 0

            Dim totalarea As Decimal = Nothing
            Dim CellList As New List(Of String)()

            Dim num2 As New Num2Aplha.Num2Alpha
            ' Each returned string is used as the column part of an A1 reference, one per size
            ' starting at column 4.
            CellList = num2.Num2Alpha(4, 4 + (sizelist.Count - 1))
            For sizecount = 0 To sizelist.Count - 1
                Dim SizeString As String = sizelist.Item(sizecount)
                ' Writes a column sum from row 6 to the row above; if the entry is D and the
                ' pieces row is 20, the cell gets =sum(D6:D19).
                sheet1.Cells(ro, sizecount + 4) = "=sum(" & CellList.Item(sizecount) & "6:" & CellList.Item(sizecount) & ro - 1 & ")"

                ' Takes the number before the first ".", "X" or "x": "8x10" gives 8, "170x240"
                ' gives 170, "5.3x7.6" stops at the dot and gives 5. A size with none of these
                ' characters leaves area1 at its previous value.
                For chrpos = 1 To SizeString.Length
                    If Mid(SizeString, chrpos, 1) = "." Or Mid(SizeString, chrpos, 1) = "X" Or Mid(SizeString, chrpos, 1) = "x" Then
                        area1 = Trim(Mid(SizeString, 1, chrpos - 1))
                        Exit For
                    End If
                Next
                ' A leading number up to 28 selects "Yard", anything larger "Meter"; so 8 goes to
                ' Yard and 170 to Meter.
                If area1 <= 28 Then
                    calculateArea(SizeString, "Yard")
                Else
                    calculateArea(SizeString, "Meter")
                End If
                ' The area cell is a formula multiplying the value read from cAREA after
                ' calculateArea by the pieces cell above it, e.g. =2.5*D20.
                sheet1.Cells(ro + 1, sizecount + 4) = "=" & cAREA & "*" & CellList.Item(sizecount) & ro
                totalarea = totalarea + cAREA
                totstkqnty = totstkqnty + qntylist.Item(sizecount)
            Next
            ' With the pieces row at P and the area row at P+1, Total Pcs lands at P+3 and sums
            ' row P, and Total Area lands at P+4 and sums row P+1, both across the size columns.
            ro = ro + 3
            sheet1.Cells(ro, 1) = "Total Pcs."
            sheet1.Cells(ro, 2) = ("=sum(" & CellList(0) & ro - 3 & ":" & CellList(CellList.Count - 1) & ro - 3 & ")")
            ro = ro + 1
            sheet1.Cells(ro, 1) = "Total Area"
            sheet1.Cells(ro, 2) = "=sum(" & CellList(0) & ro - 3 & ":" & CellList(CellList.Count - 1) & ro - 3 & ")"


        Else
            ' ro is still 0 here, so the message goes to row 1, column 2.
            sheet1.Cells(ro + 1, 2) = "Not Available"
        End If
        ' The raw part begins two rows below the finished part, or at row 2 when no finished sizes
        ' exist.
        ro = ro + 2




        sheet1.Cells(ro, 2) = "Raw Stock"

        ' Both lists are reused for the raw part, so they must be emptied before it fills them.
        sizelist.Clear()
        qntylist.Clear()

        ''''''''''''''''''''''''''''''''''''''''''Raw Stock

        ro = ro + 1
        ' Query text for the distinct raw sizes; their order sets the raw column order.
        ExcelFile = "select distinct(siz) from finishingstock where instock=1 order by siz "
        Dim cmd11R As New MySql.Data.MySqlClient.MySqlCommand(ExcelFile, TORVAVIK.components.con)
        Dim rds As MySql.Data.MySqlClient.MySqlDataReader
        rds = cmd11R.ExecuteReader

        While rds.Read
            sizelist.Add(rds.GetString(0))
            sizecount = sizecount + 1
        End While

        rds.Close()
        sizecount = 0
        If sizelist.Count > 0 Then
            ' Raw sizes use the same column start as the finished part, length on row ro and
            ' breadth on the row below.
            sheet1.Cells(ro + 1, 3) = "Size"
            For sizecount = 0 To sizelist.Count - 1

                SeperateSize(sizelist.Item(sizecount))
                sheet1.Cells(ro, 4 + sizecount) = Len
                sheet1.Cells(ro + 1, 4 + sizecount) = Bre
                ' One zero slot per size, so qntylist(i) can collect the total pieces for size i
                ' across all rows.
                qntylist.Add(0)

            Next
            ro = ro + 2
            sheet1.Cells(ro, 1) = "Quality"
            sheet1.Cells(ro, 2) = "Design"
            sheet1.Cells(ro, 3) = "Color"


            ro = ro + 1
            Dim quacount As Integer = 0
            Dim cmd11 As MySql.Data.MySqlClient.MySqlCommand
            Dim SQD As Object = "select distinct(design) from finishingstock  where instock=1"
            Dim cmd11_read As MySql.Data.MySqlClient.MySqlDataReader

            cmd11 = New MySql.Data.MySqlClient.MySqlCommand(SQD, TORVAVIK.components.con)
            cmd11_read = cmd11.ExecuteReader
            ' Same nesting and connection use as the finished part, over finishingstock.
            Try
            While cmd11_read.Read
                Dim cmd111 As MySql.Data.MySqlClient.MySqlCommand
                TORVAVIK.components.con1.Open()
                Dim design As String = cmd11_read.GetString(0)

                Dim SQD1 As Object = "Select distinct(quality) from finishingstock  where design=@design and instock=1 order by quality "
                Dim cmd111_read As MySql.Data.MySqlClient.MySqlDataReader
                cmd111 = New MySql.Data.MySqlClient.MySqlCommand(SQD1, TORVAVIK.components.con1)
                cmd111.Parameters.AddWithValue("@design", cmd11_read.GetString(0))
                cmd111_read = cmd111.ExecuteReader
                While cmd111_read.Read
                    Dim quality As String = cmd111_read.GetString(0)
                    Dim cmd1111 As MySql.Data.MySqlClient.MySqlCommand
                    TORVAVIK.components.con2.Open()
                    Dim SQD11 As Object = "select distinct(color) from finishingstock  where design=@design and quality=@quality and instock=1"

                    Dim cmd1111_READ As MySql.Data.MySqlClient.MySqlDataReader
                    cmd1111 = New MySql.Data.MySqlClient.MySqlCommand(SQD11, TORVAVIK.components.con2)
                    cmd1111.Parameters.AddWithValue("@design", cmd11_read.GetString(0))
                    cmd1111.Parameters.AddWithValue("@quality", cmd111_read.GetString(0))
                    cmd1111_READ = cmd1111.ExecuteReader
                    While cmd1111_READ.Read
                        Dim Color As String = cmd1111_READ.GetString(0)
                        sheet1.Cells(ro, 1) = " " & quality
                        sheet1.Cells(ro, 2) = design
                        sheet1.Cells(ro, 3) = Color
                        For sizecount = 0 To sizelist.Count - 1
                            quacount = 0
                            TORVAVIK.components.con3.Open()
                            Dim SQ = "select instock from finishingstock  where design=@design and quality=@quality and color=@color and siz=@siz  and instock=1"
                            Dim cmdq As New MySql.Data.MySqlClient.MySqlCommand(SQ, TORVAVIK.components.con3)
                            cmdq.Parameters.AddWithValue("@design", cmd11_read.GetString(0))
                            cmdq.Parameters.AddWithValue("@quality", cmd111_read.GetString(0))
                            cmdq.Parameters.AddWithValue("@color", cmd1111_READ.GetString(0))
                            cmdq.Parameters.AddWithValue("@siz", sizelist.Item(sizecount))
                            Dim rd As MySql.Data.MySqlClient.MySqlDataReader
                            rd = cmdq.ExecuteReader
                            While rd.Read
                                quacount = quacount + 1
                            End While

                            If quacount = 0 Then
                            Else
                                sheet1.Cells(ro, sizecount + 4) = quacount
                                ' Adds this cell's count to its size's running total; the pieces
                                ' row is written from these totals instead of a formula.
                                qntylist(sizecount) = qntylist(sizecount) + quacount
                                Dim ijkl As Integer = 4
                                Dim jk As Integer = 0
                                Dim Area As Decimal = Nothing
                                For jk = 0 To number - 1
                                    SeperateSize(sizelist.Item(jk))
                                    Area = CDbl(Len) * CDbl((Bre)) / 10000 * quacount
                                    sheet1.Cells(ro + 1, sizecount + 5) = Format(Area, "0.00")
                                    ijkl = ijkl + 1
                                Next
                            End If
                            c_no = c_no + 1
                            rd.Close()
                            TORVAVIK.components.con3.Close()
                        Next
                        ro = ro + 1
                    End While
                    cmd1111_READ.Close()
                    TORVAVIK.components.con2.Close()

                End While
                cmd111_read.Close()
                TORVAVIK.components.con1.Close()
            End While
            Finally
                cmd11_read.Close()
                TORVAVIK.components.con3.Close()
                TORVAVIK.components.con2.Close()
                TORVAVIK.components.con1.Close()
            End Try

            ro = ro + 1
            sheet1.Cells(ro, 3) = "Pcs."
            sheet1.Cells(ro + 1, 3) = "Area"
            Dim chrpos As Integer = 1
            Dim tqty As Integer = 0
            Dim totalarea As Decimal = Nothing

            For sizecount = 0 To sizelist.Count - 1
                Dim SizeString As String = sizelist.Item(sizecount)
                ' Raw pieces totals are written as plain numbers from qntylist, not as sum
                ' formulas.
                sheet1.Cells(ro, sizecount + 4) = qntylist(sizecount)
                For chrpos = 1 To SizeString.Length
                    If Mid(SizeString, chrpos, 1) = "." Or Mid(SizeString, chrpos, 1) = "X" Or Mid(SizeString, chrpos, 1) = "x" Then
                        area2 = Trim(Mid(SizeString, 1, chrpos - 1))
                        Exit For
                    End If
                Next
                ' Same 28 threshold as the finished part picks the unit passed to calculateArea.
                If area2 <= 28 Then
                    calculateArea(SizeString, "Yard")
                Else
                    calculateArea(SizeString, "Meter")
                End If
                ' Area per size is the value read from cAREA times that size's total pieces,
                ' computed here; totalarea keeps the running sum.
                sheet1.Cells(ro + 1, sizecount + 4) = TORVAVIK.components.cAREA * qntylist(sizecount)
                totalarea = totalarea + TORVAVIK.components.cAREA * qntylist(sizecount)
                tqty = tqty + qntylist(sizecount)
            Next
            ' Total Pcs sits three rows below the pieces row and Total Area one row further, both
            ' as numbers.
            ro = ro + 3
            sheet1.Cells(ro, 1) = "Total Pcs."
            sheet1.Cells(ro, 2) = tqty

            ro = ro + 1
            sheet1.Cells(ro, 1) = "Total Area"
            sheet1.Cells(ro, 2) = totalarea




        Else
            ' ro is one past the "Raw Stock" label row, so the message goes two rows below it.
            sheet1.Cells(ro + 1, 2) = "Not Available"
        End If


        Try
            ' The file name carries day, month and year without leading zeros; if this SaveAs
            ' throws, the fixed name below is tried, and an exception there is not caught.
            wb.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Chart_stk_Report_" & Format(System.DateTime.Now, "d_M_yyyy"))

        Catch ex As Exception
            wb.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Chart_stk_ReportA")
        End Try
        ' Any exception while releasing the interop objects is ignored.
        Try
            releaseObject(excel)
            releaseObject(wb)
            releaseObject(sheet1)
        Catch ex1 As Exception

        End Try
    End Function


    'Splits a size at the first "x" into Len and Bre (as StockDetail does)
    Function SeperateSize(ByVal CarpetSize As String) As Boolean
        ' Cleared first so a size with no "x" leaves both fields empty rather than holding the
        ' previous size's parts.
        Len = ""
        Bre = ""
        ' Splits at the first "x" or "X" only and trims both sides: "10 x 14" gives "10" and "14";
        ' a dot is not a separator here.
        For i As Integer = 1 To CarpetSize.Length
            If Mid(CarpetSize, i, 1) = "x" Or Mid(CarpetSize, i, 1) = "X" Then
                Len = Trim(Mid(CarpetSize, 1, (i - 1)))
                Bre = Trim(Mid(CarpetSize, (i + 1)))
                Exit For
            End If
        Next
    End Function
End Class
