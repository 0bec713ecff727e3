' Fills ListView3 with finishing records for the order in cmbodrno, either for the whole order or
' narrowed to the id in ComboBox5, and then prints the list in detail or as a summary. Both
' loaders look up the table for the finishing name in ComboBox4 through finishingtype. They keep
' the distinct issue dates that CheckGreaterMonth places inside Datfrom and Datto, order them, and
' read each date's rows on con while looking up lot and item type per bale on con1. Each data row
' gets twelve cells, and a light-blue Tot.Pcs row follows. prnt_sumry reads those cells by index,
' so the column order set by the loaders must stay in step with it.
Imports MySql.Data.MySqlClient

Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its Checked state chooses detailed printing over the summary in Button32_Click.
    ''' </summary>
    Friend WithEvents prnt_detail As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Has no return type, so it returns Object and is called only for its effect on ListView3; con
    ''' must already be open, since every query before the row loop runs on it and nothing here
    ''' opens it.
    ''' </summary>
    Public Function lod_by_odr_type()
        Dim allow_date = New List(Of String)
        Dim cmd2 = New MySqlCommand
        ListView3.Items.Clear()
        Dim issueid As String
        Dim cmd1, cmd3 As MySqlCommand
        Dim reader, reader1, reader3 As MySqlDataReader
        Dim alreadyChecked As Boolean = False
        Dim tablename As String = ""
        ' ComboBox4 must name a row in finishingtype; if several rows match, the last one read
        ' sets tablename.
        Dim query3 As String = "select tablename from finishingtype where finishingname=@finishingname"
        cmd3 = New MySqlCommand(query3, con)
        cmd3.Parameters.AddWithValue("@finishingname", ComboBox4.Text)
        reader3 = cmd3.ExecuteReader
        While reader3.Read
            tablename = "finishing" & reader3.GetString(0)
        End While
        reader3.Close()
        cmd1 = New MySqlCommand
        Dim i As Integer = 0
        Dim j As Integer
        Dim qry As String
        Dim query, query1 As String
        Dim temp As Integer = 0
        ' The table name is concatenated because an identifier cannot be bound as a parameter;
        ' only osno and issuedat go through parameters.
        qry = "select distinct(issuedat) from " & tablename & " where osno=@osno order by issuedat"
        cmd2 = New MySqlCommand(qry, con)
        cmd2.Parameters.AddWithValue("@osno", cmbodrno.Text)
        reader = cmd2.ExecuteReader
        While reader.Read()
            ' VB And evaluates both calls every time; a date is kept only when CheckGreaterMonth
            ' returns True for (Datfrom, date) and for (date, Datto).
            If CheckGreaterMonth(Datfrom.Text, reader.GetValue(0)) And CheckGreaterMonth(reader.GetValue(0), Datto.Text) Then

                allow_date.Add(reader.GetString(0))
            End If

        End While
        ' Closing here matters because con allows one open reader at a time, and the per-date
        ' readers below use con.
        reader.Close()
        ' Bubble sort: pass i walks j from 1 to Count - i and swaps neighbours whenever
        ' CheckGreaterMonth(earlier, later) is False, so the list ends ordered by that check
        ' rather than by the SQL order by. For three dates this runs j = 1, 2, then j = 1.
        For i = 1 To allow_date.Count - 1
            For j = 1 To allow_date.Count - i
                If CheckGreaterMonth(allow_date.Item(j - 1), allow_date.Item(j)) Then
                Else
                    Dim mon1 As String = allow_date.Item(j)
                    allow_date.Item(j) = allow_date.Item(j - 1)
                    allow_date.Item(j - 1) = mon1
                End If
            Next
        Next
        ' i is reused from here as the ListView3 row index, so it restarts at 0 after the sort. It
        ' stays in step with Items because each row read adds exactly one item.
        i = 0
        j = 0
        For j = 0 To allow_date.Count - 1
            alreadyChecked = False
            ' Rows are fetched one date at a time, so the list comes out grouped in the sorted
            ' date order.
            query = "select * from " & tablename & " where osno=@osno and issuedat=@issuedat"
            cmd2 = New MySqlCommand(query, con)
            cmd2.Parameters.AddWithValue("@osno", cmbodrno.Text)
            cmd2.Parameters.AddWithValue("@issuedat", allow_date.Item(j))
            reader = cmd2.ExecuteReader
            ' Finally closes the date's reader even when a cell read throws, so the next date's
            ' ExecuteReader on con can run.
            Try
            While reader.Read()
                issueid = ""
                ' Column numbers are ordinals of select *, so they follow the table's column
                ' order. Column 6 becomes the item text (SubItems(0)) and column 2 the bale
                ' number.
                ListView3.Items.Add(reader.GetString(6)) ' item cd
                ListView3.Items(i).SubItems.Add(reader.GetString(2)) ' bale no
                issueid = reader.GetString(2)
                ' The stock lookups run on con1 because reader still holds con. Open is wrapped so
                ' an already open con1 does not stop the report, and con1 is closed again after
                ' every row.
                Try
                    con1.Open()
                Catch ex As Exception

                End Try

                query1 = "select * from rawstock where baleno=@baleno"
                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@baleno", issueid)
                reader1 = cmd1.ExecuteReader
                ' A rawstock match leaves reader1 on that row. Otherwise finishedstock is tried on
                ' the same connection, and reader1 rests on its first row if one exists.
                If reader1.Read() Then
                    alreadyChecked = True
                End If


                If alreadyChecked = False Then
                    reader1.Close()
                    query1 = "select * from finishedstock where baleno=@baleno"
                    cmd2 = New MySqlCommand(query1, con1)
                    cmd2.Parameters.AddWithValue("@baleno", issueid)
                    reader1 = cmd2.ExecuteReader
                    If reader1.Read() Then
                    End If
                    ' alreadyChecked only steers the finishedstock fallback for the current row
                    ' and is reset before the next.
                    alreadyChecked = False
                End If

                alreadyChecked = False
                ' If neither stock table had the bale, reader1 has no current row, GetString
                ' throws, and the catch puts "-" in both lot and item type; either way reader1 and
                ' con1 are closed here.
                Try
                    ListView3.Items(i).SubItems.Add(reader1.GetString(2)) 'lotno
                    ListView3.Items(i).SubItems.Add(reader1.GetString(5)) 'item type
                    reader1.Close()
                    con1.Close()
                Catch ex As Exception
                    ListView3.Items(i).SubItems.Add("-") ' for lot
                    ListView3.Items(i).SubItems.Add("-") 'item type
                    reader1.Close()
                    con1.Close()
                End Try
                ' cAREA is a shared field read after each calculateArea call and again in the
                ' product below; zeroing it keeps an earlier row's value out of this row.
                cAREA = 0
                Try
                    ' The four named types show columns 10 and 11. Any other name takes the grey
                    ' path: column 11, then the value from calculateArea, with the unit from
                    ' column 4. "M" is Meter, "F" is Feet, and anything else, blank included, is
                    ' Yard.
                    If ComboBox4.Text = "BINDING" Then
                        ListView3.Items(i).SubItems.Add(reader.GetString(10))
                        ListView3.Items(i).SubItems.Add(reader.GetString(11))
                    ElseIf ComboBox4.Text = "KHATTI" Then
                        ListView3.Items(i).SubItems.Add(reader.GetString(10))
                        ListView3.Items(i).SubItems.Add(reader.GetString(11))
                    ElseIf ComboBox4.Text = "THOKAI" Then
                        ListView3.Items(i).SubItems.Add(reader.GetString(10))
                        ListView3.Items(i).SubItems.Add(reader.GetString(11))
                    ElseIf ComboBox4.Text = "REPAIR" Then
                        ListView3.Items(i).SubItems.Add(reader.GetString(10))
                        ListView3.Items(i).SubItems.Add(reader.GetString(11))
                    Else 'For grey
                        ListView3.Items(i).SubItems.Add(reader.GetString(11))

                        If reader.GetString(4) = "M" Then
                            calculateArea(reader.GetString(11), "Meter")
                            ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00"))
                        ElseIf reader.GetString(4) = "F" Then
                            calculateArea(reader.GetString(11), "Feet")
                            ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00"))
                        Else
                            calculateArea(reader.GetString(11), "Yard")
                            ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00"))
                        End If
                    End If

                Catch ex As Exception
                    ' Reached when a read or calculateArea throws; blank and "-" take the place of
                    ' the two cells.
                    ListView3.Items(i).SubItems.Add("") 'lot width
                    ListView3.Items(i).SubItems.Add("-")
                End Try


                ' SubItems 6, 7 and 8 come from columns 14, 12 and 15; prnt_sumry uses SubItems(7)
                ' as its quantity key.
                ListView3.Items(i).SubItems.Add(reader.GetString(14)) 'ltr wgt
                ListView3.Items(i).SubItems.Add(reader.GetString(12))
                ListView3.Items(i).SubItems.Add(reader.GetString(15))

                ' For the named types the product is column 11 times column 12 to two decimals, so
                ' 2.5 and 4 give "10.00". For grey it is cAREA times column 12 through plain CStr,
                ' so 1.5 and 3 give "4.5" with no fixed decimals.
                If ComboBox4.Text = "BINDING" Then
                    ListView3.Items(i).SubItems.Add(Format(CDbl(reader.GetString(11)) * CDbl(reader.GetString(12)), "0.00"))
                ElseIf ComboBox4.Text = "KHATTI" Then
                    ListView3.Items(i).SubItems.Add(Format(CDbl(reader.GetString(11)) * CDbl(reader.GetString(12)), "0.00"))
                ElseIf ComboBox4.Text = "THOKAI" Then
                    ListView3.Items(i).SubItems.Add(Format(CDbl(reader.GetString(11)) * CDbl(reader.GetString(12)), "0.00"))
                ElseIf ComboBox4.Text = "REPAIR" Then
                    ListView3.Items(i).SubItems.Add(Format(CDbl(reader.GetString(11)) * CDbl(reader.GetString(12)), "0.00"))
                Else
                    ListView3.Items(i).SubItems.Add(CStr(Convert.ToDouble(cAREA) * CDbl(reader.GetString(12))))
                End If

                ListView3.Items(i).SubItems.Add(reader.GetString(1))  ' issed dat
                ListView3.Items(i).SubItems.Add(reader.GetString(7)) 'batch no

                ' i and temp rise together, so temp ends as the number of data rows and i as the
                ' index the totals row takes.
                i = i + 1
                temp = temp + 1
            End While
            Finally
            reader.Close()
            End Try
        Next
        ' The totals row sits at index i, just past the data rows; "Tot.Pcs", the count and nine
        ' blanks give it the same twelve cells as a data row. With no dates in range, i is 0 and
        ' this is the only row.
        ListView3.Items.Add("")
        ListView3.Items(i).BackColor = Color.LightSkyBlue
        ListView3.Items(i).SubItems.Add("Tot.Pcs")
        ListView3.Items(i).SubItems.Add(CStr(temp))
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")

    End Function
    ''' <summary>
    ''' Works like lod_by_odr_type, but every query is also filtered by id = ComboBox5.Text, and
    ''' SubItems(10) shows that id instead of the issue date.
    ''' </summary>
    Public Function lod_by_odr_type_id()
        Dim allow_date = New List(Of String)
        ListView3.Items.Clear()
        Dim issueid As String
        Dim cmd1, cmd3 As MySqlCommand
        Dim reader, reader1, reader3 As MySqlDataReader
        Dim alreadyChecked As Boolean = False
        Dim cmd2 = New MySqlCommand
        Dim tablename As String = ""
        Dim query3 As String = "select tablename from finishingtype where finishingname=@finishingname"
        cmd3 = New MySqlCommand(query3, con)
        cmd3.Parameters.AddWithValue("@finishingname", ComboBox4.Text)
        reader3 = cmd3.ExecuteReader
        While reader3.Read
            tablename = "finishing" & reader3.GetString(0)
        End While
        reader3.Close()
        cmd1 = New MySqlCommand
        Dim i As Integer = 0
        Dim j As Integer
        Dim qry As String
        Dim query, query1 As String
        Dim temp As Integer = 0
        ' id joins osno as a parameter, so only dates that have rows for this id are collected.
        qry = "select distinct(issuedat) from " & tablename & " where id=@id and osno=@osno order by issuedat"
        cmd2 = New MySqlCommand(qry, con)
        cmd2.Parameters.AddWithValue("@id", ComboBox5.Text)
        cmd2.Parameters.AddWithValue("@osno", cmbodrno.Text)
        reader = cmd2.ExecuteReader
        While reader.Read()
            If CheckGreaterMonth(Datfrom.Text, reader.GetValue(0)) And CheckGreaterMonth(reader.GetValue(0), Datto.Text) Then

                allow_date.Add(reader.GetString(0))
            End If

        End While
        reader.Close()
        For i = 1 To allow_date.Count - 1
            For j = 1 To allow_date.Count - i
                If CheckGreaterMonth(allow_date.Item(j - 1), allow_date.Item(j)) Then
                Else
                    Dim mon1 As String = allow_date.Item(j)
                    allow_date.Item(j) = allow_date.Item(j - 1)
                    allow_date.Item(j - 1) = mon1
                End If
            Next
        Next
        i = 0
        j = 0
        For j = 0 To allow_date.Count - 1
            alreadyChecked = False
            query = "select * from " & tablename & " where issuedat=@issuedat and id=@id and osno=@osno"
            cmd2 = New MySqlCommand(query, con)
            cmd2.Parameters.AddWithValue("@issuedat", allow_date.Item(j))
            cmd2.Parameters.AddWithValue("@id", ComboBox5.Text)
            cmd2.Parameters.AddWithValue("@osno", cmbodrno.Text)
            reader = cmd2.ExecuteReader()
            Try
            While reader.Read()
                issueid = ""
                ListView3.Items.Add(reader.GetString(6)) ' item cd
                ListView3.Items(i).SubItems.Add(reader.GetString(2)) ' bale no
                issueid = reader.GetString(2)
                ' This Open is not wrapped as in lod_by_odr_type, so con1 must be closed on entry;
                ' the per-row Close below keeps that true for the next row.
                con1.Open()
                query1 = "select * from rawstock where baleno=@baleno"
                cmd1 = New MySqlCommand(query1, con1)
                cmd1.Parameters.AddWithValue("@baleno", issueid)
                reader1 = cmd1.ExecuteReader
                If reader1.Read() Then
                    alreadyChecked = True
                End If


                If alreadyChecked = False Then
                    reader1.Close()
                    query1 = "select * from finishedstock where baleno=@baleno"
                    cmd2 = New MySqlCommand(query1, con1)
                    cmd2.Parameters.AddWithValue("@baleno", issueid)
                    reader1 = cmd2.ExecuteReader
                    If reader1.Read() Then
                    End If
                    alreadyChecked = False
                End If

                alreadyChecked = False
                Try
                    ListView3.Items(i).SubItems.Add(reader1.GetString(2)) 'lotno
                    ListView3.Items(i).SubItems.Add(reader1.GetString(5)) 'item type
                    reader1.Close()
                    con1.Close()
                Catch ex As Exception
                    ListView3.Items(i).SubItems.Add("-") ' for lot
                    ListView3.Items(i).SubItems.Add("-") 'item type
                    reader1.Close()
                    con1.Close()
                End Try
                cAREA = 0
                Try
                    If ComboBox4.Text = "BINDING" Then
                        ListView3.Items(i).SubItems.Add(reader.GetString(10))
                        ListView3.Items(i).SubItems.Add(reader.GetString(11))
                    ElseIf ComboBox4.Text = "KHATTI" Then
                        ListView3.Items(i).SubItems.Add(reader.GetString(10))
                        ListView3.Items(i).SubItems.Add(reader.GetString(11))
                    ElseIf ComboBox4.Text = "THOKAI" Then
                        ListView3.Items(i).SubItems.Add(reader.GetString(10))
                        ListView3.Items(i).SubItems.Add(reader.GetString(11))
                    ElseIf ComboBox4.Text = "REPAIR" Then
                        ListView3.Items(i).SubItems.Add(reader.GetString(10))
                        ListView3.Items(i).SubItems.Add(reader.GetString(11))
                    Else 'For grey
                        ListView3.Items(i).SubItems.Add(reader.GetString(11))

                        If reader.GetString(4) = "M" Then
                            calculateArea(reader.GetString(11), "Meter")
                            ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00"))
                        ElseIf reader.GetString(4) = "F" Then
                            calculateArea(reader.GetString(11), "Feet")
                            ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00"))
                        Else
                            calculateArea(reader.GetString(11), "Yard")
                            ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00"))
                        End If
                    End If

                Catch ex As Exception
                    ListView3.Items(i).SubItems.Add("") 'lot width
                    ListView3.Items(i).SubItems.Add("-")
                End Try


                ListView3.Items(i).SubItems.Add(reader.GetString(14)) 'ltr wgt
                ListView3.Items(i).SubItems.Add(reader.GetString(12))
                ListView3.Items(i).SubItems.Add(reader.GetString(15))

                If ComboBox4.Text = "BINDING" Then
                    ListView3.Items(i).SubItems.Add(Format(CDbl(reader.GetString(11)) * CDbl(reader.GetString(12)), "0.00"))
                ElseIf ComboBox4.Text = "KHATTI" Then
                    ListView3.Items(i).SubItems.Add(Format(CDbl(reader.GetString(11)) * CDbl(reader.GetString(12)), "0.00"))
                ElseIf ComboBox4.Text = "THOKAI" Then
                    ListView3.Items(i).SubItems.Add(Format(CDbl(reader.GetString(11)) * CDbl(reader.GetString(12)), "0.00"))
                ElseIf ComboBox4.Text = "REPAIR" Then
                    ListView3.Items(i).SubItems.Add(Format(CDbl(reader.GetString(11)) * CDbl(reader.GetString(12)), "0.00"))
                Else
                    ListView3.Items(i).SubItems.Add(CStr(Convert.ToDouble(cAREA) * CDbl(reader.GetString(12))))
                End If

                ' Repeats ComboBox5.Text for every row instead of reading the id from the record.
                ListView3.Items(i).SubItems.Add(ComboBox5.Text) 'id
                ListView3.Items(i).SubItems.Add(reader.GetString(7)) 'batch no

                i = i + 1
                temp = temp + 1
            End While
            Finally
            reader.Close()
            End Try
        Next

        ' Same totals row as in lod_by_odr_type: twelve cells at index i, with temp as the data
        ' row count.
        ListView3.Items.Add("")
        ListView3.Items(i).BackColor = Color.LightSkyBlue
        ListView3.Items(i).SubItems.Add("Tot.Pcs")
        ListView3.Items(i).SubItems.Add(CStr(temp))
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")

    End Function


    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows Panel17, where the print choice is made; Button32 hides it again.
    ''' </summary>
    Private Sub Button20_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Panel17.Visible = True
    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        ' Both paths hide Panel17 after printing, and prnt_sumry reads row 0, so ListView3 must
        ' already be loaded.
        If prnt_detail.Checked = True Then
            prnt_details()
            Panel17.Visible = False
        Else
            prnt_sumry()
            Panel17.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Reads row 0 before the loop, so ListView3 must hold at least one row. Column 2 is lot, 3 is
    ''' item type and 7 is the value read from column 12. The last row is the totals row and is
    ''' left out.
    ''' </summary>
    Public Function prnt_sumry()
        ' x, y and z are parallel lists of lot, item type and quantity text, and j points at the
        ' last entry added.
        Dim sno, i, j As Integer
        Dim item_code As String
        Dim colr As String
        Dim x As New List(Of String)
        Dim y As New List(Of String)
        Dim qty As String
        Dim z As New List(Of String)

        sno = 0
        Dim tottal As Object = 0
        Dim MTR_qty As Object = 0
        Dim FET_qty As Object = 0
        ' Seeding from row 0 means each row below is compared with the first row until a new entry
        ' is added.
        item_code = ListView3.Items(sno).SubItems(2).Text
        colr = ListView3.Items(sno).SubItems(3).Text
        qty = ListView3.Items(sno).SubItems(7).Text


        x.Add(item_code)
        y.Add(colr)
        z.Add(qty)

        j = 0
        i = 0
        For sno = 0 To ListView3.Items.Count - 2
            item_code = ListView3.Items(sno).SubItems(2).Text
            colr = ListView3.Items(sno).SubItems(3).Text
            qty = ListView3.Items(sno).SubItems(7).Text
            ' The first branch does nothing when lot, type and quantity all differ from entry j.
            ' The ElseIf then adds an entry only when lot and type both differ, which means the
            ' quantity matched. With entry ("L1","T1","5"), the row ("L2","T2","5") is added, but
            ' ("L2","T2","6") and ("L1","T2","5") are not.
            If x.Item(j) <> ListView3.Items(sno).SubItems(2).Text And _
                y.Item(j) <> ListView3.Items(sno).SubItems(3).Text And _
                  z.Item(j) <> ListView3.Items(sno).SubItems(7).Text Then

            ElseIf x.Item(j) <> ListView3.Items(sno).SubItems(2).Text And _
                y.Item(j) <> ListView3.Items(sno).SubItems(3).Text Then
                x.Add(ListView3.Items(sno).SubItems(2).Text)
                y.Add(ListView3.Items(sno).SubItems(3).Text)
                z.Add(ListView3.Items(sno).SubItems(7).Text)
                j = j + 1
            End If
        Next

        ' After the first loop, item_code, colr and qty hold the last data row's cells, so this
        ' pass counts and sums only rows equal to that row in all three.
        For sno = 0 To ListView3.Items.Count - 2
            If item_code = ListView3.Items(sno).SubItems(2).Text And _
             colr = ListView3.Items(sno).SubItems(3).Text And qty = ListView3.Items(sno).SubItems(7).Text Then

                ' MTR_qty and FET_qty are Object, so + with the cell text is late bound and
                ' converts the text to Double; SubItems(5) and SubItems(9) must hold numbers.
                ' tottal counts the matching rows.
                MTR_qty = MTR_qty + ListView3.Items(sno).SubItems(5).Text
                FET_qty = FET_qty + ListView3.Items(sno).SubItems(9).Text
                tottal = tottal + 1

            End If
        Next

    End Function

End Class
