' Builds a purchase-carpet ledger in ListView1 for the party named in cmbnam, optionally narrowed
' to one bill number in cmbbilno, with eight columns per row. load_datapur first adds an
' opening-balance row from netbal. It then gathers the distinct dates that have finiss entries or
' purchase-carpet payments and orders them with CheckGreaterMonth. Each date is then processed in
' turn: its finiss rows add to a running balance, and its payments, grouped by ddno, subtract from
' it. Queries nested inside an open reader run on con3, con2 and con4, since a MySQL connection
' serves one open reader at a time; con must already be open and the others closed on entry.
Imports MySql.Data.MySqlClient
Partial Public Class Payment_summery0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the list from scratch on each call; index names the ListView item that sub-items
    ''' are appended to, so it must equal the item count after every completed row.
    ''' </summary>
    Public Sub load_datapur()
        ListView1.Items.Clear()
        Dim command3, command4 As MySqlCommand
        Dim list As New List(Of String), i As Integer = 0
        Dim stg9 As String, stg17 As String, stg As String, sum As Decimal = 0
        Dim reader3, reader4 As MySqlDataReader
        Dim ope1 As String = ""
        Dim opbal As Boolean = False
        Dim amt1 As Decimal = 0, index As Integer = 0
        Dim flag1 As Boolean = False, it As String, re1 As String, ponum As String, source As String
        Dim reqamount, amt3, amtscr, amtscr1, qt, total, total1, total2, sumcos As Decimal

        ' Only netbal rows whose column 1 date passes CheckGreaterMonth against both Datfrom and
        ' Datto count; if several match, the last one read supplies the opening date and amount,
        ' and if none match, amt1 stays 0 and the row is dated Datfrom.
        stg9 = "select * from netbal where id= @id and remark2 ='purchase carpet'"
        command3 = New MySqlCommand(stg9, con)
        command3.Parameters.AddWithValue("@id", cmbnam.Text)
        reader3 = command3.ExecuteReader
        Try
            Do While reader3.Read
                If CheckGreaterMonth(Datfrom.Text, reader3.GetValue(1)) And CheckGreaterMonth(reader3.GetValue(1), Datto.Text) Then
                    ope1 = reader3.GetString(1)
                    amt1 = reader3.GetValue(2)
                    opbal = True
                End If


            Loop
            reader3.Close()
        Catch ex As Exception
            reader3.Close()
            ' Unlike the later reads, a failure here is rethrown, after the reader is closed so
            ' that con is left free.
            Throw
        End Try

        If opbal = True Then
            ope1 = ope1
        Else
            ope1 = Datfrom.Text
        End If

        ' Opening row: amt1 fills the fourth column, the row-amount column and the running-balance
        ' column, and it seeds sum.
        ListView1.Items.Add((ope1))
        ListView1.Items(index).SubItems.Add("Opening Balance")
        ListView1.Items(index).SubItems.Add("Opn.Bal.")
        ListView1.Items(index).SubItems.Add((amt1))
        ListView1.Items(index).SubItems.Add(("0.00"))
        ListView1.Items(index).SubItems.Add(("0.00"))
        ListView1.Items(index).SubItems.Add((amt1))
        ListView1.Items(index).SubItems.Add(amt1)
        index += 1
        sum += amt1
        ' With a bill number the date range is ignored throughout; without one, each date is kept
        ' only if it falls between Datfrom and Datto.
        If cmbbilno.Text <> "" Then
            stg9 = "select distinct(dat) from finiss where id= @id and gpno = @bilno"
        Else
            stg9 = "select distinct(dat) from finiss where id= @id"
        End If

        command3 = New MySqlCommand(stg9, con)
        command3.Parameters.AddWithValue("@id", cmbnam.Text)
        ' @bilno is always added; the query without a bill number simply does not reference it.
        command3.Parameters.AddWithValue("@bilno", cmbbilno.Text)
        reader3 = command3.ExecuteReader
        Try
            Do While reader3.Read
                If cmbbilno.Text <> "" Then

                Else
                    If CheckGreaterMonth(Datfrom.Text, reader3.GetValue(0)) And CheckGreaterMonth(reader3.GetValue(0), Datto.Text) Then

                    Else
                        Continue Do
                    End If

                End If
                ' DISTINCT already makes these dates unique, so they go in without the membership
                ' check used for payment dates below.
                list.Add(reader3.GetString(0))
            Loop
            reader3.Close()
        Catch ex As Exception
            reader3.Close()
        End Try

        If cmbbilno.Text <> "" Then
            stg9 = "select distinct(dat) from payments where processof='purchase carpet'and id= @id and slipno = @bilno"
        Else
            stg9 = "select distinct(dat) from payments where processof='purchase carpet'and id= @id"

        End If

        command3 = New MySqlCommand(stg9, con)
        command3.Parameters.AddWithValue("@id", cmbnam.Text)
        command3.Parameters.AddWithValue("@bilno", cmbbilno.Text)
        reader3 = command3.ExecuteReader
        Try
            Do While reader3.Read
                If cmbbilno.Text <> "" Then

                Else
                    If CheckGreaterMonth(Datfrom.Text, reader3.GetValue(0)) And CheckGreaterMonth(reader3.GetValue(0), Datto.Text) Then

                    Else
                        Continue Do
                    End If

                End If

                ' A linear scan merges payment dates into the list, so a date that has both finiss
                ' rows and payments appears once and is processed once.
                flag1 = False
                For i = 0 To list.Count - 1
                    If reader3.GetString(0) = list(i) Then
                        flag1 = True
                        Exit For

                    End If
                Next
                If flag1 = False Then
                    list.Add(reader3.GetString(0))
                End If
            Loop
            reader3.Close()
        Catch ex As Exception
            reader3.Close()
        End Try

        ' Bubble sort: a neighbouring pair stays in place when CheckGreaterMonth(earlier, later)
        ' is true and swaps otherwise, so the final order is whatever that function treats as in
        ' sequence. For A,B,C where the test fails only for A,B, the first pass swaps to give
        ' B,A,C.
        For i = 1 To list.Count - 1
            For j = 1 To list.Count - i


                If CheckGreaterMonth(list(j - 1), list(j)) Then

                Else
                    ponum = list(j)
                    list(j) = list(j - 1)
                    list(j - 1) = ponum

                End If
            Next
        Next

        Dim flgy As Boolean = False, type As Integer = 0

        For k1 = 0 To list.Count - 1
            flgy = False
            total1 = 0
            amtscr = 0
            amtscr1 = 0
            ponum = ""
            amt3 = 0
            reqamount = 0
            ' The finiss filter depends on which of bill number and name are filled.
            If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                stg = "select * from finiss where dat= @dat and id= @id and gpno = @bilno"
            ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
                stg = "select * from finiss where dat= @dat and gpno = @bilno"
            ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
                stg = "select * from finiss where dat= @dat and id= @id"
            End If

            command3 = New MySqlCommand(stg, con)
            command3.Parameters.AddWithValue("@dat", list(k1))
            command3.Parameters.AddWithValue("@id", cmbnam.Text)
            command3.Parameters.AddWithValue("@bilno", cmbbilno.Text)
            reader3 = command3.ExecuteReader
            Try
                Do While reader3.Read
                    Try
                    ' Column 2 is kept in ponum and also starts the description.
                    ponum = (reader3.GetValue(2))
                    If cmbbilno.Text <> "" Then

                    Else
                        If CheckGreaterMonth(Datfrom.Text, reader3.GetValue(0)) And CheckGreaterMonth(reader3.GetValue(0), Datto.Text) Then

                        Else
                            Continue Do
                        End If

                    End If
                    reqamount = 0
                    flgy = False
                    ' Column 9 is the piece count, shown in the description as
                    ' column2/column5/column6/count Pcs; column 1 goes in the third column.
                    reqamount = (reader3.GetValue(9))

                    Dim dat1 As String = ""
                    Dim unit As String = ""
                    Dim amt As String = ""
                    source = ""
                    qt = 0

                    Try
                        dat1 = Convert.ToString(reader3.GetValue(5))
                        unit = Convert.ToString(reader3.GetValue(6))
                        amt = Convert.ToString(reader3.GetValue(8))


                        source = Convert.ToString(reader3.GetValue(1))


                        ListView1.Items.Add((reader3.GetString(0)))
                        ListView1.Items(index).SubItems.Add((reader3.GetString(2)) & "/" + (dat1) & "/" + (unit) & "/" & reqamount & " Pcs")
                        ListView1.Items(index).SubItems.Add(Convert.ToString(reader3.GetValue(1)))
                    Catch ex As Exception

                    End Try
                    Try
                        ' If column 10 or column 4 cannot be read as a number, both fall back to
                        ' zero, which also makes amtscr1 below zero.
                        amtscr = (reader3.GetValue(10))

                        qt = reader3.GetValue(4)
                    Catch ex As Exception
                        amtscr = "0"
                        qt = "0"
                    End Try
                    Try
                        ' Format with "0" rounds column 13 to a whole number before it is
                        ' converted back to Decimal; amtscr1 is column 13 times qt divided by 100,
                        ' rounded the same way. For example, column 13 = 1250.4 and qt = 2 give
                        ' amt3 = 1250 and amtscr1 = 25 (from 25.008).
                        amt3 = Format((reader3.GetValue(13)), "0")

                        amtscr1 = Format(reader3.GetValue(13) * qt / 100, "0")

                        ListView1.Items(index).SubItems.Add((amt3))

                        amtscr = "0"
                        qt = "0"
                    Catch ex As Exception
                        amt3 = 0
                        amtscr1 = 0
                        ' On failure the amount column still gets "0", so the row keeps its column
                        ' positions.
                        ListView1.Items(index).SubItems.Add("0")
                    End Try

                    total = 0
                    total2 = 0
                    ' con3 is opened for each finiss row because con is still held by reader3.
                    con3.Open()

                    If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                        stg17 = "select amount from payments where dat= @dat  and processof='Purchase Carpet'and id= @id and slipno = @bilno"
                    ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
                        stg17 = "select amount from payments where dat= @dat  and processof='Purchase Carpet' and slipno = @bilno"
                    ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
                        stg17 = "select amount from payments where dat= @dat  and processof='Purchase Carpet'and id= @id"
                    End If


                    command4 = New MySqlCommand(stg17, con3)
                    command4.Parameters.AddWithValue("@dat", list(k1))
                    command4.Parameters.AddWithValue("@id", cmbnam.Text)
                    command4.Parameters.AddWithValue("@bilno", cmbbilno.Text)
                    reader4 = command4.ExecuteReader
                    Try
                        Do While reader4.Read
                        Loop
                        reader4.Close()
                        con3.Close()
                        ' The fifth column shows total1, which is reset to zero at the start of
                        ' each date.
                        ListView1.Items(index).SubItems.Add(total1)
                    Catch ex As Exception
                        ListView1.Items(index).SubItems.Add("0")
                    Finally
                        ' The Finally block closes both again whether or not the read succeeded;
                        ' closing an already closed reader or connection does nothing.
                        reader4.Close()
                        con3.Close()

                    End Try

                    total2 = ((amt3 - total) - total1) + amtscr1
                    ' The row amount is amt3 minus total1 plus amtscr1, and it is added to the
                    ' running balance; with the example above and total1 = 0 it is 1275. sumcos
                    ' keeps the last row's amtscr1 for this date's payment rows.
                    total2 = (amt3 - total1) + amtscr1

                    sum += total2

                    sumcos = amtscr1

                    ListView1.Items(index).SubItems.Add((amtscr1))
                    ListView1.Items(index).SubItems.Add((total2))
                    ListView1.Items(index).SubItems.Add((sum))

                    index += 1

                    type += 1
                    Catch ex As Exception
                        con3.Close()
                        ' After a failure partway through a row, index jumps to the real item
                        ' count so the next row's sub-items are not appended to the half-built
                        ' item.
                        index = ListView1.Items.Count
                    End Try

                Loop
                reader3.Close()
            Catch ex As Exception
                ' Errors in the date's finiss read are swallowed after the connections and reader
                ' are closed, so the ledger goes on to this date's payments.
                con1.Close()
                con3.Close()
                reader3.Close()
            End Try

            If flgy = False Then
                con2.Open()
                Try
                If cmbbilno.Text <> "" Then
                    ' Payments are filtered by date and id, plus slipno when a bill number is
                    ' given, and each distinct ddno becomes one ledger row.
                    stg9 = "select distinct(ddno) from payments where dat= @dat and processof='Purchase Carpet'and id= @id and slipno = @bilno"

                Else
                    stg9 = "select distinct(ddno) from payments where dat= @dat and processof='Purchase Carpet'and id= @id"
                End If
                command3 = New MySqlCommand(stg9, con2)
                command3.Parameters.AddWithValue("@dat", list(k1))
                command3.Parameters.AddWithValue("@id", cmbnam.Text)
                command3.Parameters.AddWithValue("@bilno", cmbbilno.Text)
                reader3 = command3.ExecuteReader
                ' For each ddno, a second query on con4 sums its amounts, while the ddno and
                ' remarks shown come from the last row read.
                Do While reader3.Read
                    Dim amnt As Decimal = 0
                    con4.Open()
                    If cmbbilno.Text <> "" Then
                        stg17 = "select amount,ddno,remarks from payments where dat= @dat and processof='Purchase Carpet'and id= @id and ddno = @ddno and slipno = @bilno"
                    Else
                        stg17 = "select amount,ddno,remarks from payments where dat= @dat and processof='Purchase Carpet'and id= @id and ddno = @ddno"

                    End If
                    command4 = New MySqlCommand(stg17, con4)
                    command4.Parameters.AddWithValue("@dat", list(k1))
                    command4.Parameters.AddWithValue("@id", cmbnam.Text)
                    command4.Parameters.AddWithValue("@ddno", reader3.GetString(0))
                    command4.Parameters.AddWithValue("@bilno", cmbbilno.Text)
                    reader4 = command4.ExecuteReader
                    Try
                        Do While reader4.Read
                            amnt += reader4.GetValue(0)
                            it = reader4.GetValue(1)
                            re1 = Convert.ToString(reader4.GetValue(2))
                        Loop
                        reader4.Close()

                    Catch ex As Exception
                        reader4.Close()
                        con4.Close()
                    End Try
                    con4.Close()
                    ' Groups whose total is zero are skipped; otherwise the amount goes in the
                    ' fifth column and sumcos in the sixth, the row is shaded green, and the
                    ' amount is subtracted from the running balance.
                    If amnt <> 0 Then
                        ListView1.Items.Add((list(k1)))
                        ListView1.Items(index).SubItems.Add(("Pyt.Aganst S.Carpet  " & re1))
                        ListView1.Items(index).SubItems.Add((it))
                        ListView1.Items(index).SubItems.Add(("0"))
                        ListView1.Items(index).SubItems.Add((amnt))
                        ListView1.Items(index).SubItems.Add(((sumcos)))
                        ListView1.Items(index).SubItems.Add(("0"))
                        ListView1.Items(index).BackColor = Color.LightGreen
                        sum -= amnt
                        ListView1.Items(index).SubItems.Add((sum))
                        index += 1
                    End If
                Loop
                reader3.Close()
                con2.Close()
                Finally
                    ' The Finally block makes sure con4 and con2 are closed even if the ddno read
                    ' throws, so the next date can open them again.
                    con4.Close()
                    con2.Close()
                End Try
            End If

        Next
    End Sub
End Class
