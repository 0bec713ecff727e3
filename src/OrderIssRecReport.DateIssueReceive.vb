' Fills ListView3 with an issue-and-receive report for the range given by Datfrom and Datto.
' lod_by_date first collects the distinct issue dates in range and sorts them. For each date it
' lists the matching issueorder rows, adding details from sheetdetails and isumasterrate, then
' writes a totals row. It then adds a separator, a header row and one row per qualifying recieved
' record, enriched the same way, and a second totals row. The connection con must already be open,
' and con1 must be closed on entry because each row opens and closes it.
Imports MySql.Data.MySqlClient
Partial Public Class OrderIssRecReport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#Region "load by Date"
    '--------------LOAD BY Date
    Function lod_by_date()
        ' Clearing first lets the counter it match each new item's index from zero; every later
        ' Items.Item(it) call depends on that.
        ListView3.Items.Clear()

        Dim sta As Boolean = False
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim str As String
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        Dim dr1 As MySql.Data.MySqlClient.MySqlDataReader
        Dim quality As String
        Dim tno As String
        Dim design As String
        Dim qty As Decimal
        Dim rate As Decimal
        Dim amt As Decimal
        Dim area As Decimal
        Dim it, j As Integer
        Dim amt1 As Decimal
        ' weight is an Integer, so each sum added to it is rounded back to a whole number when
        ' stored.
        Dim weight As Integer
        Dim stotal As Decimal
        Dim ptype, slip As String
        Dim pitm As Integer
        qty = 0
        area = 0
        rate = 0
        amt = 0
        weight = 0
        pitm = 0
        slip = ""
        ' ds holds the in-range date values as strings; each one later drives a query for its own
        ' issueorder rows.
        Dim ds As New List(Of String)
        Dim ch As String
        ' CheckBox1 switches between the dat and dd columns of issueorder; the same switch
        ' reappears in the per-date query and in the per-row check, which reads column 2 or column
        ' 9.
        If Not CheckBox1.Checked Then
            str = "select distinct(dat) from issueorder "
        Else
            str = "select distinct(dd) from issueorder "
        End If
        cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
        dr = cmd.ExecuteReader
        While dr.Read
            ' A date is kept only when both CheckGreaterMonth(Datfrom, value) and
            ' CheckGreaterMonth(value, Datto) are true, so the same helper decides both ends of
            ' the range.
            If CheckGreaterMonth(Datfrom.Text, dr.GetValue(0)) And CheckGreaterMonth(dr.GetValue(0), Datto.Text) Then ds.Add(dr.GetString(0))
        End While
        dr.Close()


        ' Bubble sort that swaps neighbours when CheckGreaterMonth(earlier, later) is false. With
        ' three dates the first pass compares pairs (0,1) and (1,2), and the second pass compares
        ' only (0,1). An empty or single-entry list is left as it is.
        For it = 1 To ds.Count - 1
            For j = 1 To ds.Count - it
                If CheckGreaterMonth(ds.Item(j - 1), ds.Item(j)) = True Then

                Else
                    Dim app = ds.Item(j)
                    ds.Item(j) = ds.Item(j - 1)
                    ds.Item(j - 1) = app
                End If
            Next

        Next

        ' From here on, it is the index of the next ListView3 item in both report sections.
        it = 0

        j = 0

        For j = 0 To ds.Count - 1

            If Not CheckBox1.Checked Then
                str = "select * from issueorder where dat=@dat"
            Else
                str = "select * from issueorder where dd=@dat"
            End If

            cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@dat", ds(j))
            dr = cmd.ExecuteReader

            Try
            ' Each row's own date column is checked against the range before any item is added, so
            ' skipped rows leave it unchanged.
            While dr.Read
                If Not CheckBox1.Checked Then
                    If CheckGreaterMonth(Datfrom.Text, dr.GetValue(2)) And CheckGreaterMonth(dr.GetValue(2), Datto.Text) Then

                    Else
                        Continue While

                    End If

                Else
                    If CheckGreaterMonth(Datfrom.Text, dr.GetValue(9)) And CheckGreaterMonth(dr.GetValue(9), Datto.Text) Then

                    Else
                        Continue While

                    End If
                End If
                ' The order number is copied into cmbodrno, which the paymode query below reads
                ' back as its osno parameter.
                cmbodrno.Text = dr.GetString(1)
                ch = ""
                ' The item text is column 2 of the issue row. Subitems are then appended in a
                ' fixed order, and the totals read subitems 5 and 6 by position.
                ListView3.Items.Add(dr.GetString(2))
                ch = dr.GetString(7)
                quality = ""
                design = ""
                slip = ""


                ' The nested lookups use con1 because the outer reader is still open on con, and a
                ' MySQL connection runs only one reader at a time.
                con1.Open()
                str = "select * from sheetdetails where osno=@osno and tno=@tno"
                cmd1 = New MySql.Data.MySqlClient.MySqlCommand(str, con1)
                cmd1.Parameters.AddWithValue("@osno", dr.GetString(1))
                cmd1.Parameters.AddWithValue("@tno", dr.GetString(4))
                dr1 = cmd1.ExecuteReader
                While dr1.Read
                    sta = True
                End While
                ' If this block completes, it appends quality, design, sheetdetails column 4,
                ' paymode, issue quantity (column 3) and area times quantity as subitems 1 to 6.
                Try
                    ListView3.Items.Item(it).SubItems.Add(dr1.GetString(14))
                    ListView3.Items.Item(it).SubItems.Add(dr1.GetString(2))
                    ListView3.Items.Item(it).SubItems.Add(dr1.GetString(4))
                    quality = dr1.GetString(14)
                    design = dr1.GetString(2)
                    slip = dr.GetString(5)
                    dr1.Close()
                    str = "select paymode from issueorder where id=@id and osno=@osno and tno=@tno and slipno=@slipno"
                    cmd1 = New MySql.Data.MySqlClient.MySqlCommand(str, con1)
                    cmd1.Parameters.AddWithValue("@id", dr.GetString(0))
                    cmd1.Parameters.AddWithValue("@osno", cmbodrno.Text)
                    cmd1.Parameters.AddWithValue("@tno", dr.GetString(4))
                    cmd1.Parameters.AddWithValue("@slipno", dr.GetString(5))
                    dr1 = cmd1.ExecuteReader
                    While dr1.Read
                    End While
                    ListView3.Items.Item(it).SubItems.Add(dr1.GetString(0))
                    ListView3.Items.Item(it).SubItems.Add(dr.GetString(3))
                    ptype = dr.GetString(6)
                    tno = dr1.GetString(0)
                    If dr.GetString(6) = "M" Then
                        calculateArea(dr1.GetString(0), "Meter")
                        ' Format turns cAREA into two-decimal text, and late binding multiplies it
                        ' by the quantity text. For cAREA 2.5 and quantity "4", the subitem
                        ' becomes 10.
                        ListView3.Items.Item(it).SubItems.Add(Format(cAREA, "0.00") * dr.GetString(3))

                    ElseIf dr.GetString(6) = "F" Then
                        calculateArea(dr1.GetString(0), "Feet")
                        ListView3.Items.Item(it).SubItems.Add(Format(cAREA, "0.00") * dr.GetString(3))

                    ElseIf dr.GetString(6) = "P" Then
                        calculateArea(dr1.GetString(0), "Piece")
                        ListView3.Items.Item(it).SubItems.Add(Format(cAREA, "0.00") * dr.GetString(3))

                    ElseIf dr.GetString(6) = "I" Then
                        calculateArea(dr1.GetString(0), "Inch")
                        ListView3.Items.Item(it).SubItems.Add(Format(cAREA, "0.00") * dr.GetString(3))

                    Else
                        calculateArea(dr1.GetString(0), "Yard")
                        ListView3.Items.Item(it).SubItems.Add(Format(cAREA, "0.00") * dr.GetString(3))

                    End If
                    dr1.Close()
                    con1.Close()
                Catch ex As Exception
                    ' Whichever step failed, the item is padded with "-" up to seven entries (text
                    ' plus six subitems). This keeps the rate columns and the fixed total indexes
                    ' aligned.
                    Do While ListView3.Items.Item(it).SubItems.Count < 7
                        ListView3.Items.Item(it).SubItems.Add("-")
                    Loop
                    dr1.Close()
                    con1.Close()
                End Try

                con1.Open()

                ' The rate lookup is keyed on order number, the quality and design found above,
                ' and the issue slip number. If the sheetdetails block failed early, these keys
                ' still hold the values reset at the start of the row.
                If ptype = "P" Then
                    str = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
                Else
                    str = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"

                End If
                cmd1 = New MySql.Data.MySqlClient.MySqlCommand(str, con1)
                cmd1.Parameters.AddWithValue("@osno", dr.GetString(1))
                cmd1.Parameters.AddWithValue("@qlty", quality)
                cmd1.Parameters.AddWithValue("@design", design)
                cmd1.Parameters.AddWithValue("@slipno", slip)
                dr1 = cmd1.ExecuteReader
                While dr1.Read
                    sta = True
                End While
                ' Subitems 7 and 8 come from isumasterrate columns 3 and 5; if reading them fails,
                ' "0" is written in their place.
                Try
                    ListView3.Items.Item(it).SubItems.Add(dr1.GetString(3))
                    ListView3.Items.Item(it).SubItems.Add(dr1.GetString(5))
                    dr1.Close()
                Catch ex As Exception
                    ListView3.Items.Item(it).SubItems.Add("0")
                    ListView3.Items.Item(it).SubItems.Add("0")
                    dr1.Close()
                End Try
                ' The remaining issue fields follow: order number, slip (column 5), then columns
                ' 9, 0 (the id used in the paymode query) and 8.
                ListView3.Items.Item(it).SubItems.Add(dr.GetString(1))
                ListView3.Items.Item(it).SubItems.Add(dr.GetString(5))
                ListView3.Items.Item(it).SubItems.Add(dr.GetString(9))
                ListView3.Items.Item(it).SubItems.Add(dr.GetString(0))
                ListView3.Items.Item(it).SubItems.Add(dr.GetString(8))
                con1.Close()
                ' pitm counts the issue rows listed, for the totals row.
                pitm = pitm + 1
                Try
                    ' Subitem 6 (area times quantity) is summed into qty and subitem 5 (issue
                    ' quantity) into weight. A "-" from the padding throws, and the empty Catch
                    ' lets that row add nothing.
                    qty = qty + ListView3.Items.Item(it).SubItems(6).Text
                Catch ex As Exception

                End Try
                Try
                    weight = weight + ListView3.Items.Item(it).SubItems(5).Text
                Catch ex As Exception

                End Try
                it = it + 1


            End While
            Finally
                ' Closing here frees con for the next date's reader and leaves con1 closed even if
                ' a row lookup threw.
                dr.Close()
                con1.Close()
            End Try


        Next


        ' Issue totals place pitm in subitem 1, weight in subitem 5 and qty in subitem 6, matching
        ' the columns they were summed from.
        ListView3.Items.Add("Total.")
        ListView3.Items.Item(it).BackColor = Color.LightSkyBlue
        ListView3.Items.Item(it).SubItems.Add(pitm & "  Items")
        ListView3.Items.Item(it).SubItems.Add("")
        ListView3.Items.Item(it).SubItems.Add("")
        ListView3.Items.Item(it).SubItems.Add("")
        ListView3.Items.Item(it).SubItems.Add(weight)
        ListView3.Items.Item(it).SubItems.Add(qty)
        ListView3.Items.Item(it).SubItems.Add("")
        ListView3.Items.Item(it).SubItems.Add("")
        ListView3.Items.Item(it).SubItems.Add("")
        ListView3.Items.Item(it).SubItems.Add("")
        ListView3.Items.Item(it).SubItems.Add("")
        it = it + 1
        ' A separator row and a header row divide the issue section from the received section; the
        ' header names the positions the received rows fill.
        ListView3.Items.Add("REC.DETAIL")
        ListView3.Items.Item(it).SubItems.Add("")
        ListView3.Items.Item(it).SubItems.Add("")
        ListView3.Items.Item(it).SubItems.Add("")
        ListView3.Items.Item(it).SubItems.Add("")
        ListView3.Items.Item(it).SubItems.Add("")
        ListView3.Items.Item(it).SubItems.Add("")
        ListView3.Items.Item(it).SubItems.Add("")
        ListView3.Items.Item(it).SubItems.Add("")
        ListView3.Items.Item(it).SubItems.Add("")
        ListView3.Items.Item(it).SubItems.Add("")
        ListView3.Items.Item(it).SubItems.Add("")
        it = it + 1
        ListView3.Items.Add("Rec.Date")
        ListView3.Items.Item(it).BackColor = Color.LightPink
        ListView3.Items.Item(it).SubItems.Add("Quality")
        ListView3.Items.Item(it).SubItems.Add("Color")
        ListView3.Items.Item(it).SubItems.Add("Size")
        ListView3.Items.Item(it).SubItems.Add("Pcs.")
        ListView3.Items.Item(it).SubItems.Add("Area")
        ListView3.Items.Item(it).SubItems.Add("Weight")
        ListView3.Items.Item(it).SubItems.Add("Rate")
        ListView3.Items.Item(it).SubItems.Add("Wev.Amt.")
        ListView3.Items.Item(it).SubItems.Add("Penality")
        ListView3.Items.Item(it).SubItems.Add("Tot.Amt.")
        ListView3.Items.Item(it).SubItems.Add("Ch.No")
        ListView3.Items.Item(it).SubItems.Add("Carpet.No.")
        ListView3.Items.Item(it).SubItems.Add("Slip No.")
        ' All accumulators are reset so the received totals start from zero.
        it = it + 1
        qty = 0
        area = 0
        rate = 0
        amt = 0
        weight = 0
        pitm = 0
        amt1 = 0
        stotal = 0
        tno = ""
        design = ""
        pitm = 0

        ' Every recieved row is read, and the date filtering happens in code rather than in the
        ' SQL.
        str = "select * from recieved "
        cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
        dr = cmd.ExecuteReader
        ' p holds the current row's piece count; it is reset to 0 so that a non-numeric count
        ' yields zero amounts.
        Dim p As Integer = 0
        Try
        While dr.Read


            cmbodrno.Text = dr.GetString(1)

            ' The radio buttons choose which dates decide inclusion. With neither checked, only
            ' column 12 must be in range. RadioButton1 needs column 5 in range plus both
            ' CheckGreaterMonth(Datfrom, column 12) and CheckGreaterMonth(column 12, column 5).
            ' RadioButton2 needs column 5 in range and IsDateGreater(column 5, column 12) to be
            ' false.
            If RadioButton1.Checked = False And RadioButton2.Checked = False Then
                If CheckGreaterMonth(Datfrom.Text, dr.GetValue(12)) = True And CheckGreaterMonth(dr.GetValue(12), Datto.Text) = True Then

                Else
                    Continue While
                End If

            ElseIf RadioButton1.Checked = True Then


                If CheckGreaterMonth(Datfrom.Text, dr.GetValue(5)) = True And CheckGreaterMonth(dr.GetValue(5), Datto.Text) = True Then
                    If CheckGreaterMonth(Datfrom.Text, dr.GetValue(12)) = True And CheckGreaterMonth(dr.GetValue(12), dr.GetValue(5)) = True Then

                    Else
                        Continue While
                    End If

                Else
                    Continue While
                End If
            ElseIf RadioButton2.Checked = True Then


                If CheckGreaterMonth(Datfrom.Text, dr.GetValue(5)) = True And CheckGreaterMonth(dr.GetValue(5), Datto.Text) = True Then
                    If IsDateGreater(dr.GetValue(5), dr.GetValue(12)) = False Then

                    Else
                        Continue While

                    End If
                Else
                    Continue While
                End If
            End If
            p = 0
            ' The row follows the header. Its text is column 12 (Rec.Date), and subitems 1 and 2
            ' start empty until sheetdetails fills them. Next come size (column 11), pieces
            ' (column 7), area, weight (column 10), rate, amount, penalty (column 8), total,
            ' Ch.No, Carpet.No. and Slip No.
            ListView3.Items.Add(dr.GetString(12))
            ListView3.Items.Item(it).SubItems.Add("")
            ListView3.Items.Item(it).SubItems.Add("")
            ListView3.Items.Item(it).SubItems.Add(dr.GetString(11))
            ListView3.Items.Item(it).SubItems.Add(dr.GetString(7))
            ptype = dr.GetString(13)
            tno = dr.GetString(11)
            ' The unit is chosen as in the issue section, but the type code is column 13 and the
            ' size passed is column 11. If the area fails, the cell is "-" and is later left out
            ' of the qty total.
            Try
                If dr.GetString(13) = "M" Then
                    calculateArea(dr.GetString(11), "Meter")
                    ListView3.Items.Item(it).SubItems.Add(Format(cAREA, "0.00") * dr.GetString(7))

                ElseIf dr.GetString(13) = "F" Then
                    calculateArea(dr.GetString(11), "Feet")
                    ListView3.Items.Item(it).SubItems.Add(Format(cAREA, "0.00") * dr.GetString(7))

                ElseIf dr.GetString(13) = "P" Then
                    calculateArea(dr.GetString(11), "Piece")
                    ListView3.Items.Item(it).SubItems.Add(Format(cAREA, "0.00") * dr.GetString(7))

                ElseIf dr.GetString(13) = "I" Then
                    calculateArea(dr.GetString(11), "Inch")
                    ListView3.Items.Item(it).SubItems.Add(Format(cAREA, "0.00") * dr.GetString(7))

                Else
                    calculateArea(dr.GetString(11), "Yard")
                    ListView3.Items.Item(it).SubItems.Add(Format(cAREA, "0.00") * dr.GetString(7))

                End If
            Catch ex As Exception
                ListView3.Items.Item(it).SubItems.Add("-")
            End Try

            ListView3.Items.Item(it).SubItems.Add(dr.GetString(10))
            ' Rate, amount and total start as placeholders and are overwritten in the rate block
            ' below.
            ListView3.Items.Item(it).SubItems.Add("-")
            ListView3.Items.Item(it).SubItems.Add("-")
            If IsNumeric(dr.GetString(7)) Then p = CInt(dr.GetString(7))
            ListView3.Items.Item(it).SubItems.Add(dr.GetString(8))
            ListView3.Items.Item(it).SubItems.Add("-")
            con1.Open()
            quality = ""
            design = ""
            slip = ""
            ch = ""
            ' Quality, design and the Color value (sheetdetails column 4) come from the last
            ' matching sheetdetails row; with no match they stay empty.
            str = "select * from sheetdetails where osno=@osno and tno=@tno"
            cmd1 = New MySql.Data.MySqlClient.MySqlCommand(str, con1)
            cmd1.Parameters.AddWithValue("@osno", dr.GetString(1))
            cmd1.Parameters.AddWithValue("@tno", dr.GetString(4))
            dr1 = cmd1.ExecuteReader
            While dr1.Read
                quality = dr1.GetString(14)
                design = dr1.GetString(2)
                ch = dr1.GetString(4)
            End While
            ' The received slip number (column 2) is a key for the rate lookup.
            slip = dr.GetString(2)
            dr1.Close()
            ListView3.Items.Item(it).SubItems.Item(1).Text = quality
            ListView3.Items.Item(it).SubItems.Item(2).Text = ch

            If ptype = "P" Then
                str = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
            Else
                str = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"

            End If
            cmd1 = New MySql.Data.MySqlClient.MySqlCommand(str, con1)
            cmd1.Parameters.AddWithValue("@osno", dr.GetString(1))
            cmd1.Parameters.AddWithValue("@qlty", quality)
            cmd1.Parameters.AddWithValue("@design", design)
            cmd1.Parameters.AddWithValue("@slipno", slip)
            dr1 = cmd1.ExecuteReader
            slip = ""
            While dr1.Read
                slip = dr1.GetString(5)

            End While
            ' Adding column 6 brings the item to twelve entries, so indexes 7, 8 and 10 exist.
            ' Wev.Amt. is the unrounded cAREA times the rate (column 3) times p, and Tot.Amt.
            ' subtracts the penalty via Val. For example, cAREA 2.5, rate "40", p 4 and penalty
            ' "25" give 400 and 375.
            Try
                ListView3.Items.Item(it).SubItems.Add(dr.GetString(6))
                ListView3.Items.Item(it).SubItems.Item(8).Text = (cAREA * dr1.GetString(3) * p)
                ListView3.Items.Item(it).SubItems.Item(10).Text = (cAREA * dr1.GetString(3) * p) - Val(dr.GetString(8))
                ListView3.Items.Item(it).SubItems.Item(7).Text = dr1.GetString(3)
                dr1.Close()
                con1.Close()
            Catch ex As Exception
                ' If the failure came before column 6 was added, a "0" takes its place so the
                ' count is twelve either way; rate, amount and total then read 0.
                If ListView3.Items.Item(it).SubItems.Count < 12 Then ListView3.Items.Item(it).SubItems.Add("0")
                ListView3.Items.Item(it).SubItems.Item(8).Text = "0"
                ListView3.Items.Item(it).SubItems.Item(10).Text = "0"
                ListView3.Items.Item(it).SubItems.Item(7).Text = "0"
                dr1.Close()
                con1.Close()

            End Try


            ' Carpet.No. (column 3) and Slip No. (column 2) complete the row at fourteen entries.
            ListView3.Items.Item(it).SubItems.Add(dr.GetString(3))
            ListView3.Items.Item(it).SubItems.Add(dr.GetString(2))
            ' Received totals are taken by position: Area into qty, Tot.Amt. into amt1, Penality
            ' into stotal, Weight into rate, Pcs. into weight and Wev.Amt. into amt. The names
            ' differ from the headers, but each sum is written back under its source column.
            If ListView3.Items.Item(it).SubItems(5).Text <> "-" Then qty = qty + ListView3.Items.Item(it).SubItems(5).Text
            amt1 = amt1 + ListView3.Items.Item(it).SubItems(10).Text
            If IsNumeric(ListView3.Items.Item(it).SubItems(9).Text) Then stotal = stotal + ListView3.Items.Item(it).SubItems(9).Text
            If IsNumeric(ListView3.Items.Item(it).SubItems(6).Text) Then rate = rate + ListView3.Items.Item(it).SubItems(6).Text
            If IsNumeric(ListView3.Items.Item(it).SubItems(4).Text) Then weight = weight + ListView3.Items.Item(it).SubItems(4).Text
            amt = amt + ListView3.Items.Item(it).SubItems(8).Text
            it = it + 1
            pitm = pitm + 1
        End While
        Finally
            ' dr1 is closed only if a lookup reader was ever created, and con1 is closed whatever
            ' happened inside the loop.
            dr.Close()
            If dr1 IsNot Nothing Then dr1.Close()
            con1.Close()
        End Try

        ' Received totals: the item count, then weight under Pcs., qty under Area, rate under
        ' Weight, and amt, stotal and amt1 under Wev.Amt., Penality and Tot.Amt.
        ListView3.Items.Add("Total.")
        ListView3.Items.Item(it).BackColor = Color.LightSkyBlue
        ListView3.Items.Item(it).SubItems.Add(pitm & "  Items")
        ListView3.Items.Item(it).SubItems.Add("")
        ListView3.Items.Item(it).SubItems.Add("")
        ListView3.Items.Item(it).SubItems.Add(weight)
        ListView3.Items.Item(it).SubItems.Add(qty)
        ListView3.Items.Item(it).SubItems.Add(rate)
        ListView3.Items.Item(it).SubItems.Add("")
        ListView3.Items.Item(it).SubItems.Add(amt)
        ListView3.Items.Item(it).SubItems.Add(stotal)
        ListView3.Items.Item(it).SubItems.Add(amt1)
        ListView3.Items.Item(it).SubItems.Add("-")

    End Function
#End Region
End Class
