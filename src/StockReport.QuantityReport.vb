' Fills a copy of the stockreport_qnty.xls Excel template with stock counts and areas for
' finished, raw and temporary stock, then saves it to the XL_Report folder and leaves Excel open.
' print_qnty runs each section only when its check box is ticked. Each section walks quality, then
' design, then size, then color, running one query per level over the shared connection con, and
' writes one sheet row per in-stock combination. All sections share the row counter cnt, so they
' stack in the order finished, raw, temp. releaseObject frees the Excel COM objects afterwards,
' and change separately maps the ComboBox1 choice to a column name stored in the class field str.
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class StockReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens Excel, writes the selected sections and saves. Every query runs through con, so it
    ''' must already be open; otherwise the first ExecuteReader fails and the outer Catch shows its
    ''' message.
    ''' </summary>
    Function print_qnty() As Boolean
        Dim temp, temp2, temp5, temp6, tempQ As Double
        ' temp4 holds the running area total of whichever section is being written, and each
        ' section zeroes it before starting.
        Dim temp4 As Decimal
        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        ' Output starts at sheet row 5. cnt always points at the next free row, and every section
        ' moves it forward.
        Dim cnt As Integer = 5
        Dim temp3, i As Integer
        Dim wh As String
        Dim column As Integer
        Dim count As Integer = 0
        column = 0
        Dim ROW As Integer = 0
        Dim START_ROW As Integer = 0
        Dim QUANTITY As Integer = 0
        temp = 0
        temp2 = 0
        temp5 = 0
        temp6 = 0
        tempQ = 0
        temp3 = 0
        cmd = New MySqlCommand

        temp4 = 0
        Dim xlapp As Excel.Application 'store memory address of instance of excel application
        Dim xlworkbook As Excel.Workbook 'store memroy address of instances of workbook
        Dim xlworksheet As Excel.Worksheet
        Try
            ' A new Excel process is started on each call. After a successful run it is left
            ' running and visible for the user.
            xlapp = New Excel.ApplicationClass 'Starts new instance of Excel
            ' The template is only opened here. The later SaveAs writes to a new path, so the
            ' template on disk keeps its contents.
            xlworkbook = xlapp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\stockreport_qnty.xls")
            ' Excel matches sheet names without regard to case. If no such sheet exists, the
            ' exception lands in the outer Catch.
            xlworksheet = xlworkbook.Worksheets("sheet1") 'checks for work sheet named sheet 1

            If CheckBox9.Checked = True Then
                temp4 = 0
                xlworksheet.Cells(cnt, 1) = "Finished Stock"
                cnt = cnt + 1

                ' These are parallel lists filled level by level. Within a level, index i in each
                ' of its lists names one combination, so entries must always be appended together.
                Dim bc2 As New List(Of String)
                Dim bf2 As New List(Of String)
                Dim bl2 As New List(Of String)
                Dim bh2 As New List(Of String)
                Dim bd2 As New List(Of String)
                Dim be2 As New List(Of String)
                Dim bi2 As New List(Of String)
                Dim bg2 As New List(Of String)
                Dim bn2 As New List(Of String)
                Dim bj2 As New List(Of String)
                Dim bm2 As New List(Of String)
                Dim bk2 As New List(Of String)
                Dim total, qnty, col As Integer
                Dim lenUnit As String

                ' Every level filters on instock=1, so only combinations that still have stock in
                ' hand appear. DISTINCT returns each quality once.
                wh = "select distinct(quality) from finishedstock where instock=1 "
                cmd = New MySqlCommand(wh, con)
                ' MySql.Data allows only one open reader per connection. That is why each reader
                ' is closed before the next command runs on con.
                reader = cmd.ExecuteReader
                While reader.Read
                    bc2.Add(reader.GetString(0))
                End While
                reader.Close()
                ' This flattens the quality-to-design tree. For example, quality Q1 with designs A
                ' and B gives bf2 = A, B and bd2 = Q1, Q1.
                For i = 0 To bc2.Count - 1
                    wh = "select distinct(design) from finishedstock where quality=@quality and instock=1"
                    cmd = New MySqlCommand(wh, con)
                    cmd.Parameters.AddWithValue("@quality", bc2(i))
                    reader = cmd.ExecuteReader
                    While reader.Read
                        bf2.Add(reader.GetString(0))

                        bd2.Add(bc2(i))

                    End While
                    reader.Close()
                Next
                ' Each quality-design pair expands into its sizes. bl2 gets the size, while bg2
                ' and be2 repeat the pair, so all three stay the same length.
                For i = 0 To bd2.Count - 1

                    wh = "select distinct(siz) from finishedstock where quality=@quality and design=@design and instock=1"


                    cmd = New MySqlCommand(wh, con)
                    cmd.Parameters.AddWithValue("@quality", bd2(i))
                    cmd.Parameters.AddWithValue("@design", bf2(i))
                    reader = cmd.ExecuteReader
                    While reader.Read
                        bl2.Add(reader.GetString(0))
                        bg2.Add(bd2(i))

                        be2.Add(bf2(i))
                    End While
                    reader.Close()
                Next
                total = 0

                ' After this level, bh2 (color), bm2 (quality), bn2 (design) and bi2 (size) hold
                ' one entry per distinct in-stock combination. bh2.Count is the number of data
                ' rows this section writes.
                For i = 0 To bg2.Count - 1
                    wh = "select distinct(color) from finishedstock where quality=@quality and design=@design and siz=@siz and instock=1"
                    cmd = New MySqlCommand(wh, con)
                    cmd.Parameters.AddWithValue("@quality", bg2(i))
                    cmd.Parameters.AddWithValue("@design", be2(i))
                    cmd.Parameters.AddWithValue("@siz", bl2(i))
                    reader = cmd.ExecuteReader
                    While reader.Read
                        bh2.Add(reader.GetString(0))
                        bm2.Add(bg2(i))
                        bn2.Add(be2(i))
                        bi2.Add(bl2(i))

                    End While
                    reader.Close()
                Next
                col = 7
                qnty = 0

                ' This is the column header row for the section. Data rows start directly beneath
                ' it.
                xlworksheet.Cells(cnt, 3) = "Quality"
                xlworksheet.Cells(cnt, 4) = "Design"
                xlworksheet.Cells(cnt, 5) = "Color"
                xlworksheet.Cells(cnt, 6) = "Size"
                xlworksheet.Cells(cnt, 7) = "Quantity"
                xlworksheet.Cells(cnt, 8) = "Area"
                cnt = cnt + 1
                lenUnit = ""
                temp4 = 0
                ' Quantity is the count of matching rows, not a sum of any column.
                For i = 0 To bh2.Count - 1
                    wh = "select instock,len from finishedstock where quality=@quality and design=@design and siz=@siz and color=@color and instock=1"
                    cmd = New MySqlCommand(wh, con)
                    cmd.Parameters.AddWithValue("@quality", bm2(i))
                    cmd.Parameters.AddWithValue("@design", bn2(i))
                    cmd.Parameters.AddWithValue("@siz", bi2(i))
                    cmd.Parameters.AddWithValue("@color", bh2(i))

                    qnty = 0

                    reader = cmd.ExecuteReader
                    While reader.Read
                        qnty = qnty + 1  'total qnty in db
                        ' Only the last row's len survives the loop, so the unit is taken as
                        ' shared by every row of the combination.
                        lenUnit = reader.GetString(1)
                    End While
                    reader.Close()
                    Dim LEN2 As String = ""
                    LEN2 = ""
                    lenUnit = Trim(lenUnit)
                    LEN2 = bi2(i)

                    ' The leading apostrophe makes Excel store the value as text, so codes that
                    ' look numeric keep leading zeros. Size is written without one, so Excel may
                    ' convert it.
                    xlworksheet.Cells(cnt + i, 3) = "'" & bm2(i)
                    xlworksheet.Cells(cnt + i, 4) = "'" & bn2(i)
                    xlworksheet.Cells(cnt + i, 5) = "'" & bh2(i)
                    xlworksheet.Cells(cnt + i, 6) = bi2(i)
                    xlworksheet.Cells(cnt + i, 7) = qnty
                    ' Single-letter unit codes become the words passed to calculateArea. Any other
                    ' value passes through unchanged.
                    If lenUnit = "M" Then
                        lenUnit = "Meter"
                    ElseIf lenUnit = "F" Then
                        lenUnit = "Feet"
                    ElseIf lenUnit = "Y" Then
                        lenUnit = "Yard"
                    ElseIf lenUnit = "I" Then
                        lenUnit = "Inch"
                    ElseIf lenUnit = "P" Then
                        lenUnit = "Piece"
                    End If
                    'calculate meter value******
                    Try
                        ' calculateArea gets the size text and unit word, and the area is then
                        ' read from cAREA. If it throws, the row shows 0 area and temp4 skips it,
                        ' but its quantity still counts toward the total. For example, qnty 3 with
                        ' cAREA 2.5 writes 7.5.
                        calculateArea(LEN2, lenUnit)
                        xlworksheet.Cells(cnt + i, 8) = qnty * cAREA

                        '*******************

                        temp4 = temp4 + (cAREA * qnty)
                    Catch ex As Exception
                        xlworksheet.Cells(cnt + i, 8) = 0
                    End Try


                    total = total + qnty
                    qnty = 0
                Next
                ' Data used rows cnt to cnt+bh2.Count-1, and the totals go one row lower, leaving
                ' a blank row. With cnt 7 and 3 combinations, data fills rows 7 to 9, cnt becomes
                ' 10, totals land on row 11, and the next section starts at row 13.
                cnt = cnt + bh2.Count


                xlworksheet.Cells(cnt + 1, 1) = "Tot.Qnty"
                xlworksheet.Cells(cnt + 1, 2) = total
                xlworksheet.Cells(cnt + 1, 3) = "Tot.Area"
                xlworksheet.Cells(cnt + 1, 4) = temp4
                cnt = cnt + 3

            End If
            ' The reset keeps each section's Tot.Area limited to its own rows.
            temp4 = 0
            '*********start rawstock report*******
            If CheckBox10.Checked = True Then
                ' The raw stock section repeats the finished-stock steps against the rawstock
                ' table.
                temp4 = 0
                xlworksheet.Cells(cnt, 1) = "Rawstock"
                cnt = cnt + 1
                ' This is the same four-level walk. c holds qualities; d and f hold quality-design
                ' pairs; g, e and l add sizes; m, n, si and h hold full combinations indexed
                ' together.
                Dim c As New List(Of String)
                Dim f As New List(Of String)
                Dim l As New List(Of String)
                Dim h As New List(Of String)
                Dim d As New List(Of String)
                Dim e As New List(Of String)
                Dim si As New List(Of String)
                Dim g As New List(Of String)
                Dim n As New List(Of String)
                Dim j As New List(Of String)
                Dim m As New List(Of String)
                Dim k As New List(Of String)
                Dim rawQnty, TOT_QNTY As Integer

                wh = "select distinct(quality) from rawstock where instock=1 "
                cmd = New MySqlCommand(wh, con)
                reader = cmd.ExecuteReader
                While reader.Read
                    c.Add(reader.GetString(0))
                End While
                reader.Close()
                For i = 0 To c.Count - 1
                    wh = "select distinct(design) from rawstock where quality=@quality and instock=1"
                    cmd = New MySqlCommand(wh, con)
                    cmd.Parameters.AddWithValue("@quality", c(i))
                    reader = cmd.ExecuteReader
                    While reader.Read
                        f.Add(reader.GetString(0))

                        d.Add(c(i))

                    End While
                    reader.Close()
                Next
                For i = 0 To d.Count - 1

                    wh = "select distinct(siz) from rawstock where quality=@quality and design=@design and instock=1"


                    cmd = New MySqlCommand(wh, con)
                    cmd.Parameters.AddWithValue("@quality", d(i))
                    cmd.Parameters.AddWithValue("@design", f(i))
                    reader = cmd.ExecuteReader
                    While reader.Read
                        l.Add(reader.GetString(0))
                        g.Add(d(i))

                        e.Add(f(i))
                    End While
                    reader.Close()
                Next

                For i = 0 To g.Count - 1
                    wh = "select distinct(color) from rawstock where quality=@quality and design=@design and siz=@siz and instock=1"
                    cmd = New MySqlCommand(wh, con)
                    cmd.Parameters.AddWithValue("@quality", g(i))
                    cmd.Parameters.AddWithValue("@design", e(i))
                    cmd.Parameters.AddWithValue("@siz", l(i))
                    reader = cmd.ExecuteReader
                    While reader.Read
                        h.Add(reader.GetString(0))
                        m.Add(g(i))
                        n.Add(e(i))
                        si.Add(l(i))

                    End While
                    reader.Close()
                Next
                ' rawQnty counts rows per combination, and TOT_QNTY sums them for the section's
                ' Tot.Qnty cell.
                rawQnty = 0
                TOT_QNTY = 0

                xlworksheet.Cells(cnt, 3) = "Quality"
                xlworksheet.Cells(cnt, 4) = "Design"
                xlworksheet.Cells(cnt, 5) = "Color"
                xlworksheet.Cells(cnt, 6) = "Size"
                xlworksheet.Cells(cnt, 7) = "Quantity"
                xlworksheet.Cells(cnt, 8) = "Area"
                cnt = cnt + 1
                For i = 0 To h.Count - 1
                    wh = "select instock,len from rawstock where quality=@quality and design=@design and siz=@siz and color=@color and instock=1"
                    cmd = New MySqlCommand(wh, con)
                    cmd.Parameters.AddWithValue("@quality", m(i))
                    cmd.Parameters.AddWithValue("@design", n(i))
                    cmd.Parameters.AddWithValue("@siz", si(i))
                    cmd.Parameters.AddWithValue("@color", h(i))

                    rawQnty = 0

                    reader = cmd.ExecuteReader
                    ' rawUnit is set fresh for every combination, so a unit word from the previous
                    ' row never carries over.
                    Dim rawUnit As String = Len
                    While reader.Read
                        rawQnty = rawQnty + 1  'total qnty in db
                        rawUnit = Trim(reader.GetString(1))
                    End While
                    reader.Close()


                    xlworksheet.Cells(cnt + i, 3) = "'" & m(i)
                    xlworksheet.Cells(cnt + i, 4) = "'" & n(i)
                    xlworksheet.Cells(cnt + i, 5) = "'" & h(i)
                    xlworksheet.Cells(cnt + i, 6) = si(i)
                    ' Columns 3 to 7 mirror the finished section, with apostrophes on quality,
                    ' design and color only.
                    xlworksheet.Cells(cnt + i, 7) = rawQnty
                    ' This uses the unit read from rawstock for this group, falling back to the
                    ' class field Len when no row was read.
                    If rawUnit = "M" Then
                        rawUnit = "Meter"
                    ElseIf rawUnit = "F" Then
                        rawUnit = "Feet"
                    ElseIf rawUnit = "Y" Then
                        rawUnit = "Yard"
                    ElseIf rawUnit = "I" Then
                        rawUnit = "Inch"
                    ElseIf rawUnit = "P" Then
                        rawUnit = "Piece"
                    End If
                    'calculate meter value******
                    Try
                        ' This uses the same area rule as the finished section: a throw writes 0
                        ' and leaves temp4 unchanged.
                        calculateArea(si(i), rawUnit)
                        xlworksheet.Cells(cnt + i, 8) = rawQnty * cAREA

                        '*******************

                        temp4 = temp4 + (cAREA * rawQnty)
                    Catch ex As Exception
                        xlworksheet.Cells(cnt + i, 8) = 0
                    End Try


                    TOT_QNTY = TOT_QNTY + rawQnty
                    rawQnty = 0
                Next
                ' cnt moves past the data rows. The totals then sit one row further down, and the
                ' next section starts two rows below them.
                cnt = cnt + h.Count


                xlworksheet.Cells(cnt + 1, 1) = "Tot.Qnty"
                xlworksheet.Cells(cnt + 1, 2) = TOT_QNTY
                xlworksheet.Cells(cnt + 1, 3) = "Tot.Area"
                xlworksheet.Cells(cnt + 1, 4) = temp4
                cnt = cnt + 3

            End If

            '*******TEMPSTOCK***********


            If CheckBox12.Checked = True Then
                ' The temporary stock section runs against the tempstock table with the same
                ' quality, design, size and color walk.
                temp4 = 0
                xlworksheet.Cells(cnt, 1) = "Temp.Stock"
                cnt = cnt + 1
                ' These parallel lists are filled like those of the other sections. bm, bn, bi and
                ' bh end up holding quality, design, size and color per combination.
                Dim bc As New List(Of String)
                Dim bf As New List(Of String)
                Dim bl As New List(Of String)
                Dim bh As New List(Of String)
                Dim bd As New List(Of String)
                Dim be As New List(Of String)
                Dim bi As New List(Of String)
                Dim bg As New List(Of String)
                Dim bn As New List(Of String)
                Dim bj As New List(Of String)
                Dim bm As New List(Of String)
                Dim bk As New List(Of String)
                Dim tempQnty, tempTotal As Integer


                wh = "select distinct(quality) from tempstock where instock=1 "
                cmd = New MySqlCommand(wh, con)
                reader = cmd.ExecuteReader
                While reader.Read
                    bc.Add(reader.GetString(0))
                End While
                reader.Close()
                For i = 0 To bc.Count - 1
                    wh = "select distinct(design) from tempstock where quality=@quality and instock=1"
                    cmd = New MySqlCommand(wh, con)
                    cmd.Parameters.AddWithValue("@quality", bc(i))
                    reader = cmd.ExecuteReader
                    While reader.Read
                        bf.Add(reader.GetString(0))

                        bd.Add(bc(i))

                    End While
                    reader.Close()
                Next
                For i = 0 To bd.Count - 1

                    wh = "select distinct(siz) from tempstock where quality=@quality and design=@design and instock=1"


                    cmd = New MySqlCommand(wh, con)
                    cmd.Parameters.AddWithValue("@quality", bd(i))
                    cmd.Parameters.AddWithValue("@design", bf(i))
                    reader = cmd.ExecuteReader
                    While reader.Read
                        bl.Add(reader.GetString(0))
                        bg.Add(bd(i))

                        be.Add(bf(i))
                    End While
                    reader.Close()
                Next

                For i = 0 To bg.Count - 1
                    wh = "select distinct(color) from tempstock where quality=@quality and design=@design and siz=@siz and instock=1"
                    cmd = New MySqlCommand(wh, con)
                    cmd.Parameters.AddWithValue("@quality", bg(i))
                    cmd.Parameters.AddWithValue("@design", be(i))
                    cmd.Parameters.AddWithValue("@siz", bl(i))
                    reader = cmd.ExecuteReader
                    While reader.Read
                        bh.Add(reader.GetString(0))
                        bm.Add(bg(i))
                        bn.Add(be(i))
                        bi.Add(bl(i))

                    End While
                    reader.Close()
                Next
                tempQnty = 0
                tempTotal = 0

                xlworksheet.Cells(cnt, 3) = "Quality"
                xlworksheet.Cells(cnt, 4) = "Design"
                xlworksheet.Cells(cnt, 5) = "Color"
                xlworksheet.Cells(cnt, 6) = "Size"
                xlworksheet.Cells(cnt, 7) = "Quantity"
                xlworksheet.Cells(cnt, 8) = "Area"
                cnt = cnt + 1
                For i = 0 To bh.Count - 1
                    ' Only instock is selected, so no unit is read from tempstock. The unit for
                    ' every row here comes from the class field Len.
                    wh = "select instock from tempstock where quality=@quality and design=@design and siz=@siz and color=@color and instock=1"
                    cmd = New MySqlCommand(wh, con)
                    cmd.Parameters.AddWithValue("@quality", bm(i))
                    cmd.Parameters.AddWithValue("@design", bn(i))
                    cmd.Parameters.AddWithValue("@siz", bi(i))
                    cmd.Parameters.AddWithValue("@color", bh(i))
                    ' tempQnty is zeroed before each count, so a combination with no rows reports
                    ' 0.
                    tempQnty = 0
                    reader = cmd.ExecuteReader
                    While reader.Read
                        tempQnty = tempQnty + 1


                    End While
                    reader.Close()


                    xlworksheet.Cells(cnt + i, 3) = "'" & bm(i)
                    xlworksheet.Cells(cnt + i, 4) = "'" & bn(i)
                    xlworksheet.Cells(cnt + i, 5) = "'" & bh(i)
                    xlworksheet.Cells(cnt + i, 6) = bi(i)
                    xlworksheet.Cells(cnt + i, 7) = tempQnty
                    ' The shared Len field is rewritten in place, so a value mapped once stays in
                    ' word form.
                    If Len = "M" Then
                        Len = "Meter"
                    ElseIf Len = "F" Then
                        Len = "Feet"
                    ElseIf Len = "Y" Then
                        Len = "Yard"
                    End If
                    'calculate meter value******
                    Try
                        calculateArea(bi(i), Len)
                        xlworksheet.Cells(cnt + i, 8) = tempQnty * cAREA

                        '*******************

                        temp4 = temp4 + (cAREA * tempQnty)
                    Catch ex As Exception
                        xlworksheet.Cells(cnt + i, 8) = 0
                    End Try


                    tempTotal = tempTotal + tempQnty
                    tempQnty = 0
                Next
                ' This uses the same spacing as the other sections: one blank row, the totals row,
                ' then a gap before anything written after.
                cnt = cnt + bh.Count


                xlworksheet.Cells(cnt + 1, 1) = "Tot.Qnty"
                xlworksheet.Cells(cnt + 1, 2) = tempTotal
                xlworksheet.Cells(cnt + 1, 3) = "Tot.Area"
                xlworksheet.Cells(cnt + 1, 4) = temp4
                cnt = cnt + 3

            End If

            ' Excel becomes visible before the save, so the user still sees the filled sheet if
            ' SaveAs fails.
            xlapp.Application.Visible = True
            Try

                ' The name is Label29.Text, an underscore, then the current time. The format is
                ' day_month_four-digit-year, a space, and hour_minute_second in 24-hour form with
                ' no zero padding. No extension or file format is passed to SaveAs.
                xlworkbook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\" & Label29.Text & "_" & Format(DateTime.Now, "d_M_yyyy H_m_s"))
                ' A failed save is swallowed with no message.
            Catch ex As Exception

            Finally
                ' Only the COM references are released here. Quit is not called, so Excel stays
                ' open with the report.
                releaseObject(xlapp)
                releaseObject(xlworkbook)
                releaseObject(xlworksheet)
            End Try

        Catch ex As Exception
            ' Any failure in the report, from opening Excel to a query error, ends up here with
            ' the same message. The workbook is closed without saving and Excel is quit.
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
            If xlworkbook IsNot Nothing Then xlworkbook.Close(False)
            If xlapp IsNot Nothing Then xlapp.Quit()
            ' Any of these may still be Nothing if the failure came before it was assigned.
            ' releaseObject's own Catch absorbs what ReleaseComObject raises in that case.
            releaseObject(xlworksheet)
            releaseObject(xlworkbook)
            releaseObject(xlapp)
        End Try

    End Function

    ''' <summary>
    ''' Frees one Excel COM object. Errors are swallowed, so it can be called in any cleanup path
    ''' without raising.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            ' This drops the runtime wrapper's reference count, so Excel can shut down once no
            ' other reference to it remains.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            ' obj is passed ByVal, so this clears only the local parameter. The caller's variable
            ' still refers to the released wrapper.
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            ' GC.Collect runs on every call, whether or not the release succeeded, so any
            ' remaining wrappers are finalised promptly.
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Maps the ComboBox1 display text to a stock table column name and stores it in the class
    ''' field str.
    ''' </summary>
    Function change() As Boolean
        ' Only these five exact texts change str. Any other text leaves its previous value in
        ' place.
        If ComboBox1.Text = "Carpet No." Then
            ' "Carpet No." maps to the baleno column. The other four use the same column names as
            ' the stock queries above, with Size becoming siz.
            str = "baleno"
        ElseIf ComboBox1.Text = "Quality" Then
            str = "quality"
        ElseIf ComboBox1.Text = "Design" Then
            str = "design"
        ElseIf ComboBox1.Text = "Size" Then
            str = "siz"
        ElseIf ComboBox1.Text = "Color" Then
            str = "color"
        End If

    End Function



End Class
