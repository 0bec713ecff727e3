' Builds an Excel balance report for the order number in txtodrno by filling a template workbook
' with one row per bale from row 5. Three later passes walk the same bale range and overwrite the
' placeholder columns 11 to 16 with loom, ready and packing-list details. Each pass restarts at
' row 5 and moves down one row per bale, so its rows line up with the first pass only while the
' bale numbers follow the same order. The con connection must already be open, and con1, con2 and
' con3 must be closed, because each pass opens and closes them around its own reader. The finished
' workbook is shown and then saved under a timestamped name.
Imports MySql.Data.MySqlClient

Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Function new1()

        ' RD10 stays open on con for the whole first pass, so the nested queries run on con1 and
        ' con2 through their own readers, since a MySQL connection serves only one open reader at
        ' a time.
        Dim RD10, RD11, RD12 As MySqlDataReader

        ' Collects every bale number written in the first pass; the later passes use only its
        ' first and last entries as loop bounds.
        Dim bal4 As New List(Of Integer)()
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
        xlApp = New Microsoft.Office.Interop.Excel.ApplicationClass
        ' If the template is missing, Open throws and the method ends before any query runs.
        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Ordbal_reportII.xls")
        xlWorkSheet = xlWorkBook.Worksheets("sheet1")
        xlWorkSheet.Cells(1, 1) = CompanyNam
        xlWorkSheet.Cells(2, 1) = CompanyAddress1

        ' Data rows start at row 5, below the company and title lines written to rows 1 to 3.
        Dim j As Integer = 5
        xlWorkSheet.Cells(3, 1) = "Balance Special Order after dispatching UPDATE AS ON   " & Format(Date.Today, "dd.MM.yyyy")
        Dim cmd1, CMD2, cmd3 As New MySqlCommand
        Dim is2stk As Boolean = False
        Dim qur1 As String = "select * from  sheetdetails where osno=@osno"
        cmd1 = New MySqlCommand(qur1, con)
        cmd1.Parameters.AddWithValue("@osno", txtodrno.Text)
        ' This method never opens or closes con, so ExecuteReader needs it to be open already.
        RD10 = cmd1.ExecuteReader
        Dim bale1, bale2 As Integer
        Try
        While RD10.Read
            ' Columns 9 and 10 hold the first and last bale of this sheet, so values 7 and 9 give
            ' rows for bales 7, 8 and 9; non-numeric text throws on the Integer conversion and
            ' lands in the Catch below.
            bale1 = RD10.GetString(9)
            bale2 = RD10.GetString(10)
            For i As Integer = bale1 To bale2
                bal4.Add(i)
                is2stk = False
                ' Open throws if con1 is still open, which is why each bale closes con1 and con2
                ' at the end of its iteration.
                con1.Open()
                Dim q1 As String = "select * from  ordersheet where osno=@osno"
                CMD2 = New MySqlCommand(q1, con1)
                CMD2.Parameters.AddWithValue("@osno", txtodrno.Text)
                RD11 = CMD2.ExecuteReader

                While RD11.Read
                End While
                xlWorkSheet.Cells(j, 1) = i
                xlWorkSheet.Cells(j, 2) = RD11.GetString(1)
                xlWorkSheet.Cells(j, 3) = txtodrno.Text
                xlWorkSheet.Cells(j, 4) = RD10.GetString(3)
                Dim gg As String = ""
                con2.Open()
                Dim q2 As String = "select distinct(airno) from  orderoptions where osno=@osno and tno=@tno"
                cmd3 = New MySqlCommand(q2, con2)
                cmd3.Parameters.AddWithValue("@osno", txtodrno.Text)
                ' Column 8 of the sheet row selects the orderoptions rows; only the first airno
                ' returned is kept, and gg stays empty when there is none.
                cmd3.Parameters.AddWithValue("@tno", RD10.GetString(8))
                RD12 = cmd3.ExecuteReader
                While RD12.Read
                    gg = RD12.GetString(0)
                    Exit While
                End While
                RD12.Close()

                xlWorkSheet.Cells(j, 5) = gg
                xlWorkSheet.Cells(j, 6) = " " & RD10.GetString(14)
                xlWorkSheet.Cells(j, 7) = RD10.GetString(4)
                xlWorkSheet.Cells(j, 8) = RD10.GetString(1)
                xlWorkSheet.Cells(j, 9) = 1
                xlWorkSheet.Cells(j, 10) = RD11.GetString(9)
                ' Columns 11 to 16 start as dashes; the later passes overwrite them for the bales
                ' they find, and bales they miss keep the dashes.
                xlWorkSheet.Cells(j, 11) = "----"
                xlWorkSheet.Cells(j, 12) = "----"
                xlWorkSheet.Cells(j, 13) = "----"
                xlWorkSheet.Cells(j, 14) = "----"
                xlWorkSheet.Cells(j, 15) = "----"
                xlWorkSheet.Cells(j, 16) = "----"

                j = j + 1

                RD11.Close()
                RD12.Close()
                con1.Close()
                con2.Close()
            Next
        End While
        Catch
            ' On any first-pass failure, the readers and connections are closed, Excel is quit and
            ' the exception is rethrown, so no partial report is shown.
            If RD11 IsNot Nothing Then RD11.Close()
            If RD12 IsNot Nothing Then RD12.Close()
            con1.Close()
            con2.Close()
            RD10.Close()
            quitExcel(xlApp, xlWorkBook, xlWorkSheet)
            Throw
        End Try
        RD10.Close()
        Dim b1 As Integer = 0
        Try

            j = 5
            ' Loops over the numeric range from the first to the last collected bale; an empty
            ' list makes bal4(0) throw, which the outermost Catch swallows, so the workbook is
            ' still shown and saved with only the header lines.
            For i As Integer = bal4(0) To bal4(bal4.Count - 1)
                is2stk = False
                Dim Strno As String = ""
                Dim b2 As Integer = 0
                Try
                    con2.Open()
                    Dim q2 As String = "select distinct(osno),dat,slipno,id,quantity from  issueorder where osno=@osno  and startbale=@startbale"
                    cmd3 = New MySqlCommand(q2, con2)
                    cmd3.Parameters.AddWithValue("@osno", txtodrno.Text)
                    cmd3.Parameters.AddWithValue("@startbale", CStr(i))
                    RD12 = cmd3.ExecuteReader
                    While RD12.Read
                        ' Only the first issueorder row counts, and its quantity b2 is the number
                        ' of consecutive bales this issue covers, starting at bale i.
                        b2 = RD12.GetString(4)
                        is2stk = True
                        Exit While
                    End While
                    If is2stk = True Then
                        ' Writes one row per covered bale and advances i for every one but the
                        ' last, so the For loop carries on after the issued range. For start bale
                        ' 7 with quantity 3, the rows get ON LOOM7, ON LOOM8 and ON LOOM9, and the
                        ' next bale checked is 10.
                        For k As Integer = 1 To b2
                            Strno = RD12.GetString(2)
                            xlWorkSheet.Cells(j, 11) = "ON LOOM" & i
                            xlWorkSheet.Cells(j, 12) = RD12.GetString(1)
                            xlWorkSheet.Cells(j, 13) = RD12.GetString(3)
                            j = j + 1

                            If b2 = 1 Or k = b2 Then

                            Else
                                i = i + 1
                            End If
                        Next
                    Else
                        ' A bale with no issue still takes one row, so later bales stay on their
                        ' own rows.
                        j = j + 1
                    End If
                    RD12.Close()
                    con2.Close()


                Catch ex As Exception
                    ' A failed query for one bale closes its reader and connection, and the loop
                    ' moves on to the next bale.
                    RD12.Close()
                    con2.Close()
                End Try


            Next
            ' Each pass restarts at the first data row so that it writes beside the rows of the
            ' first pass.
            j = 5
            is2stk = False
            Try


                'stock available (qr recive)
                For i As Integer = bal4(0) To bal4(bal4.Count - 1)
                    is2stk = False
                    Dim b1a As Integer = 0
                    Dim b2a As Integer = 0
                    Dim b2 As Integer = 0
                    Try
                        con2.Open()
                        ' Looks up the range of the issue that starts at bale i; b1a and b2a stay
                        ' 0 when there is none.
                        Dim q2 As String = "select distinct(startbale),endbale from  issueorder where osno=@osno  and startbale=@startbale"
                        cmd3 = New MySqlCommand(q2, con2)
                        cmd3.Parameters.AddWithValue("@osno", txtodrno.Text)
                        cmd3.Parameters.AddWithValue("@startbale", CStr(i))
                        RD12 = cmd3.ExecuteReader
                        While RD12.Read
                            b1a = RD12.GetString(0)
                            b2a = RD12.GetString(1)
                            Exit While
                        End While
                        RD12.Close()
                        con2.Close()
                    Catch ex As Exception
                        RD12.Close()
                        con2.Close()
                    End Try

                    ' Both ends must be found before the received table is searched.
                    If b1a <> 0 And b2a <> 0 Then

                        con2.Open()

                        Dim q2 As String = "select distinct(recdate),quantity from  recieved where osno=@osno and baleno=@baleno"
                        cmd3 = New MySqlCommand(q2, con2)
                        cmd3.Parameters.AddWithValue("@osno", txtodrno.Text)
                        ' The baleno filter is built as start-dash-end text, so an issue from bale
                        ' 7 to 12 is searched as 7-12.
                        cmd3.Parameters.AddWithValue("@baleno", b1a & "-" & b2a)
                        RD12 = cmd3.ExecuteReader
                        While RD12.Read
                            b2 = RD12.GetString(1)
                            is2stk = True
                            Exit While
                        End While
                        If is2stk = True Then
                            ' As in the loom pass, the received quantity sets how many rows get
                            ' READY with the receive date, and i skips past the covered bales.
                            For k As Integer = 1 To b2
                                xlWorkSheet.Cells(j, 11) = "READY" & i
                                xlWorkSheet.Cells(j, 14) = RD12.GetString(0)

                                If b2 = 1 Or k = b2 Then

                                Else
                                    i = i + 1
                                End If
                                j = j + 1

                            Next
                        Else
                            j = j + 1
                        End If
                    Else
                        j = j + 1
                    End If
                    ' These close the received-table reader; when no issue was found, the lookup
                    ' above had already closed the reader.
                    RD12.Close()
                    con2.Close()

                Next
            Catch ex As Exception
                ' Unlike the loom pass, this Catch sits outside the loop, so one failure ends the
                ' whole ready pass and leaves the remaining rows with dashes.
                RD12.Close()
                con2.Close()
            End Try
            'stock not in production

            Try
                j = 5
                For i As Integer = bal4(0) To bal4(bal4.Count - 1)
                    Dim b1a As Integer = 0
                    Dim b2a As Integer = 0
                    is2stk = False
                    Dim Strno As String = ""
                    Dim b2 As Integer = 0
                    Try
                        con2.Open()
                        ' Fetches the quantity, start bale and end bale of the issue starting at
                        ' bale i for the packing check.
                        Dim q2 As String = "select distinct(quantity),startbale,endbale from  issueorder where osno=@osno  and startbale=@startbale"
                        cmd3 = New MySqlCommand(q2, con2)
                        cmd3.Parameters.AddWithValue("@osno", txtodrno.Text)
                        cmd3.Parameters.AddWithValue("@startbale", CStr(i))
                        RD12 = cmd3.ExecuteReader
                        While RD12.Read
                            b1a = RD12.GetString(1)
                            b2a = RD12.GetString(2)
                            b2 = RD12.GetString(0)
                            is2stk = True
                            Exit While
                        End While
                        RD12.Close()
                        con2.Close()
                        If is2stk = True Then
                            ' Checks each carpet of the issue separately; for example, start 7,
                            ' end 12 and quantity 3 look up carpets 7-12, 8-12 and 9-12.
                            For kj As Integer = b1a To b1a + b2 - 1
                                is2stk = False
                                Try
                                    con3.Open()

                                    q2 = "select distinct(PackingListNo) from  packingdetail where OrderNo=@orderno and CarpetNo=@carpetno"
                                    cmd3 = New MySqlCommand(q2, con3)
                                    cmd3.Parameters.AddWithValue("@orderno", txtodrno.Text)
                                    cmd3.Parameters.AddWithValue("@carpetno", kj & "-" & b2a)
                                    RD12 = cmd3.ExecuteReader
                                    While RD12.Read
                                        is2stk = True
                                        Exit While
                                    End While
                                    If is2stk = True Then

                                        ' The first packing list found goes into column 15, with 0
                                        ' in column 16 for a packed carpet.
                                        xlWorkSheet.Cells(j, 15) = RD12.GetString(0)
                                        xlWorkSheet.Cells(j, 16) = 0
                                        j = j + 1

                                        If b2 = 1 Or kj = b1a + b2 - 1 Then

                                        Else
                                            i = i + 1
                                        End If

                                    Else
                                        ' An unpacked carpet still takes its row and advances i
                                        ' the same way, so the rows stay aligned with the carpets.
                                        j = j + 1
                                        If Not (b2 = 1 Or kj = b1a + b2 - 1) Then i = i + 1
                                    End If
                                    RD12.Close()
                                    con3.Close()
                                Catch ex As Exception
                                    RD12.Close()
                                    con3.Close()
                                End Try
                            Next
                        Else
                            j = j + 1
                        End If

                    Catch ex As Exception
                        RD12.Close()
                        con2.Close()
                    End Try

                Next

            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
        ' The workbook is shown even when a later pass failed, since those failures are swallowed
        ' above.
        xlApp.Application.Visible = True

        Try


            ' The timestamp uses unpadded day, month and 24-hour hour fields, so each save in
            ' a different second gets a new name.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Ordbal_reportII" & Format(Date.Now, "d_M_yyyy_H_m_s"))
        Catch ex As Exception

        Finally
            ' The COM objects are released after the save attempt so Excel is not held by this process.
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)
        End Try
    End Function
End Class
