' Builds an Excel stock chart from the finishedstock, rawstock and tempstock tables by opening a
' template workbook and filling its first sheet, with one section for each ticked checkbox. Each
' section puts the distinct in-stock sizes across the top as columns. It then walks design,
' quality and color through nested readers, writing one grid row per color with a count of
' in-stock rows per size, and keeps a per-size running total. A footer of piece counts and areas
' follows, then grand totals. The row cursor ik carries from one section into the next, so the
' sections must run in this order.
Imports TORVAVIK.components
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class StockReport
    Inherits System.Windows.Forms.Form

    Public Function chartprntall()
        Dim c
        Dim ik, jk, x, x2, x3 As Integer
        jk = 0
        ' sizeList and qty are parallel lists: qty(j) holds the running piece total for
        ' sizeList(j). Both are cleared and rebuilt at the start of each section.
        Dim sizeList As New List(Of String)
        Dim qty As List(Of Integer)
        Dim li_qty As Integer = 0
        sizeList.Clear()

        qty = New List(Of Integer)
        Dim gotrngr, AT_W_SZ, AT_WO_SZ, S As String

        ik = 0
        Dim x1 As Integer
        AT_W_SZ = "A5"
        ' Excel is started through COM interop and made visible at once, so the user watches the
        ' sheet fill while the queries run.
        Dim xlApp = New Excel.Application
        Dim count As Long
        ' The template path is relative to the application's startup folder. The workbook must
        ' contain a worksheet named "sheet1", or the next line fails.
        Dim xlWb As Excel.Workbook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Chart_Stock_Details.xls")
        Dim xlWs As Excel.Worksheet = xlWb.Worksheets("sheet1")
        xlApp.Visible = True
        ' Row 2, column 6 gets the company name and row 3, column 11 the print date. The
        ' "d/M/yyyy" format drops leading zeros from the day and month.
        xlWs.Cells(2, 6) = TORVAVIK.components.CompanyNam
        xlWs.Cells(3, 11) = "Print Date : " & Format(Date.Today, "d/M/yyyy")
        ' count is the column cursor for the size headers of the finished-stock section, starting
        ' at column 4 (D), which is the first size column in every section.
        count = 4

        If CheckBox9.Checked Then
            ' Each distinct in-stock size becomes one column, in the order the query returns them.
            ' The same index jk then addresses sizeList, qty and sheet column jk + 4.
            Dim sql = "select distinct(siz) from finishedstock where instock=1 "
            Dim cmd = New MySqlCommand(sql, con)
            Dim dr = cmd.ExecuteReader
            Do While dr.Read
                sizeList.Add(dr.GetString(0))
                jk = jk + 1
            Loop
            dr.Close()
            jk = 0
            If sizeList.Count > 0 Then
                ' Finished-stock layout is fixed: row 4 holds each size's length and row 5 its
                ' breadth. Row 6 holds the column headers and the data rows start at 7.
                xlWs.Cells(4, 1) = "Fin.Stock"
                xlWs.Cells(4, 3) = "Size"
                For jk = 0 To sizeList.Count - 1
                    ' len and bre are read straight after SeperateSize, so the two header cells
                    ' take whatever values that call leaves in them for this size.
                    SeperateSize(sizeList(jk))
                    xlWs.Cells(4, count) = len

                    xlWs.Cells(5, count) = bre
                    count = count + 1
                Next
                ' One zero is seeded per size so that qty(jk) can be incremented by index inside
                ' the grid loop.
                For jk = 0 To sizeList.Count - 1
                    qty.Add(0)
                Next

                xlWs.Cells(6, 1) = "Quality"
                xlWs.Cells(6, 2) = "Design"
                xlWs.Cells(6, 3) = "Color"
                ik = 7
                Dim kr = 0
                Dim str_B As String
                Dim sql1 = "select distinct(design) from finishedstock where instock=1"
                Dim cmd1 = New MySqlCommand(sql1, con)
                ' dr1 stays open on con while the inner queries run. MySqlClient allows only one
                ' open reader per connection, so each nesting level uses its own connection (con1,
                ' con2, con3), opened and closed on every pass.
                Dim dr1 = cmd1.ExecuteReader
                ' The Finally block closes dr1 and all three inner connections even if a query
                ' throws. This leaves them closed so the later sections can open them again.
                Try
                Do While dr1.Read
                    con1.Open()
                    str_B = dr1.GetString(0)
                    Dim sql11 = "Select distinct(quality) from finishedstock where design=@design and instock=1"
                    Dim cmd11 = New MySqlCommand(sql11, con1)
                    cmd11.Parameters.AddWithValue("@design", dr1.GetString(0))
                    Dim dr11 = cmd11.ExecuteReader
                    Do While dr11.Read
                        gotrngr = dr11.GetString(0)
                        con2.Open()
                        Dim sql2 = "select distinct(color) from finishedstock where design=@design and quality=@quality and instock=1"
                        Dim cmd2 = New MySqlCommand(sql2, con2)
                        cmd2.Parameters.AddWithValue("@design", dr1.GetString(0))
                        cmd2.Parameters.AddWithValue("@quality", dr11.GetString(0))
                        Dim DR2 = cmd2.ExecuteReader

                        Do While DR2.Read
                            AT_WO_SZ = DR2.GetString(0)
                            ' Each color gets one sheet row: quality (with a leading space) in
                            ' column 1, design in column 2 and color in column 3.
                            xlWs.Cells(ik, 1) = " " & gotrngr
                            xlWs.Cells(ik, 2) = str_B
                            xlWs.Cells(ik, 3) = AT_WO_SZ
                            For jk = 0 To sizeList.Count - 1
                                kr = 0
                                con3.Open()
                                ' The selected column is not used. The reader below only counts
                                ' matching rows, so each in-stock row counts as one piece. For
                                ' example, three matching rows for a size put 3 in that size's
                                ' column.
                                Dim sql3 As String = "select instock from finishedstock where design=@design and quality=@quality and color=@color and siz=@siz  and instock=1"
                                Dim cmd3 = New MySqlCommand(sql3, con3)
                                cmd3.Parameters.AddWithValue("@design", dr1.GetString(0))
                                cmd3.Parameters.AddWithValue("@quality", dr11.GetString(0))
                                cmd3.Parameters.AddWithValue("@color", DR2.GetString(0))
                                cmd3.Parameters.AddWithValue("@siz", sizeList(jk))

                                Dim DR3 = cmd3.ExecuteReader
                                Do While DR3.Read
                                    kr = kr + 1
                                Loop

                                ' Only non-zero counts are written, so sizes with no stock leave
                                ' the cell blank. The count is also added to the size's running
                                ' total in qty.
                                If kr <> 0 Then
                                    xlWs.Cells(ik, jk + 4) = kr
                                    qty(jk) = qty(jk) + kr
                                    Dim y = 4
                                    Dim iy As Integer = 0
                                    Dim cAREA1 As Decimal = 0
                                    For iy = 0 To x1 - 1
                                        SeperateSize(sizeList(iy))
                                        cAREA1 = len * bre / 9 * kr

                                        xlWs.Cells(ik + 1, jk + 5) = Format(cAREA1, "0.00")
                                        y = y + 1
                                    Next
                                End If
                                count = count + 1
                                ' DR3 must be closed before con3 is closed and reopened for the
                                ' next size. A connection with an open reader cannot run another
                                ' command.
                                DR3.Close()
                                con3.Close()
                            Next
                            ' The row cursor advances once per color, so the next color, quality
                            ' or design starts on a fresh row.
                            ik = ik + 1
                        Loop
                        DR2.Close()
                        con2.Close()
                    Loop
                    dr11.Close()
                    con1.Close()
                Loop
                Finally
                    dr1.Close()
                    con1.Close()
                    con2.Close()
                    con3.Close()
                End Try
                ' The footer starts one row after the last data row. Pcs goes on row ik and Area
                ' on row ik + 1, with both labels in column 3.
                ik = ik + 1
                xlWs.Cells(ik, 3) = "Pcs."
                xlWs.Cells(ik + 1, 3) = "Area"
                Dim a1 = 1
                Dim ny = 0
                Dim Ntotal As Decimal = 0

                Dim total_arr As New List(Of String)
                Dim fluidObject As New Num2Aplha.Num2Alpha()
                ' The returned strings are used as column letters in the formulas below, one per
                ' size, starting at column 4. For example, three sizes give the letters for
                ' columns 4, 5 and 6.
                total_arr = fluidObject.Num2Alpha(4, 4 + (sizeList.Count - 1))
                For jk = 0 To sizeList.Count - 1
                    S = sizeList(jk)
                    ' The Pcs cell is a live SUM over the size column from row 6 to the row above.
                    ' With ik = 12 and a first column of D, this gives "=sum(D6:D11)".
                    xlWs.Cells(ik, jk + 4) = "=sum(" & total_arr(jk) & "6:" & total_arr(jk) & ik - 1 & ")"
                    ' x is the integer before the first ".", "X" or "x" in the size text. For
                    ' example, "5.8X8.0" gives x = 5 and "150X200" gives x = 150. A size with none
                    ' of these characters leaves x unchanged from the previous size.
                    For a1 = 1 To S.Length
                        If Mid(S, a1, 1) = "." Or Mid(S, a1, 1) = "X" Or Mid(S, a1, 1) = "x" Then
                            x = CInt(Trim(Mid(S, 1, a1 - 1)))
                            Exit For
                        End If
                    Next
                    ' The unit passed to calculateArea is chosen by comparing x with 28. With the
                    ' examples above, 5 takes "Yard" and 150 takes "Meter".
                    If x <= 28 Then
                        calculateArea(S, "Yard")
                    Else
                        calculateArea(S, "Meter")
                    End If
                    ' The Area cell is a formula of the form "=<cAREA>*<column><Pcs row>". It
                    ' multiplies the value calculateArea left in cAREA by the Pcs cell, so it
                    ' recalculates if the piece count is edited.
                    xlWs.Cells(ik + 1, jk + 4) = "=" & cAREA & "*" & total_arr(jk) & ik
                    Ntotal = Ntotal + cAREA
                    ny = ny + qty(jk)
                Next

                ' Total Pcs goes three rows below the Pcs row. It sums the Pcs row across all size
                ' columns. For example, with Pcs on row 12 and columns D to F, row 15 gets
                ' "=sum(D12:F12)".
                ik = ik + 3
                xlWs.Cells(ik, 1) = "Total Pcs."
                xlWs.Cells(ik, 2) = "=sum(" & total_arr(0) & ik - 3 & ":" & total_arr(total_arr.Count - 1) & ik - 3 & ")"

                ik = ik + 1
                xlWs.Cells(ik, 1) = "Total Area"
                ' After ik moved on by one, ik - 3 points at the Area row. Continuing the example,
                ' row 16 gets "=sum(D13:F13)".
                xlWs.Cells(ik, 2) = "=sum(" & total_arr(0) & ik - 3 & ":" & total_arr(total_arr.Count - 1) & ik - 3 & ")"


            Else
                ' When the table has no in-stock sizes, only this marker is written. In this first
                ' section ik is still 0 here, so it lands in row 1, column 2.
                xlWs.Cells(ik + 1, 2) = "Not Available"
            End If
        End If
        ' A two-row gap separates the next section from the last row written so far.
        ik = ik + 2
        If CheckBox10.Checked Then
            ' Raw stock starts at the current cursor. The label row also carries the size lengths,
            ' the next row carries the breadths, and the column headers and data rows follow below
            ' them.
            xlWs.Cells(ik, 2) = "Raw Stock"
            ' The lists still hold the previous section's sizes and totals, so they are emptied
            ' before the raw-stock sizes are loaded.
            sizeList.Clear()
            qty.Clear()
            ik = ik + 1
            Dim sql = "select distinct(siz) from rawstock where instock=1 "
            Dim cmd = New MySqlCommand(sql, con)
            Dim dr = cmd.ExecuteReader
            Do While dr.Read
                sizeList.Add(dr.GetString(0))
                jk = jk + 1
            Loop
            dr.Close()
            jk = 0
            If sizeList.Count > 0 Then
                xlWs.Cells(ik + 1, 3) = "Size"
                For jk = 0 To sizeList.Count - 1
                    SeperateSize(sizeList(jk))
                    xlWs.Cells(ik, 4 + jk) = len
                    xlWs.Cells(ik + 1, 4 + jk) = bre
                Next
                For jk = 0 To sizeList.Count - 1
                    qty.Add(0)
                Next

                ' ik now moves past the length and breadth rows to the header row, and then down
                ' one row to the first data row.
                ik = ik + 2
                xlWs.Cells(ik, 1) = "Quality"
                xlWs.Cells(ik, 2) = "Design"
                xlWs.Cells(ik, 3) = "Color"
                ik = ik + 1
                Dim kr = 0
                Dim str_B As String
                Dim sql1 = "select distinct(design) from rawstock  where instock=1"
                Dim cmd1 = New MySqlCommand(sql1, con)
                Dim dr1 = cmd1.ExecuteReader
                ' The nested walk matches the finished-stock one but reads rawstock. It relies on
                ' the same one-reader-per-connection arrangement and the same Finally cleanup.
                Try
                Do While dr1.Read
                    con1.Open()
                    str_B = dr1.GetString(0)
                    Dim sql11 = "Select distinct(quality) from rawstock  where design=@design and instock=1"
                    Dim cmd11 = New MySqlCommand(sql11, con1)
                    cmd11.Parameters.AddWithValue("@design", dr1.GetString(0))
                    Dim dr11 = cmd11.ExecuteReader
                    Do While dr11.Read
                        gotrngr = dr11.GetString(0)
                        con2.Open()
                        Dim sql2 = "select distinct(color) from rawstock  where design=@design and quality=@quality and instock=1"
                        Dim cmd2 = New MySqlCommand(sql2, con2)
                        cmd2.Parameters.AddWithValue("@design", dr1.GetString(0))
                        cmd2.Parameters.AddWithValue("@quality", dr11.GetString(0))
                        Dim DR2 = cmd2.ExecuteReader

                        Do While DR2.Read
                            AT_WO_SZ = DR2.GetString(0)
                            xlWs.Cells(ik, 1) = " " & gotrngr
                            xlWs.Cells(ik, 2) = str_B
                            xlWs.Cells(ik, 3) = AT_WO_SZ
                            For jk = 0 To sizeList.Count - 1
                                kr = 0
                                con3.Open()
                                Dim sql3 As String = "select instock from rawstock  where design=@design and quality=@quality and color=@color and siz=@siz  and instock=1"
                                Dim cmd3 = New MySqlCommand(sql3, con3)
                                cmd3.Parameters.AddWithValue("@design", dr1.GetString(0))
                                cmd3.Parameters.AddWithValue("@quality", dr11.GetString(0))
                                cmd3.Parameters.AddWithValue("@color", DR2.GetString(0))
                                cmd3.Parameters.AddWithValue("@siz", sizeList(jk))

                                Dim DR3 = cmd3.ExecuteReader
                                Do While DR3.Read
                                    kr = kr + 1
                                Loop

                                If kr <> 0 Then
                                    xlWs.Cells(ik, jk + 4) = kr
                                    qty(jk) = qty(jk) + kr
                                    Dim y = 4
                                    Dim iy As Integer = 0
                                    Dim cAREA1 As Decimal = 0
                                    For iy = 0 To x1 - 1
                                        SeperateSize(sizeList(iy))
                                        cAREA1 = len * bre / 9 * kr

                                        xlWs.Cells(ik + 1, jk + 5) = Format(cAREA1, "0.00")
                                        y = y + 1
                                    Next
                                End If
                                count = count + 1
                                DR3.Close()
                                con3.Close()
                            Next
                            ik = ik + 1
                        Loop
                        DR2.Close()
                        con2.Close()
                    Loop
                    dr11.Close()
                    con1.Close()
                Loop
                Finally
                    dr1.Close()
                    con1.Close()
                    con2.Close()
                    con3.Close()
                End Try
                ik = ik + 1
                xlWs.Cells(ik, 3) = "Pcs."
                xlWs.Cells(ik + 1, 3) = "Area"
                Dim a1 = 1
                Dim ny = 0
                Dim Ntotal As Decimal = 0
                For jk = 0 To sizeList.Count - 1
                    S = sizeList(jk)

                    ' Unlike the finished-stock footer, Pcs is written as a plain value from qty
                    ' instead of a SUM formula. Editing grid cells will not update it.
                    xlWs.Cells(ik, jk + 4) = qty(jk)
                    For a1 = 1 To S.Length
                        If Mid(S, a1, 1) = "." Or Mid(S, a1, 1) = "X" Or Mid(S, a1, 1) = "x" Then
                            ' x2 is parsed the same way as x in the finished-stock footer and
                            ' picks Yard or Meter with the same threshold of 28.
                            x2 = CInt(Trim(Mid(S, 1, a1 - 1)))
                            Exit For
                        End If
                    Next
                    If x2 <= 28 Then
                        calculateArea(S, "Yard")
                    Else
                        calculateArea(S, "Meter")
                    End If
                    ' The Area cell gets the computed number cAREA × pieces rather than a formula.
                    ' The same product is added to Ntotal.
                    xlWs.Cells(ik + 1, jk + 4) = cAREA * qty(jk)
                    Ntotal = Ntotal + cAREA * qty(jk)
                    ny = ny + qty(jk)
                Next

                ik = ik + 3
                xlWs.Cells(ik, 1) = "Total Pcs."
                ' Here ny and Ntotal are written as values. Ntotal adds the per-piece area of each
                ' size times its piece count.
                xlWs.Cells(ik, 2) = ny
                ik = ik + 1
                xlWs.Cells(ik, 1) = "Total Area"
                xlWs.Cells(ik, 2) = Ntotal
            Else
                xlWs.Cells(ik + 1, 2) = "Not Available"
            End If
        End If
        ' Two blank rows separate the temp-stock section from the raw-stock totals, or from the
        ' previous cursor position if raw stock was skipped.
        ik = ik + 2

        ' Temp stock repeats the raw-stock layout and value-based footer against the tempstock
        ' table.
        If CheckBox12.Checked Then
            xlWs.Cells(ik, 2) = "Temp.Stock"
            ' Clearing both lists again keeps raw-stock sizes and totals from leaking into this
            ' section.
            sizeList.Clear()
            qty.Clear()
            ik = ik + 1
            Dim sql = "select distinct(siz) from tempstock where instock=1 "
            Dim cmd = New MySqlCommand(sql, con)
            Dim dr = cmd.ExecuteReader
            Do While dr.Read
                sizeList.Add(dr.GetString(0))
                jk = jk + 1
            Loop
            dr.Close()
            jk = 0
            If sizeList.Count > 0 Then
                xlWs.Cells(ik + 1, 3) = "Size"
                For jk = 0 To sizeList.Count - 1
                    SeperateSize(sizeList(jk))
                    xlWs.Cells(ik, 4 + jk) = len
                    xlWs.Cells(ik + 1, 4 + jk) = bre
                Next
                For jk = 0 To sizeList.Count - 1
                    qty.Add(0)
                Next

                ik = ik + 2
                xlWs.Cells(ik, 1) = "Quality"
                xlWs.Cells(ik, 2) = "Design"
                xlWs.Cells(ik, 3) = "Color"
                ik = ik + 1
                Dim kr = 0
                Dim str_B As String
                Dim sql1 = "select distinct(design) from tempstock  where instock=1"
                Dim cmd1 = New MySqlCommand(sql1, con)
                Dim dr1 = cmd1.ExecuteReader
                ' The same connection ownership applies here: con carries the design reader while
                ' con1 to con3 serve the inner levels, and all are closed in Finally.
                Try
                Do While dr1.Read
                    con1.Open()
                    str_B = dr1.GetString(0)
                    Dim sql11 = "Select distinct(quality) from tempstock  where design=@design and instock=1"
                    Dim cmd11 = New MySqlCommand(sql11, con1)
                    cmd11.Parameters.AddWithValue("@design", dr1.GetString(0))
                    Dim dr11 = cmd11.ExecuteReader
                    Do While dr11.Read
                        gotrngr = dr11.GetString(0)
                        con2.Open()
                        Dim sql2 = "select distinct(color) from tempstock  where design=@design and quality=@quality and instock=1"
                        Dim cmd2 = New MySqlCommand(sql2, con2)
                        cmd2.Parameters.AddWithValue("@design", dr1.GetString(0))
                        cmd2.Parameters.AddWithValue("@quality", dr11.GetString(0))
                        Dim DR2 = cmd2.ExecuteReader

                        Do While DR2.Read
                            AT_WO_SZ = DR2.GetString(0)
                            xlWs.Cells(ik, 1) = " " & gotrngr
                            xlWs.Cells(ik, 2) = str_B
                            xlWs.Cells(ik, 3) = AT_WO_SZ
                            For jk = 0 To sizeList.Count - 1
                                kr = 0
                                con3.Open()
                                Dim sql3 As String = "select instock from tempstock  where design=@design and quality=@quality and color=@color and siz=@siz  and instock=1"
                                Dim cmd3 = New MySqlCommand(sql3, con3)
                                cmd3.Parameters.AddWithValue("@design", dr1.GetString(0))
                                cmd3.Parameters.AddWithValue("@quality", dr11.GetString(0))
                                cmd3.Parameters.AddWithValue("@color", DR2.GetString(0))
                                cmd3.Parameters.AddWithValue("@siz", sizeList(jk))

                                Dim DR3 = cmd3.ExecuteReader
                                Do While DR3.Read
                                    kr = kr + 1
                                Loop

                                If kr <> 0 Then
                                    xlWs.Cells(ik, jk + 4) = kr
                                    qty(jk) = qty(jk) + kr
                                    Dim y = 4
                                    Dim iy As Integer = 0
                                    Dim cAREA1 As Decimal = 0
                                    For iy = 0 To x1 - 1
                                        SeperateSize(sizeList(iy))
                                        cAREA1 = len * bre / 9 * kr

                                        xlWs.Cells(ik + 1, jk + 5) = Format(cAREA1, "0.00")
                                        y = y + 1
                                    Next
                                End If
                                count = count + 1
                                DR3.Close()
                                con3.Close()
                            Next
                            ik = ik + 1
                        Loop
                        DR2.Close()
                        con2.Close()
                    Loop
                    dr11.Close()
                    con1.Close()
                Loop
                Finally
                    dr1.Close()
                    con1.Close()
                    con2.Close()
                    con3.Close()
                End Try
                ik = ik + 1
                xlWs.Cells(ik, 3) = "Pcs."
                xlWs.Cells(ik + 1, 3) = "Area"
                Dim a1 = 1
                Dim ny = 0
                Dim Ntotal As Decimal = 0
                ' This loop bounds on qty.Count rather than sizeList.Count. The two are equal
                ' because one zero was added to qty for each size.
                For jk = 0 To qty.Count - 1
                    S = sizeList(jk)
                    xlWs.Cells(ik, jk + 4) = qty(jk)
                    For a1 = 1 To S.Length
                        If Mid(S, a1, 1) = "." Or Mid(S, a1, 1) = "X" Or Mid(S, a1, 1) = "x" Then
                            ' x3 is parsed from the text before the first ".", "X" or "x", as in
                            ' the other two footers.
                            x3 = CInt(Trim(Mid(S, 1, a1 - 1)))
                            Exit For
                        End If
                    Next
                    If x3 <= 28 Then
                        calculateArea(S, "Yard")
                    Else
                        calculateArea(S, "Meter")
                    End If
                    ' Area per size is cAREA times the piece count, written as a value. Ntotal and
                    ' ny collect the grand totals written below.
                    xlWs.Cells(ik + 1, jk + 4) = cAREA * qty(jk)
                    Ntotal = Ntotal + cAREA * qty(jk)
                    ny = ny + qty(jk)
                Next

                ik = ik + 3
                xlWs.Cells(ik, 1) = "Total Pcs."
                xlWs.Cells(ik, 2) = ny
                ik = ik + 1
                xlWs.Cells(ik, 1) = "Total Area"
                xlWs.Cells(ik, 2) = Ntotal
            Else

                xlWs.Cells(ik + 1, 2) = "Not Available"
            End If

        End If
        Try
            ' The file name carries the current date in d_M_yy form. If this save throws, the
            ' catch saves again under a fixed name with no date.
            xlWb.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Chart_stk_Report_" & Format(Date.Now, "d_M_yy"))
        Catch ex As Exception
            xlWb.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Chart_stk_ReportA")
        End Try
        Try
            ' Any exception while releasing the COM objects is swallowed, so the function still
            ' reaches its return.
            releaseObject(xlApp)
            releaseObject(xlWb)
            releaseObject(xlWs)
        Catch ex As Exception

        End Try
        Return c

    End Function

End Class
