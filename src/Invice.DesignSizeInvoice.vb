' Fills an Excel invoice template from one packing list and can also record the invoice in the
' database. It opens the workbook and writes header cells from the packinggeneral and packinginfo
' rows for Pac_No. It then writes one invoice line for each quality, size and rate group, applies
' the adjustments chosen with the check boxes, and can insert an invoice row. Last it writes the
' total in words and saves the workbook. Nested readers run on the separate connections con, con1
' and con3, because a MySQL connection allows only one open reader at a time.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient

Partial Public Class Invice
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer


    Function qualty_design_Siz()

        ' These COM references live for the whole method; they are passed to quitExcel if the
        ' header fails, or to releaseObject at the end.
        Dim xlApp As Excel.Application
        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet As Excel.Worksheet
        Dim rowno, rowno1, rowno2 As Integer

        Dim q, item As String()
        Dim D1_NM, size_d, dsize_d, ssize_d As String()
        Dim total As Integer
        Dim M_D1, D1_qty As Decimal

        ' Excel is made visible before any cell is filled, so the user sees the template being
        ' written; the template path is relative to the program's startup folder.
        xlApp = New Excel.Application
        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Invoice.xls")
        xlWorkSheet = xlWorkBook.Worksheets("sheet1")
        xlApp.Application.Visible = True

        Dim sw As Boolean
        Dim da As New MySqlCommand
        Dim da1 As New MySqlCommand
        Dim da2 As New MySqlCommand
        Dim dr7 As MySqlDataReader
        Dim sql As String

        xlWorkSheet.Cells(3, 4) = Inv_No
        sql = "select * from packinggeneral where packingListNo=@pac"
        da = New MySqlCommand(sql, con)
        da.Parameters.AddWithValue("@pac", Pac_No)
        ' con must already be open here; dr7 is closed before dr6 is opened on the same
        ' connection.
        dr7 = da.ExecuteReader
        Dim dr7str As String
        Dim lbl_m_f As String
        Dim consignee As String
        Dim dr6 As MySqlDataReader = Nothing
        Try
        ' The Read result is not checked; if no packinggeneral row matches, the GetString calls
        ' throw and the outer Catch closes the readers and quits Excel.
        dr7.Read()

        ' Any exception reading columns 6 and 7, such as a NULL value, writes FOB and EURO to E24
        ' and E25 instead.
        Try
            xlWorkSheet.Cells(24, 5) = dr7.GetString(6)
            xlWorkSheet.Cells(25, 5) = dr7.GetString(7)
        Catch ex As Exception
            xlWorkSheet.Cells(24, 5) = "FOB"
            xlWorkSheet.Cells(25, 5) = "EURO"
        End Try
        xlWorkSheet.Cells(3, 5) = dr7.GetString(4)
        ' Column 5 holds the unit code that is later turned into a unit name and passed to
        ' calculateArea for every piece.
        lbl_m_f = dr7.GetString(5)
        dr7.Close()


        sql = "select * from packinginfo where packingListNo=@pac"
        da = New MySqlCommand(sql, con)
        da.Parameters.AddWithValue("@pac", Pac_No)
        dr6 = da.ExecuteReader
        Dim line1 As Integer
        dr6.Read()
        consignee = dr6.GetString(4)

        Dim lrow As Integer
        ' A multiline TextBox splits stored multi-line text into lines, one worksheet row per line
        ' in a fixed column; for example, a three-line consignee fills A10, A11 and A12.
        Dim tb As New TextBox
        tb.Multiline = True
        tb.Text = consignee


        For lrow = 0 To tb.Lines.Length - 1
            xlWorkSheet.Cells(10 + lrow, 1) = tb.Lines(lrow).ToString

        Next

        ' Column 2 fills column A from row 3 downward, and column 3 below fills column D from row
        ' 10 downward.
        tb.Text = dr6.GetString(2)


        For lrow = 0 To tb.Lines.Length - 1
            xlWorkSheet.Cells(3 + lrow, 1) = tb.Lines(lrow).ToString

        Next
        xlWorkSheet.Cells(3, 6) = dr6.GetString(5)
        xlWorkSheet.Cells(5, 4) = odrno_dat

        tb.Text = dr6.GetString(3)

        For lrow = 0 To tb.Lines.Length - 1
            xlWorkSheet.Cells(10 + lrow, 4) = tb.Lines(lrow).ToString
        Next

        xlWorkSheet.Cells(15, 6) = dr6.GetString(10)
        xlWorkSheet.Cells(15, 4) = dr6.GetString(9)
        xlWorkSheet.Cells(18, 1) = dr6.GetString(7)
        xlWorkSheet.Cells(18, 3) = dr6.GetString(8)
        xlWorkSheet.Cells(20, 1) = dr6.GetString(11)
        xlWorkSheet.Cells(20, 3) = dr6.GetString(12)
        xlWorkSheet.Cells(22, 1) = dr6.GetString(13)
        xlWorkSheet.Cells(22, 3) = dr6.GetString(14)

        ' Columns 16, 17 and 18 fill columns A, B and C, each starting at row 24, so their lines
        ' sit side by side.
        tb.Text = dr6.GetString(16)


        For lrow = 0 To tb.Lines.Length - 1
            xlWorkSheet.Cells(24 + lrow, 1) = tb.Lines(lrow).ToString
        Next

        tb.Text = dr6.GetString(17)


        For lrow = 0 To tb.Lines.Length - 1
            xlWorkSheet.Cells(24 + lrow, 2) = tb.Lines(lrow).ToString
        Next

        tb.Text = dr6.GetString(18)


        For lrow = 0 To tb.Lines.Length - 1
            xlWorkSheet.Cells(24 + lrow, 3) = tb.Lines(lrow).ToString
        Next
        dr6.Close()
        Catch ex As Exception
            ' dr7 is always set before this Try, so only dr6 needs the Nothing check; the
            ' exception is rethrown after cleanup, so no invoice lines are written.
            If Not dr7.IsClosed Then dr7.Close()
            If dr6 IsNot Nothing AndAlso Not dr6.IsClosed Then dr6.Close()
            quitExcel(xlApp, xlWorkBook, xlWorkSheet)
            Throw
        End Try


        Dim str1 As String
        Dim instruct(2000) As String
        Dim NR_MARKS As String

        Dim D2 As String
        Dim B_Q As String
        Dim totall, total1, amount1 As Decimal
        Dim unit As String

        Dim str_temp As String
        Dim i, j, p, k, t As Integer
        p = 0
        total = 0
        p = 0
        total = 0
        Dim ssize = 0
        Dim dr As MySqlDataReader
        q = New String(2000) {}
        size_d = New String(2000) {}
        total = 0
        total1 = 0
        totall = 0
        Dim Unit1 As String


        ' Codes other than M and F are passed to calculateArea unchanged.
        If (lbl_m_f = "M") Then
            lbl_m_f = "Meter"
        Else
            If (lbl_m_f = "F") Then
                lbl_m_f = "Feet"
            End If

        End If


        Dim dr8 As MySqlDataReader
        Dim amount As Decimal = 0

        Dim rate_pf As Decimal

        ' The distinct qualities are copied into des and the reader is closed, which frees con for
        ' the per-quality size queries.
        sql = "select distinct(quality) from packingdetail where packingListNo=@pac"

        da = New MySqlCommand(sql, con)
        da.Parameters.AddWithValue("@pac", Pac_No)
        dr8 = da.ExecuteReader


        Dim z As String
        Dim qtys As List(Of String)
        Dim des As List(Of String)
        Dim size As List(Of String)
        Dim uqty As List(Of String)
        Dim uqty_arr() As String
        Dim pt As List(Of String)
        qtys = New List(Of String)
        des = New List(Of String)
        size = New List(Of String)
        uqty = New List(Of String)
        pt = New List(Of String)


        While (dr8.Read)
            des.Add(dr8.GetString(0))

        End While
        dr8.Close()
        Dim pt_cn As Integer
        Dim area As List(Of String)
        area = New List(Of String)
        pt_cn = 0
        Dim u As Integer
        i = 0


        ' There are four nested levels: quality from des, size through dr8 on con, rate through
        ' dr10 on con3, and piece rows through dr1 on con1; each open reader holds its own
        ' connection.
        For k = 0 To des.Count - 1

            Dim pt_sing_p_size As String = ""
            Dim tqy As Int16 = 0
            Dim quty As Decimal = 0
            Dim dr1 As MySqlDataReader

            Dim dr10 As MySqlDataReader
            Dim price As Decimal = 0

            sql = "select distinct(size) from packingdetail where packinglistno=@pac and quality=@quality"

            da = New MySqlCommand(sql, con)
            da.Parameters.AddWithValue("@pac", Pac_No)
            da.Parameters.AddWithValue("@quality", des(k))
            dr8 = da.ExecuteReader

            While (dr8.Read)


                Try
                    ' con3 is opened for each size and closed in Finally, so it is reopened on
                    ' every pass of the size loop.
                    con3.Open()

                    sql = "select distinct(rate) from packingdetail where packinglistno=@pac and quality=@quality and size=@size"
                    da = New MySqlCommand(sql, con3)
                    da.Parameters.AddWithValue("@pac", Pac_No)
                    da.Parameters.AddWithValue("@quality", des(k))
                    da.Parameters.AddWithValue("@size", dr8.GetString(0))
                    dr10 = da.ExecuteReader

                    While (dr10.Read)
                        ' The piece count and price reset for each rate group; quty is reset only
                        ' after the group's line is written.
                        price = 0
                        tqy = 0


                        Try

                            con1.Open()

                            price = 0

                            sql = "select * from packingdetail where packinglistno=@pac and quality=@quality and size=@size and rate=@rate"
                            da2 = New MySqlCommand(sql, con1)
                            da2.Parameters.AddWithValue("@pac", Pac_No)
                            da2.Parameters.AddWithValue("@quality", des(k))
                            da2.Parameters.AddWithValue("@size", dr8.GetString(0))
                            da2.Parameters.AddWithValue("@rate", dr10.GetString(0))

                            dr1 = da2.ExecuteReader

                            ' Each matching row counts as one piece. Its size string is converted
                            ' by calculateArea into cAREA and added to quty, and price takes
                            ' column 12 of the last row read. For example, three pieces of 2.5
                            ' each give tqy 3 and quty 7.5.
                            While (dr1.Read)
                                pt_sing_p_size = dr1.GetString(4)
                                tqy = tqy + 1
                                calculateArea(pt_sing_p_size, lbl_m_f)
                                quty = quty + cAREA
                                price = dr1.GetString(12)
                            End While
                            dr1.Close()


                            con1.Close()
                        Catch ex As Exception

                            If dr1 IsNot Nothing Then dr1.Close()

                            con1.Close()
                            Throw
                        End Try


                        uqty.Add(tqy)


                        ' Each group writes one line at row 29 + u; u starts at 0 and is never
                        ' reset between qualities, so lines from all qualities follow each other
                        ' without gaps.
                        xlWorkSheet.Cells(29 + u, 1) = des(k) + " " + dr8.GetString(0)
                        xlWorkSheet.Cells(29 + u, 3) = tqy
                        ' ssize gathers the piece count across all groups; with totall it supplies
                        ' the quantity and area values of the invoice insert.
                        ssize = ssize + tqy
                        calculateArea(pt_sing_p_size, lbl_m_f)

                        xlWorkSheet.Cells(29 + u, 4) = quty
                        xlWorkSheet.Cells(29 + u, 5) = Format(price, "0.00")
                        ' The line amount is the price times the summed area; for example, price
                        ' 12 and quty 7.5 give 90.00, and amount grows by 90.
                        xlWorkSheet.Cells(29 + u, 6) = Format(price * quty, "0.00")
                        amount = amount + (quty * price)
                        totall = totall + (quty)
                        area.Add(quty)
                        u = u + 1
                        quty = 0
                    End While
                    dr10.Close()


                Catch ex As Exception
                    dr8.Close()
                    Throw
                Finally
                    con3.Close()
                End Try

            End While
            dr8.Close()



        Next

        z = amount

        ' CheckBox1 subtracts TextBox1, captioned by TextBox6; CheckBox2 adds TextBox2, captioned
        ' by TextBox5; CheckBox3 adds TextBox3, captioned by TextBox4. The chosen ones fill rows
        ' from 45 upward, so one uses row 45, two use rows 44 and 45, and three use rows 43 to 45.
        ' With none checked, amount is unchanged. For example, 900 with CheckBox1 at 50 and
        ' CheckBox2 at 20 gives 870.
        If (CheckBox1.Checked = True And CheckBox2.Checked = False And CheckBox3.Checked = False) Then

            xlWorkSheet.Cells(45, 5) = TextBox6.Text
            xlWorkSheet.Cells(45, 6) = TextBox1.Text
            ' The text is converted implicitly to Decimal, so non-numeric text throws out of the
            ' method.
            amount = amount - TextBox1.Text
        ElseIf (CheckBox1.Checked = False And CheckBox2.Checked = True And CheckBox3.Checked = False) Then
            xlWorkSheet.Cells(45, 5) = TextBox5.Text
            xlWorkSheet.Cells(45, 6) = TextBox2.Text
            amount = amount + TextBox2.Text

        ElseIf (CheckBox1.Checked = False And CheckBox2.Checked = False And CheckBox3.Checked = True) Then
            xlWorkSheet.Cells(45, 5) = TextBox4.Text
            xlWorkSheet.Cells(45, 6) = TextBox3.Text
            amount = amount + TextBox3.Text

        ElseIf (CheckBox1.Checked = True And CheckBox2.Checked = True And CheckBox3.Checked = False) Then
            xlWorkSheet.Cells(44, 5) = TextBox6.Text
            xlWorkSheet.Cells(44, 6) = TextBox1.Text
            amount = amount - TextBox1.Text
            xlWorkSheet.Cells(45, 5) = TextBox5.Text
            xlWorkSheet.Cells(45, 6) = TextBox2.Text
            amount = amount + TextBox2.Text
        ElseIf (CheckBox1.Checked = False And CheckBox2.Checked = True And CheckBox3.Checked = True) Then

            xlWorkSheet.Cells(44, 5) = TextBox5.Text
            xlWorkSheet.Cells(44, 6) = TextBox2.Text
            amount = amount + TextBox2.Text

            xlWorkSheet.Cells(45, 5) = TextBox4.Text
            xlWorkSheet.Cells(45, 6) = TextBox3.Text
            amount = amount + TextBox3.Text
        ElseIf (CheckBox1.Checked = True And CheckBox2.Checked = False And CheckBox3.Checked = True) Then
            xlWorkSheet.Cells(44, 5) = TextBox6.Text
            xlWorkSheet.Cells(44, 6) = TextBox1.Text
            amount = amount - TextBox1.Text
            xlWorkSheet.Cells(45, 5) = TextBox4.Text
            xlWorkSheet.Cells(45, 6) = TextBox3.Text
            amount = amount + TextBox3.Text
        ElseIf (CheckBox1.Checked = True And CheckBox2.Checked = True And CheckBox3.Checked = True) Then

            xlWorkSheet.Cells(43, 5) = TextBox6.Text
            xlWorkSheet.Cells(43, 6) = TextBox1.Text
            amount = amount - TextBox1.Text
            xlWorkSheet.Cells(44, 5) = TextBox5.Text
            xlWorkSheet.Cells(44, 6) = TextBox2.Text
            amount = amount + TextBox2.Text
            xlWorkSheet.Cells(45, 5) = TextBox4.Text
            xlWorkSheet.Cells(45, 6) = TextBox3.Text
            amount = amount + TextBox3.Text

        End If

        ' CheckBox4 adds only a fixed note in A49 and does not change amount.
        If CheckBox4.Checked = True Then
            xlWorkSheet.Cells(49, 1) = "Against Form H"

        End If

        Try
            ' con1 is opened whether or not CheckBox5 is checked, and both paths close it.
            con1.Open()

            ' The invoice row is inserted only when CheckBox5 is checked and no invoice row
            ' already has this number, so running the method twice does not insert twice.
            If (CheckBox5.Checked = True) Then

                Dim bn As Integer = 0

                Dim check_area_inv As Boolean = False

                Try
                    sql = "select distinct(area) from invoice where invoiceno=@inv "
                    da = New MySqlCommand(sql, con)
                    da.Parameters.AddWithValue("@inv", Inv_No)
                    dr8 = da.ExecuteReader
                    While (dr8.Read)
                        check_area_inv = True
                        Exit While
                    End While
                    dr8.Close()
                Catch ex As Exception
                    dr8.Close()
                    Throw
                End Try


                If (check_area_inv = False) Then
                    Try

                        ' The bale count is the number of distinct bale numbers; if this query
                        ' fails, the Catch closes the reader without rethrowing and the insert
                        ' goes ahead with the count reached so far.
                        sql = "select distinct(baleno) from packingdetail where packinglistno=@pac "
                        da = New MySqlCommand(sql, con)
                        da.Parameters.AddWithValue("@pac", Pac_No)
                        dr8 = da.ExecuteReader
                        While (dr8.Read)
                            bn = bn + 1
                        End While
                        dr8.Close()
                    Catch ex As Exception
                        dr8.Close()
                    End Try
                    ' The values are positional, so their order must match the invoice table's
                    ' columns; the 13th column always gets a literal dash, and Nothing shared
                    ' fields become empty strings.
                    str1 = "insert into invoice values(@inv,@qty,@bales,@area,@amount,@buyer,@order,@gross,@net,@tb2,@tb3,@tb1,'-',@consignee) "

                    da1 = New MySqlCommand(str1, con1)
                    da1.Parameters.AddWithValue("@inv", If(Inv_No, ""))
                    da1.Parameters.AddWithValue("@qty", CStr(ssize))
                    da1.Parameters.AddWithValue("@bales", CStr(bn))
                    da1.Parameters.AddWithValue("@area", CStr(totall))
                    da1.Parameters.AddWithValue("@amount", CStr(amount))
                    da1.Parameters.AddWithValue("@buyer", If(buyer_code, ""))
                    da1.Parameters.AddWithValue("@order", If(odrno_dat, ""))
                    da1.Parameters.AddWithValue("@gross", TextBox7.Text)
                    da1.Parameters.AddWithValue("@net", TextBox8.Text)
                    da1.Parameters.AddWithValue("@tb2", TextBox2.Text)
                    da1.Parameters.AddWithValue("@tb3", TextBox3.Text)
                    da1.Parameters.AddWithValue("@tb1", TextBox1.Text)
                    da1.Parameters.AddWithValue("@consignee", If(consignee, ""))

                    da1.ExecuteNonQuery()

                End If
            End If

            ' Any failure while checking or recording is reported to the user, and the workbook is
            ' still completed and saved.
            con1.Close()
        Catch ex As Exception
            con1.Close()
            MessageBox.Show("The invoice could not be recorded: " & ex.Message)
        End Try

        Dim ttl As String
        Dim inwords As String

        ' The total in words uses amount after the adjustments; TextNumber receives it as a string
        ' and the result goes to A48.
        ttl = amount
        inwords = TextNumber(ttl)
        xlWorkSheet.Cells(48, 1) = inwords

        xlWorkSheet.Cells(53, 1) = "Gross Wt. " & TextBox7.Text & " Kgs."
        xlWorkSheet.Cells(54, 1) = "Net Wt. " & TextBox8.Text & " Kgs."

        Try
            ' The file name carries the day, month and year; if that save fails, a second name
            ' that also includes Pac_No is tried, and if that fails too the error is dropped and
            ' the workbook stays open and unsaved.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_" & Format(DateTime.Now, "d_M_yyyy"))
        Catch ex As Exception
            Try
                xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_" & Pac_No & "_" & Format(DateTime.Now, "d_M_yyyy"))
            Catch ex1 As Exception

            End Try
        End Try
        ' The workbook is left open in visible Excel for the user, and only the method's own
        ' references are handed to releaseObject.
        xlApp.Application.Visible = True
        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)

    End Function


End Class
