' Fills the Invoice.xls Excel template for the packing list in Pac_No and the invoice Inv_No. It
' writes one sheet row for each distinct quality-and-rate pair, then can record the invoice in the
' invoice table and save a copy of the sheet. qualty_wise first reads header fields from
' packinggeneral and packinginfo on con. It then groups packingdetail rows through nested readers
' on con3 and con1, summing pieces, area (through calculateArea and the shared cAREA) and amounts.
' Charges chosen with checkboxes adjust the total before it is written, stored and passed to
' TextNumber. con must already be open, while con1 and con3 must be closed on entry, because the
' method opens and closes those two itself.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports excel = Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices


Partial Public Class Invice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds, records and saves the invoice in one pass. It declares no return type and sets no
    ''' return value, so callers get Nothing.
    ''' </summary>
    Function qualty_wise()

        Dim cmd1, cmd3, cmd4 As New MySqlCommand
        Dim total_qty As Integer
        Dim qty_strs(), rate_strs(), qualtys() As String

        Dim i, total_qty1 As Integer
        Dim emp_insured1 As String

        Dim total_amount As Decimal = 0.0
        Dim emp_insured_age As String
        Dim total_area_ As Decimal
        Dim c1 As Integer

        Dim myApp As excel.Application
        Dim myi_x As excel.Workbook

        myApp = New excel.Application
        ' The template path is fixed under the program's startup folder; if the file is missing,
        ' Open throws and nothing below runs.
        myi_x = myApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Invoice.xls")
        Dim myws As excel.Worksheet
        myws = myi_x.Worksheets("sheet1")
        myApp.Application.Visible = True

        ' Cells.Item takes (row, column), so (3,4) is row 3, column D.
        myws.Cells.Item(3, 4) = Inv_No

        Dim count_total_roll As Integer

        Dim strsql, strsql2, strsql5 As String
        strsql = "select * from packinggeneral where packingListNo=@pac"
        cmd1 = New MySqlCommand(strsql, con)
        cmd1.Parameters.AddWithValue("@pac", Pac_No)
        Dim r As MySqlDataReader
        Dim unit As String
        r = cmd1.ExecuteReader()
        Try
        r.Read()
        ' If column 6 or 7 cannot be read as a string, as with a null value, both cells fall back
        ' to FOB and EURO, even when only the second read failed.
        Try
            myws.Cells.Item(24, 5) = r.GetString(6)
            myws.Cells.Item(25, 5) = r.GetString(7)
        Catch ex As Exception
            myws.Cells.Item(24, 5) = "FOB"
            myws.Cells.Item(25, 5) = "EURO"
        End Try
            myws.Cells.Item(3, 5) = r.GetString(4)
            ' unit holds the packing list's unit code, mapped to a word further down before
            ' calculateArea uses it.
            unit = r.GetString(5)
        Finally
            ' The Finally closes the reader even when a read throws, so con is free for the next
            ' query; a MySQL connection allows only one open reader at a time.
            r.Close()
        End Try
        strsql = "select * from packinginfo where packingListNo=@pac"
        cmd1 = New MySqlCommand(strsql, con)
        cmd1.Parameters.AddWithValue("@pac", Pac_No)
        r = cmd1.ExecuteReader()
        Dim addr As String
        Try
        r.Read()
        addr = r.GetString(4)

        ' A multiline TextBox splits the stored text into its Lines, so each line of a multi-line
        ' field lands in its own row. For example, a three-line address fills rows 10, 11 and 12
        ' of column A.
        Dim x As New TextBox
        Dim row_cell As Integer
        x.Multiline = True
        x.Text = addr
        For row_cell = 0 To x.Lines.Length - 1
            myws.Cells.Item(10 + row_cell, 1) = x.Lines(row_cell).ToString
        Next

        x.Text = r.GetString(2)
        For row_cell = 0 To x.Lines.Length - 1
            myws.Cells.Item(3 + row_cell, 1) = x.Lines(row_cell).ToString
        Next

        myws.Cells.Item(3, 6) = r.GetString(5)
        myws.Cells.Item(5, 4) = odrno_dat
        x.Text = r.GetString(3)
        For row_cell = 0 To x.Lines.Length - 1
            myws.Cells.Item(10 + row_cell, 4) = x.Lines(row_cell).ToString
        Next
        myws.Cells.Item(15, 6) = r.GetString(10)
        myws.Cells.Item(15, 4) = r.GetString(9)

        myws.Cells.Item(18, 1) = r.GetString(7)
        myws.Cells.Item(18, 3) = r.GetString(8)

        myws.Cells.Item(20, 1) = r.GetString(11)
        myws.Cells.Item(20, 3) = r.GetString(12)
        myws.Cells.Item(22, 1) = r.GetString(13)
        myws.Cells.Item(22, 3) = r.GetString(14)

        ' Columns 16, 17 and 18 each fill downward from row 24, side by side in columns A, B and
        ' C.
        x.Text = r.GetString(16)
        For row_cell = 0 To x.Lines.Length - 1
            myws.Cells.Item(24 + row_cell, 1) = x.Lines(row_cell).ToString
        Next
        x.Text = r.GetString(17)
        For row_cell = 0 To x.Lines.Length - 1
            myws.Cells.Item(24 + row_cell, 2) = x.Lines(row_cell).ToString
        Next
        x.Text = r.GetString(18)
        For row_cell = 0 To x.Lines.Length - 1
            myws.Cells.Item(24 + row_cell, 3) = x.Lines(row_cell).ToString
        Next

        Finally
            r.Close()
        End Try

        qty_strs = New String(2000) {}

        rate_strs = New String(2000) {}
        qualtys = New String(2000) {}
        i = 0
        ' The string literals convert implicitly to a Decimal zero.
        total_area_ = "0.0"
        total_amount = "0.0"
        total_qty = 0
        total_qty1 = 0
        count_total_roll = 0

        ' Any code other than M or F is passed to calculateArea unchanged.
        If unit = "M" Then
            unit = "Meter"
        ElseIf unit = "F" Then
            unit = "Feet"
        End If

        Dim total_meter_1 As Decimal

        ' The qualities are read into a list and the reader is closed before the nested loops run,
        ' so con is free again for the later invoice queries.
        strsql5 = "select distinct(quality) from packingdetail where packingListNo=@pac"
        cmd3 = New MySqlCommand(strsql5, con)
        cmd3.Parameters.AddWithValue("@pac", Pac_No)
        Dim r2 As MySqlDataReader
        r2 = cmd3.ExecuteReader()

        Dim combine_quality_rate As New List(Of String)
        Dim combine_meter As New List(Of String)
        Dim combine_feet As New List(Of String)
        Dim combine_points As New List(Of String)
        Dim combine_amount As New List(Of String)
        'Get detail as per different quality-----------
        While r2.Read
            combine_quality_rate.Add(r2.GetString(0))
        End While
        r2.Close()
        Dim same_cuurent_rate As New List(Of String)
        Dim total_pcs As Integer = 0
        i = 0
        ' Each distinct (quality, rate) pair becomes one sheet row from row 29 down, and i counts
        ' rows across all qualities. For example, quality A at rates 10 and 12 plus quality B at
        ' rate 10 fill rows 29, 30 and 31.
        For c1 = 0 To combine_quality_rate.Count - 1
            Dim curr_meter As Decimal = 0
            Dim curr_point As Short = 0
            Dim order_q As String = ""
            Dim current_rate As Decimal
            curr_meter = 0
            curr_point = 0
            current_rate = 0

            ' con3 keeps the rate reader open while con1 runs the detail query for each rate,
            ' since one connection carries only one open reader.
            con3.Open()
            strsql = "select distinct(rate) from packingdetail where packinglistno=@pac and quality=@quality"
            cmd4 = New MySqlCommand(strsql, con3)
            cmd4.Parameters.AddWithValue("@pac", Pac_No)
            cmd4.Parameters.AddWithValue("@quality", combine_quality_rate(c1))
            Dim r4 As MySqlDataReader = Nothing
            Try
                r4 = cmd4.ExecuteReader()
                While r4.Read
                    current_rate = 0
                    curr_point = 0
                    Dim r3 As MySqlDataReader = Nothing
                    Try
                        con1.Open()
                        current_rate = 0
                        strsql = "select * from packingdetail where packinglistno=@pac and quality=@quality and rate=@rate"

                        cmd3 = New MySqlCommand(strsql, con1)
                        cmd3.Parameters.AddWithValue("@pac", Pac_No)
                        cmd3.Parameters.AddWithValue("@quality", combine_quality_rate(c1))
                        cmd3.Parameters.AddWithValue("@rate", r4.GetString(0))
                        r3 = cmd3.ExecuteReader()
                        ' Each detail row counts as one piece. calculateArea sets the shared cAREA
                        ' from the size in column 4 in the chosen unit, and the sum of those
                        ' values gives the group's area. For example, three pieces of 2.5 at rate
                        ' 10 give curr_meter 7.5 and an amount of 75.00.
                        While r3.Read

                            order_q = r3.GetString(4)

                            curr_point = curr_point + 1

                            calculateArea(order_q, unit)

                            curr_meter = curr_meter + cAREA

                            ' Column 12 is converted implicitly to Decimal. Every row in the group
                            ' was filtered by the same rate, so the last row's value is the
                            ' group's rate.
                            current_rate = r3.GetString(12)
                        End While
                        r3.Close()
                        con1.Close()

                    Catch ex As Exception
                        ' The reader and con1 are closed before rethrowing so that con1 can be
                        ' opened again. The outer Catch then reports the quality and moves on to
                        ' the next one, keeping any rows already written.
                        If r3 IsNot Nothing Then r3.Close()
                        con1.Close()
                        Throw
                    End Try
                    ' The row is written only after the detail read finishes, so a failed group
                    ' leaves no row and adds nothing to the totals.
                    combine_points.Add(curr_point)
                    myws.Cells.Item(29 + i, 1) = combine_quality_rate(c1)
                    myws.Cells.Item(29 + i, 3) = curr_point
                    total_pcs = total_pcs + curr_point
                    calculateArea(order_q, unit)
                    myws.Cells.Item(29 + i, 4) = curr_meter
                    myws.Cells.Item(29 + i, 5) = Format(current_rate, "0.00")
                    myws.Cells.Item(29 + i, 6) = Format((current_rate * curr_meter), "0.00")

                    ' The total sums unrounded area times rate, while each sheet line shows a
                    ' two-decimal rounding, so the shown lines can differ from the total by
                    ' rounding.
                    total_amount += curr_meter * current_rate

                    total_meter_1 = total_meter_1 + curr_meter
                    same_cuurent_rate.Add(curr_meter)
                    i = i + 1
                    ' Area resets for each rate group; pieces and rate reset at the top of the
                    ' loop.
                    curr_meter = 0
                End While
            Catch ex As Exception
                MsgBox("Invoice lines for quality " & combine_quality_rate(c1) & " are incomplete: " & ex.Message)
            Finally
                If r4 IsNot Nothing Then r4.Close()
                con3.Close()
            End Try
        Next
        emp_insured_age = total_amount
        ' Checked charges fill rows upward, ending at row 45, in the order 1, 2, 3: one charge
        ' uses row 45, two use 44 and 45, and three use 43 to 45. TextBox1 (labelled from
        ' TextBox6) is subtracted, while TextBox2 (TextBox5) and TextBox3 (TextBox4) are added.
        ' For example, a total of 1000 with CheckBox1 at 50 and CheckBox3 at 20 gives 970. The
        ' text converts implicitly to Decimal, so non-numeric text throws here. With no box
        ' checked, the total stays as summed.
        If CheckBox1.Checked = True And CheckBox2.Checked = False And CheckBox3.Checked = False Then

            myws.Cells.Item(45, 5) = TextBox6.Text
            myws.Cells.Item(45, 6) = TextBox1.Text

            total_amount = total_amount - TextBox1.Text
        ElseIf CheckBox1.Checked = False And CheckBox2.Checked = True And CheckBox3.Checked = False Then

            myws.Cells.Item(45, 5) = TextBox5.Text
            myws.Cells.Item(45, 6) = TextBox2.Text

            total_amount = total_amount + TextBox2.Text
        ElseIf CheckBox1.Checked = False And CheckBox2.Checked = False And CheckBox3.Checked = True Then

            myws.Cells.Item(45, 5) = TextBox4.Text
            myws.Cells.Item(45, 6) = TextBox3.Text

            total_amount = total_amount + TextBox3.Text
        ElseIf CheckBox1.Checked = True And CheckBox2.Checked = True And CheckBox3.Checked = False Then

            myws.Cells.Item(44, 5) = TextBox6.Text
            myws.Cells.Item(44, 6) = TextBox1.Text

            total_amount = total_amount - TextBox1.Text

            myws.Cells.Item(45, 5) = TextBox5.Text : myws.Cells.Item(45, 6) = TextBox2.Text
            total_amount = total_amount + TextBox2.Text
        ElseIf CheckBox1.Checked = False And CheckBox2.Checked = True And CheckBox3.Checked = True Then
            myws.Cells.Item(44, 5) = TextBox5.Text : myws.Cells.Item(44, 6) = TextBox2.Text
            total_amount = total_amount + TextBox2.Text
            myws.Cells.Item(45, 5) = TextBox4.Text : myws.Cells.Item(45, 6) = TextBox3.Text
            total_amount = total_amount + TextBox3.Text
        ElseIf CheckBox1.Checked = True And CheckBox2.Checked = False And CheckBox3.Checked = True Then

            myws.Cells.Item(44, 5) = TextBox6.Text
            myws.Cells.Item(44, 6) = TextBox1.Text

            total_amount = total_amount - TextBox1.Text

            myws.Cells.Item(45, 5) = TextBox4.Text : myws.Cells.Item(45, 6) = TextBox3.Text
            total_amount = total_amount + TextBox3.Text
        ElseIf CheckBox1.Checked = True And CheckBox2.Checked = True And CheckBox3.Checked = True Then
            myws.Cells.Item(43, 5) = TextBox6.Text
            myws.Cells.Item(43, 6) = TextBox1.Text

            total_amount = total_amount - TextBox1.Text

            myws.Cells.Item(44, 5) = TextBox5.Text
            myws.Cells.Item(44, 6) = TextBox2.Text

            total_amount = total_amount + TextBox2.Text

            myws.Cells.Item(45, 5) = TextBox4.Text
            myws.Cells.Item(45, 6) = TextBox3.Text

            total_amount = total_amount + TextBox3.Text
        End If
        If CheckBox4.Checked = True Then
            myws.Cells.Item(49, 1) = "Against Form H"
        End If

        ' Any failure while recording is reported and con1 closed, so the sheet is still
        ' completed and saved.
        Try
            con1.Open()
            ' With CheckBox5 checked, the invoice is inserted only if no invoice row has Inv_No,
            ' so repeated runs for the same number store it once.
            If CheckBox5.Checked = True Then

                Dim total_bales As Integer = 0
                Dim check_order As Boolean = False
                Try
                    strsql5 = "select distinct(area) from invoice where invoiceno=@inv "
                    cmd3 = New MySqlCommand(strsql5, con)
                    cmd3.Parameters.AddWithValue("@inv", Inv_No)
                    r2 = cmd3.ExecuteReader()
                    While r2.Read
                        ' One row is enough to show the invoice exists, so the loop stops at the
                        ' first.
                        check_order = True
                        Exit While
                    End While
                    r2.Close()
                Catch ex As Exception
                    r2.Close()
                    Throw
                End Try
                ' The bale count is the number of distinct bale numbers; if that query fails, the
                ' insert goes ahead with the count reached so far.
                If check_order = False Then
                    Try
                        strsql5 = "select distinct(baleno) from packingdetail where packinglistno=@pac "
                        cmd3 = New MySqlCommand(strsql5, con)
                        cmd3.Parameters.AddWithValue("@pac", Pac_No)
                        r2 = cmd3.ExecuteReader()
                        While r2.Read
                            total_bales = total_bales + 1
                        End While
                        r2.Close()

                    Catch ex As Exception
                        r2.Close()
                    End Try
                    ' The values list names no columns, so its order must match the invoice
                    ' table's column order. Numbers are stored as strings, and the amount already
                    ' includes the charges.
                    strsql2 = "insert into invoice values(@inv,@pcs,@bales,@meter,@amount,@buyer,@odr,@gross,@net,@tb2,@tb3,@tb1,'-',@addr) "
                    cmd4 = New MySqlCommand(strsql2, con1)
                    cmd4.Parameters.AddWithValue("@inv", Inv_No)
                    cmd4.Parameters.AddWithValue("@pcs", CStr(total_pcs))
                    cmd4.Parameters.AddWithValue("@bales", CStr(total_bales))
                    cmd4.Parameters.AddWithValue("@meter", CStr(total_meter_1))
                    cmd4.Parameters.AddWithValue("@amount", CStr(total_amount))
                    cmd4.Parameters.AddWithValue("@buyer", buyer_code)
                    cmd4.Parameters.AddWithValue("@odr", odrno_dat)
                    cmd4.Parameters.AddWithValue("@gross", TextBox7.Text)
                    cmd4.Parameters.AddWithValue("@net", TextBox8.Text)
                    cmd4.Parameters.AddWithValue("@tb2", TextBox2.Text)
                    cmd4.Parameters.AddWithValue("@tb3", TextBox3.Text)
                    cmd4.Parameters.AddWithValue("@tb1", TextBox1.Text)
                    cmd4.Parameters.AddWithValue("@addr", addr)
                    cmd4.ExecuteNonQuery()
                End If
            End If
            con1.Close()

        Catch ex As Exception
            con1.Close()
            MsgBox("The invoice could not be recorded: " & ex.Message)

        End Try
        ' The adjusted total is converted to a string and passed to TextNumber, whose result is
        ' written to row 48.
        emp_insured_age = total_amount
        emp_insured1 = TextNumber(emp_insured_age)

        myws.Cells.Item(48, 1) = emp_insured1

        myws.Cells.Item(53, 1) = "Gross Wt. " + TextBox7.Text + " Kgs."
        myws.Cells.Item(54, 1) = "Net Wt. " + TextBox8.Text + " Kgs."

        Try
            ' The name includes hour to second with a 24-hour clock, so each second of a day
            ' gives a distinct name. If this save fails, the
            ' fallback name uses the packing list number and the date only.
            myi_x.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_" & Format(DateTime.Now, "HH_mm_ss_d_M_yyyy"))

        Catch ex As Exception
            ' If the fallback save also fails, the error is swallowed and the workbook stays open
            ' but unsaved.
            Try

                myi_x.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice_" & Pac_No & "_" & Format(DateTime.Now, "d_M_yyyy"))
            Catch ex1 As Exception

            End Try

        End Try

        ' Excel stays visible with the workbook open; releaseObject is called on the application,
        ' workbook and sheet references in that order, without closing the workbook or quitting
        ' Excel.
        myApp.Application.Visible = True
        releaseObject(myApp)
        releaseObject(myi_x)
        releaseObject(myws)

    End Function

End Class
