' Builds an order-balance Excel report from MySQL data, writing one worksheet row for each carpet
' number inside every number range of an order. Both functions open the same workbook template,
' write the company header and a dated title, then walk sheetdetails rows and expand each
' start-to-end range into single rows. Each row starts with placeholder status columns. Lookups in
' issueorder, recieved and packingdetail then run in that order, so a later stage overwrites an
' earlier one. The helper connections con1 and con2 are opened and closed around each carpet,
' while con must already be open on entry; the finished workbook is shown to the user and saved
' under a timestamped name.
Imports MySql.Data.MySqlClient
Imports System.Data.Odbc
Imports System.Text
Imports System.Security.Cryptography


Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reports a single order, taken from txtodrno.
    ''' </summary>
    Function odrno_data_PrintII()
        Dim oxl As New Microsoft.Office.Interop.Excel.Application
        Dim owb As Microsoft.Office.Interop.Excel.Workbook
        Dim osheet As Microsoft.Office.Interop.Excel.Worksheet
        ' The template is resolved relative to the application's startup folder, so Open fails
        ' before any database work if it is missing.
        owb = oxl.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\" & "Ordbal_reportII.xls")
        osheet = owb.Worksheets("sheet1")
        osheet.Cells(1, 1) = CompanyNam
        osheet.Cells(2, 1) = CompanyAddress1
        ' j is the next sheet row to write; data starts at row 5 because rows 1 to 3 hold the
        ' company name, address and title.
        Dim j As Integer = 5
        Dim cht As Integer = 1
        osheet.Cells(3, 1) = "Balance Special Order after dispatching UPDATE AS ON  " & " " & Format(Date.Today, "dd.MM.yyyy")
        Dim com5 As New MySqlCommand
        Dim com6 As New MySqlCommand
        Dim Vth As String
        Dim exist_chk As Boolean = False
        Dim temp_bale As String = ""
        Dim com7 As New MySqlCommand
        Dim con_cht As Integer
        ' Each sheetdetails row supplies the range bounds in its columns 9 and 10 and the text for
        ' sheet columns 4 to 8; ExecuteReader is called on con without opening it, so that
        ' connection must already be open.
        Dim strSql4 = "select * from  sheetdetails where osno=@osno"
        com5 = New MySqlCommand(strSql4, con)
        com5.Parameters.AddWithValue("@osno", txtodrno.Text)

        Dim reader5 As MySqlDataReader
        reader5 = com5.ExecuteReader
        Try

        Do While reader5.Read
            ' GetString results are converted implicitly to Integer, so a non-numeric bound
            ' throws; bounds 12 and 15 give four rows for carpets 12, 13, 14 and 15, while a start
            ' above the end writes no rows at all.
            Dim stbal As Integer = reader5.GetString(9)
            Dim enbal As Integer = reader5.GetString(10)
            For curbal As Integer = stbal To enbal
                exist_chk = False
                ' here use only odrno and carpet no(curbal)
                con1.Open()
                ' con1 is opened afresh for every carpet number, so every branch below must close
                ' it again, or the next iteration's Open would throw on an already open
                ' connection.
                Dim strSql2 = "select * from  ordersheet where osno=@osno"
                Dim reader1 As MySqlDataReader
                com6 = New MySqlCommand(strSql2, con1)
                com6.Parameters.AddWithValue("@osno", txtodrno.Text)
                reader1 = com6.ExecuteReader
                While reader1.Read
                End While

                osheet.Cells(j, 1) = curbal
                ' Columns 2 and 10 come from the ordersheet reader for the same order.
                osheet.Cells(j, 2) = reader1.GetString(1)
                osheet.Cells(j, 3) = txtodrno.Text

                osheet.Cells(j, 4) = reader5.GetString(3)

                ' Columns 11 to 15 default to dashes and column 16 to 1; these mean no recorded
                ' stage yet and are replaced only by the matching lookups below.
                osheet.Cells(j, 11) = "-----"
                osheet.Cells(j, 12) = "-----"
                osheet.Cells(j, 13) = "-----"
                osheet.Cells(j, 14) = "-----"
                osheet.Cells(j, 15) = "-----"
                osheet.Cells(j, 16) = 1
                Vth = ""
                con2.Open()
                Dim strSql = "select distinct(airno) from  orderoptions where osno=@osno and tno=@tno"
                Dim reader3 As MySqlDataReader
                com7 = New MySqlCommand(strSql, con2)
                com7.Parameters.AddWithValue("@osno", txtodrno.Text)
                com7.Parameters.AddWithValue("@tno", reader5.GetString(8))
                ' con2 stays open for both the orderoptions and issueorder queries, so reader3 has
                ' to be closed before the next ExecuteReader on it, as a connection serves one
                ' open reader at a time.
                reader3 = com7.ExecuteReader
                While reader3.Read
                    Vth = reader3.GetString(0)
                    Exit While
                End While
                reader3.Close()
                osheet.Cells(j, 5) = " " & reader5.GetString(2)
                osheet.Cells(j, 6) = " " & reader5.GetString(14)

                osheet.Cells(j, 7) = reader5.GetString(4)
                osheet.Cells(j, 8) = reader5.GetString(1)
                osheet.Cells(j, 9) = 1
                osheet.Cells(j, 10) = reader1.GetString(9)



                Dim issue_slipno As String = ""
                ' A carpet counts as on the loom only when an issueorder row has a startbale equal
                ' to its own number; the first match supplies the date for column 12 and the id
                ' for column 13.
                strSql = "select distinct(osno),dat,slipno,id from  issueorder where osno=@osno  and startbale=@startbale"
                Dim reader2 As MySqlDataReader
                com7 = New MySqlCommand(strSql, con2)
                com7.Parameters.AddWithValue("@osno", txtodrno.Text)
                com7.Parameters.AddWithValue("@startbale", CStr(curbal))
                reader2 = com7.ExecuteReader
                While reader2.Read
                    exist_chk = True
                    Exit While
                End While

                If exist_chk = True Then
                    issue_slipno = reader2.GetString(2)

                    osheet.Cells(j, 11) = "ON LOOM"
                    osheet.Cells(j, 12) = reader2.GetString(1)
                    osheet.Cells(j, 13) = reader2.GetString(3)

                    ' Both readers and both connections are closed here because con2 and con1 are
                    ' reopened for the queries that follow.
                    reader2.Close()
                    con2.Close()
                    reader1.Close()
                    con1.Close()
                    exist_chk = False
                    Dim strt_bale As Integer = 0
                    Dim end_bale As Integer = 0
                    Try
                        con2.Open()
                        ' Fetches the range end issued with this start number; any failure is
                        ' swallowed and leaves both bounds at 0, which skips the received check.
                        Dim strSql3 = "select distinct(startbale),endbale from  issueorder where osno=@osno  and startbale=@startbale"
                        com7 = New MySqlCommand(strSql3, con2)
                        com7.Parameters.AddWithValue("@osno", txtodrno.Text)
                        com7.Parameters.AddWithValue("@startbale", CStr(curbal))
                        reader2 = com7.ExecuteReader
                        While reader2.Read
                            strt_bale = reader2.GetString(0)
                            end_bale = reader2.GetString(1)
                            Exit While
                        End While
                        reader2.Close()
                        con2.Close()
                    Catch ex As Exception
                        reader2.Close()
                        con2.Close()
                    End Try
                    ' recieved and packingdetail key a range as text "start-end", so start 12 with
                    ' end 15 looks up "12-15".
                    If strt_bale <> 0 And end_bale <> 0 Then
                        con2.Open()
                        Dim strSql5 = "select distinct(recdate) from  recieved where osno=@osno and baleno=@baleno"
                        Dim reader12 As MySqlDataReader
                        com7 = New MySqlCommand(strSql5, con2)
                        com7.Parameters.AddWithValue("@osno", txtodrno.Text)
                        com7.Parameters.AddWithValue("@baleno", strt_bale & "-" & end_bale)
                        reader12 = com7.ExecuteReader
                        While reader12.Read
                            exist_chk = True
                            Exit While
                        End While
                        ' READY replaces ON LOOM in column 11, and the first receive date found
                        ' goes into column 14.
                        If exist_chk = True Then
                            osheet.Cells(j, 11) = "READY"
                            osheet.Cells(j, 14) = reader12.GetString(0)

                        End If
                        reader12.Close()
                        con2.Close()
                    End If
                    ' The packing check runs even when no range was read, using the key "0-0".
                    ' Because it runs last, PACKED wins over READY and ON LOOM, and zeroing column
                    ' 16 leaves 1 there only for unpacked carpets.
                    Try
                        con1.Open()
                        strSql2 = "select distinct(PackingListNo) from  packingdetail where OrderNo=@orderno and CarpetNo=@carpetno"
                        com6 = New MySqlCommand(strSql2, con1)
                        com6.Parameters.AddWithValue("@orderno", txtodrno.Text)
                        com6.Parameters.AddWithValue("@carpetno", strt_bale & "-" & end_bale)
                        reader1 = com6.ExecuteReader
                        While reader1.Read
                            osheet.Cells(j, 11) = "PACKED"
                            osheet.Cells(j, 15) = reader1.GetString(0)
                            osheet.Cells(j, 16) = 0
                            Exit While
                        End While
                        reader1.Close()
                        con1.Close()
                    Catch ex As Exception
                        reader1.Close()
                        con1.Close()
                    End Try
                Else
                    ' With no issue record, the readers and connections are still closed so the
                    ' next carpet can reopen con1 and con2.
                    reader2.Close()
                    con2.Close()
                    reader1.Close()
                    con1.Close()
                End If
                ' j advances once per carpet number, so each number gets its own sheet row.
                cht = cht + 1
                j = j + 1
                issue_slipno = ""
                exist_chk = False

            Next
        Loop

        Catch
            ' Any failure in the loop shuts Excel through quitExcel and rethrows; the Finally
            ' block closes reader5 and both helper connections on every path.
            quitExcel(oxl, owb, osheet)
            Throw
        Finally
            reader5.Close()
            con1.Close()
            con2.Close()
        End Try


        ' Excel is made visible before saving, so the user sees the report, and the workbook stays
        ' open after the references are released.
        oxl.Application.Visible = True
        ' Release object references.

        Try
            ' The file name ends with the current time as d_M_yyyy_H_m_s without zero padding;
            ' errors while saving or releasing are ignored, so the visible workbook may be left
            ' unsaved.
            owb.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & "Ordbal_reportII" & Format(Date.Now, "d_M_yyyy_H_m_s"))
            releaseObject(oxl)
            releaseObject(owb)
            releaseObject(osheet)
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Produces the same report for every order of the buyer in byercode, optionally narrowed to
    ''' the order in txtodrno; all orders share one sheet because j keeps counting across them.
    ''' </summary>
    Function printII_buyercode()
        Dim oxl As New Microsoft.Office.Interop.Excel.Application
        Dim owb As Microsoft.Office.Interop.Excel.Workbook
        Dim osheet As Microsoft.Office.Interop.Excel.Worksheet
        owb = oxl.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\" & "Ordbal_reportII.xls")
        osheet = owb.Worksheets("sheet1")
        osheet.Cells(1, 1) = CompanyNam
        osheet.Cells(2, 1) = CompanyAddress1
        Dim j As Integer = 5
        Dim cht As Integer = 1
        osheet.Cells(3, 1) = "Balance Special Order after dispatching UPDATE AS ON  " & " " & Format(Date.Today, "dd.MM.yyyy")
        Dim com5 As New MySqlCommand
        Dim com6 As New MySqlCommand
        Dim Vth As String
        Dim exist_chk As Boolean = False
        Dim temp_bale As String = ""
        Dim com7 As New MySqlCommand
        Dim con_cht As Integer


        Dim i, end_odrno As Integer
        Dim totodrno As New List(Of String)
        Dim strSql1 As String
        ' Both filters apply only when both boxes are filled; otherwise the buyer code alone
        ' filters, even when it is blank, and @osno is added either way.
        If byercode.Text <> "" And txtodrno.Text <> "" Then
            strSql1 = "select distinct(osno) from  ordersheet where buyercode=@buyercode and osno=@osno"
        Else
            strSql1 = "select distinct(osno) from  ordersheet where buyercode=@buyercode"
        End If
        com5 = New MySqlCommand(strSql1, con)
        com5.Parameters.AddWithValue("@buyercode", byercode.Text)
        com5.Parameters.AddWithValue("@osno", txtodrno.Text)
        Dim reader As MySqlDataReader
        reader = com5.ExecuteReader
        ' Order numbers are gathered into a list and the reader is closed before the loop, because
        ' con is reused for each order's sheetdetails query and cannot hold two open readers.
        While reader.Read
            totodrno.Add(reader.GetString(0))
        End While
        reader.Close()
        For i = 0 To totodrno.Count - 1
            strSql1 = "select * from  sheetdetails where osno=@osno"
            com5 = New MySqlCommand(strSql1, con)
            com5.Parameters.AddWithValue("@osno", totodrno(i))
            reader = com5.ExecuteReader
            ' Each order gets its own Try, so the Finally closes the reader, con1 and con2 after
            ' every order, while a failure in any order quits Excel and ends the whole report.
            Try
            While reader.Read
                Dim stbal As Integer = reader.GetString(9)
                Dim enbal As Integer = reader.GetString(10)
                For curbal As Integer = stbal To enbal
                    exist_chk = False
                    ' here use only odrno and carpet no(curbal)
                    con1.Open()
                    Dim strSql2 = "select * from  ordersheet where osno=@osno"
                    Dim reader1 As MySqlDataReader
                    com6 = New MySqlCommand(strSql2, con1)
                    com6.Parameters.AddWithValue("@osno", totodrno(i))
                    reader1 = com6.ExecuteReader
                    While reader1.Read
                    End While

                    ' The per-carpet steps below match odrno_data_PrintII, with totodrno(i) in
                    ' place of the order text box.
                    osheet.Cells(j, 1) = curbal
                    osheet.Cells(j, 2) = reader1.GetString(1)
                    osheet.Cells(j, 3) = totodrno(i)

                    osheet.Cells(j, 4) = reader.GetString(3)

                    osheet.Cells(j, 11) = "-----"
                    osheet.Cells(j, 12) = "-----"
                    osheet.Cells(j, 13) = "-----"
                    osheet.Cells(j, 14) = "-----"
                    osheet.Cells(j, 15) = "-----"
                    osheet.Cells(j, 16) = 1
                    Vth = ""
                    con2.Open()
                    Dim strSql = "select distinct(airno) from  orderoptions where osno=@osno and tno=@tno"
                    Dim reader3 As MySqlDataReader
                    com7 = New MySqlCommand(strSql, con2)
                    com7.Parameters.AddWithValue("@osno", totodrno(i))
                    com7.Parameters.AddWithValue("@tno", reader.GetString(8))
                    reader3 = com7.ExecuteReader
                    While reader3.Read
                        Vth = reader3.GetString(0)
                        Exit While
                    End While
                    reader3.Close()
                    osheet.Cells(j, 5) = " " & reader.GetString(2)
                    osheet.Cells(j, 6) = " " & reader.GetString(14)

                    osheet.Cells(j, 7) = reader.GetString(4)
                    osheet.Cells(j, 8) = reader.GetString(1)
                    osheet.Cells(j, 9) = 1
                    osheet.Cells(j, 10) = reader1.GetString(9)



                    Dim issue_slipno As String = ""
                    strSql = "select distinct(osno),dat,slipno,id from  issueorder where osno=@osno  and startbale=@startbale"
                    Dim reader2 As MySqlDataReader
                    com7 = New MySqlCommand(strSql, con2)
                    com7.Parameters.AddWithValue("@osno", totodrno(i))
                    com7.Parameters.AddWithValue("@startbale", CStr(curbal))
                    reader2 = com7.ExecuteReader
                    While reader2.Read
                        exist_chk = True
                        Exit While
                    End While

                    ' As in the single-order report, only a carpet number that starts an issued
                    ' range gets ON LOOM, and the range read next keys the received and packing
                    ' lookups.
                    If exist_chk = True Then
                        issue_slipno = reader2.GetString(2)


                        osheet.Cells(j, 11) = "ON LOOM"
                        osheet.Cells(j, 12) = reader2.GetString(1)
                        osheet.Cells(j, 13) = reader2.GetString(3)

                        reader2.Close()
                        con2.Close()
                        reader1.Close()
                        con1.Close()
                        exist_chk = False
                        Dim strt_bale As Integer = 0
                        Dim end_bale As Integer = 0
                        Try
                            con2.Open()
                            Dim strSql3 = "select distinct(startbale),endbale from  issueorder where osno=@osno  and startbale=@startbale"
                            com7 = New MySqlCommand(strSql3, con2)
                            com7.Parameters.AddWithValue("@osno", totodrno(i))
                            com7.Parameters.AddWithValue("@startbale", CStr(curbal))
                            reader2 = com7.ExecuteReader
                            While reader2.Read
                                strt_bale = reader2.GetString(0)
                                end_bale = reader2.GetString(1)
                                Exit While
                            End While
                            reader2.Close()
                            con2.Close()
                        Catch ex As Exception
                            reader2.Close()
                            con2.Close()
                        End Try
                        If strt_bale <> 0 And end_bale <> 0 Then
                            con2.Open()
                            Dim strSql5 = "select distinct(recdate) from  recieved where osno=@osno and baleno=@baleno"
                            Dim reader12 As MySqlDataReader
                            com7 = New MySqlCommand(strSql5, con2)
                            com7.Parameters.AddWithValue("@osno", totodrno(i))
                            com7.Parameters.AddWithValue("@baleno", strt_bale & "-" & end_bale)
                            reader12 = com7.ExecuteReader
                            While reader12.Read
                                exist_chk = True
                                Exit While
                            End While
                            If exist_chk = True Then
                                osheet.Cells(j, 11) = "READY"
                                osheet.Cells(j, 14) = reader12.GetString(0)

                            End If
                            reader12.Close()
                            con2.Close()
                        End If
                        Try
                            con1.Open()
                            strSql2 = "select distinct(PackingListNo) from  packingdetail where OrderNo=@orderno and CarpetNo=@carpetno"
                            com6 = New MySqlCommand(strSql2, con1)
                            com6.Parameters.AddWithValue("@orderno", totodrno(i))
                            com6.Parameters.AddWithValue("@carpetno", strt_bale & "-" & end_bale)
                            reader1 = com6.ExecuteReader
                            While reader1.Read
                                ' PACKED is written last and overrides READY and ON LOOM; column
                                ' 16 drops to 0 for packed carpets.
                                osheet.Cells(j, 11) = "PACKED"
                                osheet.Cells(j, 15) = reader1.GetString(0)
                                osheet.Cells(j, 16) = 0
                                Exit While
                            End While
                            reader1.Close()
                            con1.Close()
                        Catch ex As Exception
                            reader1.Close()
                            con1.Close()
                        End Try
                    Else
                        reader2.Close()
                        con2.Close()
                        reader1.Close()
                        con1.Close()
                    End If
                    ' The row counter is not reset between orders, so each order's rows follow
                    ' directly below the previous one's.
                    cht = cht + 1
                    j = j + 1
                    issue_slipno = ""
                    exist_chk = False

                Next
            End While
            Catch
                quitExcel(oxl, owb, osheet)
                Throw
            Finally
            reader.Close()
            con1.Close()
            con2.Close()
            End Try

        Next


        ' The report is shown only after every order has been processed.
        oxl.Application.Visible = True
        ' Release object references.

        Try
            ' The same timestamped name pattern is used as for the single-order report, and save
            ' or release errors are again ignored.
            owb.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & "Ordbal_reportII" & Format(Date.Now, "d_M_yyyy_H_m_s"))
            releaseObject(oxl)
            releaseObject(owb)
            releaseObject(osheet)
        Catch ex As Exception

        End Try

    End Function



End Class
