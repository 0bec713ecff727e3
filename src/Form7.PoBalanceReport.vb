' Two methods build an open purchase-order balance report in Excel for the order number typed in
' txtodrno, working from the "Report Open PO Balance.xls" template. Each method first gathers the
' order's distinct keys into index-aligned lists: quality and design, plus size in load_pobalsz.
' It then runs one pass per key over sheetdetails, ordersheet, finishedstock and issueorder,
' writing one row per key from row 5 down. Both methods share the form's open connection con, and
' load_pobalsz also opens and closes con1. Excel is shown and a timestamped copy is saved, and the
' COM objects are released through releaseObject.
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    Function load_pobal()
        ' Each call starts its own Excel instance, and the Finally block quits it if the report
        ' never reached the point of showing it.
        Dim Excel As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass
        Dim exlBooks As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim exlSheets As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Try
        ' The template is opened from the application folder, and the filled workbook is later
        ' saved under a new name, so the template file is not overwritten.
        exlBooks = Excel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel" & "\Report Open PO Balance.xls")
        exlSheets = exlBooks.Worksheets("sheet1")
        ' Rows 1 to 4 hold the template's title and headings, so data rows start at row 5.
        Dim rw_sh1 As Integer = 5
        Dim remain_q13 As Integer = 0
        Dim j As Integer = 1
        Dim a As Integer
        Dim i1 As Integer
        Dim cmd As New MySqlCommand()
        Dim dat As String
        Dim reader As MySqlDataReader
        Dim str As String

        Dim qual As New List(Of String)
        Dim design As New List(Of String)
        Dim Quality1 As New List(Of String)
        Dim tno As New List(Of String)
        Dim sizwe As New List(Of String)
        ' The company name goes into cell A1 of the template.
        exlSheets.Cells(1, 1) = CompanyNam
        str = "select distinct(quality) from  sheetdetails where osno=@osno"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
        reader = cmd.ExecuteReader
        Do While (reader.Read())
            Quality1.Add(reader.GetString(0))
        Loop
        reader.Close()
        ' After this loop qual and design are parallel lists with one entry per quality/design
        ' pair, so qual(j) and design(j) always describe the same report row.
        For j = 0 To Quality1.Count - 1
            str = "select distinct(design) from  sheetdetails where osno=@osno and quality=@quality"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
            cmd.Parameters.AddWithValue("@quality", Quality1(j))
            reader = cmd.ExecuteReader
            Do While (reader.Read())
                design.Add(reader.GetString(0))
                qual.Add(Quality1(j))
            Loop
            reader.Close()

        Next
        Quality1.Clear()
        ' Each pass produces one report row, and the per-row counters are reset first so values do
        ' not carry over between rows.
        For j = 0 To qual.Count - 1
            tno.Clear()
            remain_q13 = 0
            a = 0
            i1 = 0
            str = "select quantity from  sheetdetails where osno=@osno and quality=@quality and design=@design "
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
            cmd.Parameters.AddWithValue("@quality", qual(j))
            cmd.Parameters.AddWithValue("@design", design(j))
            reader = cmd.ExecuteReader
            Do While (reader.Read())
                ' The quantity column is read as text and added to an Integer by implicit
                ' conversion, so every value must be numeric text or the addition throws.
                remain_q13 += reader.GetString(0)
            Loop
            reader.Close()
            ' Column 1 is a 1-based serial number and column 4 repeats the order number; the
            ' leading space makes Excel keep codes and dates as text.
            exlSheets.Cells(rw_sh1, 1) = j + 1
            exlSheets.Cells(rw_sh1, 2) = " " & qual(j)
            exlSheets.Cells(rw_sh1, 3) = " " & design(j)
            exlSheets.Cells(rw_sh1, 4) = " " & txtodrno.Text
            str = "select distinct(dat),dd from  ordersheet where osno=@osno "
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
            reader = cmd.ExecuteReader
            ' The loop exits after the first Read, so only the first ordersheet row is used; the
            ' result depends only on the order number, so every report row gets the same two
            ' dates.
            Do While (reader.Read())
                Exit Do
            Loop
            dat = reader.GetString(1)
            exlSheets.Cells(rw_sh1, 5) = " " & reader.GetString(0)
            reader.Close()
            ' Column 6 is the total ordered quantity for this quality/design, summed over all its
            ' sheetdetails rows; for example, rows of 40 and 60 give 100.
            exlSheets.Cells(rw_sh1, 6) = remain_q13
            i1 = remain_q13
            remain_q13 = 0

            str = "select instock from  finishedstock where osno=@osno and quality=@quality and design=@design"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
            cmd.Parameters.AddWithValue("@quality", qual(j))
            cmd.Parameters.AddWithValue("@design", design(j))
            reader = cmd.ExecuteReader
            ' This counts finishedstock rows rather than adding their instock values, so column 7
            ' is the number of matching stock records.
            Do While (reader.Read())
                remain_q13 += 1
            Loop
            reader.Close()
            exlSheets.Cells(rw_sh1, 7) = remain_q13
            a = remain_q13
            remain_q13 = 0

            ' Any error while collecting tno values is ignored, leaving only the values read
            ' before the error, so the issued quantity below may be partial or 0.
            Try
                str = "select distinct(tno) from  sheetdetails where osno=@osno and quality=@quality and design=@design "
                cmd = New MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
                cmd.Parameters.AddWithValue("@quality", qual(j))
                cmd.Parameters.AddWithValue("@design", design(j))
                reader = cmd.ExecuteReader
                Do While (reader.Read())
                    tno.Add(reader.GetString(0))
                Loop
                reader.Close()
            Catch ex As Exception

            End Try

            ' Issued quantity is totalled over every issueorder row for each distinct tno of this
            ' quality/design.
            For k = 0 To tno.Count - 1
                str = "select quantity from  issueorder where osno=@osno and tno=@tno"
                cmd = New MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
                cmd.Parameters.AddWithValue("@tno", tno(k))
                reader = cmd.ExecuteReader
                Do While (reader.Read())
                    remain_q13 += reader.GetString(0)
                Loop
                reader.Close()
            Next
            exlSheets.Cells(rw_sh1, 8) = remain_q13
            a += remain_q13
            ' Column 9 is ordered minus issued; with 100 ordered and issues of 30 and 25, column 8
            ' shows 55 and column 9 shows 45.
            exlSheets.Cells(rw_sh1, 9) = i1 - remain_q13

            ' Column 10 gets the dd value taken from the first ordersheet row above.
            exlSheets.Cells(rw_sh1, 10) = " " & dat
            rw_sh1 += 1

        Next
        ' Excel is made visible before saving, so the user sees the filled workbook and the
        ' Finally block leaves this instance running.
        Excel.Application.Visible = True
        Try
            ' H is 24-hour and no field is padded, so 14:07:09 becomes 14_7_9 in the name.
            exlBooks.SaveAs(Application.StartupPath & "\Common Files\XL_report\Print_Print_Dyeing_" & Format(DateTime.Now, "d_M_yyyy_H_m_s"))
        Catch ex As Exception
            ' A save failure is reported to the user, but the report stays open in Excel.
            MessageBox.Show(ex.Message)
        End Try
        Finally
            ' The objects are released whether or not the report completes; an Excel that was
            ' never shown is closed first.
            If Not Excel.Visible Then
                Excel.DisplayAlerts = False
                Excel.Quit()
            End If
            ' The sheet and workbook are released only if they were assigned, since opening the
            ' template can fail before that.
            releaseObject(Excel)
            If exlBooks IsNot Nothing Then releaseObject(exlBooks)
            If exlSheets IsNot Nothing Then releaseObject(exlSheets)
        End Try
    End Function
    ''' <summary>
    ''' Builds the same report one level finer, with one row per quality, design and size, and shows
    ''' the size next to the design in column 3.
    ''' </summary>
    Function load_pobalsz()
        Dim Excel As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass
        Dim exlBooks As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim exlSheets As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Try
        exlBooks = Excel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel" & "\Report Open PO Balance.xls")
        exlSheets = exlBooks.Worksheets("sheet1")
        Dim rw_sh1 As Integer = 5
        Dim remain_q13 As Integer = 0
        Dim j As Integer = 1
        Dim a As Integer
        Dim i1 As Integer
        Dim cmd As New MySqlCommand()
        Dim dat As String
        Dim reader As MySqlDataReader
        Dim str As String

        Dim qual As New List(Of String)
        Dim design As New List(Of String)
        Dim Quality1 As New List(Of String)
        Dim tno As New List(Of String)
        Dim sizwe As New List(Of String)
        Dim qual1 As New List(Of String)
        Dim design1 As New List(Of String)
        exlSheets.Cells(1, 1) = CompanyNam
        str = "select distinct(quality) from  sheetdetails where osno=@osno"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
        reader = cmd.ExecuteReader
        Do While (reader.Read())
            Quality1.Add(reader.GetString(0))
        Loop
        reader.Close()
        ' For each quality the designs are read on con, and for each design the sizes are read on
        ' con1, because con still has the design reader open.
        For j = 0 To Quality1.Count - 1
            str = "select distinct(design) from  sheetdetails where osno=@osno and quality=@quality"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
            cmd.Parameters.AddWithValue("@quality", Quality1(j))
            reader = cmd.ExecuteReader
            Do While (reader.Read())
                ' con1 is opened and closed once per design, so it must be closed when this method
                ' is entered, or Open throws.
                con1.Open()
                str = "select distinct(siz) from  sheetdetails where osno=@osno and quality=@quality and design=@design"
                cmd = New MySqlCommand(str, con1)
                cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
                cmd.Parameters.AddWithValue("@quality", Quality1(j))
                cmd.Parameters.AddWithValue("@design", reader.GetString(0))
                Dim reader1 As MySqlDataReader = cmd.ExecuteReader
                Try
                    Do While (reader1.Read())
                        ' The three lists grow together, giving one entry per quality/design/size
                        ' combination, all aligned by index.
                        sizwe.Add(reader1.GetString(0))
                        qual.Add(Quality1(j))
                        design.Add(reader.GetString(0))
                    Loop
                    reader1.Close()
                    con1.Close()
                Catch ex As Exception
                    reader1.Close()
                    con1.Close()
                End Try
            Loop
            reader.Close()

        Next
        Quality1.Clear()
        ' Each pass matches on size as well, so every amount below covers only that one size.
        For j = 0 To qual.Count - 1
            tno.Clear()
            remain_q13 = 0
            a = 0
            i1 = 0
            str = "select quantity from  sheetdetails where osno=@osno and quality=@quality and design=@design and siz=@siz "
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
            cmd.Parameters.AddWithValue("@quality", qual(j))
            cmd.Parameters.AddWithValue("@design", design(j))
            cmd.Parameters.AddWithValue("@siz", sizwe(j))
            reader = cmd.ExecuteReader
            Do While (reader.Read())
                remain_q13 += reader.GetString(0)
            Loop
            reader.Close()
            exlSheets.Cells(rw_sh1, 1) = j + 1
            exlSheets.Cells(rw_sh1, 2) = " " & qual(j)
            ' The size is joined to the design as "design / size" in column 3, because the
            ' template has no separate size column.
            exlSheets.Cells(rw_sh1, 3) = " " & design(j) & " / " & sizwe(j)
            exlSheets.Cells(rw_sh1, 4) = " " & txtodrno.Text
            str = "select distinct(dat),dd from  ordersheet where osno=@osno "
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
            reader = cmd.ExecuteReader
            ' As in load_pobal, only the first ordersheet row supplies the two dates for every
            ' row.
            Do While (reader.Read())
                Exit Do
            Loop
            dat = reader.GetString(1)
            exlSheets.Cells(rw_sh1, 5) = " " & reader.GetString(0)
            reader.Close()
            exlSheets.Cells(rw_sh1, 6) = remain_q13
            i1 = remain_q13
            remain_q13 = 0

            str = "select instock from  finishedstock where osno=@osno and quality=@quality and design=@design and siz=@siz"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
            cmd.Parameters.AddWithValue("@quality", qual(j))
            cmd.Parameters.AddWithValue("@design", design(j))
            cmd.Parameters.AddWithValue("@siz", sizwe(j))
            reader = cmd.ExecuteReader
            ' This counts matching finishedstock rows for this size and does not add up their
            ' instock values.
            Do While (reader.Read())
                remain_q13 += 1
            Loop
            reader.Close()
            exlSheets.Cells(rw_sh1, 7) = remain_q13
            a = remain_q13
            remain_q13 = 0

            Try
                ' Only tno values for this size are collected, so issued quantities are split per
                ' size, and errors are ignored as in load_pobal.
                str = "select distinct(tno) from  sheetdetails where osno=@osno and quality=@quality and design=@design and siz=@siz"
                cmd = New MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
                cmd.Parameters.AddWithValue("@quality", qual(j))
                cmd.Parameters.AddWithValue("@design", design(j))
                cmd.Parameters.AddWithValue("@siz", sizwe(j))
                reader = cmd.ExecuteReader
                Do While (reader.Read())
                    tno.Add(reader.GetString(0))
                Loop
                reader.Close()
            Catch ex As Exception

            End Try

            For k = 0 To tno.Count - 1
                str = "select quantity from  issueorder where osno=@osno and tno=@tno"
                cmd = New MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@osno", txtodrno.Text)
                cmd.Parameters.AddWithValue("@tno", tno(k))
                reader = cmd.ExecuteReader
                Do While (reader.Read())
                    remain_q13 += reader.GetString(0)
                Loop
                reader.Close()
            Next
            exlSheets.Cells(rw_sh1, 8) = remain_q13
            a += remain_q13
            ' Column 9 again holds ordered minus issued for this quality/design/size row.
            exlSheets.Cells(rw_sh1, 9) = i1 - remain_q13

            exlSheets.Cells(rw_sh1, 10) = " " & dat
            rw_sh1 += 1

        Next
        Excel.Application.Visible = True
        Try
            ' The saved file uses the same "Print_Print_Dyeing_" name and timestamp pattern as
            ' load_pobal.
            exlBooks.SaveAs(Application.StartupPath & "\Common Files\XL_report\Print_Print_Dyeing_" & Format(DateTime.Now, "d_M_yyyy_H_m_s"))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Finally
            ' An instance that was never shown, because an error came before Visible was set, is
            ' quit without prompts so no hidden Excel process is left behind.
            If Not Excel.Visible Then
                Excel.DisplayAlerts = False
                Excel.Quit()
            End If
            releaseObject(Excel)
            If exlBooks IsNot Nothing Then releaseObject(exlBooks)
            If exlSheets IsNot Nothing Then releaseObject(exlSheets)
        End Try
    End Function
End Class
