' Builds a two-part issue and receive report in ListView3 for the party chosen in ComboBox5 and
' the order in cmbodrno. For each issueorder row inside the date range, it looks up quality,
' design and paymode, computes an area through calculateArea and the shared cAREA value, fetches
' rates from isumasterrate and ends with a totals row. A separator and a header row follow. Then
' recieved rows, filtered by the radio buttons, get a wage amount of area × rate × pieces minus
' penalty, and a second totals row. The outer readers hold con while every lookup runs on con1,
' which is opened and closed per row, and the counter i always points at the ListView item being
' filled.
Imports MySql.Data.MySqlClient.MySqlConnection
Imports System.Drawing.Printing
Partial Public Class OrderIssRecReport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Function by_id()


        ' Clearing first keeps i, starting at 0, equal to the index of the item just added,
        ' because each Items(i) below addresses that item and i advances only after a row is kept.
        ListView3.Items.Clear()
        Dim i, j, k As Integer
        Dim c_id1, c_id As New MySql.Data.MySqlClient.MySqlCommand

        ' dr walks issueorder and later recieved on con, while dr1 and dr2 run the per-row lookups
        ' on con1; a MySQL connection allows one open reader at a time, so the nested lookups need
        ' the second connection.
        Dim dr, dr1, dr2, dr3 As MySql.Data.MySqlClient.MySqlDataReader
        Dim query As String
        Dim old_qty As Integer
        Dim total_sqft As Decimal
        Dim sqft As Decimal
        Dim weight As Decimal
        Dim qty As Integer
        Dim rate As Decimal
        Dim print As Boolean = 0
        Dim actul_wage As Decimal
        Dim reclqty As Integer
        ' In both sections tot_qty sums the area cells and reclqty sums the piece or quantity
        ' cells; the cell texts are converted implicitly when added.
        Dim tot_qty, tot_sqft, tot_weight, tot_rate, tot_wag As Decimal
        Dim reclqty_all As Integer

        Dim quality, design, qsz As String
        Dim osno As String
        Dim tno As String
        Dim nag1 As Boolean
        Dim color1, size, shape, rec_shape As String
        Dim carno As String
        quality = ""
        design = ""
        ' con is neither opened nor closed here, so it must already be open when this runs, and
        ' con1 must be closed, since each row calls con1.Open.
        c_id = New MySql.Data.MySqlClient.MySqlCommand("select * from issueorder where id=@id and osno=@osno", con)
        c_id.Parameters.AddWithValue("@id", ComboBox5.Text)
        c_id.Parameters.AddWithValue("@osno", cmbodrno.Text)
        dr = c_id.ExecuteReader
        Try
        While (dr.Read() = True)

            ' With CheckBox1 cleared the row's column 2 date is tested, with it checked column 9;
            ' the row is kept only when both CheckGreaterMonth calls against Datfrom and Datto
            ' return True, otherwise it jumps to nnnn without advancing i.
            If CheckBox1.Checked = False Then
                If CheckGreaterMonth(Datfrom.Text, dr.GetValue(2)) And CheckGreaterMonth(dr.GetValue(2), Datto.Text) Then
                Else
                    GoTo nnnn
                End If
            Else
                If CheckGreaterMonth(Datfrom.Text, dr.GetValue(9)) And CheckGreaterMonth(dr.GetValue(9), Datto.Text) Then
                Else
                    GoTo nnnn
                End If


            End If


            osno = ""
            tno = ""
            ' The item text is the column 2 date; the sheetdetails lookup below keys on the order
            ' in column 1 and column 4 of the issue row.
            ListView3.Items.Add(dr.GetString(2))

            tno = dr.GetString(7)
            quality = ""
            design = ""
            qsz = ""

            con1.Open()
            c_id1 = New MySql.Data.MySqlClient.MySqlCommand("select * from sheetdetails where osno=@osno and tno=@tno", con1)
            c_id1.Parameters.AddWithValue("@osno", dr.GetString(1))
            c_id1.Parameters.AddWithValue("@tno", dr.GetString(4))
            dr1 = c_id1.ExecuteReader
            ' The fields are read only after this loop ends. If no sheetdetails row matched, the
            ' Catch below fills the row with "-" cells up to the area column instead.
            While (dr1.Read() = True)
                print = 1
            End While
            Try
                ListView3.Items(i).SubItems.Add(dr1.GetString(14))
                ListView3.Items(i).SubItems.Add(dr1.GetString(2))
                ListView3.Items(i).SubItems.Add(dr1.GetString(4))
                quality = dr1.GetString(14)
                design = dr1.GetString(2)
                ' Column 5 of the issue row is kept in qsz because it is the slipno key for both
                ' the paymode query here and the rate lookup after this block.
                qsz = dr.GetString(5)
                dr1.Close()
                c_id1 = New MySql.Data.MySqlClient.MySqlCommand("select paymode from issueorder where id=@id and osno=@osno and tno=@tno and slipno=@slipno", con1)
                c_id1.Parameters.AddWithValue("@id", ComboBox5.Text)
                c_id1.Parameters.AddWithValue("@osno", cmbodrno.Text)
                c_id1.Parameters.AddWithValue("@tno", dr.GetString(4))
                c_id1.Parameters.AddWithValue("@slipno", dr.GetString(5))
                dr1 = c_id1.ExecuteReader
                While (dr1.Read() = True)
                End While
                ListView3.Items(i).SubItems.Add(dr1.GetString(0))
                ListView3.Items(i).SubItems.Add(dr.GetString(3))
                shape = dr.GetString(6)
                If dr.GetString(6) = "M" Then
                    calculateArea(dr1.GetString(0), "Meter")
                    ' Format rounds cAREA to two places and returns a string, and VB converts both
                    ' strings to multiply them, e.g. cAREA 1.234 and quantity "3" give "1.23" × 3
                    ' = 3.69.
                    ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * dr.GetString(3))
                ElseIf dr.GetString(6) = "F" Then
                    calculateArea(dr1.GetString(0), "Feet")
                    ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * dr.GetString(3))
                ElseIf dr.GetString(6) = "P" Then
                    calculateArea(dr1.GetString(0), "Piece")
                    ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * dr.GetString(3))
                ElseIf dr.GetString(6) = "I" Then
                    calculateArea(dr1.GetString(0), "Inch")
                    ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * dr.GetString(3))
                Else
                    calculateArea(dr1.GetString(0), "Yard")
                    ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * dr.GetString(3))
                End If
                osno = dr1.GetString(0)
                dr1.Close()
                con1.Close()
            Catch ex As Exception
                ' The item text counts as SubItems(0), so padding to seven fills every column up
                ' to the area cell at index 6, however many cells were added before the failure.
                Do While ListView3.Items(i).SubItems.Count < 7
                    ListView3.Items(i).SubItems.Add("-")
                Loop
                dr1.Close()
                con1.Close()
            End Try

            ' On the failure path quality, design and qsz may still hold the empty values set at
            ' the top of the row; If turns a Nothing key into "" before it is bound.
            con1.Open()
            If shape = "P" Then
                c_id1 = New MySql.Data.MySqlClient.MySqlCommand("select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno", con1)
            Else
                c_id1 = New MySql.Data.MySqlClient.MySqlCommand("select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno", con1)
            End If
            c_id1.Parameters.AddWithValue("@osno", dr.GetString(1))
            c_id1.Parameters.AddWithValue("@qlty", If(quality, ""))
            c_id1.Parameters.AddWithValue("@design", If(design, ""))
            c_id1.Parameters.AddWithValue("@slipno", If(qsz, ""))
            dr2 = c_id1.ExecuteReader
            While (dr2.Read() = True)
                print = 1
            End While
            Try
                ' Rate columns 3 and 5 fill subitems 7 and 8, or "0" each when no row can be read,
                ' so every issue row keeps the same column count.
                ListView3.Items(i).SubItems.Add(dr2.GetString(3))
                ListView3.Items(i).SubItems.Add(dr2.GetString(5))
                dr2.Close()
            Catch ex As Exception
                ListView3.Items(i).SubItems.Add("0")
                ListView3.Items(i).SubItems.Add("0")
                dr2.Close()
            End Try

            ' The order number, the slip value from column 5, the column 9 date and columns 0 and
            ' 8 of the issue row close out the row's cells.
            ListView3.Items(i).SubItems.Add(dr.GetString(1))
            ListView3.Items(i).SubItems.Add(dr.GetString(5))
            ListView3.Items(i).SubItems.Add(dr.GetString(9))
            ListView3.Items(i).SubItems.Add(dr.GetString(0))
            ListView3.Items(i).SubItems.Add(dr.GetString(8))

            con1.Close()

            ' reclqty_all counts the kept rows for the "Items" cell of the totals row.
            reclqty_all += 1
            Try
                ' Subitem 6 is the area cell; a "-" from the padding fails conversion, and the
                ' empty Catch leaves that row out of the sum without stopping the report.
                tot_qty += ListView3.Items(i).SubItems(6).Text
            Catch ex As Exception
            End Try

            Try
                ' Subitem 5 is the quantity cell from column 3 of the issue row.
                reclqty += ListView3.Items(i).SubItems(5).Text
            Catch ex As Exception
            End Try


            ' Only kept rows reach this increment; skipped rows land on nnnn with i unchanged.
            i += 1
nnnn:
        End While
        Finally
            ' Closing dr in Finally frees con for the recieved query below even if a row throws,
            ' and con1.Close covers an exception raised while con1 was open.
            dr.Close()
            con1.Close()
        End Try
        ' The totals row takes index i, the slot after the last issue row, so quantity lands in
        ' subitem 5 and area in subitem 6 under the matching columns.
        ListView3.Items.Add("Total.")
        ListView3.Items(i).BackColor = Color.LightSkyBlue
        ListView3.Items(i).SubItems.Add(reclqty_all & "  Items")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add(reclqty)
        ListView3.Items(i).SubItems.Add(tot_qty)
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")

        i += 1
        ' A filler row, then a header row whose order fixes the meaning of each receive subitem
        ' index used below: 5 Area, 6 Weight, 7 Rate, 8 weaving amount, 9 Penality, 10 Tot.Amt.
        ListView3.Items.Add("REC.DETAIL")

        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        i += 1
        ListView3.Items.Add("Rec.Date")
        ListView3.Items(i).BackColor = Color.LightPink
        ListView3.Items(i).SubItems.Add("Quality")
        ListView3.Items(i).SubItems.Add("Color")
        ListView3.Items(i).SubItems.Add("Size")
        ListView3.Items(i).SubItems.Add("Pcs.")
        ListView3.Items(i).SubItems.Add("Area")
        ListView3.Items(i).SubItems.Add("Weight")
        ListView3.Items(i).SubItems.Add("Rate")
        ListView3.Items(i).SubItems.Add("Wev.Amt.")
        ListView3.Items(i).SubItems.Add("Penality")
        ListView3.Items(i).SubItems.Add("Tot.Amt.")
        ListView3.Items(i).SubItems.Add("Ch.No")
        ListView3.Items(i).SubItems.Add("Carpet.No.")
        ListView3.Items(i).SubItems.Add("Slip No.")
        i += 1
        ' The totals are reset so the receive totals exclude the issue rows.
        tot_qty = 0
        tot_sqft = 0
        tot_weight = 0
        tot_wag = 0
        reclqty = 0
        actul_wage = 0
        old_qty = 0
        reclqty_all = 0
        c_id = New MySql.Data.MySqlClient.MySqlCommand("select * from recieved where id=@id and osno=@osno", con)
        c_id.Parameters.AddWithValue("@id", ComboBox5.Text)
        c_id.Parameters.AddWithValue("@osno", cmbodrno.Text)
        dr = c_id.ExecuteReader
        Try
        While (dr.Read() = True)
            query = ""
            ' With neither radio button set, column 12 must fall in range; RadioButton1 needs
            ' column 5 in range and column 12 between Datfrom and column 5; RadioButton2 needs
            ' column 5 in range and IsDateGreater(column 5, column 12) to be False. Rows that fail
            ' jump to n_print.
            If RadioButton1.Checked = False And RadioButton2.Checked = False Then
                If CheckGreaterMonth(Datfrom.Text, dr.GetValue(12)) And CheckGreaterMonth(dr.GetValue(12), Datto.Text) Then
                Else
                    GoTo n_print
                End If
            ElseIf RadioButton1.Checked = True Then
                If CheckGreaterMonth(Datfrom.Text, dr.GetValue(5)) And CheckGreaterMonth(dr.GetValue(5), Datto.Text) Then
                    If CheckGreaterMonth(Datfrom.Text, dr.GetValue(12)) And CheckGreaterMonth(dr.GetValue(12), dr.GetValue(5)) Then
                    Else
                        GoTo n_print
                    End If
                Else
                    GoTo n_print
                End If
            ElseIf RadioButton2.Checked = True Then
                If CheckGreaterMonth(Datfrom.Text, dr.GetValue(5)) And CheckGreaterMonth(dr.GetValue(5), Datto.Text) Then
                    If IsDateGreater(dr.GetValue(5), dr.GetValue(12)) = False Then
                    Else
                        GoTo n_print
                    End If
                Else
                    GoTo n_print
                End If
            End If
            ' old_qty is reset per row, so a non-numeric piece count gives a wage of 0 instead of
            ' reusing the previous row's count.
            old_qty = 0
            ListView3.Items.Add(dr.GetString(12))
            ' The two blanks reserve Quality and Color, which are filled after the sheetdetails
            ' lookup; column 11 goes to Size and column 7 to Pcs.
            ListView3.Items(i).SubItems.Add("")
            ListView3.Items(i).SubItems.Add("")
            ListView3.Items(i).SubItems.Add(dr.GetString(11))
            ListView3.Items(i).SubItems.Add(dr.GetString(7))

            Try
                ' Column 13 picks the unit for calculateArea on column 11; the Area cell shows the
                ' rounded area × pieces, or "-" on failure so the column count holds.
                rec_shape = dr.GetString(13)
                carno = dr.GetString(11)
                If dr.GetString(13) = "M" Then
                    calculateArea(dr.GetString(11), "Meter")
                    ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * dr.GetString(7))

                ElseIf dr.GetString(13) = "F" Then
                    calculateArea(dr.GetString(11), "Feet")
                    ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * dr.GetString(7))
                ElseIf dr.GetString(13) = "P" Then
                    calculateArea(dr.GetString(11), "Piece")
                    ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * dr.GetString(7))
                ElseIf dr.GetString(13) = "I" Then
                    calculateArea(dr.GetString(11), "Inch")
                    ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * dr.GetString(7))
                Else
                    calculateArea(dr.GetString(11), "Yard")
                    ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * dr.GetString(7))
                End If
            Catch ex As Exception
                ListView3.Items(i).SubItems.Add("-")
            End Try
            ' Weight from column 10, blanks for Rate and the weaving amount, penalty from column 8
            ' at index 9 and a blank Tot.Amt at 10; these placeholders are overwritten by index
            ' below, so this Add order fixes the indices.
            ListView3.Items(i).SubItems.Add(dr.GetString(10))
            ListView3.Items(i).SubItems.Add("")
            ListView3.Items(i).SubItems.Add("")
            If IsNumeric(dr.GetString(7)) Then old_qty = dr.GetString(7)
            ListView3.Items(i).SubItems.Add(dr.GetString(8))
            ListView3.Items(i).SubItems.Add("")
            con1.Open()

            quality = ""
            design = ""
            qsz = ""
            c_id1 = New MySql.Data.MySqlClient.MySqlCommand("select * from sheetdetails where osno=@osno and tno=@tno", con1)
            c_id1.Parameters.AddWithValue("@osno", dr.GetString(1))
            c_id1.Parameters.AddWithValue("@tno", dr.GetString(4))
            dr1 = c_id1.ExecuteReader
            ' The loop keeps the last matching sheetdetails row; with no match quality and the
            ' Color text (query) stay "".
            While (dr1.Read() = True)
                query = dr1.GetString(4)
                quality = dr1.GetString(14)
                design = dr1.GetString(2)
            End While
            ' Column 2 of the receive row is the slipno key for the rate lookup.
            qsz = dr.GetString(2)
            dr1.Close()
            ListView3.Items(i).SubItems(1).Text = quality
            ListView3.Items(i).SubItems(2).Text = query
            If rec_shape = "P" Then
                c_id1 = New MySql.Data.MySqlClient.MySqlCommand("select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno", con1)
            Else
                c_id1 = New MySql.Data.MySqlClient.MySqlCommand("select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno", con1)
            End If
            c_id1.Parameters.AddWithValue("@osno", dr.GetString(1))
            c_id1.Parameters.AddWithValue("@qlty", If(quality, ""))
            c_id1.Parameters.AddWithValue("@design", If(design, ""))
            c_id1.Parameters.AddWithValue("@slipno", If(qsz, ""))

            dr2 = c_id1.ExecuteReader
            While (dr2.Read() = True)
                qsz = dr2.GetString(5)
            End While
            Try
                ' Ch.No from column 6 is added first, raising the count to 12; the Catch adds "0"
                ' only if the count is still 11, so Carpet.No and Slip No land at 12 and 13 on
                ' either path.
                ListView3.Items(i).SubItems.Add(dr.GetString(6))
                ' The weaving amount is the unrounded cAREA × rate × old_qty; Tot.Amt subtracts
                ' the penalty read with Val, which gives 0 for non-numeric text. E.g. cAREA 2.5,
                ' rate "40", 3 pieces gives 300, and a penalty "25" gives 275.
                ListView3.Items(i).SubItems(8).Text = cAREA * dr2.GetString(3) * old_qty
                ListView3.Items(i).SubItems(10).Text = cAREA * dr2.GetString(3) * old_qty - Val(dr.GetString(8))
                ListView3.Items(i).SubItems(7).Text = dr2.GetString(3)
                dr2.Close()
                con1.Close()
            Catch ex As Exception
                If ListView3.Items(i).SubItems.Count = 11 Then
                    ListView3.Items(i).SubItems.Add("0")
                End If
                ' When no rate can be read, Rate and both amounts become "0", which keeps the
                ' unguarded Tot.Amt sum below numeric.
                ListView3.Items(i).SubItems(8).Text = "0"
                ListView3.Items(i).SubItems(10).Text = "0"
                ListView3.Items(i).SubItems(7).Text = "0"
                dr2.Close()
                con1.Close()
            End Try

            ListView3.Items(i).SubItems.Add(dr.GetString(3))
            ListView3.Items(i).SubItems.Add(dr.GetString(2))


            Try
                ' tot_qty sums Area and skips "-"; tot_sqft sums Tot.Amt; tot_weight sums Penality
                ' (9); tot_wag sums Weight (6); reclqty sums Pcs; actul_wage sums the weaving
                ' amount.
                tot_qty += ListView3.Items(i).SubItems(5).Text
            Catch ex As Exception
            End Try
            tot_sqft += ListView3.Items(i).SubItems(10).Text
            If IsNumeric(ListView3.Items(i).SubItems(9).Text) Then tot_weight += ListView3.Items(i).SubItems(9).Text
            If IsNumeric(ListView3.Items(i).SubItems(6).Text) Then tot_wag += ListView3.Items(i).SubItems(6).Text
            If IsNumeric(ListView3.Items(i).SubItems(4).Text) Then reclqty += ListView3.Items(i).SubItems(4).Text
            actul_wage += ListView3.Items(i).SubItems(8).Text

            i += 1
            reclqty_all += 1
n_print:
        End While
        Finally
            ' Both connections are closed here even if a row throws, so the next call can open
            ' con1 again.
            dr.Close()
            con1.Close()
        End Try
        ' Cells follow the header: reclqty under Pcs, tot_qty under Area, tot_wag under Weight,
        ' actul_wage under the weaving amount, tot_weight under Penality and tot_sqft under
        ' Tot.Amt.
        ListView3.Items.Add("Total.")
        ListView3.Items(i).BackColor = Color.LightSkyBlue
        ListView3.Items(i).SubItems.Add(reclqty_all & "  Items")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add(reclqty)
        ListView3.Items(i).SubItems.Add(tot_qty)
        ListView3.Items(i).SubItems.Add(tot_wag)

        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add(actul_wage)
        ListView3.Items(i).SubItems.Add(tot_weight)
        ListView3.Items(i).SubItems.Add(tot_sqft)
        ListView3.Items(i).SubItems.Add("-")
    End Function

End Class
