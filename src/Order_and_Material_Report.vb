' Builds an Excel report of issued orders and the materials issued against them, filtered by order
' number, id and a date range, and writes it into a template workbook one sheet row per order.
' When the form loads, the two filter combo boxes are filled from issueorder. The report reads
' issueorder through the shared connection con and keeps that reader open while each row's lookups
' run on con1 and con2. Each lookup therefore closes its reader and connection before the next one
' reopens them. It also relies on shared values kept outside this class: CompanyNam,
' CompanyAddress1 and cAREA, which calculateArea sets.
Imports MySql.Data.MySqlClient

Public Class Order_and_Material_Report

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each issueorder row that passes the date check becomes one sheet row. Columns 1 to 18 come
    ''' from the contractor lookup, the chosen detail table, the order fields, the computed area,
    ''' the per-type material totals, mapno and ordersheet.
    ''' </summary>
    Function print()
        Dim oExcel As New Microsoft.Office.Interop.Excel.Application
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        oBook = oExcel.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\Order_Material_Report.xls.")
        oSheet = oBook.Worksheets("sheet1")
        oSheet.Cells(1, 1) = CompanyNam
        oSheet.Cells(2, 1) = CompanyAddress1
        oSheet.Cells(3, 1) = "Print  Date    " & Format(Today(), "dd/MM/yyyy")
        oSheet.Cells(4, 1) = "Order and Material Issued Report Date From  " & datfrom.Text & " To " & datto.Text

        ' i is the next sheet row to write. Rows 1 to 4 hold the header, and data starts at row 6.
        Dim i As Integer = 6

        Dim cmd As New MySqlCommand()
        Dim cmd1 As New MySqlCommand
        Dim datareader As MySqlDataReader
        Dim datareader1 As MySqlDataReader
        Dim datareader2 As MySqlDataReader
        Dim sql As String
        Dim sql1 As String
        Dim flag As Boolean = False
        Dim o As String
        Dim desi As String
        Dim colour As String
        Dim oy As Decimal
        Dim oyy As String


        ' The query is chosen by which filters are filled, and both empty lists every order. Both
        ' parameters are added every time, even when the chosen query uses only one of them or
        ' neither.
        If osno.Text <> "" And cmbid.Text = "" Then

            sql = "select * from issueorder where osno=@osno order by slipno"
        ElseIf osno.Text = "" And cmbid.Text <> "" Then

            sql = "select * from issueorder where id=@id order by slipno"

        ElseIf osno.Text <> "" And cmbid.Text <> "" Then

            sql = "select * from issueorder where id=@id and osno=@osno order by slipno"
        Else
            sql = "select * from issueorder order by slipno asc"


        End If
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@osno", osno.Text)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        ' con is never opened in this class, so it must already be open. This reader stays open
        ' for the whole loop, which is why the per-row lookups use con1 and con2.
        datareader = cmd.ExecuteReader
        Try
        While datareader.Read
            ' A row is kept only when CheckGreaterMonth accepts both the pair (from date, row
            ' date) and the pair (row date, to date). Column 2 holds the row's date.
            If CheckGreaterMonth(datfrom.Text, datareader.GetValue(2)) = True And CheckGreaterMonth(datareader.GetValue(2), datto.Text) = True Then
                ' o keeps the order number for the buyer-code lookup at the end. desi and colour
                ' are reset for each row so the previous row's values cannot reach the mapno
                ' query.
                o = datareader.GetString(1)
                desi = Nothing
                colour = Nothing
                Try
                    con1.Open()
                    sql1 = "select * from contractor where cid=@cid"
                    cmd1 = New MySqlCommand(sql1, con1)
                    cmd1.Parameters.AddWithValue("@cid", datareader.GetString(0))
                    datareader1 = cmd1.ExecuteReader
                    ' Only the first contractor match is written. If there is no match, column 1
                    ' stays blank.
                    While datareader1.Read
                        oSheet.Cells(i, 1) = datareader1.GetString(1)
                        Exit While
                    End While
                    datareader1.Close()
                    con1.Close()
                Catch ex As Exception
                    ' A failed lookup leaves its cells blank and the row carries on. Closing the
                    ' reader and con1 here lets the next lookup reopen con1.
                    If datareader1 IsNot Nothing Then datareader1.Close()
                    con1.Close()
                End Try

                oSheet.Cells(i, 2) = datareader.GetString(5)
                oSheet.Cells(i, 3) = datareader.GetString(2)
                ' The two radio buttons choose the detail source. Both tables are matched on
                ' issueorder column 4: sheetdetails by tno, isudetails by wf. If neither button is
                ' checked, columns 4 to 7 stay empty.
                If RadioButton6.Checked = True Then
                    Try
                        con1.Open()
                        sql1 = "select * from sheetdetails where osno=@osno and tno=@tno"
                        cmd1 = New MySqlCommand(sql1, con1)
                        cmd1.Parameters.AddWithValue("@osno", datareader.GetString(1))
                        cmd1.Parameters.AddWithValue("@tno", datareader.GetString(4))
                        datareader1 = cmd1.ExecuteReader
                        While datareader1.Read

                            oSheet.Cells(i, 4) = " " & datareader1.GetString(14)
                            oSheet.Cells(i, 5) = " " & datareader1.GetString(2)
                            oSheet.Cells(i, 6) = datareader1.GetString(4)
                            oSheet.Cells(i, 7) = datareader1.GetString(1)
                            Exit While
                        End While
                        datareader1.Close()
                        con1.Close()
                    Catch ex As Exception
                        If datareader1 IsNot Nothing Then datareader1.Close()
                        con1.Close()
                    End Try
                ElseIf RadioButton3.Checked = True Then
                    Try
                        con1.Open()
                        sql1 = "select * from isudetails where osno=@osno and wf=@wf"
                        cmd1 = New MySqlCommand(sql1, con1)
                        cmd1.Parameters.AddWithValue("@osno", datareader.GetString(1))
                        cmd1.Parameters.AddWithValue("@wf", datareader.GetString(4))
                        datareader1 = cmd1.ExecuteReader
                        While datareader1.Read
                            oSheet.Cells(i, 4) = " " & datareader1.GetString(3)
                            oSheet.Cells(i, 5) = " " & datareader1.GetString(4)
                            oSheet.Cells(i, 6) = datareader1.GetString(5)
                            ' Only this branch sets desi and colour, from the first isudetails
                            ' match. They become the design and quality keys for the mapno lookup.
                            desi = (datareader1.GetString(4))
                            colour = (datareader1.GetString(3))
                            Exit While
                        End While
                        datareader1.Close()
                        con1.Close()
                    Catch ex As Exception
                        If datareader1 IsNot Nothing Then datareader1.Close()
                        con1.Close()
                    End Try
                    ' Issueorder column 10 goes to column 7 here and is also the size passed to
                    ' calculateArea below.
                    oSheet.Cells(i, 7) = datareader.GetString(10)
                End If

                oSheet.Cells(i, 8) = datareader.GetString(3)

                'Format Order Quantity
                Dim s As String

                ' The unit code in column 6 is trimmed and mapped to a unit name. An unlisted code
                ' such as "K" passes through unchanged.
                s = datareader.GetString(6)
                s = Trim(s)
                If s = "M" Then
                    s = "Meter"
                ElseIf s = "F" Then
                    s = "Feet"
                ElseIf s = "Y" Then
                    s = "Yard"
                ElseIf s = "P" Then
                    s = "Peice"

                ElseIf s = "I" Then
                    s = "Inch"
                End If

                ' calculateArea leaves its result in the shared cAREA. Column 9 is cAREA times the
                ' quantity in column 3, to two decimals, so cAREA 2.5 and quantity 4 give "10.00".
                ' A non-numeric quantity throws here and reaches the outer Catch, which ends the
                ' whole report.
                calculateArea(datareader.GetString(10), s)
                oSheet.Cells(i, 9) = Format((Convert.ToDouble(cAREA) * CDbl(datareader.GetString(3))), "0.00")
                oSheet.Cells(i, 10) = datareader.GetString(7)
                oSheet.Cells(i, 11) = datareader.GetString(8)


                Try
                    con1.Open()
                    oy = 0.0
                    oyy = ""
                    ' For each distinct material issued against this id and slip number, a query
                    ' on con2 sums column 7 over its rows. The type in column 5 of the last row
                    ' read chooses the column: WOOLLEN 13, SILK 14, COTTON 15, LACHCHHI 16, TANA
                    ' 17. Any other type is not written. For example, two WOOLLEN rows of 3 and
                    ' 4.5 put 7.5 in column 13.
                    sql1 = "select distinct(material) from issuedmaterial where id=@id and slipno=@slipno"
                    cmd1 = New MySqlCommand(sql1, con1)
                    cmd1.Parameters.AddWithValue("@id", datareader.GetString(0))
                    cmd1.Parameters.AddWithValue("@slipno", datareader.GetString(5))
                    datareader1 = cmd1.ExecuteReader
                    While datareader1.Read
                        ' The total and type are reset for each material so one material's sum
                        ' cannot carry into the next.
                        oy = 0.0
                        oyy = ""
                        Try
                            con2.Open()
                            sql1 = "select * from issuedmaterial where material=@material and id=@id and slipno=@slipno"
                            cmd1 = New MySqlCommand(sql1, con2)
                            cmd1.Parameters.AddWithValue("@material", datareader1.GetString(0))
                            cmd1.Parameters.AddWithValue("@id", datareader.GetString(0))
                            cmd1.Parameters.AddWithValue("@slipno", datareader.GetString(5))
                            datareader2 = cmd1.ExecuteReader
                            While datareader2.Read
                                oyy = datareader2.GetString(5)
                                oy = oy + CDbl((datareader2.GetString(7)))
                            End While
                            datareader2.Close()
                            con2.Close()
                            If oyy = "WOOLLEN" Then
                                oSheet.Cells(i, 13) = oy
                            ElseIf oyy = "SILK" Then
                                oSheet.Cells(i, 14) = oy
                            ElseIf oyy = "COTTON" Then
                                oSheet.Cells(i, 15) = oy
                            ElseIf oyy = "LACHCHHI" Then
                                oSheet.Cells(i, 16) = oy
                            Else
                                If oyy = "TANA" Then
                                    oSheet.Cells(i, 17) = oy
                                End If
                            End If
                        Catch ex As Exception
                            ' A failure here drops only the current material, and the loop moves
                            ' on to the next distinct material.
                            If datareader2 IsNot Nothing Then datareader2.Close()
                            con2.Close()
                        End Try

                    End While
                    datareader1.Close()
                    con1.Close()
                Catch ex As Exception
                    If datareader1 IsNot Nothing Then datareader1.Close()
                    con1.Close()
                End Try

                '============================
                Try
                    con1.Open()
                    flag = False
                    ' A mapno row must match id, slip number, design and quality. Column 3 of the
                    ' first match goes to sheet column 18.
                    sql1 = "select * from mapno where id=@id and slipno=@slipno and design=@design and quality=@quality"
                    cmd1 = New MySqlCommand(sql1, con1)
                    cmd1.Parameters.AddWithValue("@id", datareader.GetString(0))
                    cmd1.Parameters.AddWithValue("@slipno", datareader.GetString(5))
                    ' desi and colour are set only in the Issue Order branch, from this row's
                    ' isudetails. Otherwise they stay Nothing, which is sent as an empty string.
                    cmd1.Parameters.AddWithValue("@design", If(desi, ""))
                    cmd1.Parameters.AddWithValue("@quality", If(colour, ""))
                    datareader1 = cmd1.ExecuteReader
                    While datareader1.Read
                        flag = True
                        Exit While
                    End While
                    ' flag is true only when Read returned a row. The reader is still on that row,
                    ' so GetString reads the matched record.
                    If flag = True Then
                        oSheet.Cells(i, 18) = datareader1.GetString(3)
                    End If

                    flag = False
                    datareader1.Close()
                    con1.Close()

                Catch ex As Exception
                    If datareader1 IsNot Nothing Then datareader1.Close()
                    con1.Close()

                End Try

                Try
                    con1.Open()

                    flag = False
                    ' The buyer code comes from the first ordersheet row for this order number and
                    ' goes to column 12.
                    sql1 = "select buyercode from ordersheet where osno=@osno"
                    cmd1 = New MySqlCommand(sql1, con1)
                    cmd1.Parameters.AddWithValue("@osno", o)
                    datareader1 = cmd1.ExecuteReader
                    While datareader1.Read
                        flag = True
                        Exit While
                    End While
                    If flag = True Then
                        oSheet.Cells(i, 12) = datareader1.GetString(0)

                    End If

                    flag = False
                    datareader1.Close()
                    con1.Close()

                Catch ex As Exception
                    If datareader1 IsNot Nothing Then datareader1.Close()
                    con1.Close()

                End Try

                ' The row counter moves on only after a row passed the date check, so skipped
                ' orders leave no empty sheet rows.
                i = i + 1

            End If
        End While
        Catch ex As Exception
            ' Any error in the main loop quits Excel through quitExcel and is rethrown to the
            ' caller. Finally still closes the main reader, so con is free for its next command.
            quitExcel(oExcel, oBook, oSheet)
            Throw
        Finally
            datareader.Close()
        End Try

        ' The workbook is shown before saving. If SaveAs fails, the Catch only releases the COM
        ' objects, and the error is not reported.
        oExcel.Visible = True
        Try


            ' H is a 24-hour field with no padding, so 21:05 gives "21_5".
            oBook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ " & "Order_Material_Report-_" & Format(DateTime.Now, "d_M_yyyy H_m"))
            releaseObject(oExcel)
            releaseObject(oBook)
            releaseObject(oSheet)

        Catch ex As Exception
            releaseObject(oExcel)
            releaseObject(oBook)
            releaseObject(oSheet)
        End Try
    End Function

    ''' <summary>
    ''' Marshal.ReleaseComObject lowers the object's COM reference count. Setting obj to Nothing
    ''' clears only this ByVal copy, not the caller's variable. Errors are ignored, and GC.Collect
    ''' runs in every case to collect released wrappers.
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

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        print()
    End Sub

    ''' <summary>
    ''' Clears both combo lists and refills them with the distinct order numbers and ids from
    ''' issueorder, adding each value to the autocomplete source too. Each query has its own Try, so
    ''' if one fails the other list still loads. Like print, it uses con without opening it.
    ''' </summary>
    Function load_id()
        Dim cmd As New MySqlCommand()
        Dim datareader As MySqlDataReader
        Dim sql As String

        cmbid.Items.Clear()
        osno.Items.Clear()

        Try
            sql = "select distinct(osno) from issueorder order by osno"
            cmd = New MySqlCommand(sql, con)
            datareader = cmd.ExecuteReader
            While datareader.Read
                osno.Items.Add(datareader.GetString(0))
                osno.AutoCompleteCustomSource.Add(datareader.GetString(0))
            End While
            datareader.Close()


        Catch ex As Exception
            If datareader IsNot Nothing Then datareader.Close()
        End Try
        Try
            sql = "select distinct(id) from issueorder order by id"
            cmd = New MySqlCommand(sql, con)
            datareader = cmd.ExecuteReader
            While datareader.Read
                cmbid.Items.Add(datareader.GetString(0))
                cmbid.AutoCompleteCustomSource.Add(datareader.GetString(0))

            End While
            datareader.Close()


        Catch ex As Exception
            If datareader IsNot Nothing Then datareader.Close()
        End Try
    End Function

    ''' <summary>
    ''' Fills the filter lists when the form opens, before any report is printed.
    ''' </summary>
    Private Sub Order_and_Material_Report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_id()
    End Sub
End Class
