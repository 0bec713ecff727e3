' Builds a finishing-progress report for carpets in a ListView and can export it to an Excel
' workbook. On load the order-number combo is filled from rawstock. Choosing an order number (or a
' shape value when radrefno is checked) and pressing Button3 or Enter runs lod_data. lod_data
' writes two heading rows, then one row per matching rawstock record, looking up six finishing
' tables and packingdetail on a second connection, con1, while the rawstock reader stays open on
' con. print then copies the ListView cell by cell into a template sheet, so it depends on every
' row carrying at least fourteen cells.
Imports MySql.Data.MySqlClient
Public Class Finishing_Report_PO_Wise
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        FadeClose(Me)
    End Sub
    ''' <summary>
    ''' Fills cmbbuyerId's drop-down and autocomplete list with rawstock order numbers through the
    ''' shared connection con; it is called once, from the form's Load handler.
    ''' </summary>
    Public Function LoadordNo() As Object
        Dim command As MySqlCommand
        Dim Query As Object
        Dim reader As MySqlDataReader
        ' Distinct with order by gives each osno once, sorted ascending, so the drop-down holds no
        ' repeats.
        Query = "select distinct(osno) from rawstock order by osno "
        command = New MySqlCommand(Query, con)
        reader = command.ExecuteReader
        Try
            While reader.Read
                Me.cmbbuyerId.Items.Add(reader.GetValue(0))
                ' AutoCompleteCustomSource takes strings, so the value is read with GetString here
                ' while Items takes the raw value. A NULL osno would make GetString throw, and the
                ' empty Catch then ends the fill at that row.
                Me.cmbbuyerId.AutoCompleteCustomSource().Add(reader.GetString(0))

            End While

            reader.Close()
        Catch ex As Exception
        Finally
            reader.Close()
        End Try
    End Function
    Private Sub Finishing_Report_PO_Wise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadordNo()
    End Sub
    ''' <summary>
    ''' Rebuilds the whole report on each call: it clears the list, writes two heading rows, then
    ''' adds one row per rawstock record that passes the date check.
    ''' </summary>
    Public Function lod_data() As Object
        Dim canc As MySqlCommand
        Dim canc1 As MySqlCommand
        Dim QueryCanc As String
        Dim keyValue As String
        Dim readercanc As MySqlDataReader
        ListView1.Items.Clear()
        canc = New MySqlCommand()
        canc1 = New MySqlCommand()

        Dim s As Integer

        ' s is the index of the row being filled and is advanced only after a row is added, so
        ' Items(s) always refers to the newest row. Rows 0 and 1 are headings, and data starts at
        ' index 2.
        s = 0
        ListView1.Items.Add(" Date ")
        ListView1.Items(s).SubItems.Add(" Carpet No ")
        ListView1.Items(s).BackColor = Color.LightGreen

        ListView1.Items(s).SubItems.Add("Quality")
        ListView1.Items(s).SubItems.Add(" Design ")

        ListView1.Items(s).SubItems.Add(" Color ")
        ListView1.Items(s).SubItems.Add(" Size ")
        ListView1.Items(s).SubItems.Add(" WEAVING ")
        ' These six blank cells, indices 7 to 12, are placeholders that the loop below overwrites
        ' with stage names.
        ListView1.Items(s).SubItems.Add("")
        ListView1.Items(s).SubItems.Add("")
        ListView1.Items(s).SubItems.Add("")
        ListView1.Items(s).SubItems.Add("")
        ListView1.Items(s).SubItems.Add("")
        ListView1.Items(s).SubItems.Add("")
        ListView1.Items(s).SubItems.Add("Bell No & Inv.no")

        ' For each l from 1 to 6, the stage name is the first column of the finishingtype row
        ' whose tablename equals l, written to cell 6 + l, so l = 1 fills index 7 and l = 6 fills
        ' index 12. With no such row, Read finds nothing, GetString throws, and the Catch writes
        ' "-" instead.
        For l = 1 To 6

            Try
                QueryCanc = "select *  from finishingtype where tablename='" & l & "' "

                canc = New MySqlCommand(QueryCanc, con)

                readercanc = canc.ExecuteReader()

                readercanc.Read()

                ListView1.Items(s).SubItems(6 + l).Text = readercanc.GetString(0)

                readercanc.Close()

            Catch ex As Exception
                ListView1.Items(s).SubItems(6 + l).Text = "-"

                If readercanc IsNot Nothing Then readercanc.Close()

            End Try

        Next

        s = s + 1
        ' The second heading row labels the date column and the six stage columns. It keeps the
        ' same fourteen cells as the first row so print can read index 13 on it.
        ListView1.Items.Add("")

        ListView1.Items(s).SubItems.Add("")
        ListView1.Items(s).SubItems.Add("")
        ListView1.Items(s).SubItems.Add("")
        ListView1.Items(s).SubItems.Add("")
        ListView1.Items(s).SubItems.Add("")
        ListView1.Items(s).SubItems.Add(" Date ")
        ListView1.Items(s).SubItems.Add(" Date & Name")
        ListView1.Items(s).SubItems.Add(" Date & Name")
        ListView1.Items(s).SubItems.Add(" Date & Name")
        ListView1.Items(s).SubItems.Add(" Date & Name")
        ListView1.Items(s).SubItems.Add(" Date & Name")
        ListView1.Items(s).SubItems.Add(" Date & Name")
        ListView1.Items(s).SubItems.Add("")

        s = s + 1
        ' radrefno picks the filter: when checked, rawstock.shape is matched to ComboBox1,
        ' otherwise osno is matched to cmbbuyerId. The value is passed as a parameter, not spliced
        ' into the SQL text.
        If radrefno.Checked Then
            QueryCanc = "select *  from rawstock where shape=@key "
            keyValue = ComboBox1.Text
        Else
            QueryCanc = "select *  from rawstock where osno=@key "
            keyValue = cmbbuyerId.Text
        End If

        canc = New MySqlCommand(QueryCanc, con)
        canc.Parameters.AddWithValue("@key", keyValue)
        readercanc = canc.ExecuteReader()


        Try
        While readercanc.Read()

            ' Column 11 of the rawstock row is passed second against Datfrom and first against
            ' Datto, and the row is listed only when both CheckGreaterMonth calls return True. And
            ' evaluates both calls every time, unlike AndAlso.
            If CheckGreaterMonth(Datfrom.Text, readercanc.GetValue(11)) And CheckGreaterMonth(readercanc.GetValue(11), Datto.Text) Then

                ' Column 11 becomes the row text and is written again at index 6 under the Date
                ' heading. Columns 5 and 4 are added in that order, so index 4 holds column 5 and
                ' index 5 holds column 4.
                ListView1.Items.Add(readercanc.GetString(11))

                ListView1.Items(s).SubItems.Add(readercanc.GetString(1))
                ListView1.Items(s).SubItems.Add(readercanc.GetString(2))
                ListView1.Items(s).SubItems.Add(readercanc.GetString(3))

                ListView1.Items(s).SubItems.Add(readercanc.GetString(5))
                ListView1.Items(s).SubItems.Add(readercanc.GetString(4))

                ListView1.Items(s).SubItems.Add(readercanc.GetString(11))

                Dim QueryCanc1 As String
                Dim readercanc1 As MySqlDataReader
                ' osno is read by name and the carpet number by position (column 1). Together they
                ' key every lookup below: as osno/baleno in the finishing tables and as
                ' orderno/CarpetNo in packingdetail.
                Dim osnoValue As Object = readercanc("osno")

                ' The lookups need con1 because readercanc is still open on con, and a MySQL
                ' connection serves one open reader at a time. Closing first, with errors ignored,
                ' lets Open succeed whatever state con1 was left in.
                Try
                    con1.Close()
                Catch ex As Exception
                End Try
                con1.Open()
                Dim roll As Boolean = False
                QueryCanc1 = "select *  from finishing1 where osno=@osno and baleno=@baleno  "

                canc1 = New MySqlCommand(QueryCanc1, con1)
                canc1.Parameters.AddWithValue("@osno", osnoValue)
                canc1.Parameters.AddWithValue("@baleno", readercanc.GetString(1))
                readercanc1 = canc1.ExecuteReader()


                ' Exit While keeps only the first matching row. The cell joins that row's column 1
                ' and column 14 with " ,", so values A and B show as "A ,B".
                While readercanc1.Read()
                    roll = True
                    ListView1.Items(s).SubItems.Add(readercanc1.GetString(1) & " ," & readercanc1.GetString(14))
                    Exit While
                End While
                readercanc1.Close()
                ' roll records whether any row matched. Without the "-", this row would be one
                ' cell short and every later stage would shift left. The placeholder keeps
                ' finishing1 to finishing6 at indices 7 to 12 and packingdetail at 13.
                If roll = False Then ListView1.Items(s).SubItems.Add("-")
                roll = False
                QueryCanc1 = "select *  from finishing2 where osno=@osno and baleno=@baleno  "

                canc1 = New MySqlCommand(QueryCanc1, con1)
                canc1.Parameters.AddWithValue("@osno", osnoValue)
                canc1.Parameters.AddWithValue("@baleno", readercanc.GetString(1))
                readercanc1 = canc1.ExecuteReader()


                While readercanc1.Read()
                    roll = True
                    ListView1.Items(s).SubItems.Add(readercanc1.GetString(1) & " ," & readercanc1.GetString(14))
                    Exit While
                End While
                readercanc1.Close()
                If roll = False Then ListView1.Items(s).SubItems.Add("-")
                roll = False
                QueryCanc1 = "select *  from finishing3 where osno=@osno and baleno=@baleno  "

                canc1 = New MySqlCommand(QueryCanc1, con1)
                canc1.Parameters.AddWithValue("@osno", osnoValue)
                canc1.Parameters.AddWithValue("@baleno", readercanc.GetString(1))
                readercanc1 = canc1.ExecuteReader()


                While readercanc1.Read()
                    roll = True
                    ListView1.Items(s).SubItems.Add(readercanc1.GetString(1) & " ," & readercanc1.GetString(14))
                    Exit While
                End While
                readercanc1.Close()
                If roll = False Then ListView1.Items(s).SubItems.Add("-")
                roll = False

                QueryCanc1 = "select *  from finishing4 where osno=@osno and baleno=@baleno  "

                canc1 = New MySqlCommand(QueryCanc1, con1)
                canc1.Parameters.AddWithValue("@osno", osnoValue)
                canc1.Parameters.AddWithValue("@baleno", readercanc.GetString(1))
                readercanc1 = canc1.ExecuteReader()


                While readercanc1.Read()
                    roll = True
                    ListView1.Items(s).SubItems.Add(readercanc1.GetString(1) & " ," & readercanc1.GetString(14))
                    Exit While
                End While
                readercanc1.Close()
                If roll = False Then ListView1.Items(s).SubItems.Add("-")
                roll = False
                QueryCanc1 = "select *  from finishing5 where osno=@osno and baleno=@baleno  "

                canc1 = New MySqlCommand(QueryCanc1, con1)
                canc1.Parameters.AddWithValue("@osno", osnoValue)
                canc1.Parameters.AddWithValue("@baleno", readercanc.GetString(1))
                readercanc1 = canc1.ExecuteReader()


                While readercanc1.Read()
                    roll = True
                    ListView1.Items(s).SubItems.Add(readercanc1.GetString(1) & " ," & readercanc1.GetString(14))
                    Exit While
                End While
                readercanc1.Close()
                If roll = False Then ListView1.Items(s).SubItems.Add("-")
                roll = False
                QueryCanc1 = "select *  from finishing6 where osno=@osno and baleno=@baleno  "

                canc1 = New MySqlCommand(QueryCanc1, con1)
                canc1.Parameters.AddWithValue("@osno", osnoValue)
                canc1.Parameters.AddWithValue("@baleno", readercanc.GetString(1))
                readercanc1 = canc1.ExecuteReader()


                While readercanc1.Read()
                    roll = True
                    ListView1.Items(s).SubItems.Add(readercanc1.GetString(1) & " ," & readercanc1.GetString(14))
                    Exit While
                End While
                readercanc1.Close()
                If roll = False Then ListView1.Items(s).SubItems.Add("-")
                roll = False

                ' packingdetail is matched on orderno and CarpetNo instead, and its cell joins
                ' columns 0 and 14.
                QueryCanc1 = "select *  from packingdetail where orderno=@orderno and CarpetNo=@carpetno  "

                canc1 = New MySqlCommand(QueryCanc1, con1)
                canc1.Parameters.AddWithValue("@orderno", osnoValue)
                canc1.Parameters.AddWithValue("@carpetno", readercanc.GetString(1))
                readercanc1 = canc1.ExecuteReader()


                While readercanc1.Read()
                    roll = True
                    ListView1.Items(s).SubItems.Add(readercanc1.GetString(0) & " ," & readercanc1.GetString(14))
                    Exit While
                End While
                readercanc1.Close()
                If roll = False Then ListView1.Items(s).SubItems.Add("-")
                roll = False
                ListView1.Items(s).SubItems.Add("-")
                ' con1 is closed after each record and reopened for the next, so no reader from
                ' this row stays open on it.
                con1.Close()
                s = s + 1
            End If
        End While
        Finally
            ' Finally closes the rawstock reader even when a lookup throws, which frees con for
            ' LoadordNo and radrefno_CheckedChanged, since both also read through it.
            readercanc.Close()
        End Try

    End Function
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        lod_data()
    End Sub
    Private Sub cmbbuyerId_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbbuyerId.KeyDown
        ' Enter in the order combo runs the same load as Button3.
        If e.KeyCode = Keys.Enter Then
            lod_data()
        End If
    End Sub
    Private Sub cmbbuyerId_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbuyerId.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Runs on both checking and unchecking. It reloads ComboBox1 with each distinct non-empty
    ''' shape from rawstock, testing for NULL before GetString so those rows cannot throw. A
    ''' database error leaves the list as filled so far.
    ''' </summary>
    Private Sub radrefno_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radrefno.CheckedChanged
        Me.ComboBox1.Items.Clear()
        Try
            Dim s As MySqlCommand
            Dim r As MySqlDataReader
            Dim Queryds As String
            Queryds = "Select distinct(shape) from rawstock"
            s = New MySqlCommand(Queryds, con)
            r = s.ExecuteReader()
            While r.Read
                If Not r.IsDBNull(0) AndAlso r.GetString(0) <> "" Then
                    Me.ComboBox1.Items.Add(r.GetString(0))
                End If

            End While
            r.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rv As Integer
        rv = ListView1.Items.Count
        ' Count is zero only before the first load, since lod_data always adds the two heading
        ' rows even when no record matches.
        If rv = 0 Then
            MsgBox("List Empty")
        Else
            print()
        End If
    End Sub
    ''' <summary>
    ''' Copies every ListView row, headings included, into sheet1 of a template workbook, shows
    ''' Excel, then saves a timestamped copy.
    ''' </summary>
    Function print() As Boolean
        Dim ExcelApp As Microsoft.Office.Interop.Excel.Application
        Dim ExcelWkBk As Microsoft.Office.Interop.Excel.Workbook
        Dim ExcelWkSht As Microsoft.Office.Interop.Excel.Worksheet

        Dim Dd As Double
        Dim Rw As Integer

        Try

            ExcelApp = New Microsoft.Office.Interop.Excel.ApplicationClass
            ' The template sits under the program's startup folder; if the file is missing, Open
            ' throws into the outer Catch.
            ExcelWkBk = ExcelApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\fini_report_po.xls")
            ExcelWkSht = ExcelWkBk.Worksheets("sheet1")
            Dim i As Integer
            ' Data starts at sheet row 7, below the PO, reference and date lines written to rows 4
            ' and 5. ListView row q goes to sheet row 7 + q, so the first data row (q = 2) lands
            ' on row 9.
            i = 7
            Rw = 0
            Dd = 0
            ExcelWkSht.Cells(4, 1) = "PO No.: " & cmbbuyerId.Text
            ExcelWkSht.Cells(4, 4) = "Ref No.: " & ComboBox1.Text
            ExcelWkSht.Cells(5, 1) = "Date: From" & Datfrom.Text & " To " & Datto.Text

            For q = 0 To ListView1.Items.Count - 1

                ExcelWkSht.Cells(i, 1) = ListView1.Items(q).Text
                ExcelWkSht.Cells(i, 2) = ListView1.Items(q).SubItems(1).Text
                ' A leading apostrophe makes Excel store these two cells as text, so values that
                ' look like numbers or dates are kept as typed.
                ExcelWkSht.Cells(i, 3) = "'" & ListView1.Items(q).SubItems(2).Text
                ExcelWkSht.Cells(i, 4) = "'" & ListView1.Items(q).SubItems(3).Text
                ExcelWkSht.Cells(i, 5) = ListView1.Items(q).SubItems(4).Text
                ExcelWkSht.Cells(i, 6) = ListView1.Items(q).SubItems(5).Text

                ExcelWkSht.Cells(i, 7) = ListView1.Items(q).SubItems(6).Text
                ExcelWkSht.Cells(i, 8) = ListView1.Items(q).SubItems(7).Text
                ExcelWkSht.Cells(i, 9) = ListView1.Items(q).SubItems(8).Text
                ExcelWkSht.Cells(i, 10) = ListView1.Items(q).SubItems(9).Text
                ExcelWkSht.Cells(i, 11) = ListView1.Items(q).SubItems(10).Text
                ExcelWkSht.Cells(i, 12) = ListView1.Items(q).SubItems(11).Text

                ExcelWkSht.Cells(i, 13) = ListView1.Items(q).SubItems(12).Text

                ExcelWkSht.Cells(i, 14) = ListView1.Items(q).SubItems(13).Text

                i += 1


            Next





            ' The workbook is made visible before saving, so the user sees the filled sheet
            ' whether or not SaveAs succeeds.
            ExcelApp.Application.Visible = True


            Try
                ' The name uses day, month and year without padding and a 24-hour clock with hour
                ' and minute. Two reports saved in the same minute get the same name.
                ExcelWkBk.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ fini_report_po_" + Format(Date.Now, "d_M_yyyy H_m"))
                releaseObject(ExcelApp)
                releaseObject(ExcelWkBk)
                releaseObject(ExcelWkSht)
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ' On an earlier failure, Excel is quit with DisplayAlerts off so no save prompt
            ' appears, and the COM objects are released sheet first, then workbook, then
            ' application.
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
            If ExcelApp IsNot Nothing Then
                ExcelApp.DisplayAlerts = False
                ExcelApp.Quit()
            End If
            releaseObject(ExcelWkSht)
            releaseObject(ExcelWkBk)
            releaseObject(ExcelApp)
        End Try
    End Function
    ''' <summary>
    ''' ReleaseComObject drops the runtime wrapper's hold on the Excel object. GC.Collect sits in
    ''' Finally, so it runs whether or not the release throws.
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
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub
End Class
