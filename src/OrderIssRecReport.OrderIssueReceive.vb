' Builds a two-part issue and receive report in ListView3 for the order number in cmbodrno. It
' reads issueorder and then recieved through con, and looks up sheet details and rates through
' con1, which is opened and closed for each kept row. Every kept record becomes one list row, and
' calculateArea leaves its result in cAREA, which the following line multiplies by the piece
' count. Each part ends with a Total row; a separator row and a header row sit between the parts.
' con must already be open and con1 closed when the method is called.
Imports MySql.Data.MySqlClient
Partial Public Class OrderIssRecReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns no value; its only output is the rows written to ListView3. Rows are addressed by
    ''' tll, which stays equal to the index of the item just added because the list is cleared first
    ''' and tll grows by one after every Add.
    ''' </summary>
    Function lod_by_osno()
        ListView3.Items.Clear()
        Dim sqlr As String
        Dim ddf As String
        Dim rdr As MySqlDataReader
        Dim cmd As New MySqlCommand
        Dim rd As MySqlDataReader
        Dim cm As New MySqlCommand
        Dim v As Boolean = False
        ' tll is the ListView3 row index shared by both parts and by the separator, header and
        ' total rows.
        Dim tll As Integer = 0
        Dim tqly As String
        Dim tdesign As String
        Dim tnoitem As Integer = 0
        Dim tweig1 As Decimal
        Dim tweig2 As Decimal
        Dim tweig3 As Decimal
        Dim weig2 As Decimal
        Dim ttarea As Integer
        Dim tarea As Decimal
        Dim chno As String
        Dim ttwt As Decimal
        Dim npcs As Integer
        Dim design As String
        Dim ch1no As String
        Dim pcsio As String
        Dim sslipno As String
        Dim ssslipno As String
        Dim pmode As String
        Dim tcno As String

        tweig1 = 0
        tweig2 = 0
        tweig3 = 0
        tarea = 0
        weig2 = 0
        ttarea = 0
        ch1no = ""
        ' Issue part: the main reader runs on con for the whole loop, so the per-row lookups must
        ' use the second connection, con1.
        sqlr = "select * from issueorder where osno=@osno"
        cmd = New MySqlCommand(sqlr, con)
        cmd.Parameters.AddWithValue("@osno", cmbodrno.Text)
        rdr = cmd.ExecuteReader
        Try
        While rdr.Read
            ' CheckBox1 chooses which date filters the issue rows: column 2 when unchecked, column
            ' 9 when checked. A row is kept only when the date is within Datfrom to Datto by both
            ' CheckGreaterMonth calls.
            If (CheckBox1.Checked) = False Then
                If CheckGreaterMonth(Datfrom.Text, rdr.GetValue(2)) = True And CheckGreaterMonth(rdr.GetValue(2), Datto.Text) = True Then
                Else
                    Continue While
                End If
            Else
                If CheckGreaterMonth(Datfrom.Text, rdr.GetValue(9)) = True And CheckGreaterMonth(rdr.GetValue(9), Datto.Text) = True Then
                Else
                    Continue While
                End If
            End If
            Dim dsr As String
            dsr = ""
            ' The first cell is the issue row's column 2; later cells must be added in a fixed
            ' order, because the totals below read them by position.
            ListView3.Items.Add(rdr.GetString(2))
            dsr = rdr.GetString(7)
            ' These are reset per row, so a failed sheet lookup sends empty strings, not the
            ' previous row's values, to the rate query.
            tqly = ""
            tdesign = ""
            sslipno = ""
            ' con1 is closed at the end of the previous row or in the Catch, so opening it here
            ' does not meet an already open connection.
            con1.Open()
            ddf = "select * from sheetdetails where osno=@osno and tno=@tno"
            cm = New MySqlCommand(ddf, con1)
            cm.Parameters.AddWithValue("@osno", rdr.GetString(1))
            cm.Parameters.AddWithValue("@tno", rdr.GetString(4))
            Dim rrd As MySqlDataReader
            rrd = cm.ExecuteReader
            While rrd.Read
                v = True
            End While

            ' If any read here fails, the Catch pads the row with dashes up to the area column.
            ' This keeps later columns at the same index as in rows that succeeded.
            Try
                ' The cells fill positions 1 to 6 in order: quality, design, sheet column 4, the
                ' value from the paymode query, pieces (issue column 3), then area.
                ListView3.Items.Item(tll).SubItems.Add(rrd.GetString(14))
                ListView3.Items.Item(tll).SubItems.Add(rrd.GetString(2))
                ListView3.Items.Item(tll).SubItems.Add(rrd.GetString(4))
                tqly = rrd.GetString(14)
                tdesign = rrd.GetString(2)
                sslipno = rdr.GetString(5)
                ' The sheet reader must be closed before another command runs on con1, because a
                ' MySQL connection allows only one open reader.
                rrd.Close()
                ddf = "select paymode from issueorder where id=@id and osno=@osno and tno=@tno and slipno=@slipno"
                cm = New MySqlCommand(ddf, con1)
                cm.Parameters.AddWithValue("@id", rdr.GetString(0))
                cm.Parameters.AddWithValue("@osno", cmbodrno.Text)
                cm.Parameters.AddWithValue("@tno", rdr.GetString(4))
                cm.Parameters.AddWithValue("@slipno", rdr.GetString(5))

                rrd = cm.ExecuteReader
                While rrd.Read

                End While

                ListView3.Items.Item(tll).SubItems.Add(rrd.GetString(0))
                ListView3.Items.Item(tll).SubItems.Add(rdr.GetString(3))
                pmode = rdr.GetString(6)
                tcno = rrd.GetString(0)

                If rdr.GetString(6) = "M" Then
                    calculateArea(rrd.GetString(0), "Meter")
                    ' cAREA is formatted to two decimals, then multiplied by the piece string
                    ' through late-bound conversion. For example, cAREA 2.5 with pieces "4" gives
                    ' "2.50" * "4" = 10.
                    ListView3.Items.Item(tll).SubItems.Add(Format(cAREA, "0.00") * rdr.GetString(3))
                ElseIf rdr.GetString(6) = "F" Then
                    calculateArea(rrd.GetString(0), "Feet")
                    ListView3.Items.Item(tll).SubItems.Add(Format(cAREA, "0.00") * rdr.GetString(3))
                ElseIf rdr.GetString(6) = "P" Then
                    calculateArea(rrd.GetString(0), "Piece")
                    ListView3.Items.Item(tll).SubItems.Add(Format(cAREA, "0.00") * rdr.GetString(3))
                ElseIf rdr.GetString(6) = "I" Then
                    calculateArea(rrd.GetString(0), "Inch")
                    ListView3.Items.Item(tll).SubItems.Add(Format(cAREA, "0.00") * rdr.GetString(3))
                Else
                    calculateArea(rrd.GetString(0), "Yard")
                    ListView3.Items.Item(tll).SubItems.Add(Format(cAREA, "0.00") * rdr.GetString(3))
                End If

                rrd.Close()
                con1.Close()
            Catch ex As Exception
                ' Count includes the item's own text, so padding to 7 leaves positions 1 to 6
                ' filled and the area cell at index 6.
                Do While ListView3.Items.Item(tll).SubItems.Count < 7
                    ListView3.Items.Item(tll).SubItems.Add("-")
                Loop

                rrd.Close()
                con1.Close()
            End Try
            con1.Open()
            If pmode = "P" Then
                ddf = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
            Else
                ddf = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
            End If

            ' Both branches above set the same query text. It looks up the rate row by order,
            ' quality, design and slip number gathered above.
            cm = New MySqlCommand(ddf, con1)
            cm.Parameters.AddWithValue("@osno", rdr.GetString(1))
            cm.Parameters.AddWithValue("@qlty", tqly)
            cm.Parameters.AddWithValue("@design", tdesign)
            cm.Parameters.AddWithValue("@slipno", sslipno)
            rrd = cm.ExecuteReader
            While rrd.Read
                v = True
            End While
            Try
                ' Rate columns 3 and 5 go to positions 7 and 8. When no row was read, the Catch
                ' puts "0" in both cells, so the later cells stay in place.
                ListView3.Items.Item(tll).SubItems.Add(rrd.GetString(3))
                ListView3.Items.Item(tll).SubItems.Add(rrd.GetString(5))
                rrd.Close()
            Catch ex As Exception
                ListView3.Items.Item(tll).SubItems.Add("0")
                ListView3.Items.Item(tll).SubItems.Add("0")
                rrd.Close()
            End Try
            ' Positions 9 to 13 hold the issue row's order number, slip number, column 9, id and
            ' column 8.
            ListView3.Items.Item(tll).SubItems.Add(rdr.GetString(1))
            ListView3.Items.Item(tll).SubItems.Add(rdr.GetString(5))
            ListView3.Items.Item(tll).SubItems.Add(rdr.GetString(9))

            ListView3.Items.Item(tll).SubItems.Add(rdr.GetString(0))
            ListView3.Items.Item(tll).SubItems.Add(rdr.GetString(8))
            con1.Close()

            tnoitem = tnoitem + 1

            Try
                ' The area at position 6 is added to the weight total, and the pieces at position
                ' 5 to the area total. A "-" padding cell makes the conversion throw, and that row
                ' is skipped in the sum.
                tweig1 = tweig1 + ListView3.Items.Item(tll).SubItems(6).Text
            Catch ex As Exception
            End Try
            Try
                ' ttarea is an Integer, so a fractional piece value is rounded when assigned.
                ttarea = ttarea + ListView3.Items.Item(tll).SubItems(5).Text
            Catch ex As Exception
            End Try
            tll = tll + 1
        End While
        Finally
            ' rdr must be closed before con runs the recieved query below, because con allows only
            ' one open reader at a time.
            rdr.Close()
            con1.Close()
        End Try

        ' Issue total row: the item count goes to position 1, the piece sum to position 5 and the
        ' area sum to position 6, matching the columns summed above.
        ListView3.Items.Add("Total.")
        ListView3.Items.Item(tll).BackColor = Color.LightSkyBlue
        ListView3.Items.Item(tll).SubItems.Add(tnoitem & "  Items")
        ListView3.Items.Item(tll).SubItems.Add("")
        ListView3.Items.Item(tll).SubItems.Add("")
        ListView3.Items.Item(tll).SubItems.Add("")
        ListView3.Items.Item(tll).SubItems.Add(ttarea)
        ListView3.Items.Item(tll).SubItems.Add(tweig1)
        ListView3.Items.Item(tll).SubItems.Add("")
        ListView3.Items.Item(tll).SubItems.Add("")
        ListView3.Items.Item(tll).SubItems.Add("")
        ListView3.Items.Item(tll).SubItems.Add("")

        ListView3.Items.Item(tll).SubItems.Add("")
        tll = tll + 1
        ' This separator row and the header row below mark the start of the receive part. The
        ' header labels give the meaning of each receive cell position.
        ListView3.Items.Add("REC.DETAIL")
        ListView3.Items.Item(tll).SubItems.Add("")
        ListView3.Items.Item(tll).SubItems.Add("")
        ListView3.Items.Item(tll).SubItems.Add("")
        ListView3.Items.Item(tll).SubItems.Add("")
        ListView3.Items.Item(tll).SubItems.Add("")
        ListView3.Items.Item(tll).SubItems.Add("")
        ListView3.Items.Item(tll).SubItems.Add("")
        ListView3.Items.Item(tll).SubItems.Add("")
        ListView3.Items.Item(tll).SubItems.Add("")
        ListView3.Items.Item(tll).SubItems.Add("")

        ListView3.Items.Item(tll).SubItems.Add("")
        tll = tll + 1
        ListView3.Items.Add("Rec.Date")
        ListView3.Items.Item(tll).BackColor = Color.LightPink
        ListView3.Items.Item(tll).SubItems.Add("Quality")
        ListView3.Items.Item(tll).SubItems.Add("Color")

        ListView3.Items.Item(tll).SubItems.Add("Size")
        ListView3.Items.Item(tll).SubItems.Add("Pcs.")
        ListView3.Items.Item(tll).SubItems.Add("Area")
        ListView3.Items.Item(tll).SubItems.Add("Weight")
        ListView3.Items.Item(tll).SubItems.Add("Rate")
        ListView3.Items.Item(tll).SubItems.Add("Wev.Amt.")
        ListView3.Items.Item(tll).SubItems.Add("Penality")
        ListView3.Items.Item(tll).SubItems.Add("Tot.Amt.")
        ListView3.Items.Item(tll).SubItems.Add("Ch.No")
        ListView3.Items.Item(tll).SubItems.Add("Carpet.No.")

        ListView3.Items.Item(tll).SubItems.Add("Slip No.")
        tll = tll + 1
        ' The totals and counters are reset, so the receive Total row sums only receive rows.
        tweig1 = 0
        tweig2 = 0
        tweig3 = 0
        tarea = 0
        weig2 = 0
        ttarea = 0
        ttwt = 0
        npcs = 0
        chno = ""
        pcsio = ""
        tnoitem = 0
        '''''for recieved '''''''''''''''''
        sqlr = "select * from recieved where osno=@osno"
        cmd = New MySqlCommand(sqlr, con)
        cmd.Parameters.AddWithValue("@osno", cmbodrno.Text)
        rdr = cmd.ExecuteReader

        Try
        While rdr.Read
            ' With neither radio button checked, a row is kept when its column 12 date lies in the
            ' range.
            If RadioButton1.Checked = False And RadioButton2.Checked = False Then
                If CheckGreaterMonth(Datfrom.Text, rdr.GetValue(12)) = True And CheckGreaterMonth(rdr.GetValue(12), Datto.Text) = True Then
                Else
                    Continue While
                End If
            Else
                ' With RadioButton1, column 5 must lie in the range, and column 12 must fall
                ' between Datfrom and column 5.
                If RadioButton1.Checked = True Then
                    If CheckGreaterMonth(Datfrom.Text, rdr.GetValue(5)) = True And CheckGreaterMonth(rdr.GetValue(5), Datto.Text) = True Then
                        If CheckGreaterMonth(Datfrom.Text, rdr.GetValue(12)) = True And CheckGreaterMonth(rdr.GetValue(12), rdr.GetValue(5)) = True Then
                        Else
                            Continue While
                        End If
                    Else
                        Continue While
                    End If
                ElseIf RadioButton2.Checked = True Then
                    ' With RadioButton2, column 5 must lie in the range, and the row is kept only
                    ' when IsDateGreater(column 5, column 12) returns False.
                    If CheckGreaterMonth(Datfrom.Text, rdr.GetValue(5)) = True And CheckGreaterMonth(rdr.GetValue(5), Datto.Text) = True Then
                        If IsDateGreater(rdr.GetValue(5), rdr.GetValue(12)) = False Then
                        Else
                            Continue While
                        End If
                    Else
                        Continue While
                    End If
                End If
            End If
            npcs = 0

            ' Positions 1 and 2 start empty and are filled with quality and sheet column 4 after
            ' the sheet lookup. Position 3 is size (column 11) and position 4 is pieces (column
            ' 7).
            ListView3.Items.Add(rdr.GetString(12))
            ListView3.Items.Item(tll).SubItems.Add("")
            ListView3.Items.Item(tll).SubItems.Add("")
            ListView3.Items.Item(tll).SubItems.Add(rdr.GetString(11))

            ListView3.Items.Item(tll).SubItems.Add(rdr.GetString(7))
            pmode = rdr.GetString(13)
            tcno = rdr.GetString(11)
            ' The unit letter in column 13 uses the same mapping as the issue part. If the area
            ' step throws, "-" keeps the area cell at position 5.
            Try
                If rdr.GetString(13) = "M" Then
                    calculateArea(rdr.GetString(11), "Meter")
                    ListView3.Items.Item(tll).SubItems.Add(Format(cAREA, "0.00") * rdr.GetString(7))
                ElseIf rdr.GetString(13) = "F" Then
                    calculateArea(rdr.GetString(11), "Feet")
                    ListView3.Items.Item(tll).SubItems.Add(Format(cAREA, "0.00") * rdr.GetString(7))
                ElseIf rdr.GetString(13) = "P" Then
                    calculateArea(rdr.GetString(11), "Piece")
                    ListView3.Items.Item(tll).SubItems.Add(Format(cAREA, "0.00") * rdr.GetString(7))
                ElseIf rdr.GetString(13) = "I" Then
                    calculateArea(rdr.GetString(11), "Inch")
                    ListView3.Items.Item(tll).SubItems.Add(Format(cAREA, "0.00") * rdr.GetString(7))
                Else
                    calculateArea(rdr.GetString(11), "Yard")
                    ListView3.Items.Item(tll).SubItems.Add(Format(cAREA, "0.00") * rdr.GetString(7))
                End If

            Catch xxx As Exception

                ListView3.Items.Item(tll).SubItems.Add("-")
            End Try

            ' Positions 6 to 10 are column 10, "-", "-", column 8 and "-". The dash cells at 7, 8
            ' and 10 are overwritten by the rate block below.
            ListView3.Items.Item(tll).SubItems.Add(rdr.GetString(10))
            ListView3.Items.Item(tll).SubItems.Add("-")

            ListView3.Items.Item(tll).SubItems.Add("-")
            ' npcs stays 0 for a non-numeric piece value, which makes the computed amount 0.
            If IsNumeric(rdr.GetString(7)) Then npcs = rdr.GetString(7)
            ListView3.Items.Item(tll).SubItems.Add(rdr.GetString(8))
            ListView3.Items.Item(tll).SubItems.Add("-")

            '''''''''''to retrieve design'''''''
            con1.Open()
            tqly = ""
            design = ""
            ssslipno = ""
            pcsio = ""
            ddf = "select * from sheetdetails where osno=@osno and tno=@tno"
            cm = New MySqlCommand(ddf, con1)
            cm.Parameters.AddWithValue("@osno", rdr.GetString(1))
            cm.Parameters.AddWithValue("@tno", rdr.GetString(4))
            rd = cm.ExecuteReader
            ' If several sheet rows match, the last one read supplies the quality, design and
            ' size.
            While rd.Read
                tqly = rd.GetString(14)
                design = rd.GetString(2)
                pcsio = rd.GetString(4)
            End While
            ssslipno = rdr.GetString(2)
            rd.Close()
            ListView3.Items.Item(tll).SubItems(1).Text = tqly
            ListView3.Items.Item(tll).SubItems(2).Text = pcsio

            If pmode = "P" Then
                ddf = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
            Else
                ddf = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
            End If

            cm = New MySqlCommand(ddf, con1)
            cm.Parameters.AddWithValue("@osno", rdr.GetString(1))
            cm.Parameters.AddWithValue("@qlty", tqly)
            cm.Parameters.AddWithValue("@design", design)
            cm.Parameters.AddWithValue("@slipno", ssslipno)
            rd = cm.ExecuteReader
            ' ssslipno is reused to hold rate column 5 from the last matching rate row, after
            ' being used as the query's slip parameter.
            ssslipno = ""
            While rd.Read
                ssslipno = rd.GetString(5)
            End While
            Try
                ' Column 6 goes to position 11, under the Ch.No header.
                ListView3.Items.Item(tll).SubItems.Add(rdr.GetString(6))
                ' Position 8 is the unformatted cAREA times rate column 3 times npcs. Position 10
                ' subtracts Val of column 8. For example, cAREA 2.5, rate "40" and 4 pieces give
                ' 400, and 25 in column 8 leaves 375.
                ListView3.Items.Item(tll).SubItems(8).Text = cAREA * rd.GetString(3) * npcs
                ListView3.Items.Item(tll).SubItems(10).Text = (cAREA * rd.GetString(3) * npcs) - Val(rdr.GetString(8))
                ListView3.Items.Item(tll).SubItems(7).Text = rd.GetString(3)
                rd.Close()
                con1.Close()
            Catch ex As Exception
                ' When no rate is found, rate, weaving amount and total all show "0". A "0" cell
                ' takes the place of the Ch.No value only when the Try failed before adding it.
                If ListView3.Items.Item(tll).SubItems.Count < 12 Then ListView3.Items.Item(tll).SubItems.Add("0")
                ListView3.Items.Item(tll).SubItems(8).Text = "0"
                ListView3.Items.Item(tll).SubItems(10).Text = "0"
                ListView3.Items.Item(tll).SubItems(7).Text = "0"
                rd.Close()
                con1.Close()
            End Try

            ' Columns 3 and 2 go to positions 12 and 13, under the carpet number and slip headers.
            ListView3.Items.Item(tll).SubItems.Add(rdr.GetString(3))
            ListView3.Items.Item(tll).SubItems.Add(rdr.GetString(2))

            Try
                ' Sums: position 5 is area into tweig1, position 10 is total into tweig2, position
                ' 9 into tweig3, position 6 into weig2, pieces into ttarea and position 8 into
                ' ttwt. The IsNumeric checks skip "-" cells.
                tweig1 = tweig1 + ListView3.Items.Item(tll).SubItems(5).Text
            Catch ex As Exception
            End Try
            ' Position 10 always holds a number or "0" at this point, so no guard is used.
            tweig2 = tweig2 + ListView3.Items.Item(tll).SubItems(10).Text
            If IsNumeric(ListView3.Items.Item(tll).SubItems(9).Text) Then tweig3 = tweig3 + ListView3.Items.Item(tll).SubItems(9).Text
            If IsNumeric(ListView3.Items.Item(tll).SubItems(6).Text) Then weig2 = weig2 + ListView3.Items.Item(tll).SubItems(6).Text
            If IsNumeric(ListView3.Items.Item(tll).SubItems(4).Text) Then ttarea = ttarea + ListView3.Items.Item(tll).SubItems(4).Text
            ttwt = ttwt + ListView3.Items.Item(tll).SubItems(8).Text

            tll = tll + 1
            tnoitem = tnoitem + 1
        End While
        Finally
            rdr.Close()
            ' rd stays Nothing when no row reached the sheet lookup, and the check avoids calling
            ' Close on Nothing.
            If rd IsNot Nothing Then rd.Close()
            con1.Close()
        End Try

        ' Receive total row: each sum is placed at the same position it was read from above, and
        ' position 7 (Rate) is left blank.
        ListView3.Items.Add("Total.")
        ListView3.Items.Item(tll).BackColor = Color.LightSkyBlue
        ListView3.Items.Item(tll).SubItems.Add(tnoitem & "  Items")
        ListView3.Items.Item(tll).SubItems.Add("")
        ListView3.Items.Item(tll).SubItems.Add("")
        ListView3.Items.Item(tll).SubItems.Add(ttarea)
        ListView3.Items.Item(tll).SubItems.Add(tweig1)
        ListView3.Items.Item(tll).SubItems.Add(weig2)
        ListView3.Items.Item(tll).SubItems.Add("")
        ListView3.Items.Item(tll).SubItems.Add(ttwt)
        ListView3.Items.Item(tll).SubItems.Add(tweig3)
        ListView3.Items.Item(tll).SubItems.Add(tweig2)
        ListView3.Items.Item(tll).SubItems.Add("-")
    End Function

End Class
