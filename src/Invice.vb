' Builds an export invoice as an Excel workbook from the packing-list tables in MySQL, and can
' also record the invoice totals in an invoice table. InvoiceToExcel opens the Invoice.xls
' template and copies header and address text from packinggeneral and packinginfo. It then groups
' the packingdetail rows by quality, sums the area of each quality and prices it from buyerrate.
' Checked boxes on the form add or subtract the amounts typed in its text boxes, and the adjusted
' total is written to the sheet. When CheckBox5 is checked, the totals are inserted through con1,
' but only if no row with that invoice number exists yet. Every read runs on con, and any of the
' string fields that is Nothing is sent to the queries as an empty string.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class Invice
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' odrno_dat is written to D5, and it is stored in the invoice row together with buyer_code.
    ''' </summary>
    Dim buyer_code, odrno_dat As String
    ''' <summary>
    ''' Pac_No is the key for every packing query, and it becomes part of the fallback file name.
    ''' </summary>
    Dim Pac_No As String
    ''' <summary>
    ''' Inv_No is written to D3, and it is the key for the invoice check and the insert.
    ''' </summary>
    Dim Inv_No As String

    ''' <summary>
    ''' TextBox1, TextBox2 and TextBox3 hold the adjustment amounts picked by CheckBox1, CheckBox2
    ''' and CheckBox3; their labels are in TextBox6, TextBox5 and TextBox4. TextBox7 and TextBox8
    ''' are the gross and net weights.
    ''' </summary>
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' It is declared without As and never assigns a result, so it returns Nothing; its work is the
    ''' open Excel window, the saved copy and perhaps a new invoice row.
    ''' </summary>
    Public Function InvoiceToExcel()
        Dim xlApp As New Excel.Application
        Dim z As Object
        Dim oSheet As Excel.Worksheet
        Dim oBook As Excel.Workbook
        oBook = xlApp.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\Invoice.xls")
        oSheet = oBook.Worksheets("sheet1")
        xlApp.Application.Visible = True
        oSheet.Cells(3, 4) = Inv_No
        Dim total_area As Decimal = 0D : Dim quality_name As String
        Dim bcom, bcom1, bcom2, bcom3, BCOM4 As MySqlCommand
        Dim bdr, re, bdr2, bdr3, BDR4 As MySqlDataReader
        ' Only the first packinggeneral row is used. The result of Read is not checked, so when no
        ' row exists every GetString below throws.
        BCOM4 = New MySqlCommand("select * from packinggeneral where packingListNo=@pac", con) : BCOM4.Parameters.AddWithValue("@pac", If(Pac_No, "")) : BDR4 = BCOM4.ExecuteReader
        Dim otherPartyName As String
        BDR4.Read()
        Try
            oSheet.Cells(24, 5) = BDR4.GetString(6)
            oSheet.Cells(25, 5) = BDR4.GetString(7)
        Catch ex As Exception
            oSheet.Cells(24, 5) = "FOB"
            oSheet.Cells(25, 5) = "EURO"
        End Try
        Dim MeterFeet As String
        ' This block has no catch, so a failure on column 4 or 5 closes the reader and then leaves
        ' the method with Excel still open.
        Try
            oSheet.Cells(3, 5) = BDR4.GetString(4)
            ' This holds the unit code, which is expanded further down before calculateArea
            ' receives it.
            MeterFeet = BDR4.GetString(5) 'Meter Feet
        Finally
            BDR4.Close()
        End Try

        bcom3 = New MySqlCommand("select * from packinginfo where packingListNo=@pac", con) : bcom3.Parameters.AddWithValue("@pac", If(Pac_No, ""))
        ' A reader on con must be closed before the next command runs on that connection, which is
        ' why a Finally or a Close always comes before the next query.
        bdr3 = bcom3.ExecuteReader : bdr3.Read()
        Dim fabrication As String
        ' The multiline TextBox is used only to split stored text into lines; each loop writes
        ' line i to its base row plus i.
        Dim txt As New TextBox : txt.Multiline = True
        Dim add, i As Integer : add = 0
        Try
        ' For example, a fabrication text of three lines fills A10, A11 and A12.
        fabrication = bdr3.GetString(4) : txt.Text = fabrication
        '==================================================================
        For i = add To txt.Lines.Length - 1
            oSheet.Cells(10 + i, 1) = txt.Lines(i).ToString()
        Next

        txt.Text = bdr3.GetString(2)
        For i = add To txt.Lines.Length - 1
            oSheet.Cells(3 + i, 1) = txt.Lines(i).ToString()
        Next
        oSheet.Cells(3, 6) = bdr3.GetString(5)
        oSheet.Cells(5, 4) = odrno_dat
        txt.Text = bdr3.GetString(3)
        For i = add To txt.Lines.Length - 1
            oSheet.Cells(10 + i, 4) = txt.Lines(i).ToString()
        Next

        oSheet.Cells(15, 6) = bdr3.GetString(10)
        oSheet.Cells(15, 4) = bdr3.GetString(9)
        oSheet.Cells(18, 1) = bdr3.GetString(7)
        oSheet.Cells(18, 3) = bdr3.GetString(8)
        oSheet.Cells(20, 1) = bdr3.GetString(11)
        oSheet.Cells(20, 3) = bdr3.GetString(12)
        oSheet.Cells(22, 1) = bdr3.GetString(13)
        oSheet.Cells(22, 3) = bdr3.GetString(14)

        txt.Text = bdr3.GetString(16)
        For i = add To txt.Lines.Length - 1
            oSheet.Cells(24 + i, 1) = txt.Lines(i).ToString()
        Next

        txt.Text = bdr3.GetString(17)
        For i = add To txt.Lines.Length - 1
            oSheet.Cells(24 + i, 2) = txt.Lines(i).ToString()
        Next
        txt.Text = bdr3.GetString(18)
        For i = add To txt.Lines.Length - 1
            oSheet.Cells(24 + i, 3) = txt.Lines(i).ToString()
        Next
        Finally
            bdr3.Close()
        End Try
        '===================================================================
        Dim son(2000), quality(2000), rate(2000), total As String
        Dim cnt As Integer = 0
        Dim Total_rate As Decimal = 0D 'final INR
        Dim Total_area_INR As Decimal = 0D 'final area
        Dim quality_index As Integer
        Dim cur_pp As Integer = 0
        Dim totNumber As Integer = 0
        Dim sqlx As String
        ' Codes other than M or F are passed on unchanged.
        If MeterFeet = "M" Then
            MeterFeet = "Meter"
        ElseIf MeterFeet = "F" Then
            MeterFeet = "Feet"
        End If
        Dim curarea As Decimal = 0D

        sqlx = "select distinct(quality) from packingdetail where packingListNo=@pac"
        ' This first pass collects each distinct quality, so that row 29 onward gets one line per
        ' quality, in the order the server returns them.
        bcom1 = New MySqlCommand(sqlx, con) : bcom1.Parameters.AddWithValue("@pac", If(Pac_No, "")) : bdr2 = bcom1.ExecuteReader
        Dim list_quality As New List(Of String) : Dim list2_quality As New List(Of String)
        Dim list_area As New List(Of String) : Dim list_areaINR As New List(Of String)
        Dim list_num As New List(Of String)
        Dim cur_num As Short, chk As Integer
        While (bdr2.Read)
            list_quality.Add(bdr2.GetString(0))
        End While
        bdr2.Close()
        Dim listNum As New List(Of String)
        Dim totnum As Integer = 0
        For i = 0 To list_quality.Count - 1
            cur_num = 0 : Dim qty As String = "" : Dim gsmarea As Decimal = 0D
            sqlx = "select * from packingdetail where packinglistno=@pac and quality=@quality"
            bcom1 = New MySqlCommand(sqlx, con)
            bcom1.Parameters.AddWithValue("@pac", If(Pac_No, ""))
            bcom1.Parameters.AddWithValue("@quality", If(list_quality(i), ""))
            bdr2 = bcom1.ExecuteReader
            While (bdr2.Read)
                qty = bdr2.GetString(4)
                ' calculateArea leaves its result in cAREA, which is read right after each call
                ' and added to gsmarea.
                calculateArea(qty, MeterFeet)
                gsmarea = gsmarea + cAREA
                cur_num = cur_num + 1
            End While : bdr2.Close()
            list_num.Add(cur_num)
            ' The leading apostrophe makes Excel keep the quality as text instead of turning it
            ' into a number.
            oSheet.Cells(29 + i, 1) = "'" & list_quality(i)
            oSheet.Cells(29 + i, 3) = cur_num
            totnum = totnum + cur_num
            oSheet.Cells(29 + i, 4) = gsmarea
            total_area = total_area + gsmarea
            ' The area is stored as a string, indexed like list_quality, and it is converted back
            ' when it is multiplied by the rate below.
            list_areaINR.Add(gsmarea)
        Next

        Dim sf As Decimal = 0D
        For i = 0 To list_quality.Count - 1
            ' If several buyerrate rows match, the last one read wins; no matching row, or a read
            ' or conversion failure, gives a rate of 0.
            sqlx = "select rate from buyerrate where quality=@quality"
            bcom = New MySqlCommand(sqlx, con) : bcom.Parameters.AddWithValue("@quality", If(list_quality(i), "")) : bdr = bcom.ExecuteReader
            Dim r As Decimal = 0D
            '===============================================
            With bdr
                Try
                    While (.Read)
                        r = .GetValue(0)
                    End While
                Catch ex As Exception
                    r = 0D
                End Try
            End With
            bdr.Close()
            oSheet.Cells(29 + i, 5) = r
            ' The amount cell is a live formula, such as =(D29*E29) on row 29, while sf sums the
            ' same products in code; for example, an area of 12.5 at rate 8 adds 100.
            oSheet.Cells(29 + i, 6) = "=(D" & 29 + i & "*E" & 29 + i & ")"
            sf = sf + (r * list_areaINR(i))
        Next
        ' total is taken again after the deductions and charges below, so the amount in words
        ' matches the recorded amount (sf).
        total = sf
        ' The adjustment rows end at row 45: one checked box uses row 45, two use 44 and 45, three
        ' use 43 to 45, and no checked box leaves sf as it is. TextBox1 is always subtracted and
        ' TextBox2 and TextBox3 are always added, and non-numeric text raises an exception.
        ' Example: sf of 1000 with TextBox1 at 50 and TextBox2 at 20, both boxes checked, gives
        ' 970.
        If CheckBox1.Checked = True And CheckBox2.Checked = False And CheckBox3.Checked = False Then
            oSheet.Cells(45, 5) = TextBox6.Text
            oSheet.Cells(45, 6) = TextBox1.Text
            sf = sf - TextBox1.Text
        ElseIf CheckBox1.Checked = False And CheckBox2.Checked = True And CheckBox3.Checked = False Then
            oSheet.Cells(45, 5) = TextBox5.Text
            oSheet.Cells(45, 6) = TextBox2.Text
            sf = sf + TextBox2.Text
        ElseIf CheckBox1.Checked = False And CheckBox2.Checked = False And CheckBox3.Checked = True Then
            oSheet.Cells(45, 5) = TextBox4.Text
            oSheet.Cells(45, 6) = TextBox3.Text
            sf = sf + TextBox3.Text
        ElseIf CheckBox1.Checked = True And CheckBox2.Checked = True And CheckBox3.Checked = False Then
            oSheet.Cells(44, 5) = TextBox6.Text
            oSheet.Cells(44, 6) = TextBox1.Text
            sf = sf - TextBox1.Text
            oSheet.Cells(45, 5) = TextBox5.Text
            oSheet.Cells(45, 6) = TextBox2.Text
            sf = sf + TextBox2.Text
        ElseIf CheckBox1.Checked = False And CheckBox2.Checked = True And CheckBox3.Checked = True Then
            oSheet.Cells(44, 5) = TextBox5.Text
            oSheet.Cells(44, 6) = TextBox2.Text
            sf = sf + TextBox2.Text
            oSheet.Cells(45, 5) = TextBox4.Text
            oSheet.Cells(45, 6) = TextBox3.Text
            sf = sf + TextBox3.Text
        ElseIf CheckBox1.Checked = True And CheckBox2.Checked = False And CheckBox3.Checked = True Then
            oSheet.Cells(44, 5) = TextBox6.Text
            oSheet.Cells(44, 6) = TextBox1.Text
            sf = sf - TextBox1.Text
            oSheet.Cells(45, 5) = TextBox4.Text
            oSheet.Cells(45, 6) = TextBox3.Text
            sf = sf + TextBox3.Text
        ElseIf CheckBox1.Checked = True And CheckBox2.Checked = True And CheckBox3.Checked = True Then
            oSheet.Cells(43, 5) = TextBox6.Text
            oSheet.Cells(43, 6) = TextBox1.Text
            sf = sf - TextBox1.Text
            oSheet.Cells(44, 5) = TextBox5.Text
            oSheet.Cells(44, 6) = TextBox2.Text
            sf = sf + TextBox2.Text
            oSheet.Cells(45, 5) = TextBox4.Text
            oSheet.Cells(45, 6) = TextBox3.Text
            sf = sf + TextBox3.Text
        End If
        total = sf


        If CheckBox4.Checked = True Then
            oSheet.Cells(49, 1) = "Against Form H"
        End If
        Dim sql As String

        ' Recording uses con1 for the insert, while all reads stay on con. Any failure here is
        ' reported, and the workbook is still filled and saved.
        Try
            con1.Open()
            ' The existing-invoice check runs first, so running the same invoice number again does
            ' not insert a second row.
            If CheckBox5.Checked = True Then
                Dim bale_count As Integer = 0
                Dim flag_area As Boolean = False
                Try
                    sql = "select distinct(area) from invoice where invoiceno=@inv "
                    bcom1 = New MySqlCommand(sql, con) : bcom1.Parameters.AddWithValue("@inv", If(Inv_No, "")) : bdr2 = bcom1.ExecuteReader
                    While (bdr2.Read)
                        flag_area = True
                        Exit While
                    End While : bdr2.Close()
                Catch f As Exception
                    ' A failed check is rethrown to the outer handler, which closes con1, shows
                    ' the message and skips the insert.
                    bdr2.Close()
                    Throw
                End Try
                If flag_area = False Then
                    Try
                        ' The bale count is the number of distinct bale numbers. If this query
                        ' fails, the count keeps whatever it had reached and the insert still
                        ' runs.
                        sql = "select distinct(baleno) from packingdetail where packinglistno=@pac "
                        bcom1 = New MySqlCommand(sql, con) : bcom1.Parameters.AddWithValue("@pac", If(Pac_No, "")) : bdr2 = bcom1.ExecuteReader
                        While (bdr2.Read)
                            bale_count = bale_count + 1
                        End While : bdr2.Close()
                    Catch f As Exception
                        bdr2.Close()
                    End Try
                    ' The fourteen values are given by position, with a fixed '-' in the
                    ' thirteenth, so the insert depends on the table's column order. Numbers are
                    ' sent as strings through CStr, and the adjustment boxes are sent as raw text.
                    sql = "insert into invoice values(@inv,@num,@bales,@area,@amount,@buyer,@order,@gross,@net,@tb2,@tb3,@tb1,'-',@fabric) "
                    bcom2 = New MySqlCommand(sql, con1)
                    bcom2.Parameters.AddWithValue("@inv", If(Inv_No, ""))
                    bcom2.Parameters.AddWithValue("@num", CStr(totnum))
                    bcom2.Parameters.AddWithValue("@bales", CStr(bale_count))
                    bcom2.Parameters.AddWithValue("@area", CStr(total_area))
                    bcom2.Parameters.AddWithValue("@amount", CStr(sf))
                    bcom2.Parameters.AddWithValue("@buyer", If(buyer_code, ""))
                    bcom2.Parameters.AddWithValue("@order", If(odrno_dat, ""))
                    bcom2.Parameters.AddWithValue("@gross", TextBox7.Text)
                    bcom2.Parameters.AddWithValue("@net", TextBox8.Text)
                    bcom2.Parameters.AddWithValue("@tb2", TextBox2.Text)
                    bcom2.Parameters.AddWithValue("@tb3", TextBox3.Text)
                    bcom2.Parameters.AddWithValue("@tb1", TextBox1.Text)
                    bcom2.Parameters.AddWithValue("@fabric", If(fabrication, ""))
                    bcom2.ExecuteNonQuery()
                End If
            End If
            con1.Close()
        Catch ex As Exception
            con1.Close()
            MessageBox.Show(ex.Message)
        End Try

        ' TextNumber receives the adjusted total, and its result fills A48.
        Dim str As String = TextNumber(total)
        oSheet.Cells(48, 1) = str
        oSheet.Cells(53, 1) = "Gross Wt. " + TextBox7.Text + " Kgs."
        oSheet.Cells(54, 1) = "Net Wt. " + TextBox8.Text + " Kgs."
        Try
            ' The file name carries the date as day_month_year without leading zeros. If this save
            ' fails, a second name that includes Pac_No is tried; a failure there is ignored, and
            ' the workbook stays open but unsaved.
            oBook.SaveAs(Application.StartupPath + "\Common Files\XL_report\Invoice_" & Format(Date.Now, "d_M_yyyy"))
        Catch ex As Exception
            Try
                oBook.SaveAs(Application.StartupPath + "\Common Files\XL_report\Invoice_" & Pac_No & "_" & Format(Date.Now, "d_M_yyyy"))
            Catch ex1 As Exception
            End Try
        End Try
        ' Excel stays visible to the user after the three COM references are handed to
        ' releaseObject.
        xlApp.Application.Visible = True
        releaseObject(xlApp)
        releaseObject(oBook)
        releaseObject(oSheet)
    End Function

End Class
