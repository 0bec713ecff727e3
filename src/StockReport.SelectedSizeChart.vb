' Builds Excel stock chart reports from the in-stock rows of the finishedstock table. chartprnt
' gathers sizes, fills a copy of the Chart_Stock_Details.xls template with a grid of row counts:
' one row per design, quality and color, one column per size. It then appends SUM formulas for
' pieces and area. prnt_crptnowise lists every in-stock row for the chosen sizes with its computed
' area, followed by totals. Both read the form's controls and the connections con to con3, and
' pass data through SeperateSize (Len, Bre) and calculateArea (cAREA).
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms
Imports TORVAVIK.components
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports System.Text

Partial Public Class StockReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns Nothing on every path; its output is the workbook it writes. The counting loops need
    ''' con to be open already and con1, con2 and con3 to be closed.
    ''' </summary>
    Function chartprnt()
        Dim q, prnt As Integer
        Dim sizno As Integer
        Dim strckcrpdesign As String
        Dim ckcrpdesign As MySqlCommand
        Dim drckcrpdesign As MySqlDataReader
        Dim cmdgetsize As MySqlCommand
        Dim drgetsize As MySqlDataReader
        Dim sqlgetsize As Object
        Dim cntstr As String
        Dim r, cnd As Integer
        Dim cellcount As Short
        Dim xlApp As Excel.Application
        Dim xlWorkbook As Excel.Workbook
        Dim xlWorksheet As Excel.Worksheet
        Dim Cell1 As String
        Dim cellstart As Short

        ' The message appears only when RadioButton13 is off, ListBox7 is empty and RadioButton14
        ' is off. With RadioButton13 on, an empty list passes through.
        If RadioButton13.Checked = False Then
            If ListBox7.Items.Count = 0 And RadioButton14.Checked = False Then
                MsgBox("Please Add Size First.", MsgBoxStyle.Critical, "No Data")
                Return Nothing
            End If
        End If
        q = 0
        cnd = 0
        prnt = 0
        Dim arr As New List(Of String)

        arr.Clear()
        Dim arrcntr As New List(Of Integer)

        ' The order of arr sets the column order: arr(q) goes to column q+4. With RadioButton12
        ' on, only sizes from ListBox7 that still have in-stock rows are kept, narrowed further by
        ' ComboBox2's osno when RadioButton13 is also on. Otherwise every distinct in-stock size
        ' is taken.
        If RadioButton12.Checked = True Then
            For prnt = 0 To ListBox7.Items.Count - 1 Step 1
                If RadioButton13.Checked = True And RadioButton12.Checked = True Then
                    strckcrpdesign = "select distinct(siz) from finishedstock where instock=1 and siz= @siz and osno=@osno "
                Else
                    strckcrpdesign = "select distinct(siz) from finishedstock where instock=1 and siz= @siz "
                End If

                ' con is never opened here. @osno is bound even when the query text does not use
                ' it.
                ckcrpdesign = New MySqlCommand(strckcrpdesign, con)
                ckcrpdesign.Parameters.AddWithValue("@siz", ListBox7.Items.Item(prnt))
                ckcrpdesign.Parameters.AddWithValue("@osno", ComboBox2.Text)
                drckcrpdesign = ckcrpdesign.ExecuteReader
                While drckcrpdesign.Read()
                    arr.Add(drckcrpdesign.GetString(0))
                    q = q + 1
                End While
                drckcrpdesign.Close()
            Next
        Else
            sqlgetsize = "select distinct(siz) from finishedstock where instock=1 "
            cmdgetsize = New MySqlCommand(sqlgetsize, con)
            drgetsize = cmdgetsize.ExecuteReader
            While drgetsize.Read()
                arr.Add(drgetsize.GetString(0))
                q = q + 1
            End While
            drgetsize.Close()
        End If
        q = 0
        cntstr = "A5"
        xlApp = New Excel.ApplicationClass
        xlWorkbook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Chart_Stock_Details.xls")
        xlWorksheet = xlWorkbook.Worksheets("sheet1")
        xlApp.Visible = True
        xlWorksheet.Cells(2, 6) = CompanyNam
        xlWorksheet.Cells(3, 11) = "Print Date : " & Format(Date.Today, "d/M/yyyy")
        cellcount = 4
        xlWorksheet.Cells(5, 3) = "Size"
        q = 0
        ' Size headers go two rows deep. For three sizes, columns 4 to 6 get the Len value in row
        ' 4 and the Bre value in row 5, as left by SeperateSize.
        For q = 0 To arr.Count - 1 Step 1
            SeperateSize(arr(q))
            xlWorksheet.Cells(4, cellcount) = Len
            xlWorksheet.Cells(5, cellcount) = Bre
            cellcount = cellcount + 1
        Next
        cellstart = 6
        r = 0

        Dim cmdgetdesol, cmdgetqualagnstdesol, cmdgetcoloragnstqualagnstdesol As MySqlCommand
        Dim drgetdesol, drgetqualagnstdesol, drgetcoloragnstqualagnstdesol As MySqlDataReader
        Dim strgetdesol, strgetqualagnstdesol, strgetcolorAgnstQualnstDesol As String
        Dim sqldesol, sqlqualagnstdesol, sqlcoloragnstqualagnstdesol As Object
        Dim strckcrpins As String
        Dim ckcrpins As MySqlCommand
        Dim drckcrpins As MySqlDataReader

        ' The reader on con stays open while the nested queries run, so each level uses its own
        ' connection. con1 serves qualities, con2 colors and con3 the per-size counts, since a
        ' MySQL connection carries only one open reader at a time.
        sqldesol = "select distinct(design) from finishedstock where instock=1"
        cmdgetdesol = New MySqlCommand(sqldesol, con)
        drgetdesol = cmdgetdesol.ExecuteReader
        ' The Finally closes the outer reader and all three nested connections even after an
        ' error. A later run that calls Open on a connection still open would fail.
        Try
        While drgetdesol.Read()
            con1.Open()
            strgetdesol = drgetdesol.GetString(0)
            sqlqualagnstdesol = "Select distinct(quality) from finishedstock where design=@design and instock=1"
            cmdgetqualagnstdesol = New MySqlCommand(sqlqualagnstdesol, con1)
            cmdgetqualagnstdesol.Parameters.AddWithValue("@design", drgetdesol.GetString(0))
            drgetqualagnstdesol = cmdgetqualagnstdesol.ExecuteReader
            While drgetqualagnstdesol.Read()
                strgetqualagnstdesol = drgetqualagnstdesol.GetString(0)
                con2.Open()
                sqlcoloragnstqualagnstdesol = "select distinct(color) from finishedstock where design=@design and quality=@quality and instock=1"
                cmdgetcoloragnstqualagnstdesol = New MySqlCommand(sqlcoloragnstqualagnstdesol, con2)
                cmdgetcoloragnstqualagnstdesol.Parameters.AddWithValue("@design", drgetdesol.GetString(0))
                cmdgetcoloragnstqualagnstdesol.Parameters.AddWithValue("@quality", drgetqualagnstdesol.GetString(0))
                drgetcoloragnstqualagnstdesol = cmdgetcoloragnstqualagnstdesol.ExecuteReader
                While drgetcoloragnstqualagnstdesol.Read()
                    strgetcolorAgnstQualnstDesol = drgetcoloragnstqualagnstdesol.GetString(0)
                    ' Each design, quality and color combination gets one row, starting at row 6.
                    ' Quality is written with a leading space.
                    xlWorksheet.Cells(cellstart, 1) = " " & strgetqualagnstdesol
                    xlWorksheet.Cells(cellstart, 2) = strgetdesol
                    xlWorksheet.Cells(cellstart, 3) = strgetcolorAgnstQualnstDesol
                    For q = 0 To arr.Count - 1 Step 1
                        r = 0
                        ' con3 is opened and closed once per size cell, so it is free again when
                        ' the next size is queried.
                        con3.Open()
                        If RadioButton13.Checked = True Then
                            strckcrpins = "select instock from finishedstock where design=@design and quality=@quality and color=@color and siz=@siz  and instock=1 and osno=@osno"
                        Else
                            strckcrpins = "select instock from finishedstock where design=@design and quality=@quality and color=@color and siz=@siz  and instock=1"
                        End If
                        ckcrpins = New MySqlCommand(strckcrpins, con3)
                        ckcrpins.Parameters.AddWithValue("@design", drgetdesol.GetString(0))
                        ckcrpins.Parameters.AddWithValue("@quality", drgetqualagnstdesol.GetString(0))
                        ckcrpins.Parameters.AddWithValue("@color", drgetcoloragnstqualagnstdesol.GetString(0))
                        ckcrpins.Parameters.AddWithValue("@siz", arr(q))
                        ckcrpins.Parameters.AddWithValue("@osno", ComboBox2.Text)
                        drckcrpins = ckcrpins.ExecuteReader
                        ' r is the number of matching in-stock rows. When it is zero the cell
                        ' stays blank and nothing goes into arrcntr.
                        While drckcrpins.Read()
                            r = r + 1
                        End While
                        If r = 0 Then
                        Else
                            xlWorksheet.Cells(cellstart, q + 4) = r
                            arrcntr.Add(r)
                            Dim cellcnter As Integer = 4
                            Dim cnt As Integer = 0
                            Dim chr1 As Decimal = 0.0
                            For cnt = 0 To cnd - 1
                                SeperateSize(arr(cnt))
                                chr1 = Len * Bre / 9 * r
                                xlWorksheet.Cells(cellstart + 1, q + 5) = Format((chr1), "0.00")
                                cellcnter = cellcnter + 1
                            Next
                        End If
                        cellcount = cellcount + 1
                        drckcrpins.Close()
                        con3.Close()
                    Next
                    ' The row advances for every color, even when all its size counts were zero.
                    cellstart = cellstart + 1
                End While
                drgetcoloragnstqualagnstdesol.Close()
                con2.Close()
            End While
            drgetqualagnstdesol.Close()
            con1.Close()
        End While
        Finally
            drgetdesol.Close()
            con3.Close()
            con2.Close()
            con1.Close()
        End Try
        ' One row is skipped after the grid. The Pcs. row goes in the next row and the Area row
        ' directly below it.
        cellstart = cellstart + 1
        xlWorksheet.Cells(cellstart, 3) = "Pcs."
        xlWorksheet.Cells(cellstart + 1, 3) = "Area"
        Dim rcnt As Integer = 1
        Dim num As Integer = 0
        Dim pcsfor As Decimal = 0.0
        Dim arraA As New List(Of String)
        Dim cls As New Num2Aplha.Num2Alpha
        ' arraA holds the column letters used in the formulas, starting at column 4. For three
        ' sizes it covers columns 4 to 6, and arraA(q) matches arr(q).
        arraA = cls.Num2Alpha(4, 4 + (arr.Count - 1))
        Dim txt As String

        For q = 0 To arr.Count - 1 Step 1
            txt = arr(q)
            ' Sums each size column from row 6 down to the row before Pcs. If Pcs. is row 11, the
            ' column for arr(0) gets a sum over rows 6 to 10.
            xlWorksheet.Cells(cellstart, q + 4) = "=sum(" & arraA(q) & "6:" & arraA(q) & cellstart - 1 & ")"
            ' sizno is the text before the first ".", "X" or "x". For "8x10" it is 8. If none of
            ' these appears, sizno keeps its value from the previous size, or 0 for the first.
            For rcnt = 1 To txt.Length
                If Mid(txt, rcnt, 1) = "." Or Mid(txt, rcnt, 1) = "X" Or Mid(txt, rcnt, 1) = "x" Then
                    sizno = Trim(Mid(txt, 1, rcnt - 1))
                    Exit For
                End If
            Next rcnt
            ' Sizes whose leading number is up to 28 get their area in yards. Larger ones use
            ' meters.
            If sizno <= 28 Then
                calculateArea(txt, "Yard")
            Else
                calculateArea(txt, "Meter")
            End If

            ' The Area cell is a formula: calculateArea's cAREA times the Pcs. cell above it. The
            ' unit area is fixed into the formula as a number.
            xlWorksheet.Cells(cellstart + 1, q + 4) = "=" & cAREA & "*" & arraA(q) & cellstart

            pcsfor = pcsfor + cAREA
            ' The empty Catch swallows the index error raised when arrcntr holds fewer entries
            ' than there are sizes.
            Try
                num = num + arrcntr.Item(q)
            Catch ex As Exception

            End Try
        Next

        ' The totals sit three rows below the Pcs. row. With Pcs. at row 11, Total Pcs. lands at
        ' row 14 and sums row 11 across the size columns. Total Area lands at row 15 and sums Area
        ' row 12.
        cellstart = cellstart + 3
        xlWorksheet.Cells(cellstart, 1) = "Total Pcs."
        xlWorksheet.Cells(cellstart, 2) = "=sum(" & arraA(0) & cellstart - 3 & ":" & arraA(arraA.Count - 1) & cellstart - 3 & ")"
        cellstart = cellstart + 1
        xlWorksheet.Cells(cellstart, 1) = "Total Area"
        xlWorksheet.Cells(cellstart, 2) = "=sum(" & arraA(0) & cellstart - 3 & ":" & arraA(arraA.Count - 1) & cellstart - 3 & ")"
        Try
            ' The file name carries today's date as d_M_yy. If that save throws, the workbook is
            ' saved under the fixed name ending in A instead.
            xlWorkbook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Chart_stk_Report_" & Format(Date.Now, "d_M_yy"))
        Catch ex As Exception
            xlWorkbook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Chart_stk_ReportA")
        End Try
        Try
            ' releaseObject is handed the application first and the worksheet last. Any exception
            ' it raises is swallowed.
            releaseObject(xlApp)
            releaseObject(xlWorkbook)
            releaseObject(xlWorksheet)
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Lists each in-stock row, one per line, for the sizes in ListBox7, and ends with a piece
    ''' count and an area total. Uses the same template and save paths as chartprnt and also returns
    ''' Nothing. Only con is used, and it must already be open.
    ''' </summary>
    Function prnt_crptnowise()
        Dim cntr As Integer
        Dim prnt As Integer
        Dim cellcount As Short
        Dim q As Integer
        Dim cellstart As String
        Dim Cell1 As String
        Dim xlApp As Excel.Application
        Dim xlWorkbook As Excel.Workbook
        Dim xlWorksheet As Excel.Worksheet
        Dim cmdgetdetailsthrusize, cmdgetsize As MySqlCommand
        Dim drgetdetailsthrusize, drgetsize As MySqlDataReader
        Dim sqlgetsize, sqlgetdetailsthrusize As Object
        Dim cnt As Integer
        Dim cellcnt As Short
        Dim cntpcs As Integer
        Dim totarea As Decimal
        Dim uint As String
        ' Unlike chartprnt, RadioButton13 does not bypass this check. With RadioButton14 on and
        ' the list empty, arr stays empty and the sheet gets only headers and zero totals.
        If ListBox7.Items.Count = 0 And RadioButton14.Checked = False Then
            MsgBox("Please Add Size First.", MsgBoxStyle.Critical, "No Data")
            Return Nothing
        End If

        cntr = 0
        prnt = 0
        q = 0
        Dim arr As New List(Of String)

        arr.Clear()
        Dim arrcntr As New List(Of Integer)

        ' Keeps only the listed sizes that still have in-stock rows, in list order. A size listed
        ' twice is queried twice and listed twice.
        For q = 0 To ListBox7.Items.Count - 1 Step 1
            sqlgetsize = "select distinct(siz) from finishedstock where instock=1 and siz= @siz "
            cmdgetsize = New MySqlCommand(sqlgetsize, con)
            cmdgetsize.Parameters.AddWithValue("@siz", ListBox7.Items.Item(q))

            drgetsize = cmdgetsize.ExecuteReader
            While drgetsize.Read()
                arr.Add(drgetsize.GetString(0))
            End While
            drgetsize.Close()
        Next
        cntr = 0
        cellstart = "A5"
        xlApp = New Excel.ApplicationClass
        xlWorkbook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Chart_Stock_Details.xls")
        xlWorksheet = xlWorkbook.Worksheets("sheet1")
        xlApp.Visible = True
        xlWorksheet.Cells(2, 6) = CompanyNam
        xlWorksheet.Cells(3, 11) = "Print Date : " & Format(Date.Today, "d/M/yyyy")
        cellcount = 4
        cntr = 0
        ' Detail rows start at row 7 and run on across all sizes without a gap.
        cellcnt = 7
        cnt = 0
        cntpcs = 0
        totarea = 0
        uint = ""
        For cntr = 0 To arr.Count - 1 Step 1
            ' Columns are read by position from select *. Column 4 is the size text passed to
            ' calculateArea, and column 8 is the unit code.
            sqlgetdetailsthrusize = "select * from finishedstock where siz=@siz and instock=1"
            cmdgetdetailsthrusize = New MySqlCommand(sqlgetdetailsthrusize, con)
            cmdgetdetailsthrusize.Parameters.AddWithValue("@siz", arr(cntr))
            drgetdetailsthrusize = cmdgetdetailsthrusize.ExecuteReader
            Try
            While drgetdetailsthrusize.Read()
                uint = ""
                ' Column 8 holds the unit code: M, F, Y, I and P choose meter, feet, yard, inch
                ' and piece area; any other code gives 0.
                uint = drgetdetailsthrusize.GetString(8)
                uint = Trim(uint)
                If uint = "M" Then
                    calculateArea(drgetdetailsthrusize.GetString(4), "Meter")
                ElseIf uint = "F" Then
                    calculateArea(drgetdetailsthrusize.GetString(4), "Feet")
                ElseIf uint = "Y" Then
                    calculateArea(drgetdetailsthrusize.GetString(4), "Yard")
                ElseIf uint = "I" Then
                    calculateArea(drgetdetailsthrusize.GetString(4), "Inch")
                ElseIf uint = "P" Then
                    calculateArea(drgetdetailsthrusize.GetString(4), "Piece")
                Else
                    ' Resetting cAREA keeps the previous row's area from being written and
                    ' totalled for a row with an unknown unit.
                    cAREA = 0
                End If
                ' Result columns 1 to 5 take table columns 1, 2, 3, 5 and 4, in that order. Column
                ' 6 gets the area and column 7 gets table column 0.
                xlWorksheet.Cells(cellcnt, 1) = drgetdetailsthrusize.GetString(1)
                xlWorksheet.Cells(cellcnt, 2) = " " & drgetdetailsthrusize.GetString(2)
                xlWorksheet.Cells(cellcnt, 3) = drgetdetailsthrusize.GetString(3)
                xlWorksheet.Cells(cellcnt, 4) = drgetdetailsthrusize.GetString(5)
                xlWorksheet.Cells(cellcnt, 5) = drgetdetailsthrusize.GetString(4)
                xlWorksheet.Cells(cellcnt, 6) = cAREA
                xlWorksheet.Cells(cellcnt, 7) = drgetdetailsthrusize.GetString(0)
                cntpcs = cntpcs + 1
                ' cntpcs counts detail rows and totarea adds their areas. Both are written as
                ' plain values, not formulas.
                totarea = totarea + cAREA
                cellcnt = cellcnt + 1
            End While
            Finally
            drgetdetailsthrusize.Close()
            End Try
        Next
        ' A blank row separates the details from the two totals, which go in columns 3 and 4.
        cellcnt = cellcnt + 1
        xlWorksheet.Cells(cellcnt, 3) = "Tot.Pcs."
        xlWorksheet.Cells(cellcnt + 1, 3) = "Tot.Area"
        xlWorksheet.Cells(cellcnt, 4) = cntpcs
        xlWorksheet.Cells(cellcnt + 1, 4) = totarea
        Try
            ' Same save rule as chartprnt: a dated name first, then the fixed fallback name if
            ' that save throws.
            xlWorkbook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Chart_stk_Report_" & Format(Date.Now, "d_M_yy"))
        Catch ex As Exception
            xlWorkbook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Chart_stk_ReportA")
        End Try
        Try
            ' As in chartprnt, the COM objects are handed to releaseObject and any error is
            ' ignored. Excel stays visible with the saved workbook open.
            releaseObject(xlApp)
            releaseObject(xlWorkbook)
            releaseObject(xlWorksheet)
        Catch ex As Exception

        End Try
    End Function
End Class
