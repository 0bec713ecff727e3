' Builds a balance report for one party and order number in ListView3, exports that list to an
' Excel template, and sends the search button to one of several loaders. bal_by_id gathers the
' distinct issue dates, orders them with CheckGreaterMonth, then walks each issueorder row of
' every date while its reader stays open on con. For each row it runs the inner queries on con2
' and con1, because a MySqlConnection allows only one open reader at a time. The counter i must
' stay equal to the ListView index of the row being filled. prnt_orddtl copies the list into the
' workbook, and releaseObject frees the COM objects afterwards.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class OrderIssRecReport
    Inherits System.Windows.Forms.Form

    Function bal_by_id()
        ListView3.Items.Clear()
        Dim flg As Boolean = False
        Dim cmd As New MySqlCommand
        Dim cmd1 As New MySqlCommand
        Dim i, j As Integer
        Dim cmd2 As MySqlCommand
        Dim StrSelect, strTempSelect As String
        Dim drdr, drdr1 As MySqlDataReader
        Dim qlty, dsin, paym, drv As String
        Dim rat As Decimal
        Dim rat1, t As Decimal
        Dim oqty, rqty As Decimal
        Dim aqty As Integer
        Dim s As String
        Dim tqty As Integer = 0
        t = 0
        rat1 = 0
        aqty = 0
        Dim bal As Integer
        Dim oq As Integer = 0
        Dim rq As Integer = 0
        bal = 0
        StrSelect = ""
        strTempSelect = ""
        Dim dtl As New List(Of String)
        ' The dates are collected into a list first so they can be sorted before the per-date
        ' queries run.
        cmd2 = New MySqlCommand("select distinct(dat) from issueorder where id=@id and osno=@osno", con)
        cmd2.Parameters.AddWithValue("@id", ComboBox5.Text)
        cmd2.Parameters.AddWithValue("@osno", cmbodrno.Text)
        drdr = cmd2.ExecuteReader
        While drdr.Read()
            dtl.Add(drdr.GetString(0))
        End While
        drdr.Close()
        ' Bubble sort. It swaps neighbours whenever CheckGreaterMonth(earlier, later) is False, so
        ' afterwards every adjacent pair passes that check. With three dates, pass 1 compares
        ' (0,1) and (1,2), and pass 2 compares only (0,1). With zero or one date no pass runs.
        For i = 1 To dtl.Count - 1
            For j = 1 To dtl.Count - i
                If CheckGreaterMonth(dtl(j - 1), dtl(j)) = False Then
                    s = dtl(j)
                    dtl(j) = dtl(j - 1)
                    dtl(j - 1) = s
                End If
            Next
        Next
        ' From here i is the ListView row index and j is reused as the index into the sorted date
        ' list.
        i = 0
        j = 0
        For j = 0 To dtl.Count - 1
            cmd2 = New MySqlCommand("select * from issueorder where id=@id and osno=@osno and dat=@dat", con)
            cmd2.Parameters.AddWithValue("@id", ComboBox5.Text)
            cmd2.Parameters.AddWithValue("@osno", cmbodrno.Text)
            cmd2.Parameters.AddWithValue("@dat", dtl(j))
            drdr = cmd2.ExecuteReader
            While drdr.Read
                ' CheckBox1 picks which issueorder column is tested against Datfrom and Datto:
                ' column 2 when unchecked, column 9 when checked. A row is kept only when both
                ' checks return True, and otherwise Continue While moves on to the next row.
                If CheckBox1.Checked = False Then
                    If CheckGreaterMonth(Datfrom.Text, drdr.GetValue(2)) = True And CheckGreaterMonth(drdr.GetValue(2), Datto.Text) = True Then
                    Else
                        Continue While
                    End If
                Else
                    If CheckGreaterMonth(Datfrom.Text, drdr.GetValue(9)) = True And CheckGreaterMonth(drdr.GetValue(9), Datto.Text) = True Then
                    Else
                        Continue While
                    End If
                End If
                Dim slpno As String = ""
                Dim cat As String = ""
                rq = 0
                ' con2 is closed on both paths so that the Open below does not meet an already
                ' open connection. If the query fails, the error is passed on to the caller.
                Try
                    Dim drd2 As MySqlDataReader
                    Dim cmd3 As MySqlCommand
                    Dim street As String
                    ' con2 is reopened for every row because each query below closes it when done.
                    con2.Open()
                    ' Received quantity is matched on the row's column 4 (tno), column 9 (ddat)
                    ' and column 5 (slipno), plus the selected party and order.
                    street = "select quantity from recieved where id=@id and tno=@tno and ddat=@ddat and osno=@osno and slipno=@slipno"
                    cmd3 = New MySqlCommand(street, con2)
                    cmd3.Parameters.AddWithValue("@id", ComboBox5.Text)
                    cmd3.Parameters.AddWithValue("@tno", drdr.GetString(4))
                    cmd3.Parameters.AddWithValue("@ddat", drdr.GetString(9))
                    cmd3.Parameters.AddWithValue("@osno", cmbodrno.Text)
                    cmd3.Parameters.AddWithValue("@slipno", drdr.GetString(5))
                    drd2 = cmd3.ExecuteReader
                    While drd2.Read
                        ' The text is converted implicitly to Integer while summing, so fractional
                        ' quantities are rounded. Text that is not numeric throws, and the Catch
                        ' below passes that error on to the caller.
                        rq = rq + drd2.GetString(0)

                    End While
                    drd2.Close()
                    con2.Close()
                    con2.Open()
                    oq = 0
                    Dim cmd4 As MySqlCommand
                    Dim drd3 As MySqlDataReader
                    Dim ia As String
                    ' Issued quantity is the sum over every issueorder row with the same date, tno
                    ' and slipno. It does not come from the current row alone.
                    ia = "select quantity from issueorder where id=@id and dat=@dat and osno=@osno and tno=@tno and slipno=@slipno"
                    cmd4 = New MySqlCommand(ia, con2)
                    cmd4.Parameters.AddWithValue("@id", ComboBox5.Text)
                    cmd4.Parameters.AddWithValue("@dat", dtl(j))
                    cmd4.Parameters.AddWithValue("@osno", cmbodrno.Text)
                    cmd4.Parameters.AddWithValue("@tno", drdr.GetString(4))
                    cmd4.Parameters.AddWithValue("@slipno", drdr.GetString(5))
                    drd3 = cmd4.ExecuteReader

                    While drd3.Read
                        oq = oq + drd3.GetString(0)
                    End While
                    drd3.Close()
                    con2.Close()
                Catch ex As Exception
                    con2.Close()
                    drdr.Close()
                    Throw
                End Try
                ' Balance is issued minus received. For example, issued 10 and received 4 gives 6
                ' and the row is listed, while 5 and 5 gives 0 and the row is skipped. A negative
                ' balance is still listed.
                bal = oq - rq
                If bal = 0 Then
                    Continue While
                End If
                ' The item text (subitem 0) is the issue date, and this new item is at index i.
                ListView3.Items.Add(dtl(j))

                cat = drdr.GetString(7)
                qlty = ""
                dsin = ""
                paym = ""
                Dim pmod As String

                con1.Open()
                strTempSelect = "select * from sheetdetails where osno=@osno and tno=@tno"
                cmd1 = New MySqlCommand(strTempSelect, con1)
                cmd1.Parameters.AddWithValue("@osno", drdr.GetString(1))
                cmd1.Parameters.AddWithValue("@tno", drdr.GetString(4))
                drdr1 = cmd1.ExecuteReader
                ' The loop stops at the first match, which leaves the reader on that row. If there
                ' is no match, GetString below throws and the Catch pads the row.
                While drdr1.Read
                    flg = True
                    Exit While
                End While
                Try
                    ' These become subitems 1 to 3, from sheetdetails columns 14, 2 and 4. Columns
                    ' 14 and 2 also feed the rate lookup as qlty and design.
                    ListView3.Items(i).SubItems.Add(drdr1.GetString(14))
                    ListView3.Items(i).SubItems.Add(drdr1.GetString(2))
                    ListView3.Items(i).SubItems.Add(drdr1.GetString(4))

                    qlty = drdr1.GetString(14)
                    dsin = drdr1.GetString(2)
                    ' paym holds issueorder column 5, and the rate query below uses it as its
                    ' slipno.
                    paym = drdr.GetString(5)
                    drdr1.Close()
                    con1.Close()
                    oq = 0
                    con1.Open()
                    Dim cmd6 As New MySqlCommand
                    Dim ss As String
                    ss = "select paymode from issueorder where id=@id and dat=@dat and osno=@osno and tno=@tno and slipno=@slipno"
                    cmd6 = New MySqlCommand(ss, con1)
                    cmd6.Parameters.AddWithValue("@id", ComboBox5.Text)
                    cmd6.Parameters.AddWithValue("@dat", dtl(j))
                    cmd6.Parameters.AddWithValue("@osno", cmbodrno.Text)
                    cmd6.Parameters.AddWithValue("@tno", drdr.GetString(4))
                    cmd6.Parameters.AddWithValue("@slipno", drdr.GetString(5))
                    drdr1 = cmd6.ExecuteReader
                    While drdr1.Read
                    End While
                    rq = 0
                    ' Subitem 4 is the paymode value and subitem 5 is the balance.
                    ListView3.Items(i).SubItems.Add(drdr1.GetString(0))
                    ListView3.Items(i).SubItems.Add(bal)
                    drv = drdr.GetString(6)
                    If drdr.GetString(6) = "M" Then
                        calculateArea(drdr1.GetString(0), "Meter")
                        ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * bal)

                    ElseIf drdr.GetString(6) = "F" Then
                        calculateArea(drdr1.GetString(0), "Feet")
                        ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * bal)
                    ElseIf drdr.GetString(6) = "P" Then
                        calculateArea(drdr1.GetString(0), "Piece")
                        ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * bal)
                    ElseIf drdr.GetString(6) = "I" Then
                        calculateArea(drdr1.GetString(0), "Inch")
                        ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * bal)
                    Else
                        calculateArea(drdr1.GetString(0), "Yard")
                        ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * bal)
                    End If
                    pmod = drdr1.GetString(0)
                    drdr1.Close()
                    con1.Close()
                Catch ex As Exception
                    ' Pads the row with "-" up to subitem 6 so the columns added later stay
                    ' aligned. If sheetdetails had no match, only the date exists and six dashes
                    ' are added.
                    Do While ListView3.Items(i).SubItems.Count < 7
                        ListView3.Items(i).SubItems.Add("-")
                    Loop
                    drdr1.Close()
                    con1.Close()
                End Try

                con1.Open()
                If drv = "P" Then
                    strTempSelect = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
                Else
                    strTempSelect = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
                End If
                cmd1 = New MySqlCommand(strTempSelect, con1)
                cmd1.Parameters.AddWithValue("@osno", drdr.GetString(1))
                cmd1.Parameters.AddWithValue("@qlty", qlty & "")
                cmd1.Parameters.AddWithValue("@design", dsin & "")
                cmd1.Parameters.AddWithValue("@slipno", paym & "")
                drdr1 = cmd1.ExecuteReader
                While drdr1.Read
                    flg = True
                End While
                Try
                    ' Subitems 7 and 8 come from isumasterrate columns 3 and 5. If there is no
                    ' rate row, both are "0".
                    ListView3.Items(i).SubItems.Add(drdr1.GetString(3))
                    ListView3.Items(i).SubItems.Add(drdr1.GetString(5))
                    drdr1.Close()

                Catch ex As Exception
                    ListView3.Items(i).SubItems.Add("0")
                    ListView3.Items(i).SubItems.Add("0")
                    drdr1.Close()
                End Try
                ' Subitems 9 to 13 are issueorder columns 1, 5, 9, 0 and 8, which gives 14
                ' subitems for every data row.
                ListView3.Items(i).SubItems.Add(drdr.GetString(1))
                ListView3.Items(i).SubItems.Add(drdr.GetString(5))
                ListView3.Items(i).SubItems.Add(drdr.GetString(9))
                ListView3.Items(i).SubItems.Add(drdr.GetString(0))
                ListView3.Items(i).SubItems.Add(drdr.GetString(8))
                con1.Close()
                ' tqty counts only the rows actually listed.
                tqty = tqty + 1

                Try
                    ' oqty totals subitem 6 (area times balance). A padded "-" fails CDbl, and the
                    ' empty Catch leaves it out of the total.
                    oqty = oqty + CDbl(ListView3.Items(i).SubItems(6).Text)
                Catch ex As Exception

                End Try
                Try
                    ' aqty totals subitem 5 (the balance). Because aqty is an Integer, each value
                    ' is rounded when it is added.
                    aqty = aqty + CDbl(ListView3.Items(i).SubItems(5).Text)
                Catch ex As Exception

                End Try

                ' i only advances after a row is added, so rows skipped by Continue While leave it
                ' unchanged.
                i = i + 1

            End While
            drdr.Close()
        Next
        ' After the loops, i equals the number of data rows, which is the index of this Total row.
        ' That row has 12 subitems: subitem 5 holds the balance total and subitem 6 holds the area
        ' total.
        ListView3.Items.Add("Total.")
        ListView3.Items(i).BackColor = Color.LightSkyBlue
        ListView3.Items(i).SubItems.Add(tqty & "  Items")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add(aqty)
        ListView3.Items(i).SubItems.Add(oqty)
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")

    End Function

    Function prnt_orddtl()
        ' With an empty list, no Excel instance is started.
        If ListView3.Items.Count = 0 Then
            MsgBox("There are no data in list for print", MsgBoxStyle.Information, "Blank List")
            Exit Function
        End If

        Dim xlApp As New Excel.Application
        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet As Excel.Worksheet

        ' Opens the report template under the application's startup folder. The sheet is then
        ' filled in place and later saved under a new name.
        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\" + "Iss_orddtl.xls")
        xlWorkSheet = xlWorkBook.Worksheets("sheet1")


        xlWorkSheet.Cells(1, 1) = CompanyNam
        xlWorkSheet.Cells(2, 1) = CompanyAddress1
        ' Excel is made visible before the rows are written, so the user can watch it fill.
        xlApp.Application.Visible = True
        xlWorkSheet.Cells(6, 1) = "Details Wise"

        ' Data starts at worksheet row 9, below the header cells written above. List row n goes to
        ' worksheet row 9 plus n.
        Dim irow As Integer = 9

        For li1 As Integer = 0 To ListView3.Items.Count - 1
            xlWorkSheet.Cells(irow, 1) = ListView3.Items(li1).SubItems.Item(0).Text
            xlWorkSheet.Cells(irow, 2) = " " & ListView3.Items(li1).SubItems.Item(1).Text
            xlWorkSheet.Cells(irow, 3) = ListView3.Items(li1).SubItems.Item(2).Text
            xlWorkSheet.Cells(irow, 4) = ListView3.Items(li1).SubItems.Item(3).Text
            ' The leading apostrophe makes Excel keep these values as text instead of converting
            ' them to numbers.
            xlWorkSheet.Cells(irow, 5) = "'" & ListView3.Items(li1).SubItems.Item(4).Text
            xlWorkSheet.Cells(irow, 6) = "'" & ListView3.Items(li1).SubItems.Item(5).Text
            xlWorkSheet.Cells(irow, 7) = "'" & ListView3.Items(li1).SubItems.Item(6).Text
            xlWorkSheet.Cells(irow, 8) = "'" & ListView3.Items(li1).SubItems.Item(7).Text
            xlWorkSheet.Cells(irow, 9) = ListView3.Items(li1).SubItems.Item(8).Text
            xlWorkSheet.Cells(irow, 10) = ListView3.Items(li1).SubItems.Item(9).Text
            xlWorkSheet.Cells(irow, 11) = ListView3.Items(li1).SubItems.Item(10).Text
            xlWorkSheet.Cells(irow, 12) = ListView3.Items(li1).SubItems.Item(11).Text
            ' The Total row has only 12 subitems, so reading index 12 or 13 throws and those cells
            ' are left empty.
            Try
                xlWorkSheet.Cells(irow, 13) = ListView3.Items(li1).SubItems.Item(12).Text
            Catch ex As Exception

            End Try
            Try
                xlWorkSheet.Cells(irow, 14) = ListView3.Items(li1).SubItems.Item(13).Text
            Catch ex As Exception

            End Try

            irow = irow + 1
        Next

        Try
            ' The name adds the day, month, year, hour, minute and second with no zero padding,
            ' and no extension is given. The workbook stays open in the visible Excel window.
            xlWorkBook.SaveAs(Application.StartupPath + "\Common Files\XL_Report\" & "Iss_orddtl_" + Format(Date.Now, "d_M_yyyy H_m_s"))
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)
        Catch ex As Exception
            MsgBox("The report could not be saved. " & ex.Message, MsgBoxStyle.Exclamation, "Save Failed")
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)
        End Try
    End Function

    ''' <summary>
    ''' ReleaseComObject lowers the runtime wrapper's reference count. Because obj is passed ByVal,
    ''' setting it to Nothing clears only this parameter. GC.Collect in Finally runs whether or not
    ''' the release throws.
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

    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        ' Dispatch depends on which fields are filled: order and party together, party only, order
        ' only, or slip (ComboBox1) only. When all of these are empty, the date loaders run. In
        ' each case CheckBox2 chooses the balance loader when checked and the plain loader
        ' otherwise.
        If cmbodrno.Text <> "" And ComboBox5.Text <> "" Then
            If CheckBox2.Checked = False Then
                by_id()
            Else
                bal_by_id()
            End If
        ElseIf cmbodrno.Text = "" And ComboBox5.Text <> "" Then
            If CheckBox2.Checked = False Then
                by_ord()
            Else
                bal_by_ord()
            End If
        ElseIf cmbodrno.Text <> "" And ComboBox5.Text = "" Then
            If CheckBox2.Checked = False Then
                lod_by_osno()
            Else
                bal_by_osno()
            End If
        ElseIf cmbodrno.Text = "" And ComboBox5.Text = "" And ComboBox1.Text <> "" Then
            If CheckBox2.Checked = False Then
                by_Slip()
            Else
                bal_by_Slip()
            End If
        Else
            If CheckBox2.Checked = False Then
                lod_by_date()
            Else
                bal_by_date()
            End If
            ' This branch is reached only when cmbodrno is already empty, so this assignment keeps
            ' it blank.
            cmbodrno.Text = ""
        End If
    End Sub

End Class
