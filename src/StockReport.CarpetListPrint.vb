' Builds Excel stock listings of in-stock carpets from the finishedstock table and handles the
' form's report options. Each report opens a template workbook, writes one row per carpet from
' sheet row 7, and fills the area column with whatever cAREA holds after calculateArea runs. It
' then adds piece and area totals, saves a copy under Common Files\XL_Report, and leaves Excel
' visible. The size buttons move values between ListBox8 and ListBox7, and prnt_osno then uses
' each ListBox7 item as an osno to look up. All queries share the open connection con, which takes
' one open reader at a time, so each reader is closed before the next query runs.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class StockReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Button21 to Button23 are only switched on or off here, by the RadioButton9 and RadioButton11
    ''' handlers.
    ''' </summary>
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button

    ''' <summary>
    ''' Lists in-stock carpets for the osno values placed in ListBox7. It first resolves which of
    ''' those values are in stock, then writes the rows of each one in turn.
    ''' </summary>
    Function prnt_osno()
        Dim cntr, row1 As Integer, row2 As Short
        Dim s As String
        Dim quality As Integer

        Dim tgt_a1, tgt_a2, tgt_b4, tgt_c4, tgt_b5 As String
        Dim aryindex As Integer
        Dim xlrng, xlrng1, xlrng2, xlrng4, xlrng5, xlrng6 As Excel.Range

        Dim sz As Short
        Dim totarea As Decimal
        Dim totslno As Integer

        ' Stops before Excel is started when nothing was chosen. The RadioButton14 exemption is
        ' for the all-carpets mode.
        If ListBox7.Items.Count = 0 And RadioButton14.Checked = False Then
            MsgBox("Please Add Size First.", MsgBoxStyle.Critical, "No Data")
            Exit Function
        End If

        row2 = 0
        row1 = 0
        quality = 0

        Dim osno As New List(Of String)
        osno.Clear()
        Dim slist As New List(Of Integer)
        Dim cmd As MySqlCommand
        Dim sq As Object
        Dim rd1 As MySqlDataReader
        Dim i As Integer
        Dim slq As String

        '************ Start:osno
        For i = 0 To ListBox7.Items.Count - 1

            ' This pass turns each ListBox7 item into an osno only if it has an in-stock row.
            ' Items with no stock drop out. An item listed twice in ListBox7 is added twice, so
            ' its carpets are printed twice.
            sq = "select distinct(osno) from finishedstock where instock=1 and osno= @osno "
            cmd = New MySqlCommand(sq, con)
            cmd.Parameters.AddWithValue("@osno", ListBox7.Items(i))

            rd1 = cmd.ExecuteReader

            While rd1.Read

                osno.Add(rd1.GetString(0))

            End While

            ' The reader must be closed before the next loop pass calls ExecuteReader on the same
            ' connection, since MySqlConnection allows only one open reader.
            rd1.Close()

        Next
        '************ End:osno



        cntr = 0


        tgt_a1 = "A5"

        'Create new Excel object

        Dim excelApplication As Excel.Application
        Dim excelWorkBook As Excel.Workbook
        Dim excelWorksheet As Excel.Worksheet
        ' Start Excel and get Application object.
        excelApplication = New Excel.Application()

        ' Open the template workbook.
        excelWorkBook = excelApplication.Workbooks.Open(Application.StartupPath() & "\Common Files\ReportToExcel\Chart_Stock_Details.xls")

        '        Get the worksheet.
        excelWorksheet = excelWorkBook.Worksheets("sheet1")
        excelApplication.Visible = True
        ' The template's header cells take the company name at F2 and the print date at K3.
        excelWorksheet.Cells(2, 6) = CompanyNam

        excelWorksheet.Cells(3, 11) = "Print Date : " & Format(Date.Today, "d/M/yyyy")

        sz = 4
        cntr = 0
        ' Data starts at row 7, below the template header. row2 is a Short, so a listing that
        ' passed 32,767 rows would overflow.
        row2 = 7
        aryindex = 0
        totslno = 0
        totarea = 0
        Dim measure As String = ""

        For cntr = 0 To osno.Count - 1

            Dim cmd1 As MySqlCommand
            Dim sq1 As Object
            Dim rd2 As MySqlDataReader

            sq1 = "select * from finishedstock where osno=@osno and instock=1"
            cmd1 = New MySqlCommand(sq1, con)
            cmd1.Parameters.AddWithValue("@osno", osno(cntr))

            rd2 = cmd1.ExecuteReader

            ' Finally closes the reader even when a GetString call throws, for example on a NULL
            ' column, so the next osno query can still open a reader.
            Try
            While rd2.Read

                measure = ""

                ' Column 8 of finishedstock is read as the unit code and column 4 as the size text
                ' given to calculateArea. These indexes depend on the table's column order under
                ' select *.
                measure = rd2.GetString(8)

                measure = Trim(measure)

                ' cAREA is written to the sheet as this row's area. A unit code other than M, F,
                ' Y, I or P gives an area of 0.
                If measure = "M" Then
                    calculateArea(rd2.GetString(4), "Meter")
                ElseIf measure = "F" Then
                    calculateArea(rd2.GetString(4), "Feet")
                ElseIf measure = "Y" Then
                    calculateArea(rd2.GetString(4), "Yard")
                ElseIf measure = "I" Then
                    calculateArea(rd2.GetString(4), "Inch")
                ElseIf measure = "P" Then
                    calculateArea(rd2.GetString(4), "Piece")
                Else
                    cAREA = 0
                End If

                ' Sheet columns A to G take fields 1, 2, 3, 5, 4, the area and 0. Field 5 goes
                ' before field 4, and field 2 is written with a leading space.
                excelWorksheet.Cells(row2, 1) = rd2.GetString(1)
                excelWorksheet.Cells(row2, 2) = " " & rd2.GetString(2)
                excelWorksheet.Cells(row2, 3) = rd2.GetString(3)
                excelWorksheet.Cells(row2, 4) = rd2.GetString(5)
                excelWorksheet.Cells(row2, 5) = rd2.GetString(4)
                excelWorksheet.Cells(row2, 6) = cAREA
                excelWorksheet.Cells(row2, 7) = rd2.GetString(0)
                ' Both totals grow once per written row, so carpets with an unknown unit code
                ' still count as pieces but add 0 area.
                totslno = totslno + 1
                totarea = totarea + cAREA

                row2 = row2 + 1

            End While

            Finally
            rd2.Close()
            End Try

        Next

        'excel total area 
        row2 = row2 + 1
        excelWorksheet.Cells(row2, 3) = "Tot.Pcs."
        excelWorksheet.Cells(row2 + 1, 3) = "Tot.Area"

        excelWorksheet.Cells(row2, 4) = totslno
        excelWorksheet.Cells(row2 + 1, 4) = totarea


        Try
            ' The file name carries the day as d_M_yy, after a space that follows the folder
            ' separator. If this save throws, the fixed name Chart_stk_ReportA is tried, and a
            ' failure there is not caught.
            excelWorkBook.SaveAs(Application.StartupPath() & "\Common Files\XL_Report\ " & "Chart_stk_Report_" & Format(Date.Now, "d_M_yy"))
        Catch exp As Exception

            excelWorkBook.SaveAs(Application.StartupPath() & "\Common Files\XL_Report\ " & "Chart_stk_ReportA")
        End Try

        ' Only the COM references are released and any error is ignored. Excel is not quit, so the
        ' workbook stays open for the user.
        Try
            'Releases the excel COM object
            releaseObject(excelApplication)
            releaseObject(excelWorkBook)
            releaseObject(excelWorksheet)
        Catch exp As Exception
        End Try

    End Function

    ''' <summary>
    ''' Works like prnt_osno but takes every in-stock row in a single query. Button30_Click calls it
    ''' only when RadioButton14 is checked, so the empty-ListBox7 guard does not block that path.
    ''' </summary>
    Function prnt_crptnowisall()
        Dim cmd As MySqlCommand
        Dim i As Integer
        Dim row1 As Integer, row2 As Short
        Dim quality As Integer
        Dim s As String
        Dim sq As Object
        Dim rd1 As MySqlDataReader
        Dim xlrng, xlrng1, xlrng2, xlrng4, xlrng5, xlrng6 As Excel.Range
        Dim sz As Short
        Dim slno As Integer
        Dim cntr As Integer

        Dim totarea As Decimal
        Dim totslno As Integer

        If ListBox7.Items.Count = 0 And RadioButton14.Checked = False Then
            MsgBox("Please Add Size First.", MsgBoxStyle.Critical, "No Data")
            Exit Function
        End If

        row2 = 0
        row1 = 0
        quality = 0

        cntr = 0

        Dim tgt_a1 As String

        tgt_a1 = "A5"

        'Create new Excel object

        Dim excelApplication As Excel.Application
        Dim excelWorkBook As Excel.Workbook
        Dim excelWorksheet As Excel.Worksheet
        ' Start Excel and get Application object.
        excelApplication = New Excel.Application()

        ' Open the template workbook.
        excelWorkBook = excelApplication.Workbooks.Open(Application.StartupPath() & "\Common Files\ReportToExcel\Chart_Stock_Details.xls")

        '        Get the worksheet.
        excelWorksheet = excelWorkBook.Worksheets("sheet1")
        excelApplication.Visible = True
        excelWorksheet.Cells(2, 6) = CompanyNam

        excelWorksheet.Cells(3, 11) = "Print Date : " & Format(Date.Today, "d/M/yyyy")

        sz = 4
        slno = 0
        row2 = 7
        i = 0
        totslno = 0
        totarea = 0
        Dim measure As String = ""

        ' There is no ORDER BY, so rows appear in the order the server returns them.
        sq = "select * from finishedstock where instock=1"
        cmd = New MySqlCommand(sq, con)

        rd1 = cmd.ExecuteReader
        Try
        While rd1.Read

            measure = ""

            measure = rd1.GetString(8)

            measure = Trim(measure)

            ' Same unit mapping as prnt_osno: an unrecognised code sets cAREA to 0 rather than
            ' calling calculateArea.
            If measure = "M" Then
                calculateArea(rd1.GetString(4), "Meter")
            ElseIf measure = "F" Then
                calculateArea(rd1.GetString(4), "Feet")
            ElseIf measure = "Y" Then
                calculateArea(rd1.GetString(4), "Yard")
            ElseIf measure = "I" Then
                calculateArea(rd1.GetString(4), "Inch")
            ElseIf measure = "P" Then
                calculateArea(rd1.GetString(4), "Piece")
            Else
                cAREA = 0
            End If

            excelWorksheet.Cells(row2, 1) = rd1.GetString(1)
            excelWorksheet.Cells(row2, 2) = " " & rd1.GetString(2)
            excelWorksheet.Cells(row2, 3) = rd1.GetString(3)
            excelWorksheet.Cells(row2, 4) = rd1.GetString(5)
            excelWorksheet.Cells(row2, 5) = rd1.GetString(4)
            excelWorksheet.Cells(row2, 6) = cAREA
            excelWorksheet.Cells(row2, 7) = rd1.GetString(0)
            totslno = totslno + 1
            totarea = totarea + cAREA

            row2 = row2 + 1

        End While

        Finally
        rd1.Close()
        End Try

        ' The totals go one row below the last carpet, laid out as in prnt_osno.
        row2 = row2 + 1
        excelWorksheet.Cells(row2, 3) = "Tot.Pcs."
        excelWorksheet.Cells(row2 + 1, 3) = "Tot.Area"

        excelWorksheet.Cells(row2, 4) = totslno
        excelWorksheet.Cells(row2 + 1, 4) = totarea


        Try
            excelWorkBook.SaveAs(Application.StartupPath() & "\Common Files\XL_Report\ " & "Chart_stk_Report_" & Format(Date.Now, "d_M_yy"))
        Catch exp As Exception

            excelWorkBook.SaveAs(Application.StartupPath() & "\Common Files\XL_Report\ " & "Chart_stk_ReportA")
        End Try

        Try
            'Releases the excel COM object
            releaseObject(excelApplication)
            releaseObject(excelWorkBook)
            releaseObject(excelWorksheet)
        Catch exp As Exception
        End Try


    End Function

    ''' <summary>
    ''' Prints the colour report through printColor.
    ''' </summary>
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        printColor()
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when a button is cleared, so this runs on both transitions and
    ''' reloads colours each time. This one locks the colour pick lists and their buttons.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton11.CheckedChanged
        ListBox6.Enabled = False
        ListBox5.Enabled = False
        Button24.Enabled = False
        Button23.Enabled = False
        Button22.Enabled = False
        Button21.Enabled = False
        loadColor()
    End Sub

    ''' <summary>
    ''' Unlocks the colour lists and move buttons for picking, then reloads the colours.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
        ListBox6.Enabled = True
        ListBox5.Enabled = True
        Button24.Enabled = True
        Button23.Enabled = True
        Button22.Enabled = True
        Button21.Enabled = True
        loadColor()
    End Sub

    Private Sub pnlprintstockbysize_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlprintstockbysize.Paint

    End Sub


    ''' <summary>
    ''' Opens a new StockDetail window on each call; there is no Handles clause.
    ''' </summary>
    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SK As New StockDetail
        SK.Show()
        SK.Focus()
    End Sub

    Private Sub ProgressBar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgressBar1.Click

    End Sub



    Private Sub pnlprintbyquality_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub CheckBox17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox17.CheckedChanged

    End Sub

    Private Sub RadioButton13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' While checked, fills ComboBox2 with the distinct in-stock osno values in sorted order and
    ''' adds each one to its autocomplete source. Any error leaves the list as far as it got.
    ''' </summary>
    Private Sub RadioButton13_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton13.CheckedChanged
        Dim rd As MySqlDataReader
        If RadioButton13.Checked Then
            ComboBox2.Items.Clear()
            ComboBox2.Items.Clear()

            Try
                Dim cmd As MySqlCommand
                Dim sql As String

                sql = "select distinct(osno) from finishedstock where instock=1 order by osno"
                cmd = New MySqlCommand(sql, con)
                rd = cmd.ExecuteReader
                While rd.Read

                    ComboBox2.Items.Add(rd.GetValue(0))
                    ComboBox2.AutoCompleteCustomSource.Add(rd.GetString(0))

                End While
                rd.Close()

            Catch ex As Exception
            Finally
                ' rd stays Nothing if ExecuteReader throws, hence the check before closing here as
                ' well as after the loop.
                If rd IsNot Nothing Then rd.Close()
            End Try


            GroupBox1.Visible = True
            ComboBox2.Visible = True

        Else
            ' When unchecked, only ComboBox2 is hidden; GroupBox1 stays visible either way.
            GroupBox1.Visible = True
            ComboBox2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' RadioButton22 selects printraw_finished; any other state prints the chart.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If RadioButton22.Checked = True Then
            printraw_finished()
        Else
            printchart()
        End If
    End Sub

    ''' <summary>
    ''' Hides all six print panels at once; there is no Handles clause.
    ''' </summary>
    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pnlprintallstocks.Visible = False
        pnlprintbyquality.Visible = False
        pnlprintstockbycolor.Visible = False
        pnlprintstockbydate.Visible = False
        pnlprintstockbydesign.Visible = False
        pnlprintstockbysize.Visible = False
    End Sub

    Private Sub CheckBox28_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox28.CheckedChanged
        If CheckBox28.Checked = True Then
            ComboBox3.Visible = True
        Else
            ComboBox3.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The quality combo and GroupBox1 are shown in turn, never together.
    ''' </summary>
    Private Sub Chkqlity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chkqlity.CheckedChanged
        If Chkqlity.Checked = True Then
            cmbqlty.Visible = True
            GroupBox1.Visible = False
        Else
            cmbqlty.Visible = False
            GroupBox1.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Adds the item before removing it, because Remove clears the selection and SelectedItem would
    ''' then be Nothing.
    ''' </summary>
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        If ListBox6.SelectedItem = Nothing Then
            MsgBox("Please Select One Value in Color", vbInformation, "Selection Error")
        Else
            ListBox5.Items.Add(ListBox6.SelectedItem)
            ListBox6.Items.Remove(ListBox6.SelectedItem)
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected size from the available list, ListBox8, to the selected list, ListBox7,
    ''' adding it before removal for the same reason as Button24.
    ''' </summary>
    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        If ListBox8.SelectedItem = Nothing Then
            MsgBox("Please Select One Value in Size", vbInformation, "Selection Error")
        Else
            ListBox7.Items.Add(ListBox8.SelectedItem)
            ListBox8.Items.Remove(ListBox8.SelectedItem)
        End If
    End Sub

    ''' <summary>
    ''' Copies every item first and clears afterwards, since removing by index inside the loop would
    ''' shift the remaining items.
    ''' </summary>
    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        For z = 0 To ListBox8.Items.Count - 1
            ListBox7.Items.Add(ListBox8.Items.Item(z))
        Next
        ListBox8.Items.Clear()
    End Sub

    ''' <summary>
    ''' Returns one selected size from ListBox7 to ListBox8.
    ''' </summary>
    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        If ListBox7.SelectedItem = Nothing Then
            MsgBox("Please Select One Value in Selected Size", vbInformation, "Selection Error")
        Else
            ListBox8.Items.Add(ListBox7.SelectedItem)
            ListBox7.Items.Remove(ListBox7.SelectedItem)
        End If
    End Sub

    ''' <summary>
    ''' Returns every selected size to ListBox8 in one step.
    ''' </summary>
    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        For z = 0 To ListBox7.Items.Count - 1
            ListBox8.Items.Add(ListBox7.Items.Item(z))
        Next
        ListBox7.Items.Clear()
    End Sub

    ''' <summary>
    ''' Enables hand-picking sizes into ListBox7 and reloads the size lists.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton12.CheckedChanged
        ListBox8.Enabled = True
        ListBox7.Enabled = True
        Button29.Enabled = True
        Button28.Enabled = True
        Button27.Enabled = True
        Button26.Enabled = True
        loadSize()
    End Sub

    ''' <summary>
    ''' Locks the size lists for the all-carpets mode that prnt_crptnowisall uses, then reloads the
    ''' sizes.
    ''' </summary>
    Private Sub RadioButton14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton14.CheckedChanged
        ListBox8.Enabled = False
        ListBox7.Enabled = False
        Button29.Enabled = False
        Button28.Enabled = False
        Button27.Enabled = False
        Button26.Enabled = False
        loadSize()
    End Sub

    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        ' Qnty wise, chart wise or carpet-number wise (by order number when RadioButton13 is checked)
        If RadioButton15.Checked = True Then
            printSize()
        ElseIf RadioButton16.Checked = True Then
            chartprnt()
        ElseIf RadioButton13.Checked = True Then
            prnt_osno()
        ElseIf RadioButton14.Checked = True Then
            prnt_crptnowisall()
        Else
            prnt_crptnowise()
        End If
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        printDate()
    End Sub

    ''' <summary>
    ''' Finished stock received up to DateTimePicker1 (RadioButton1) or from DateTimePicker1 to
    ''' DateTimePicker2, one row a carpet from row 7 as print does, then the totals.
    ''' </summary>
    Public Function printDate() As Boolean
        Dim i As Integer = 7
        Dim k As Integer = 0
        Dim cost1 As Double = 0
        Dim app As New Excel.Application
        Dim wb As Excel.Workbook = app.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\stockreport.xls")
        Dim sht As Excel.Worksheet = wb.Worksheets("sheet1")
        ' B4 shows the Label2 caption with either the upto date or the from-to range.
        sht.Cells(4, 2) = Label2.Text & " " & If(RadioButton1.Checked, "Upto " & DateTimePicker1.Text, DateTimePicker1.Text & " To " & DateTimePicker2.Text)
        Dim rows As New DataTable
        rows.Load(New MySqlCommand("select * from finishedstock where instock=1 order by baleno", con).ExecuteReader)
        For Each r As DataRow In rows.Rows
            ' Concatenating with "" turns a DBNull date into an empty string before it reaches
            ' CheckGreaterMonth.
            Dim dat As String = "" & r(11)
            If RadioButton1.Checked Then
                ' In range mode the non-short-circuit And calls CheckGreaterMonth for both bounds.
                ' A row is kept only when both calls return True.
                If Not CheckGreaterMonth(dat, DateTimePicker1.Text) Then Continue For
            ElseIf Not (CheckGreaterMonth(DateTimePicker1.Text, dat) And CheckGreaterMonth(dat, DateTimePicker2.Text)) Then
                Continue For
            End If
            sht.Cells(i, 3) = r(1)
            ' The leading apostrophe makes Excel store these fields as text, so values such as
            ' leading zeros are kept as typed.
            sht.Cells(i, 4) = "'" & r(2)
            sht.Cells(i, 5) = "'" & r(3)
            sht.Cells(i, 6) = r(5)
            sht.Cells(i, 7) = r(4)
            ' Here M maps to Meter, F to Feet and every other code to Yard. So I, P and blank
            ' units are measured as Yard, unlike the other reports, which give them Piece, Inch or
            ' 0.
            calculateArea("" & r(4), If(Trim("" & r(8)) = "M", "Meter", If(Trim("" & r(8)) = "F", "Feet", "Yard")))
            sht.Cells(i, 8) = cAREA
            sht.Cells(i, 9) = dat
            cost1 = cost1 + cAREA
            i = i + 1
            k = k + 1
        Next
        ' Totals go one row below the data. For example, five carpets fill rows 7 to 11, leave i
        ' at 12, and put the totals on row 13.
        sht.Cells(i + 1, 3) = "Total"
        sht.Cells(i + 1, 5) = "Pieces:"
        sht.Cells(i + 1, 6) = k
        sht.Cells(i + 1, 7) = "Area:"
        sht.Cells(i + 1, 8) = cost1
        app.Application.Visible = True
        ' The name ends in a timestamp down to the second, so runs in different seconds save to
        ' separate files.
        wb.SaveAs(Application.StartupPath & "\Common Files\XL_Report\" & Label2.Text & "_" & Format(Date.Now, "d_M_yyyy H_m_s"))
    End Function
End Class
