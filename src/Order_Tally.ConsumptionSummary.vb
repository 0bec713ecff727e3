' Builds a consumption report in an Excel workbook from MySQL data, for the id chosen in ComboBox1
' and the date range in Datfrom and Datto. Receipt rows are grouped in memory first. Each distinct
' issued material then gets a block of columns: received quantity per fabric, required quantity
' per submaterial, issued quantity per submaterial, and the balance between required and issued.
' Required quantities come from materialsetting2 factors applied to either issue orders
' (RadioButton1) or the grouped receipts; they are computed on the first material pass and reused
' by later blocks. Nested readers run on separate connections con, con1, con2 and con3, since one
' MySQL connection serves only one open reader at a time.
Imports Microsoft.Office.Interop
Imports MySql.Data.MySqlClient

Partial Public Class Order_Tally
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the sheet from top to bottom: header cells first, then receipts read into groups, then
    ''' one block per issued material. Each block writes headers on row sl-1, names on row sl and
    ''' values on row sl+1. With sl starting at 9, the first material name lands in row 10, its
    ''' headers in row 12, its names in row 13 and its values in row 14; the next name goes in row
    ''' 16. In each block, columns start at 3 (fwp) and move right by one per written value.
    ''' </summary>
    Sub Summery_wise()
        Dim MatNo As String = "A10"
        Dim T_ch As Integer, tot_bags As Integer
        Dim FN0 As Decimal, TQty_a As Decimal, TQty_d As Decimal
        Dim cmd As MySqlCommand
        Dim dr As MySqlDataReader
        Dim ExcelApp As Excel.Application
        Dim ExcelBooks As Excel.Workbook
        Dim ExcelSheet As Excel.Worksheet
        ' ApplicationClass starts an Excel instance through COM interop. The layout workbook under
        ' StartupPath\Common Files\ReportToExcel is opened here and saved under a new name at the
        ' end, so the opened file only supplies the layout.
        ExcelApp = New Excel.ApplicationClass
        ExcelBooks = ExcelApp.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\Mat_issue_consumption.xls")
        ExcelSheet = ExcelBooks.Worksheets("sheet1")
        ' Making Excel visible this early lets the user watch the cells fill while the queries
        ' run.
        ExcelApp.Application.Visible = True
        ExcelSheet.Cells(1, 1) = CompanyNam
        ExcelSheet.Cells(2, 1) = CompanyAddress1

        ' After the loop, slip holds the second-column text of the last selected list item; in
        ' this method slip is used only in the saved file name. With no selection, slip and index
        ' keep whatever they held before.
        indexes = lv.SelectedIndices
        For Each Indx As Integer In indexes
            index = Indx
            slip = lv.Items(index).SubItems(1).Text
        Next

        cmd = New MySqlCommand
        T_ch = 0 : tot_bags = 0
        Dim cl As Integer = 0

        ' Datfrom.Text and Datto.Text are written as typed, and the same texts are passed to
        ' CheckGreaterMonth for every row filter below.
        ExcelSheet.Cells(5, 5) = "Print Date " & Format(Now(), "dd/MM/yyyy")
        ExcelSheet.Cells(6, 5) = "From " & Datfrom.Text & " To " & Datto.Text
        ExcelSheet.Cells(5, 1) = "ID :" & ComboBox1.Text

        TQty_a = 0 : FN0 = 0 : TQty_d = 0
        Dim q7 As String = Nothing

        Dim sl As Integer = 9
        ' fabrictitle, reciptbalequality and quality hold one entry per distinct (fabric title,
        ' bale, quality) triple. They stay in step by index with temp_total, which holds the
        ' summed cAREA times column 7 for that triple. balequality and total_Receiptquantity group
        ' the same rows by fabric title alone.
        Dim reciptbalequality As New List(Of String)
        Dim fabrictitle As New List(Of String)
        Dim quality As New List(Of String)
        Dim temp_total As New List(Of Decimal)
        Dim tot_rec_bags As Decimal = 0
        Dim tot_rqty As Decimal = 0
        Dim tot_mtr As Decimal = 0
        Dim Fritotal As Decimal = 0
        Dim tempFabrict As String = ""
        Dim recipt As Boolean = False
        Dim recIndex As Integer = 0
        Dim balequality As New List(Of String)
        Dim total_Receiptquantity As New List(Of Decimal)
        Dim requiredmaterial As New List(Of String)
        Dim totalrequiredquantity As New List(Of Decimal)
        ' M1 and cl count the entries in the two grouping lists. They are only tested for zero to
        ' pick the first-entry path, which appends just as a not-found entry would.
        Dim M1 As Integer = 0

        Dim Temp_qty_sold As Decimal = 0
        ' Receipts are fetched for the whole id in slip order; the date range is applied row by
        ' row in code, not in SQL.
        cmd = New MySqlCommand("select * from recieved where  id=@id order by slipno", con)
        cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
        dr = cmd.ExecuteReader

        Dim Mtot_recquantity As Decimal = 0
        ' The Try has only a Finally. A conversion error in the numeric string columns below
        ' therefore leaves the method once the reader and con1 are closed, before any material
        ' block is written.
        Try
        Do While dr.Read
            Dim mtrstr As String = ""
            Dim grouped As Boolean = False
            ' A row is used only when CheckGreaterMonth returns True for both (from, column 12)
            ' and (column 12, to). Column 13 holds a one-letter unit code.
            If CheckGreaterMonth(Datfrom.Text, dr.GetString(12)) = True And CheckGreaterMonth(dr.GetString(12), Datto.Text) = True Then
                Dim unit As String
                unit = dr.GetString(13)
                ' con1 is opened for each receipt row and closed at the end of that row, because
                ' con stays busy with dr.
                con1.Open()
                ' The lookup matches this row's column 1 and column 4, and only the first matching
                ' row is read. If nothing matches, Read returns False, GetString throws, the outer
                ' Catch closes dr1 and grouped stays False. The row still counts toward the
                ' totals, but under an empty fabric title (mtrstr stays "") and not in temp_total.
                cmd = New MySqlCommand("select * from sheetdetails where osno=@osno and tno=@tno", con1)
                cmd.Parameters.AddWithValue("@osno", dr.GetString(1))
                cmd.Parameters.AddWithValue("@tno", dr.GetString(4))

                Dim dr1 As MySqlDataReader = cmd.ExecuteReader
                Try

                    dr1.Read()
                    tempFabrict = dr1.GetString(14)
                    mtrstr = tempFabrict
                    recipt = False
                    ' Columns 1 and 2 give quality and bale. If reading them fails, the inner
                    ' Catch swallows the error and grouped stays False, even though tempFabrict
                    ' was already read.
                    Try
                        Dim qualityCol As String = dr1.GetString(1)
                        Dim baleCol As String = dr1.GetString(2)
                        If cl = 0 Then
                            mtrstr = tempFabrict
                            quality.Add(qualityCol)
                            fabrictitle.Add(tempFabrict)
                            reciptbalequality.Add(baleCol)
                            cl = cl + 1
                            grouped = True
                        Else
                            ' Linear search for an existing triple. On a hit, recIndex points at
                            ' its slot, so the temp_total update below adds to that slot instead
                            ' of appending.
                            For ic = 0 To fabrictitle.Count - 1
                                If fabrictitle(ic) = tempFabrict And reciptbalequality(ic) = dr1.GetString(2) And quality(ic) = dr1.GetString(1) Then
                                    recIndex = ic
                                    recipt = True
                                    grouped = True
                                    Exit For
                                End If
                            Next
                            If recipt = False Then
                                mtrstr = dr1.GetString(14)
                                quality.Add(qualityCol)
                                fabrictitle.Add(dr1.GetString(14))
                                reciptbalequality.Add(baleCol)
                                cl = cl + 1
                                grouped = True
                            End If
                        End If
                    Catch ex As Exception

                    End Try

                    dr1.Close()
                Catch ex As Exception
                    dr1.Close()
                End Try

                ' Column 10 is a string added to a Decimal through implicit conversion; a
                ' non-numeric value throws.
                tot_rqty = tot_rqty + dr.GetString(10)

                If unit = "M" Then
                    calculateArea(dr.GetString(11), "Meter")
                ElseIf unit = "F" Then
                    calculateArea(dr.GetString(11), "Feet")
                ElseIf unit = "Y" Then
                    calculateArea(dr.GetString(11), "Yard")
                ElseIf unit = "I" Then
                    calculateArea(dr.GetString(11), "Inch")
                ElseIf unit = "P" Then
                    calculateArea(dr.GetString(11), "Piece")
                End If
                Dim fndif_mtrstr As Boolean = False
                ' Groups received quantity by fabric title alone. Example: two rows with fabric
                ' title X, cAREA 2 and column 7 values 5 and 3 give one entry X of 2*5 + 2*3 = 16.
                If M1 = 0 Then
                    total_Receiptquantity.Add(cAREA * dr.GetString(7))
                    balequality.Add(mtrstr)
                    M1 = M1 + 1
                Else
                    For cp = 0 To balequality.Count - 1
                        If balequality(cp) = mtrstr Then
                            fndif_mtrstr = True
                            total_Receiptquantity(cp) = total_Receiptquantity(cp) + cAREA * dr.GetString(7)
                            Exit For
                        End If
                    Next
                    If fndif_mtrstr = False Then
                        total_Receiptquantity.Add(cAREA * dr.GetString(7))
                        balequality.Add(mtrstr)
                        M1 = M1 + 1
                    End If

                End If

                ' temp_total stays aligned with the triple lists. It is appended exactly when a
                ' new triple is appended (grouped True, recipt False), and it is added to when an
                ' existing triple is found.
                If grouped = False Then
                    ' No receipt group was recorded for this row, so temp_total is left as is.
                ElseIf recipt = False Then
                    temp_total.Add(cAREA * dr.GetString(7))
                Else
                    temp_total(recIndex) = temp_total(recIndex) + cAREA * dr.GetString(7)
                End If


                ' Mtot_recquantity sums cAREA times column 7 over all in-range rows, whatever
                ' their grouping.
                Mtot_recquantity = Mtot_recquantity + cAREA * dr.GetString(7)
                'For create summury wise report
                Try
                    ' If column 8 is not numeric, the first addition throws, so neither
                    ' tot_rec_bags nor Fritotal changes.
                    tot_rec_bags = tot_rec_bags + dr.GetString(8)
                    Fritotal = Fritotal + dr.GetString(8)
                Catch ex As Exception
                    tot_rec_bags = tot_rec_bags + 0
                End Try

                ' tot_bags is an Integer, so the column 7 value is rounded to a whole number when
                ' stored.
                tot_bags = tot_bags + dr.GetString(7)
                con1.Close()
            End If
        Loop
        Finally
            ' Closing dr frees con for the distinct-material query that follows; con1 is closed
            ' here only if an exception left it open.
            dr.Close()
            If con1.State = System.Data.ConnectionState.Open Then con1.Close()
        End Try

        Dim r4 As New List(Of String)

        ' Each distinct material for the id produces one block on the sheet, in the order the
        ' query returns them.
        cmd = New MySqlCommand("select distinct(material) from issuedmaterial where id=@id ", con)
        cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
        dr = cmd.ExecuteReader
        Do While dr.Read
            r4.Add(dr.GetString(0))
        Loop

        dr.Close()

        Dim row1 As Integer = sl
        Dim FullMaterialname As New List(Of String)
        Dim Submaterialname As New List(Of String)
        Dim materialtitle As New List(Of String)
        Dim totalQuantitySummary As New List(Of Decimal)
        For i = 0 To r4.Count - 1
            Dim fwp As Integer = 3
            Dim issued_mtr As Decimal
            ' sl moves down one row for the material name, then three more, so the block's header
            ' row is sl-1 and its value row is sl+1.
            sl = sl + 1
            ExcelSheet.Cells(sl, 1) = r4(i)
            sl = sl + 3
            ' Mtot_issuquantity restarts at zero for every material block.
            Dim Mtot_issuquantity As Decimal = 0

            Dim issmat As New List(Of String)
            Dim totissmtr As New List(Of Decimal)
            ' For every submaterial of this material, the in-range issuedmaterial rows (date in
            ' column 4) are summed on column 7 into issued_mtr. issmat and totissmtr keep the
            ' names and sums in step by index.
            cmd = New MySqlCommand("select distinct(submaterial) from issuedmaterial where material=@material and  id=@id order by challan", con)
            cmd.Parameters.AddWithValue("@material", r4(i))
            cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
            Dim dr1 As MySqlDataReader = cmd.ExecuteReader
            Do While dr1.Read
                issued_mtr = 0
                con1.Open()
                cmd = New MySqlCommand("select * from issuedmaterial where submaterial=@submaterial and material=@material and id=@id order by challan", con1)
                cmd.Parameters.AddWithValue("@submaterial", dr1.GetString(0))
                cmd.Parameters.AddWithValue("@material", r4(i))
                cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
                Dim dr4 As MySqlDataReader = cmd.ExecuteReader

                ' A read or conversion error is swallowed, so the submaterial keeps the partial
                ' sum reached so far. The Finally still closes dr4 and con1, so the next
                ' submaterial can reopen con1.
                Try
                    Do While dr4.Read
                        If CheckGreaterMonth(Datfrom.Text, dr4.GetString(4)) = True And CheckGreaterMonth(dr4.GetString(4), Datto.Text) = True Then
                            issued_mtr = issued_mtr + dr4.GetString(7)
                            Mtot_issuquantity = Mtot_issuquantity + dr4.GetString(7)
                        End If
                    Loop

                Catch ex As Exception

                Finally
                    dr4.Close()
                    con1.Close()
                End Try
                issmat.Add(dr1.GetString(0))
                totissmtr.Add(issued_mtr)
            Loop

            dr1.Close()

            ' The received columns come from the receipt grouping built once above, so every
            ' material block repeats the same fabric titles and quantities.
            ExcelSheet.Cells(sl - 1, fwp) = "Recieved.(Sq.Feet)"

            For m = 0 To balequality.Count - 1
                ExcelSheet.Cells(sl, fwp) = balequality(m)
                ExcelSheet.Cells(sl + 1, fwp) = total_Receiptquantity(m)
                fwp = fwp + 1
            Next

            'For Create Summery wise purchase Excel Sheet
            If i = 0 Then
                ' This branch runs only on the first material pass. FullMaterialname,
                ' Submaterialname, totalQuantitySummary and temp_total live outside the loop, so
                ' later blocks pick their entries from the same lists by material name.
                Dim tempquality As New List(Of String)
                Dim tempbalequality As New List(Of String)
                Dim tempfabrictitle As New List(Of String)
                Dim temtotallengthcutby As New List(Of Decimal)
                Dim tempmaterialname As New List(Of String)
                Dim tempSubmaterialname As New List(Of String)
                Dim tempFitotal As New List(Of Decimal)
                Dim tempwf As String = 0

                ' With RadioButton1 checked, required quantities come from issue orders in the
                ' date range; otherwise they come from the receipt triples grouped above.
                If RadioButton1.Checked = True Then

                    ' The field order of this select fixes the indexes read below: 0 osno, 1 tno,
                    ' 2 quantity, 3 len, 6 paymode, 7 slipno, 8 dat.
                    Dim srett = "select osno,tno,quantity,len,startbale,endbale,paymode,slipno,dat from issueorder where id=@id order by slipno"

                    cmd = New MySqlCommand(srett, con)
                    cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
                    Dim dr7 As MySqlDataReader = cmd.ExecuteReader

                    Dim totalwf As Integer = 13
                    Dim ind1 As Integer = 0
                    Dim ind2 As Integer = 0

                    Dim receivequantitykwj As Double = 0

                    Do While dr7.Read
                        If CheckGreaterMonth(Datfrom.Text, dr7.GetString(8)) = True And CheckGreaterMonth(dr7.GetString(8), Datto.Text) = True Then

                            tempwf = dr7.GetString(1)

                            Dim lngi As String = dr7.GetString(0)

                            con1.Open()

                            ' isudetails rows are matched on the order's osno, tno (as wf) and
                            ' slip number. Each row yields one (quality, ph, wp) triple with the
                            ' order quantity times cAREA.
                            Dim sqlcmd As String = "select quality, ph, wp from isudetails where osno=@osno and  wf=@wf and  slipno=@slipno"
                            cmd = New MySqlCommand(sqlcmd, con1)
                            cmd.Parameters.AddWithValue("@osno", dr7.GetString(0))
                            cmd.Parameters.AddWithValue("@wf", tempwf)
                            cmd.Parameters.AddWithValue("@slipno", dr7.GetString(7))
                            Dim dr3 As MySqlDataReader = cmd.ExecuteReader

                            Do While dr3.Read

                                ' Here the unit code is read from len and calculateArea receives
                                ' paymode. An unmatched code leaves cAREA from the earlier call.
                                If dr7.GetValue(3) = "M" Then
                                    calculateArea(dr7.GetString(6), "Meter")

                                ElseIf dr7.GetValue(3) = "F" Then
                                    calculateArea(dr7.GetString(6), "Feet")

                                ElseIf dr7.GetValue(3) = "Y" Then
                                    calculateArea(dr7.GetString(6), "Yard")

                                ElseIf dr7.GetValue(3) = "I" Then
                                    calculateArea(dr7.GetString(6), "Inch")

                                ElseIf dr7.GetValue(3) = "P" Then
                                    calculateArea(dr7.GetString(6), "Piece")
                                End If

                                receivequantitykwj = receivequantitykwj + (cAREA * dr7.GetDouble(2))

                                ' A third connection is needed because con1 still holds dr3 and
                                ' con still holds dr7.
                                con2.Open()
                                Dim sqlcmd1 As String = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color"
                                Dim cmd1 As New MySqlCommand(sqlcmd1, con2)
                                cmd1.Parameters.AddWithValue("@quality", dr3.GetString(0))
                                cmd1.Parameters.AddWithValue("@design", dr3.GetString(1))
                                cmd1.Parameters.AddWithValue("@color", dr3.GetString(2))
                                Dim dr8 As MySqlDataReader = cmd1.ExecuteReader
                                Do While dr8.Read

                                    tempmaterialname.Add(dr8.GetString(1))
                                    tempSubmaterialname.Add(dr8.GetString(2))
                                Loop
                                dr8.Close()
                                con2.Close()
                                ' The lists are filled crosswise: tempbalequality takes quality,
                                ' tempquality takes ph and tempfabrictitle takes wp. The later
                                ' materialsetting2 lookup passes temtitle as quality, temquality
                                ' as design and temfabtitle as color, so quality, ph and wp end up
                                ' matched to quality, design and color.
                                tempbalequality.Add(dr3.GetString(0))
                                tempquality.Add(dr3.GetString(1))
                                tempfabrictitle.Add(dr3.GetString(2))
                                temtotallengthcutby.Add(dr7.GetString(2) * cAREA)

                            Loop

                            dr3.Close()
                            con1.Close()
                        End If
                    Loop

                    Dim FabirctDelting As New List(Of String)

                    dr7.Close()
                    Dim temquality As New List(Of String)
                    Dim temtitle As New List(Of String)
                    Dim temfabtitle As New List(Of String)
                    Dim temtotalcutterquantity As Decimal = 0
                    Dim Exitvalue As Boolean = False
                    ' Collapses duplicate triples. Each first occurrence is copied to temquality,
                    ' temtitle and temfabtitle, and the cut quantities of all equal triples are
                    ' summed into totalQuantitySummary at the same index. Example: triples A, A, B
                    ' with 10, 5 and 7 give A 15 and B 7.
                    For i1 = 0 To tempquality.Count - 1
                        If i1 = 0 Then
                            temquality.Add(tempquality(i1))
                            temtitle.Add(tempbalequality(i1))
                            temfabtitle.Add(tempfabrictitle(i1))
                            For i2 = 0 To temtotallengthcutby.Count - 1
                                If tempquality(i1) = tempquality(i2) And tempfabrictitle(i1) = tempfabrictitle(i2) And tempbalequality(i1) = tempbalequality(i2) Then
                                    temtotalcutterquantity = temtotalcutterquantity + temtotallengthcutby(i2)
                                End If
                            Next
                            totalQuantitySummary.Add(temtotalcutterquantity)
                        Else
                            For i2 = 0 To temquality.Count - 1
                                If temquality(i2) = tempquality(i1) And temfabtitle(i2) = tempfabrictitle(i1) And temtitle(i2) = tempbalequality(i1) Then

                                    Exitvalue = True
                                End If
                            Next
                            If Exitvalue = False Then
                                For i2 = 0 To temtotallengthcutby.Count - 1
                                    If tempquality(i1) = tempquality(i2) And tempfabrictitle(i1) = tempfabrictitle(i2) And tempbalequality(i1) = tempbalequality(i2) Then
                                        temtotalcutterquantity = temtotalcutterquantity + temtotallengthcutby(i2)
                                    End If
                                Next
                                temquality.Add(tempquality(i1))
                                temtitle.Add(tempbalequality(i1))
                                temfabtitle.Add(tempfabrictitle(i1))
                                totalQuantitySummary.Add(temtotalcutterquantity)

                            End If
                        End If
                        ' The flag and the running sum are reset after each index, so the next
                        ' triple starts fresh.
                        Exitvalue = False
                        temtotalcutterquantity = 0
                    Next

                    Dim recipflag As Boolean = False
                    Dim receivequantity As New List(Of Decimal)

                    ' Emptying these lists drops what was added while reading issue orders, so
                    ' below they hold only rows from the per-triple materialsetting2 lookups.
                    tempmaterialname.Clear()
                    tempSubmaterialname.Clear()
                    tempFitotal.Clear()
                    FullMaterialname.Clear()
                    Submaterialname.Clear()
                    receivequantity.Clear()
                    tempmaterialname.Clear()
                    tempSubmaterialname.Clear()
                    tempFitotal.Clear()

                    'get each quality data
                    For f1 = 0 To temquality.Count - 1
                        con3.Open()
                        Dim reccalvalue As Decimal = 0
                        Dim tempquatityquery As String = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color "
                        Dim temcmd As New MySqlCommand(tempquatityquery, con3)
                        temcmd.Parameters.AddWithValue("@quality", temtitle(f1))
                        temcmd.Parameters.AddWithValue("@design", temquality(f1))
                        temcmd.Parameters.AddWithValue("@color", temfabtitle(f1))
                        Dim temdr As MySqlDataReader = temcmd.ExecuteReader
                        Do While temdr.Read

                            tempmaterialname.Add(temdr.GetString(1))
                            tempSubmaterialname.Add(temdr.GetString(2))
                            tempFitotal.Add(temdr.GetString(0) * totalQuantitySummary(f1))
                        Loop
                        temdr.Close()
                        con3.Close()
                    Next
                    ' totalQuantitySummary is emptied so it can be rebuilt below, indexed like
                    ' FullMaterialname.
                    totalQuantitySummary.Clear()

                    Dim temquanatity As Decimal = 0
                    'End Quality 
                    For k1 = 0 To tempmaterialname.Count - 1
                        Dim tempquantity As Decimal = 0
                        tempquantity = 0
                        Exitvalue = False
                        If k1 = 0 Then
                            FullMaterialname.Add(tempmaterialname(k1))
                            Submaterialname.Add(tempSubmaterialname(k1))

                            For K2 = 0 To tempmaterialname.Count - 1
                                Dim tempFab1 As String = tempmaterialname(K2)
                                Dim tempFab2 As String = tempSubmaterialname(K2)
                                Dim tempFab3 As String = tempmaterialname(k1)
                                Dim tempFab4 As String = tempSubmaterialname(k1)
                                temquanatity = tempFitotal(K2)
                                If tempmaterialname(k1) = tempmaterialname(K2) And tempSubmaterialname(k1) = tempSubmaterialname(K2) Then
                                    tempquantity = tempquantity + tempFitotal(K2)
                                End If
                            Next
                            totalQuantitySummary.Add(tempquantity)
                            tempquantity = 0
                        Else
                            tempquantity = 0
                            For i2 = 0 To FullMaterialname.Count - 1
                                If FullMaterialname(i2) = tempmaterialname(k1) And Submaterialname(i2) = tempSubmaterialname(k1) Then
                                    Exitvalue = True
                                End If
                            Next
                            If Exitvalue = False Then
                                For K2 = 0 To tempmaterialname.Count - 1
                                    Dim tempFab1 As String = tempmaterialname(K2)
                                    Dim tempFab2 As String = tempSubmaterialname(K2)
                                    Dim tempFab3 As String = tempmaterialname(k1)
                                    Dim tempFab4 As String = tempSubmaterialname(k1)
                                    temquanatity = tempFitotal(K2)
                                    If tempmaterialname(k1) = tempmaterialname(K2) And tempSubmaterialname(k1) = tempSubmaterialname(K2) Then
                                        tempquantity = tempquantity + tempFitotal(K2)
                                    End If
                                Next
                                FullMaterialname.Add(tempmaterialname(k1))
                                Submaterialname.Add(tempSubmaterialname(k1))
                                totalQuantitySummary.Add(tempquantity)
                            End If
                        End If
                        recipflag = False
                        tempquantity = 0
                        Exitvalue = False
                    Next
                Else
                    'For Consumption Convert Actual purchase Material to Consumption
                    Dim temcmd1 As MySqlCommand
                    ' Without RadioButton1, each receipt triple is looked up with fabric title as
                    ' quality, bale as design and quality as color. Each factor multiplies that
                    ' triple's temp_total, which relies on temp_total sharing its index with
                    ' reciptbalequality.
                    For i1 = 0 To reciptbalequality.Count - 1
                        Dim temdr1 As MySqlDataReader
                        con3.Open()
                        Dim temtotal_2 As Decimal = 0
                        Dim tempquerytotal As String = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color "

                        temcmd1 = New MySqlCommand(tempquerytotal, con3)
                        temcmd1.Parameters.AddWithValue("@quality", fabrictitle(i1))
                        temcmd1.Parameters.AddWithValue("@design", reciptbalequality(i1))
                        temcmd1.Parameters.AddWithValue("@color", quality(i1))
                        temdr1 = temcmd1.ExecuteReader
                        Do While temdr1.Read()
                            tempmaterialname.Add(temdr1.GetString(1))
                            tempSubmaterialname.Add(temdr1.GetString(2))
                            tempFitotal.Add(temdr1.GetString(0) * temp_total(i1))
                        Loop
                        temdr1.Close()
                        con3.Close()
                    Next

                    ' temp_total is cleared and rebuilt as per-(material, submaterial) sums
                    ' aligned with FullMaterialname, so later blocks read the same index from both
                    ' lists.
                    temp_total.Clear()
                    Dim temTotal11 As Decimal = 0
                    Dim Exit1 As Boolean = False
                    ' The same first-occurrence collapse by (material, submaterial) as in the
                    ' RadioButton1 path, summing tempFitotal.
                    For f1 = 0 To tempmaterialname.Count - 1
                        Dim x As String
                        Dim y As String
                        Dim p As String
                        Dim o As String
                        Dim tempTotal As Decimal = 0
                        tempTotal = 0
                        Exit1 = False
                        If f1 = 0 Then
                            FullMaterialname.Add(tempmaterialname(f1))
                            Submaterialname.Add(tempSubmaterialname(f1))
                            For k1 = 0 To tempmaterialname.Count - 1
                                x = tempmaterialname(k1)
                                y = tempSubmaterialname(k1)
                                p = tempmaterialname(f1)
                                o = tempSubmaterialname(f1)
                                temTotal11 = tempFitotal(k1)
                                If tempmaterialname(f1) = tempmaterialname(k1) And tempSubmaterialname(f1) = tempSubmaterialname(k1) Then
                                    tempTotal = tempTotal + tempFitotal(k1)
                                End If

                            Next
                            temp_total.Add(tempTotal)
                            tempTotal = 0

                        Else
                            tempTotal = 0
                            For pfg = 0 To FullMaterialname.Count - 1
                                If FullMaterialname(pfg) = tempmaterialname(f1) And Submaterialname(pfg) = tempSubmaterialname(f1) Then
                                    Exit1 = True
                                End If
                            Next

                            If Exit1 = False Then
                                For k1 = 0 To tempmaterialname.Count - 1
                                    x = tempmaterialname(k1)
                                    y = tempSubmaterialname(k1)
                                    p = tempmaterialname(f1)
                                    o = tempSubmaterialname(f1)
                                    temTotal11 = tempFitotal(k1)
                                    If tempmaterialname(f1) = tempmaterialname(k1) And tempSubmaterialname(f1) = tempSubmaterialname(k1) Then
                                        tempTotal = tempTotal + tempFitotal(k1)
                                    End If
                                Next
                                FullMaterialname.Add(tempmaterialname(f1))
                                Submaterialname.Add(tempSubmaterialname(f1))
                                temp_total.Add(tempTotal)
                            End If
                        End If
                        tempTotal = 0
                        Exit1 = False
                    Next

                End If

            End If
            'For Create Summery wise purchase Excel Sheet END
            Dim totalmatTemp As Decimal = 0
            Dim totalissuematTemp As Decimal = 0
            Dim totalbalancematTemp As Decimal = 0
            Dim tc As Decimal = 0
            Dim ta As Decimal = 0
            Dim ts As Decimal = 0

            Dim indhead As Integer = 0
            ' Only entries whose material equals this block's material are written, and the
            ' Required header goes in once, above the first of them. Each value is formatted to
            ' two decimals and converted back, so 7.456 is shown and added as 7.46.
            ' requiredmaterial and totalrequiredquantity record what was written, for the balance
            ' step.
            For km = 0 To FullMaterialname.Count - 1

                If FullMaterialname(km) = r4(i) Then
                    If indhead = 0 Then
                        ExcelSheet.Cells(sl - 1, fwp) = "Required."
                        indhead = indhead + 1
                    End If

                    ExcelSheet.Cells(sl, fwp) = " " & Submaterialname(km)
                    requiredmaterial.Add(Submaterialname(km))
                    If RadioButton1.Checked = True Then
                        totalrequiredquantity.Add(Format(totalQuantitySummary(km), "0.00"))
                        ExcelSheet.Cells(sl + 1, fwp) = Format(totalQuantitySummary(km), "0.00")
                        totalmatTemp = totalmatTemp + Format(totalQuantitySummary(km), "0.00")
                    Else
                        totalrequiredquantity.Add(Format(temp_total(km), "0.00"))
                        ExcelSheet.Cells(sl + 1, fwp) = Format(temp_total(km), "0.00")
                        totalmatTemp = totalmatTemp + Format(temp_total(km), "0.00")
                        If FullMaterialname(km) = "SOOT" Or FullMaterialname(km) = "Soot" Or FullMaterialname(km) = "THURRY" Or FullMaterialname(km) = "Tharri" Then
                            tc = Format(temp_total(km), "0.00")
                        End If
                    End If
                    fwp = fwp + 1
                End If


            Next
            ' The issued columns follow the required ones on the same rows, one per submaterial in
            ' query order.
            ExcelSheet.Cells(sl - 1, fwp) = "Issued."
            For j = 0 To issmat.Count - 1
                ExcelSheet.Cells(sl, fwp) = " " & issmat(j)
                ExcelSheet.Cells(sl + 1, fwp) = totissmtr(j)
                fwp = fwp + 1

            Next
            indhead = 0
            ' The balance loops over the longer list. With more required than issued submaterials,
            ' each required name shows required minus issued when a same-named issue exists, else
            ' the full required amount; issued names with no requirement are not shown. Otherwise,
            ' each issued name shows required minus issued when matched, or the issued amount
            ' prefixed with "-" when not; requirements with no issue are not shown. Example:
            ' required A 10 and B 4, issued A 6, gives A 4.00 and B 4.00.
            If requiredmaterial.Count > issmat.Count Then
                For km = 0 To requiredmaterial.Count - 1
                    Dim fnd As Boolean = False
                    For nm = 0 To issmat.Count - 1
                        If requiredmaterial(km) = issmat(nm) Then
                            fnd = True
                            If indhead = 0 Then
                                ExcelSheet.Cells(sl - 1, fwp) = "Balance"
                                indhead = indhead + 1
                            End If
                            ExcelSheet.Cells(sl, fwp) = " " & requiredmaterial(km)
                            Dim tempvalue As Decimal = totalrequiredquantity(km) - totissmtr(nm)
                            ExcelSheet.Cells(sl + 1, fwp) = Format(tempvalue, "0.00")
                            fwp = fwp + 1
                        End If
                    Next
                    If fnd = False Then
                        If indhead = 0 Then
                            ExcelSheet.Cells(sl - 1, fwp) = "Balance"
                            indhead = indhead + 1
                        End If
                        ExcelSheet.Cells(sl, fwp) = " " & requiredmaterial(km)
                        Dim tempvalue As Decimal = totalrequiredquantity(km)
                        ExcelSheet.Cells(sl + 1, fwp) = Format(tempvalue, "0.00")
                        fwp = fwp + 1
                    End If

                Next

            Else
                For j = 0 To issmat.Count - 1
                    Dim fnd As Boolean = False
                    For nm = 0 To requiredmaterial.Count - 1
                        If requiredmaterial(nm) = issmat(j) Then
                            fnd = True
                            If indhead = 0 Then
                                ExcelSheet.Cells(sl - 1, fwp) = "Balance"
                                indhead = indhead + 1
                            End If
                            ExcelSheet.Cells(sl, fwp) = " " & requiredmaterial(nm)
                            Dim tempvalue As Decimal = totalrequiredquantity(nm) - totissmtr(j)
                            ExcelSheet.Cells(sl + 1, fwp) = Format(tempvalue, "0.00")
                            fwp = fwp + 1
                        End If
                    Next
                    If fnd = False Then
                        If indhead = 0 Then
                            ExcelSheet.Cells(sl - 1, fwp) = "Balance"
                            indhead = indhead + 1
                        End If
                        ExcelSheet.Cells(sl, fwp) = " " & issmat(j)
                        ' The value is built as text, "-" joined to the issued sum without
                        ' two-decimal formatting, so 3.5 appears as -3.5.
                        ExcelSheet.Cells(sl + 1, fwp) = "-" & totissmtr(j)
                        fwp = fwp + 1
                    End If
                Next
            End If

            ' Cleared for each block, so the next material's balance compares only its own
            ' required submaterials.
            totalrequiredquantity.Clear()
            requiredmaterial.Clear()

            ' Two more rows separate this block from the next material name.
            sl = sl + 2
        Next

        ExcelApp.Application.Visible = True

        ' The copy is written under StartupPath\Common Files\XL_Report as
        ' ordertally-slip_timestamp, with no leading zeros in single-digit parts. A save failure
        ' is swallowed, and the workbook stays open in the visible Excel window either way.
        Try
            ' The file name starts with a space after the folder separator. The H in the timestamp
            ' is 24-hour.
            ExcelBooks.SaveAs(Application.StartupPath + "\Common Files\XL_Report\ " + "ordertally" + "-" & slip & "_" & Format(DateTime.Now, "d_M_yyyy H_m_s"))
        Catch ex As Exception

        End Try
        ' The three COM references are passed to releaseObject after the save attempt, whether or
        ' not it succeeded.
        releaseObject(ExcelApp)
        releaseObject(ExcelBooks)
        releaseObject(ExcelSheet)
    End Sub

End Class
