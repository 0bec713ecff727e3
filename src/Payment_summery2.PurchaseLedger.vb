' Builds ledger views in ListView1 from the MySQL tables. load_datapur0 produces a running-balance
' statement for the party typed in cmbnam. It starts from an opening balance read from netbal.
' Then, for each date on which carpet purchases or purchase-carpet payments exist, it adds
' purchase rows that raise the balance and green payment rows that lower it. load_Paymnt lists
' payments of one category, chosen by the radio buttons, with a cumulative amount column. Both
' apply the Datfrom/Datto range only when cmbbilno is empty, and each reader that must run while
' another is open gets its own shared connection (con, con2, con3, con4).
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components
Partial Public Class Payment_summery2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects con to be open already, since it is used here but never opened. Every row gets the
    ''' date as item text and then seven subitems: description, dimension or slip, amount charged,
    ''' amount paid, extra charge, net of the row and running balance.
    ''' </summary>
    Public Sub load_datapur0()
        ListView1.Items.Clear()
        Dim cmd As MySqlCommand
        Dim my_list1 As New List(Of String)()
        Dim m As String
        ' Index of the next ListView row; each row is added and then e is incremented, so Items(e)
        ' always addresses the row just added.
        Dim e As Integer = 0

        Dim first As Boolean
        Dim ii As Decimal
        Dim w1 As Decimal
        Dim dt, tgl, aa, r1 As String
        Dim w As Decimal

        w1 = 0
        dt = ""
        first = False
        ii = 0

        ' Opening balance: the loop overwrites dt and ii on every in-range row, so the last
        ' matching row read wins; column 1 is its date and column 2 its amount.
        m = "select * from netbal where id= @id and remark2 ='purchase carpet'"

        cmd = New MySqlCommand(m, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        Dim dr As MySqlDataReader

        dr = cmd.ExecuteReader()
        Try
            While (dr.Read() = True)
                If CheckGreaterMonth(Datfrom.Text, dr.GetValue(1)) And CheckGreaterMonth(dr.GetValue(1), Datto.Text) Then
                    dt = dr.GetString(1)
                    ii = dr.GetValue(2)
                    first = True
                End If

            End While
            dr.Close()
        Catch ex As Exception
            dr.Close()
        End Try

        ' With no row inside the range, the opening row is dated Datfrom and carries a balance of
        ' 0.
        If first Then
            dt = dt

        Else
            dt = Datfrom.Text
        End If

        ' The opening amount fills the charged, net and balance columns, and both payment columns
        ' show 0.00.
        ListView1.Items.Add(dt)
        ListView1.Items(e).SubItems.Add("Opening Balance")
        ListView1.Items(e).SubItems.Add("Opn.Bal.")
        ListView1.Items(e).SubItems.Add(ii)
        ListView1.Items(e).SubItems.Add("0.00")
        ListView1.Items(e).SubItems.Add("0.00")
        ListView1.Items(e).SubItems.Add(ii)
        ListView1.Items(e).SubItems.Add(ii)
        e = e + 1

        ' w1 is the running balance carried through every later row.
        w1 = w1 + ii

        ' Purchase dates are narrowed to one challan when a bill number is typed.
        If cmbbilno.Text <> "" Then
            m = "select distinct(dat) from purchase where sid= @sid and challan = @challan"

        Else
            m = "select distinct(dat) from purchase where sid= @sid"

        End If

        cmd = New MySqlCommand(m, con)
        cmd.Parameters.AddWithValue("@sid", cmbnam.Text)
        ' @challan is added in both cases; the query without a challan simply has no placeholder
        ' for it.
        cmd.Parameters.AddWithValue("@challan", cmbbilno.Text)
        dr = cmd.ExecuteReader()
        Try
            While (dr.Read() = True)
                ' The date range is applied only when no bill number is given, so every date of a
                ' chosen bill is listed whatever the range.
                If cmbbilno.Text <> "" Then
                Else
                    If CheckGreaterMonth(Datfrom.Text, dr.GetValue(0)) And CheckGreaterMonth(dr.GetValue(0), Datto.Text) Then
                    Else
                        Continue While
                    End If
                End If

                my_list1.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
            dr.Close()
        End Try

        If cmbbilno.Text <> "" Then
            m = "select distinct(dat) from payments where processof='purchase carpet'and id= @id and slipno = @slipno"

        Else
            m = "select distinct(dat) from payments where processof='purchase carpet'and id= @id"

        End If

        cmd = New MySqlCommand(m, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        cmd.Parameters.AddWithValue("@slipno", cmbbilno.Text)
        dr = cmd.ExecuteReader()
        Try
            While (dr.Read() = True)
                If cmbbilno.Text <> "" Then
                Else
                    If CheckGreaterMonth(Datfrom.Text, dr.GetValue(0)) And CheckGreaterMonth(dr.GetValue(0), Datto.Text) Then
                    Else
                        Continue While
                    End If
                End If


                ' Linear search keeps my_list1 free of duplicates; a payment date already taken
                ' from purchases, such as one in both tables, is added once.
                Dim flg As Boolean = False
                Dim cnt = my_list1.Count - 1
                For i As Integer = 0 To cnt
                    If dr.GetString(0) = my_list1(i) Then
                        flg = True
                        Exit For
                    End If
                Next

                If Not flg Then
                    my_list1.Add(dr.GetString(0))
                End If
            End While
            dr.Close()
        Catch ex As Exception
            dr.Close()
        End Try


        ' Bubble sort: each pass swaps adjacent dates whenever CheckGreaterMonth(previous, next)
        ' is false, so the rows come out in the order that function accepts. Lists of zero or one
        ' date skip the loop.
        For i As Integer = 1 To (my_list1.Count - 1)
            For j As Integer = 1 To (my_list1.Count - i)
                If CheckGreaterMonth(my_list1(j - 1), my_list1(j)) = True Then
                Else
                    Dim tmp As String
                    tmp = my_list1.Item(j)
                    my_list1.Item(j) = my_list1.Item(j - 1)
                    my_list1.Item(j - 1) = tmp
                End If
            Next
        Next

        Dim bool As Boolean = False
        Dim count = 0
        ' One pass per date: first that date's purchase rows, then its payments grouped by ddno.
        For i As Integer = 0 To (my_list1.Count - 1)
            bool = False
            Dim g As Decimal = 0
            cmd = New MySqlCommand
            Dim qty As Decimal = 0
            Dim h1, wget, a1, c1 As Decimal
            Dim h As Decimal = 0
            Dim h11 As Decimal = 0
            Dim wage As Integer = 0
            Dim pcs As Integer
            Dim a As Integer
            Dim ss, ressi, mer, dismaker, q As String
            Dim lqty As Integer
            Dim s As String
            Dim zero, i1, s1 As Decimal
            lqty = 0
            If cmbbilno.Text <> "" Then
                s = "select * from purchase where dat=@dat and sid= @sid and challan = @challan"

            Else
                s = "select * from purchase where dat=@dat and sid= @sid"

            End If

            cmd = New MySqlCommand(s, con)
            ' Parameters are added in the same fixed way as above; the query without a challan
            ' ignores @challan.
            cmd.Parameters.AddWithValue("@dat", my_list1(i))
            cmd.Parameters.AddWithValue("@sid", cmbnam.Text)
            cmd.Parameters.AddWithValue("@challan", cmbbilno.Text)
            dr = cmd.ExecuteReader()

            Try

                While (dr.Read() = True)
                    aa = dr.GetValue(2)
                    ' Only purchase rows whose column 2 value compares below 999 produce a ledger
                    ' row; the rest are skipped silently.
                    If aa < 999 Then

                        If cmbbilno.Text <> "" Then
                        Else
                            ' The range is checked again on the row's own date in column 1.
                            If CheckGreaterMonth(Datfrom.Text, dr.GetValue(1)) And CheckGreaterMonth(dr.GetValue(1), Datto.Text) Then
                            Else
                                Continue While
                            End If
                        End If

                        c1 = 0
                        bool = False


                        cAREA = 0
                        Try

                            If dr.GetString(10) = "M" Then
                                calculateArea(dr.GetString(7), "Meter")
                            ElseIf dr.GetString(10) = "F" Then
                                calculateArea(dr.GetString(7), "Feet")
                            ElseIf dr.GetString(10) = "Y" Then
                                calculateArea(dr.GetString(7), "Yard")
                            ElseIf dr.GetString(10) = "I" Then
                                calculateArea(dr.GetString(7), "Inch")
                            ElseIf dr.GetString(10) = "P" Then
                                calculateArea(dr.GetString(7), "Piece")
                            End If
                        Catch ex As Exception

                        End Try
                        ' Every purchase row counts as exactly one piece.
                        c1 = "1"


                        ss = ""
                        mer = ""
                        dismaker = ""
                        q = ""
                        wget = 0
                        Try
                            ss = dr.GetValue(5).ToString()
                            mer = dr.GetValue(6).ToString()
                            dismaker = dr.GetValue(8).ToString()
                            q = dr.GetString(2)
                            ' Item text is the purchase date from column 1; the description joins
                            ' columns 7, 6 and 5 with the piece count.
                            ListView1.Items.Add(dr.GetString(1))

                            'deliver
                            ListView1.Items(e).SubItems.Add(dr.GetValue(7).ToString() & "/" & mer & "/" & ss & "/" & c1 & " Pcs")
                            'dimension
                            ListView1.Items(e).SubItems.Add(dr.GetString(2))
                        Catch ex As Exception

                        End Try


                        Try
                            ' Column 9 is the rate used for pricing; it falls back to 0 when it
                            ' cannot be read. wget is always 0 here.
                            qty = dr.GetString(9)
                            wget = "0"
                        Catch ex As Exception
                            qty = "0"
                            wget = "0"
                        End Try

                        'amt =area*rate*pcs
                        Try

                            g = dr.GetString(11)
                            ' Amount is area times rate times pieces, formatted to a whole number.
                            ' For example, cAREA 6.25 with rate 100 gives 625. Because wget is 0,
                            ' h11 is always 0.
                            h = Format(cAREA * qty * c1, "0")
                            h11 = Format(cAREA * wget * c1, "0")

                            ' If column 11 or the formatting fails, the charged column shows 0
                            ' instead.
                            ListView1.Items(e).SubItems.Add(h)
                            qty = "0"
                            wget = "0"
                        Catch ex As Exception
                            ListView1.Items(e).SubItems.Add("0")
                        End Try


                        'area calculation end here


                        zero = 0
                        w = 0
                        'paymnet update
                        con3.Open()
                        If cmbbilno.Text <> "" Then
                            m = "select amount from payments where dat=@dat  and processof='Purchase Carpet'and id= @id and slipno = @slipno"
                        Else
                            m = "select amount from payments where dat=@dat  and processof='Purchase Carpet'and id= @id"

                        End If

                        ' con3 is needed because dr is still open on con.
                        cmd = New MySqlCommand(m, con3)
                        cmd.Parameters.AddWithValue("@dat", my_list1(i))
                        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
                        cmd.Parameters.AddWithValue("@slipno", cmbbilno.Text)
                        Dim dr1 As MySqlDataReader
                        dr1 = cmd.ExecuteReader()
                        Try
                            ' The payment rows are read and discarded; the paid column below shows
                            ' g, taken from purchase column 11, not from this query.
                            While (dr1.Read() = True)

                            End While
                            dr1.Close()
                            con3.Close()

                            ListView1.Items(e).SubItems.Add(g)
                        Catch ex As Exception
                            ListView1.Items(e).SubItems.Add("0")
                        Finally
                            ' The Finally closes the reader and con3 again whether or not the Try
                            ' failed.
                            dr1.Close()
                            con3.Close()
                        End Try

                        w = (h - zero - g) + h11

                        ' Net of the row: charged minus paid plus extra. With h 625, g 125 and h11
                        ' 0, w is 500, and a balance of 1000 becomes 1500.
                        w = h - g + h11

                        w1 = w1 + w
                        h1 = h11
                        ListView1.Items(e).SubItems.Add(h11)
                        ListView1.Items(e).SubItems.Add(w)
                        ListView1.Items(e).SubItems.Add(w1)
                        e = e + 1
                        count = count + 1
                    End If
                End While
                dr.Close()
            Catch ex As Exception
                ' Any failure while reading purchases ends that date's purchase rows; the open
                ' readers and connections are closed before the payment part runs.
                con1.Close()
                con3.Close()
                dr.Close()
            End Try
            'payment
            If Not bool Then
                ' Payments on this date are grouped by ddno: con2 holds the reader over distinct
                ' ddno values, and con4 runs the per-ddno total while it is open.
                con2.Open()
                Try
                If cmbbilno.Text <> "" Then
                    m = "select distinct(ddno) from payments where dat=@dat and processof='Purchase Carpet'and id= @id and slipno = @slipno"

                Else
                    m = "select distinct(ddno) from payments where dat=@dat and processof='Purchase Carpet'and id= @id"

                End If

                cmd = New MySqlCommand(m, con2)
                cmd.Parameters.AddWithValue("@dat", my_list1(i))
                cmd.Parameters.AddWithValue("@id", cmbnam.Text)
                cmd.Parameters.AddWithValue("@slipno", cmbbilno.Text)
                Dim dr2 As MySqlDataReader
                dr2 = cmd.ExecuteReader()
                While (dr2.Read() = True)

                    Dim w4 As Decimal

                    w4 = 0
                    Dim dr4 As MySqlDataReader
                    con4.Open()

                    If cmbbilno.Text <> "" Then
                        m = "select amount,ddno,remarks from payments where dat=@dat and processof='Purchase Carpet'and id= @id and ddno =@ddno and slipno = @slipno"
                    Else
                        m = "select amount,ddno,remarks from payments where dat=@dat and processof='Purchase Carpet'and id= @id and ddno =@ddno"
                    End If


                    cmd = New MySqlCommand(m, con4)
                    cmd.Parameters.AddWithValue("@dat", my_list1(i))
                    cmd.Parameters.AddWithValue("@id", cmbnam.Text)
                    cmd.Parameters.AddWithValue("@ddno", dr2.GetString(0))
                    cmd.Parameters.AddWithValue("@slipno", cmbbilno.Text)
                    dr4 = cmd.ExecuteReader()
                    Try
                        While (dr4.Read() = True)

                            ' Sums every amount under this ddno; tgl and r1 keep the ddno and
                            ' remarks of the last row read.
                            w4 = w4 + dr4.GetValue(0)
                            tgl = dr4.GetValue(1)
                            r1 = Convert.ToString(dr4.GetValue(2))


                        End While
                        dr4.Close()
                    Catch ex As Exception
                        dr4.Close()
                        con4.Close()
                    End Try
                    con4.Close()

                    ' A group totalling zero adds no row. Two payments of 300 and 200 under one
                    ' ddno give a single row of 500 and lower the balance by 500.
                    If w4 <> 0 Then
                        ListView1.Items.Add(my_list1(i))
                        ListView1.Items(e).SubItems.Add("Pyt.Aganst P.Carpet  " & r1)
                        ListView1.Items(e).SubItems.Add(tgl)
                        ListView1.Items(e).SubItems.Add("0")
                        ListView1.Items(e).SubItems.Add(w4)
                        ListView1.Items(e).SubItems.Add(h1)
                        ListView1.Items(e).SubItems.Add("0")
                        ' Payment rows are highlighted green to set them apart from purchase rows.
                        ListView1.Items(e).BackColor = System.Drawing.Color.LightGreen
                        w1 = w1 - w4
                        ListView1.Items(e).SubItems.Add(w1)
                        e = e + 1


                    End If

                End While
                dr2.Close()
                Finally
                con2.Close()
                con4.Close()
                End Try
            End If

        Next

    End Sub
    ''' <summary>
    ''' Uses only con4, which it opens and closes itself. Each row holds date, ddno, id, slip
    ''' number, amount, remarks, a cumulative amount and an empty last column.
    ''' </summary>
    Public Sub load_Paymnt()

        ListView1.Items.Clear()
        Dim cmd, cmd1, cmd2, cmd3 As MySqlCommand
        Dim my_list1 As New List(Of String)()
        Dim m As String
        Dim e As Integer = 0

        Dim first As Boolean
        Dim w1 As Decimal
        Dim dt, tgl, r, aa As String
        Dim r1, w As Decimal

        w1 = 0
        dt = ""
        first = False
        r1 = 0


        con4.Open()
        ' RadioButton4 selects Weaving Carpet, RadioButton2 Purchase Item and RadioButton3 Sale
        ' Item. A typed name takes precedence over a bill number, and with neither, every payment
        ' of the category is read.
        If RadioButton4.Checked = True Then
            If cmbnam.Text <> "" Then
                m = "select dat,ddno,id,slipno,amount,remarks from payments where id=@id and processof='Weaving Carpet'"

            Else
                If cmbbilno.Text <> "" Then
                    m = "select dat,ddno,id,slipno,amount,remarks from payments where slipno=@slipno and processof='Weaving Carpet'"
                Else
                    m = "select dat,ddno,id,slipno,amount,remarks from payments where processof='Weaving Carpet'"
                End If
            End If
        ElseIf RadioButton2.Checked = True Then
            If cmbnam.Text <> "" Then
                m = "select dat,ddno,id,slipno,amount,remarks from payments where id=@id and processof='Purchase Item'"

            Else
                If cmbbilno.Text <> "" Then
                    m = "select dat,ddno,id,slipno,amount,remarks from payments where slipno=@slipno and processof='Purchase Item'"
                Else
                    m = "select dat,ddno,id,slipno,amount,remarks from payments where processof='Purchase Item'"
                End If
            End If

        ElseIf RadioButton3.Checked = True Then
            If cmbnam.Text <> "" Then
                m = "select dat,ddno,id,slipno,amount,remarks from payments where id=@id and processof='Sale Item'"

            Else
                If cmbbilno.Text <> "" Then
                    m = "select dat,ddno,id,slipno,amount,remarks from payments where slipno=@slipno and processof='Sale Item'"
                Else
                    m = "select dat,ddno,id,slipno,amount,remarks from payments where processof='Sale Item'"
                End If
            End If

        End If


        ' Both parameters are always added; a query without the matching placeholder ignores them.
        cmd = New MySqlCommand(m, con4)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        cmd.Parameters.AddWithValue("@slipno", cmbbilno.Text)
        Dim dr4 As MySqlDataReader
        dr4 = cmd.ExecuteReader()
        Try
            While (dr4.Read() = True)
                ' The date range is skipped whenever a bill number is typed, even when the query
                ' filtered by name instead.
                If cmbbilno.Text <> "" Then
                Else
                    If CheckGreaterMonth(Datfrom.Text, dr4.GetValue(0)) And CheckGreaterMonth(dr4.GetValue(0), Datto.Text) Then
                    Else
                        Continue While
                    End If
                End If

                ' Cumulative total of the listed amounts; payments of 500 then 300 show 500 and
                ' then 800.
                r1 = r1 + dr4.GetValue(4)

                ListView1.Items.Add(dr4.GetValue(0))
                ListView1.Items(e).SubItems.Add(dr4.GetValue(1))
                ListView1.Items(e).SubItems.Add(dr4.GetValue(2))
                ListView1.Items(e).SubItems.Add(dr4.GetValue(3))
                ListView1.Items(e).SubItems.Add(dr4.GetValue(4))
                ListView1.Items(e).SubItems.Add(dr4.GetValue(5))
                ListView1.Items(e).SubItems.Add(r1)
                ListView1.Items(e).SubItems.Add("")
                e = e + 1

            End While
            ' Closing the connection in both paths leaves con4 free for the next call.
            con4.Close()
            dr4.Close()
        Catch ex As Exception
            con4.Close()
            dr4.Close()

        End Try

    End Sub


End Class
