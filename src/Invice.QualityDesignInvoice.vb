' Fills an Excel invoice template from MySQL packing-list records and saves a copy. Header data
' comes first from packinggeneral and packinginfo into fixed cells. Then packingdetail rows are
' grouped by quality, design and rate, one sheet row each from row 29, and summed. The checked
' adjustments are applied to the total, and when CheckBox5 is checked and no invoice row with this
' number exists, a new invoice row is inserted. Inv_No, Pac_No, odrno_dat and buyer_code must be
' set first; con must already be open, while con1 and con3 must be closed, since this code opens
' them.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class Invice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns no value. The work runs strictly in sheet order, and a failure in the item loop ends
    ''' it before the adjustments, the insert and the save.
    ''' </summary>
    Public Function qualty_design_wise()
        Dim cmd, cmd1, cmd3 As New MySqlCommand
        Dim dr, dr1, dr2, dr3 As MySqlDataReader
        Dim sql As String
        Dim d(), b(), amt() As String
        Dim i, j As Integer
        Dim t_ftr_qty, t_qty As Decimal
        Dim c As Integer
        Dim ph_cn As String
        Dim t_amout, totQ As Decimal
        totQ = 0

        Dim allQaulity As List(Of String)
        Dim desn As List(Of String)
        Dim ta As Decimal
        Dim cm As Integer
        Dim packedQty As List(Of String)
        Dim allRate As List(Of String)

        Dim allDesign As List(Of String)
        Dim sql2 As String
        ' The template is opened from the startup folder and shown at once, so the user watches
        ' the cells fill; the saved copy goes to a separate folder.
        Dim xlApp As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass()
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\Invoice.xls")
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = xlWorkBook.Worksheets("sheet1")
        xlApp.Application.Visible = True

        xlWorkSheet.Cells(3, 4) = Inv_No

        Dim findCateKg As String
        ' Only the first packinggeneral row for the packing list is used; column 5 holds the unit
        ' code that later decides how areas are calculated.
        sql = "select * from packinggeneral where packingListNo=@pac"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@pac", Pac_No)
        dr = cmd.ExecuteReader
        Try
        dr.Read()

        ' If columns 6 or 7 cannot be read as strings, the terms default to FOB and EURO; with no
        ' row at all, the next GetString throws and the Finally only closes the reader.
        Try
            xlWorkSheet.Cells(24, 5) = dr.GetString(6)
            xlWorkSheet.Cells(25, 5) = dr.GetString(7)
        Catch ex As Exception
            xlWorkSheet.Cells(24, 5) = "FOB"
            xlWorkSheet.Cells(25, 5) = "EURO"
        End Try

        xlWorkSheet.Cells(3, 5) = dr.GetString(4)
        findCateKg = dr.GetString(5)
        Finally
            dr.Close()
        End Try

        sql = "select * from packinginfo where packingListNo=@pac"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@pac", Pac_No)
        dr = cmd.ExecuteReader()
        Try
        dr.Read()
        ' ph_cn holds packinginfo column 4 here, is sent as @phcn on insert, and is later
        ' overwritten with the TextNumber result.
        ph_cn = dr.GetString(4)

        Dim typ_amt1 As Integer
        ' The hidden multiline TextBox only splits stored text into lines, one line per row down a
        ' single column; a three-line value starting at row 10 fills A10, A11 and A12, and empty
        ' text writes nothing.
        Dim tex1 As New TextBox
        tex1.Multiline = True
        tex1.Text = ph_cn
        typ_amt1 = tex1.Lines.Length - 1
        For kk = 0 To typ_amt1
            xlWorkSheet.Cells(10 + kk, 1) = tex1.Lines(kk).ToString
        Next

        ' Written after the A10 block, so more than seven lines here would overwrite its top rows.
        tex1.Text = dr.GetString(2)
        typ_amt1 = tex1.Lines.Length - 1
        For kk = 0 To typ_amt1
            xlWorkSheet.Cells(3 + kk, 1) = tex1.Lines(kk).ToString
        Next

        'Challan num
        xlWorkSheet.Cells(3, 6) = dr.GetString(5)
        'refrence
        xlWorkSheet.Cells(5, 4) = odrno_dat

        tex1.Text = dr.GetString(3)
        typ_amt1 = tex1.Lines.Length - 1
        For kk = 0 To typ_amt1
            xlWorkSheet.Cells(10 + kk, 4) = tex1.Lines(kk).ToString
        Next

        xlWorkSheet.Cells(15, 6) = dr.GetString(10)
        xlWorkSheet.Cells(15, 4) = dr.GetString(9)

        xlWorkSheet.Cells(18, 1) = dr.GetString(7)
        xlWorkSheet.Cells(18, 3) = dr.GetString(8)

        xlWorkSheet.Cells(20, 1) = dr.GetString(11)
        xlWorkSheet.Cells(20, 3) = dr.GetString(12)

        xlWorkSheet.Cells(22, 1) = dr.GetString(13)
        xlWorkSheet.Cells(22, 3) = dr.GetString(14)


        ' Columns 16, 17 and 18 fill columns A, B and C from row 24 side by side, each to its own
        ' line count.
        tex1.Text = dr.GetString(16)
        typ_amt1 = tex1.Lines.Length - 1
        For kk = 0 To typ_amt1
            xlWorkSheet.Cells(24 + kk, 1) = tex1.Lines(kk).ToString
        Next

        tex1.Text = dr.GetString(17)
        typ_amt1 = tex1.Lines.Length - 1
        For kk = 0 To typ_amt1
            xlWorkSheet.Cells(24 + kk, 2) = tex1.Lines(kk).ToString
        Next

        tex1.Text = dr.GetString(18)
        typ_amt1 = tex1.Lines.Length - 1
        For kk = 0 To typ_amt1
            xlWorkSheet.Cells(24 + kk, 3) = tex1.Lines(kk).ToString
        Next

        Finally
            dr.Close()
        End Try
        ReDim d(2000)
        ReDim b(2000)
        ReDim amt(2000)
        i = 0
        t_qty = 0
        t_ftr_qty = 0
        c = 0
        cm = 0
        j = 0
        ' The unit code becomes the word passed to calculateArea; any code other than M or F
        ' passes through unchanged.
        If findCateKg = "M" Then
            findCateKg = "Meter"
        ElseIf findCateKg = "F" Then
            findCateKg = "Feet"
        End If
        ta = 0.0
        ' Builds two parallel lists in which index j names one quality/design pair: allDesign
        ' holds the quality and desn the design. Quality Q1 with designs D1 and D2 gives allDesign
        ' = [Q1, Q1] and desn = [D1, D2].
        sql = "select distinct(quality) from packingdetail where packingListNo=@pac"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@pac", Pac_No)
        dr1 = cmd.ExecuteReader

        allQaulity = New List(Of String)
        allDesign = New List(Of String)
        desn = New List(Of String)
        allRate = New List(Of String)
        packedQty = New List(Of String)

        Do While dr1.Read()
            allQaulity.Add(dr1.GetString(0))
        Loop
        ' This reader must close before the next command runs on con, because a MySQL connection
        ' allows only one open reader.
        dr1.Close()
        For j = 0 To allQaulity.Count - 1

            sql = "select distinct(design) from packingdetail where packinglistno=@pac and quality=@quality"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@pac", Pac_No)
            cmd.Parameters.AddWithValue("@quality", allQaulity.Item(j))
            dr = cmd.ExecuteReader
            Do While dr.Read()
                allDesign.Add(allQaulity.Item(j))
                desn.Add(dr.GetString(0))
            Loop
            dr.Close()

        Next

        Dim allDesignRate As New List(Of String)
        Dim tPacked As Integer = 0
        Dim ik As Integer = 0
        For j = 0 To allDesign.Count - 1
            Dim idQty As Decimal = 0
            Dim idpacked As Short = 0
            Dim str_qty As String = ""
            Dim pid_tot_qty As Decimal

            idQty = 0
            idpacked = 0
            pid_tot_qty = 0

            ' dr3 stays open on con3 while dr2 runs on con1, so the nested queries need separate
            ' connections, each opened and closed inside the loop.
            con3.Open()
            sql = "select distinct(rate) from packingdetail where packinglistno=@pac and quality=@quality and design=@design "
            cmd3 = New MySqlCommand(sql, con3)
            cmd3.Parameters.AddWithValue("@pac", Pac_No)
            cmd3.Parameters.AddWithValue("@quality", allDesign.Item(j))
            cmd3.Parameters.AddWithValue("@design", desn.Item(j))
            dr3 = cmd3.ExecuteReader()
            Try
                ' Each distinct rate of a pair produces its own sheet row; ik counts rows across
                ' all pairs, starting at row 29.
                Do While dr3.Read()
                    pid_tot_qty = 0
                    idpacked = 0
                    Try
                        con1.Open()
                        pid_tot_qty = 0
                        sql2 = "select * from packingdetail where packinglistno=@pac and quality=@quality and design=@design and rate=@rate"
                        cmd1 = New MySqlCommand(sql2, con1)
                        cmd1.Parameters.AddWithValue("@pac", Pac_No)
                        cmd1.Parameters.AddWithValue("@quality", allDesign.Item(j))
                        cmd1.Parameters.AddWithValue("@design", desn.Item(j))
                        cmd1.Parameters.AddWithValue("@rate", dr3.GetString(0))
                        dr2 = cmd1.ExecuteReader
                        ' Each detail row adds one piece and the cAREA left by calculateArea on
                        ' column 4, and it sets the rate from column 12, so the last row read
                        ' decides the rate. Two rows giving 2.5 and 3.0 at rate 10 yield 2 pieces,
                        ' quantity 5.5 and amount 55.00.
                        Do While dr2.Read()
                            str_qty = dr2.GetString(4)
                            idpacked += 1
                            calculateArea(str_qty, findCateKg)
                            idQty += cAREA
                            pid_tot_qty = dr2.GetString(12)
                        Loop
                        dr2.Close()
                        con1.Close()
                    Catch ex As Exception
                        ' Readers and con1 are closed before rethrowing, so the outer handler sees
                        ' the error with con1 free.
                        If dr2 IsNot Nothing Then dr2.Close()
                        con1.Close()
                        Throw
                    End Try
                    packedQty.Add(idpacked)

                    xlWorkSheet.Cells(29 + ik, 1) = allDesign.Item(j) + " " + desn.Item(j)
                    xlWorkSheet.Cells(29 + ik, 3) = idpacked
                    tPacked += idpacked
                    calculateArea(str_qty, findCateKg)
                    xlWorkSheet.Cells(29 + ik, 4) = idQty
                    xlWorkSheet.Cells(29 + ik, 5) = Format(pid_tot_qty, "0.00")
                    xlWorkSheet.Cells(29 + ik, 6) = Format((pid_tot_qty * idQty), "0.00")
                    ' The total adds unrounded products while each row displays a two-decimal
                    ' amount, so the sum of displayed amounts can differ slightly from t_amout.
                    t_amout += (idQty * pid_tot_qty)
                    totQ = totQ + idQty
                    allDesignRate.Add(idQty)
                    ik += 1
                    idQty = 0
                Loop
                dr3.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Function
            Finally
                con3.Close()
            End Try
        Next
        Dim str_amont As String
        str_amont = t_amout

        ' The chosen adjustments fill the lowest rows: one uses row 45, two use 44–45, three use
        ' 43–45. TextBox1 is subtracted and TextBox2 and TextBox3 are added, each converted
        ' implicitly from text, so empty or non-numeric text throws here. A total of 1000 with
        ' TextBox1 = 50 and TextBox2 = 20 becomes 970; combinations not listed leave the total
        ' unchanged.
        If CheckBox1.Checked = True And CheckBox2.Checked = False And CheckBox3.Checked = False Then
            xlWorkSheet.Cells(45, 5) = TextBox6.Text ' discount on MRP in %
            xlWorkSheet.Cells(45, 6) = TextBox1.Text ' discount on MRP
            t_amout = t_amout - TextBox1.Text
        ElseIf CheckBox1.Checked = False And CheckBox2.Checked = True And CheckBox3.Checked = False Then
            xlWorkSheet.Cells(45, 5) = TextBox5.Text ' rate extra
            xlWorkSheet.Cells(45, 6) = TextBox2.Text ' rate extra
            t_amout = t_amout + TextBox2.Text
        ElseIf CheckBox1.Checked = False And CheckBox2.Checked = False And CheckBox3.Checked = True Then
            xlWorkSheet.Cells(45, 5) = TextBox4.Text ' rate less 
            xlWorkSheet.Cells(45, 6) = TextBox3.Text ' rate less 
            t_amout = t_amout + TextBox3.Text
        ElseIf CheckBox1.Checked = True And CheckBox2.Checked = True And CheckBox3.Checked = False Then
            xlWorkSheet.Cells(44, 5) = TextBox6.Text
            xlWorkSheet.Cells(44, 6) = TextBox1.Text
            t_amout = t_amout - TextBox1.Text
            xlWorkSheet.Cells(45, 5) = TextBox5.Text ' rate extra
            xlWorkSheet.Cells(45, 6) = TextBox2.Text ' rate extra
            t_amout = t_amout + TextBox2.Text
        ElseIf CheckBox1.Checked = False And CheckBox2.Checked = True And CheckBox3.Checked = True Then
            xlWorkSheet.Cells(44, 5) = TextBox5.Text
            xlWorkSheet.Cells(44, 6) = TextBox2.Text
            t_amout = t_amout + TextBox2.Text
            xlWorkSheet.Cells(45, 5) = TextBox4.Text
            xlWorkSheet.Cells(45, 6) = TextBox3.Text
            t_amout = t_amout + TextBox3.Text
        ElseIf CheckBox1.Checked = True And CheckBox2.Checked = False And CheckBox3.Checked = True Then
            xlWorkSheet.Cells(44, 5) = TextBox6.Text
            xlWorkSheet.Cells(44, 6) = TextBox1.Text
            t_amout = t_amout - TextBox1.Text
            xlWorkSheet.Cells(45, 5) = TextBox4.Text
            xlWorkSheet.Cells(45, 6) = TextBox3.Text
            t_amout = t_amout + TextBox3.Text
        ElseIf CheckBox1.Checked = True And CheckBox2.Checked = True And CheckBox3.Checked = True Then
            xlWorkSheet.Cells(43, 5) = TextBox6.Text
            xlWorkSheet.Cells(43, 6) = TextBox1.Text
            t_amout = t_amout - TextBox1.Text
            ' 2nd 
            xlWorkSheet.Cells(44, 5) = TextBox5.Text
            xlWorkSheet.Cells(44, 6) = TextBox2.Text
            t_amout = t_amout + TextBox2.Text
            ' 3th
            xlWorkSheet.Cells(45, 5) = TextBox4.Text
            xlWorkSheet.Cells(45, 6) = TextBox3.Text
            t_amout = t_amout + TextBox3.Text
        End If

        If CheckBox4.Checked = True Then
            xlWorkSheet.Cells(49, 1) = "Against Form H"
        End If

        ' Errors in the insert block are shown and con1 is closed, but the sheet is still finished
        ' and saved afterwards.
        Try
            con1.Open()
            If CheckBox5.Checked = True Then
                Dim totalbales As Integer = 0
                Dim isJobWork = False
                Try
                    ' Any invoice row already holding this number skips the insert; the loop stops
                    ' at the first row found.
                    sql = "select distinct(area) from invoice where invoiceno=@inv "
                    cmd = New MySqlCommand(sql, con)
                    cmd.Parameters.AddWithValue("@inv", Inv_No)
                    dr1 = cmd.ExecuteReader
                    Do While dr1.Read()
                        isJobWork = True
                        Exit Do
                    Loop
                    dr1.Close()
                Catch ex As Exception
                    dr1.Close()
                    Throw
                End Try

                If isJobWork = False Then
                    Try
                        ' Counts distinct bale numbers; if this query fails, the count reached so
                        ' far is kept and the insert still runs.
                        sql = "select distinct(baleno) from packingdetail where packinglistno=@pac "
                        cmd = New MySqlCommand(sql, con)
                        cmd.Parameters.AddWithValue("@pac", Pac_No)
                        dr1 = cmd.ExecuteReader
                        Do While dr1.Read()
                            totalbales += 1
                        Loop
                        dr1.Close()
                    Catch ex As Exception
                        dr1.Close()
                    End Try

                    ' A positional insert, so the values must follow the invoice table's column
                    ' order, with '-' in the thirteenth position. Totals go as strings after the
                    ' adjustments, and the adjustment and weight fields go as the raw textbox
                    ' text.
                    sql2 = "insert into invoice values(@inv,@packed,@bales,@qty,@amount,@buyer,@odr,@gross,@net,@extra,@less,@discount,'-',@phcn) "
                    cmd1 = New MySqlCommand(sql2, con1)
                    cmd1.Parameters.AddWithValue("@inv", If(Inv_No, ""))
                    cmd1.Parameters.AddWithValue("@packed", CStr(tPacked))
                    cmd1.Parameters.AddWithValue("@bales", CStr(totalbales))
                    cmd1.Parameters.AddWithValue("@qty", CStr(totQ))
                    cmd1.Parameters.AddWithValue("@amount", CStr(t_amout))
                    cmd1.Parameters.AddWithValue("@buyer", If(buyer_code, ""))
                    cmd1.Parameters.AddWithValue("@odr", If(odrno_dat, ""))
                    cmd1.Parameters.AddWithValue("@gross", TextBox7.Text)
                    cmd1.Parameters.AddWithValue("@net", TextBox8.Text)
                    cmd1.Parameters.AddWithValue("@extra", TextBox2.Text)
                    cmd1.Parameters.AddWithValue("@less", TextBox3.Text)
                    cmd1.Parameters.AddWithValue("@discount", TextBox1.Text)
                    cmd1.Parameters.AddWithValue("@phcn", If(ph_cn, ""))
                    cmd1.ExecuteNonQuery()
                End If

            End If
            con1.Close()
        Catch ex As Exception
            con1.Close()
            MessageBox.Show(ex.Message)
        End Try


        ' The adjusted total is passed as a string to TextNumber, and its result is written to
        ' A48.
        str_amont = t_amout
        ph_cn = TextNumber(str_amont)
        xlWorkSheet.Cells(48, 1) = ph_cn

        xlWorkSheet.Cells(53, 1) = "Gross Wt. " + TextBox7.Text + " Kgs."
        xlWorkSheet.Cells(54, 1) = "Net Wt. " + TextBox8.Text + " Kgs."
        Try
            ' Saves under a name built from the date; if that fails, the packing number is added
            ' to the name, and if both fail the workbook simply stays open unsaved.
            xlWorkBook.SaveAs(Application.StartupPath + "\Common Files\XL_report\" + "Invoice_" + Format(Date.Now, "d_M_yyyy"))
        Catch ex As Exception
            Try
                xlWorkBook.SaveAs(Application.StartupPath + "\Common Files\XL_report\" + "Invoice_" + Pac_No + "_" + Format(Date.Now, "d_M_yyyy"))
            Catch ex1 As Exception

            End Try
        End Try
        xlApp.Application.Visible = True

        ' Excel is not told to quit, so the window stays open for the user after these references
        ' are handed to releaseObject.
        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
    End Function


End Class
