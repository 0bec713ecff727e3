' Builds an order-balance Excel report for the order number in txtodrno by filling a copy of the
' Ordbal_reportII template. A first pass writes one row per bale number taken from the
' sheetdetails ranges, with details from ordersheet and orderoptions, and puts "----" in the
' status columns. Three later passes each restart at row 5 and fill those columns from issueorder,
' recieved and packingdetail. The passes share the bale list, the row counter and the connections
' con1, con2 and con3; each Open is paired with a Close because these connections are reused for
' every bale. At the end Excel is shown and the workbook is saved under a timestamped name.
Imports MySql.Data.MySqlClient
Imports System.Math
Imports Microsoft.Office.Interop
Imports System.Reflection
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------SUPPORTING FUNCTION-----------------------------------------------------

    Public Function check()
        Dim rear As Integer
        Dim reader As MySqlDataReader
        Dim reader2 As MySqlDataReader
        Dim reader4 As MySqlDataReader
        ' Collects every bale number in the order it was read. Each later pass loops from the
        ' first element to the last, so an empty list makes list.Item(0) throw; the empty Catch
        ' near the end swallows that, and the report is saved with only the first pass filled in.
        Dim list As New List(Of Integer)

        '---------------------------------------
        Dim xlApp As New Excel.Application
        ' The template is opened from a path relative to the startup folder, so a missing file
        ' fails here before any database query runs.
        Dim xlWorkBook As Excel.Workbook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Ordbal_reportII.xls")
        Dim xlWorkSheet As Excel.Worksheet
        xlWorkSheet = xlWorkBook.Worksheets("sheet1")
        xlWorkSheet.Cells(1, 1) = CompanyNam
        xlWorkSheet.Cells(2, 1) = CompanyAddress1
        ' Rows 1 to 3 hold the heading and data starts at row 5; every pass resets the counter to
        ' 5 so its rows line up with the rows written here.
        Dim rowscount As Integer = 5
        xlWorkSheet.Cells(3, 1) = "Balance Special Order after dispatching UPDATE AS ON   " & Format(Date.Today, "dd.MM.yyyy")

        Dim com As New MySqlCommand
        Dim com1 As New MySqlCommand
        Dim com2 As New MySqlCommand
        Dim br As Boolean = False
        Dim qry, qry1, qry2 As String
        Dim condition, qua As Integer
        Dim air As String
        qry = "select * from  sheetdetails where osno=@osno"

        com = New MySqlCommand(qry, con)
        com.Parameters.AddWithValue("@osno", txtodrno.Text)
        reader = com.ExecuteReader
        Try
        While reader.Read
            ' Columns 9 and 10 are read as strings and converted to Integer implicitly, so values
            ' such as 101 and 104 produce bales 101 to 104, which is four rows. Text that is not a
            ' number throws and goes to the Catch below.
            rear = reader.GetString(9)
            condition = reader.GetString(10)
            For i As Integer = rear To condition
                list.Add(i)

                br = False

                ' con1 is opened once per bale and closed at the end of the iteration, so it must
                ' be closed when the loop starts.
                con1.Open()
                qry1 = "select * from  ordersheet where osno=@osno"

                com1 = New MySqlCommand(qry1, con1)
                com1.Parameters.AddWithValue("@osno", txtodrno.Text)
                reader4 = com1.ExecuteReader
                ' The loop exits after the first row, so only the first ordersheet row for the
                ' order is used. If no row matches, GetString on the next lines throws and control
                ' goes to the Catch that quits Excel.
                While reader4.Read
                    Exit While
                End While
                xlWorkSheet.Cells(rowscount, 1) = i
                xlWorkSheet.Cells(rowscount, 2) = reader4.GetString(1)
                xlWorkSheet.Cells(rowscount, 3) = txtodrno.Text
                xlWorkSheet.Cells(rowscount, 4) = reader.GetString(3)

                air = ""
                con2.Open()
                qry2 = "select distinct(airno) from  orderoptions where osno=@osno and tno=@tno"
                com2 = New MySqlCommand(qry2, con2)
                com2.Parameters.AddWithValue("@osno", txtodrno.Text)
                com2.Parameters.AddWithValue("@tno", reader.GetString(8))
                ' Only the first distinct airno for this order and tno is kept; if there is none,
                ' column 5 is left as an empty string.
                reader2 = com2.ExecuteReader
                While reader2.Read
                    air = reader2.GetString(0)
                    Exit While
                End While
                reader2.Close()
                xlWorkSheet.Cells(rowscount, 5) = air
                xlWorkSheet.Cells(rowscount, 6) = " " & reader.GetString(14)
                xlWorkSheet.Cells(rowscount, 7) = reader.GetString(2)
                xlWorkSheet.Cells(rowscount, 8) = reader.GetString(1)
                ' Each row stands for a single bale, so the quantity column is always 1.
                xlWorkSheet.Cells(rowscount, 9) = 1
                xlWorkSheet.Cells(rowscount, 10) = reader4.GetString(9)
                ' Columns 11 to 16 are placeholders that the later passes overwrite when they find
                ' a record, so any "----" left at the end means no matching record was found.
                xlWorkSheet.Cells(rowscount, 11) = "----"
                xlWorkSheet.Cells(rowscount, 12) = "----"
                xlWorkSheet.Cells(rowscount, 13) = "----"
                xlWorkSheet.Cells(rowscount, 14) = "----"
                xlWorkSheet.Cells(rowscount, 15) = "----"
                xlWorkSheet.Cells(rowscount, 16) = "----"
                rowscount = rowscount + 1

                reader4.Close()
                reader2.Close()
                con1.Close()
                con2.Close()
            Next
        End While
        Catch
            ' The workbook and sheet are handed to quitExcel and the exception is rethrown, so the
            ' caller sees the error and none of the later passes run. The Finally block still
            ' closes the reader and both connections.
            quitExcel(xlApp, xlWorkBook, xlWorkSheet)
            Throw
        Finally
            reader.Close()
            con1.Close()
            con2.Close()
        End Try

        ' step1 || ISSUEORDER
        Dim qua1 As Integer
        Dim rcv As String
        qua1 = 0
        Try
            rowscount = 5
            ' Pass 1 looks up the issue record whose startbale equals each bale number. VB lets
            ' the loop body change i, and the body does so when one record covers several bales.
            For i As Integer = list.Item(0) To list.Item(list.Count - 1)
                br = False
                rcv = ""
                qua1 = 0
                Try
                    con2.Open()
                    qry2 = "select distinct(osno),dat,slipno,id,quantity from  issueorder where osno=@osno  and startbale=@startbale"

                    com2 = New MySqlCommand(qry2, con2)
                    com2.Parameters.AddWithValue("@osno", txtodrno.Text)
                    com2.Parameters.AddWithValue("@startbale", CStr(i))
                    reader2 = com2.ExecuteReader
                    While reader2.Read
                        ' The quantity is the number of bales in the issue. It is converted
                        ' implicitly to Integer, and only the first matching row is used.
                        qua1 = reader2.GetString(4)
                        br = True
                        Exit While
                    End While
                    If br = True Then
                        ' For example, startbale 10 with quantity 3 writes "ON LOOM10", "ON
                        ' LOOM11" and "ON LOOM12" on three rows. i is raised to 12 inside the loop
                        ' and Next moves it to 13, so bales 11 and 12 are not looked up again.
                        For j As Integer = 1 To qua1
                            rcv = reader2.GetString(2)
                            xlWorkSheet.Cells(rowscount, 11) = "ON LOOM" & i
                            xlWorkSheet.Cells(rowscount, 12) = reader2.GetString(1)
                            xlWorkSheet.Cells(rowscount, 13) = reader2.GetString(3)
                            rowscount = rowscount + 1
                            If qua1 = 1 Or j = qua1 Then
                            Else
                                i = i + 1
                            End If
                        Next
                    Else
                        ' A bale with no issue record still uses one row, which keeps the later
                        ' rows lined up with the first pass.
                        rowscount = rowscount + 1
                    End If
                    reader2.Close()
                    con2.Close()
                Catch ex As Exception
                    ' A failed lookup for one bale is swallowed, and the pass continues with the
                    ' next bale number.
                    reader2.Close()
                    con2.Close()
                End Try
            Next

            '-----------------------------------------

            'STEP2
            rowscount = 5
            br = False
            Dim BALEno, QUANTURED As Integer
            Dim rec As String
            Try
                For i As Integer = list.Item(0) To list.Item(list.Count - 1)
                    br = False
                    BALEno = 0
                    QUANTURED = 0
                    qua1 = 0
                    Try
                        con2.Open()
                        ' Pass 2 reads startbale, endbale and quantity from the issue record. Zero
                        ' values mean no record was found, because the variables are reset on each
                        ' iteration.
                        qry2 = "select distinct(startbale),endbale,quantity from  issueorder where osno=@osno  and startbale=@startbale"
                        com2 = New MySqlCommand(qry2, con2)
                        com2.Parameters.AddWithValue("@osno", txtodrno.Text)
                        com2.Parameters.AddWithValue("@startbale", CStr(i))
                        reader2 = com2.ExecuteReader
                        While reader2.Read
                            qua = reader2.GetString(2)
                            BALEno = reader2.GetString(0)
                            QUANTURED = reader2.GetString(1)
                            Exit While
                        End While
                        reader2.Close()
                        con2.Close()
                    Catch ex As Exception
                        reader2.Close()
                        con2.Close()
                    End Try

                    ' This branch runs only when both start and end are non-zero. A record whose
                    ' endbale is 0 is therefore treated like a missing record and uses a single
                    ' row.
                    If BALEno <> 0 And QUANTURED <> 0 Then

                        For j As Integer = BALEno To BALEno + qua - 1
                            br = False
                            If j = BALEno Then
                            Else
                                ' Each bale after the first in the issued range raises i, so the
                                ' outer loop skips the bales this record already covers.
                                i = i + 1
                            End If
                            con2.Open()
                            qry2 = "select distinct(recdate),quantity from  recieved where osno=@osno and baleno=@baleno"
                            com2 = New MySqlCommand(qry2, con2)
                            com2.Parameters.AddWithValue("@osno", txtodrno.Text)
                            ' The recieved key joins the bale and the end bale with a hyphen; for
                            ' example, bale 12 in an issue ending at 20 gives "12-20".
                            com2.Parameters.AddWithValue("@baleno", j & "-" & QUANTURED)
                            reader2 = com2.ExecuteReader
                            While reader2.Read
                                qua1 = reader2.GetString(1)
                                br = True
                                Exit While
                            End While
                            If br = True Then
                                ' "READY" overwrites the "ON LOOM" label in column 11. When one
                                ' receipt covers several bales, both i and j are raised so the
                                ' next bales are filled on following rows without being queried
                                ' again.
                                For k As Integer = 1 To qua1
                                    xlWorkSheet.Cells(rowscount, 11) = "READY" & i
                                    xlWorkSheet.Cells(rowscount, 14) = reader2.GetString(0)
                                    If qua1 = 1 Or k = qua1 Then
                                    Else
                                        i = i + 1
                                        j = j + 1
                                    End If
                                    rowscount = rowscount + 1
                                Next
                            Else
                                rowscount = rowscount + 1
                            End If
                            reader2.Close()
                            con2.Close()
                        Next
                    Else
                        rowscount = rowscount + 1
                    End If
                Next
            Catch ex As Exception
                ' Failures outside the inner Try, such as in the recieved query, end the rest of
                ' pass 2, but pass 3 still runs from row 5.
                reader2.Close()
                con2.Close()

            End Try

            '---------------------------------------------------------
            Try
                rowscount = 5
                'STEP3
                For i As Integer = list.Item(0) To list.Item(list.Count - 1)  '' main loop variable i
                    BALEno = 0
                    QUANTURED = 0
                    br = False
                    rec = ""
                    qua1 = 0
                    Try
                        con2.Open()
                        qry2 = "select distinct(quantity),startbale,endbale from  issueorder where osno=@osno  and startbale=@startbale"
                        com2 = New MySqlCommand(qry2, con2)
                        com2.Parameters.AddWithValue("@osno", txtodrno.Text)
                        com2.Parameters.AddWithValue("@startbale", CStr(i))
                        reader2 = com2.ExecuteReader
                        While reader2.Read
                            BALEno = reader2.GetString(1)
                            QUANTURED = reader2.GetString(2)
                            qua1 = reader2.GetString(0)
                            br = True
                            Exit While
                        End While
                        reader2.Close()
                        con2.Close()
                        If br = True Then
                            For j As Integer = BALEno To BALEno + qua1 - 1
                                br = False
                                Try
                                    con3.Open()
                                    qry2 = "select distinct(PackingListNo) from  packingdetail where OrderNo=@orderno and CarpetNo=@carpetno"
                                    com2 = New MySqlCommand(qry2, con3)
                                    com2.Parameters.AddWithValue("@orderno", txtodrno.Text)
                                    com2.Parameters.AddWithValue("@carpetno", j & "-" & QUANTURED)
                                    reader2 = com2.ExecuteReader
                                    While reader2.Read
                                        br = True
                                        Exit While
                                    End While
                                    If br = True Then
                                        ' When a packing record is found, column 15 gets its
                                        ' PackingListNo and column 16 is set to 0.
                                        xlWorkSheet.Cells(rowscount, 15) = reader2.GetString(0)
                                        xlWorkSheet.Cells(rowscount, 16) = 0
                                        rowscount = rowscount + 1
                                        ' Both branches advance the row and, for every bale except
                                        ' the last in the range, raise i. This keeps the alignment
                                        ' the same whether or not the bale is packed.
                                        If qua1 = 1 Or j = BALEno + qua1 - 1 Then
                                        Else
                                            i = i + 1
                                        End If
                                    Else
                                        rowscount = rowscount + 1
                                        If qua1 = 1 Or j = BALEno + qua1 - 1 Then
                                        Else
                                            i = i + 1
                                        End If
                                    End If
                                    reader2.Close()
                                    con3.Close()
                                Catch ex As Exception
                                    reader2.Close()
                                    con3.Close()
                                End Try
                            Next
                        Else
                            rowscount = rowscount + 1
                        End If
                    Catch ex As Exception
                        reader2.Close()
                        con2.Close()
                    End Try
                Next
            Catch ex As Exception

            End Try
            '-----------------------------------
        Catch ex As Exception

        End Try

        ' Excel is made visible before saving, so the user sees the filled workbook even if SaveAs
        ' fails.
        xlApp.Application.Visible = True
        Try
            ' The name gets an unpadded timestamp in which H is the 24-hour hour.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & "Ordbal_reportII" & Format(Date.Now, "d_M_yyyy_H_m_s"), Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Excel.XlSaveAsAccessMode.xlNoChange, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value)
            ' After a successful save the application, workbook and sheet are passed to
            ' releaseObject. If the save fails, the message is shown and the same three objects
            ' are released.
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)
        Catch ex As Exception
            MsgBox(ex.Message)
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)
        End Try

    End Function
End Class
