' Builds material ledgers for the item and sub-item picked in cmbitem and cmbsubitem, reading the
' issuedmaterial, dyngrec and creditmaterial tables and writing rows into ListView1. twis_date
' gathers every relevant date from the three tables, sorts them with CheckGreaterMonth, then walks
' each date's challans to keep a running balance that issues lower and receipts and credit returns
' raise. twissting_receive lists issued and received rows under headings, followed by total and
' balance rows. Both methods read outer result sets on con and open con1 for each inner query, so
' con must already be open and con1 closed when either runs.
Imports MySql.Data.MySqlClient

Partial Public Class Material_Purchase_and_Issue_Report
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents Datto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Datfrom As System.Windows.Forms.DateTimePicker

    ''' <summary>
    ''' Appends dated ledger rows and a final total row to ListView1 without clearing it first, so
    ''' the caller decides whether earlier rows remain.
    ''' </summary>
    Public Function twis_date()
        Dim com As New MySqlCommand
        Dim com1 As New MySqlCommand
        Dim dr As MySqlDataReader
        Dim dr1 As MySqlDataReader
        Dim str As String
        Dim dt As Decimal
        Dim cn As Decimal
        Dim i, j As Integer
        Dim st, sl, st1 As String
        Dim tot1, tot, bal As Decimal
        Dim flg As Boolean
        ' Assigning Nothing to a Decimal gives 0, so every accumulator starts at zero.
        tot1 = Nothing
        bal = Nothing
        tot = Nothing
        cn = Nothing
        Dim total As Decimal = Nothing
        st = ""
        sl = ""
        st1 = ""
        Dim gt = ""
        flg = False
        ' Holds each qualifying date string once, taken from all three tables, before sorting.
        Dim datelist As New List(Of String)
        ' An empty sub-item means every sub-item of the item is included; otherwise the sub-item
        ' filters dyngrec through its loss column.
        If cmbsubitem.Text = "" Then
            str = "select distinct(dat) from dyngrec where item=@item order by dat"
        Else
            str = "select distinct(dat) from dyngrec where item=@item and loss=@sub order by dat"
        End If
        com = New MySqlCommand(str, con)
        com.Parameters.AddWithValue("@item", cmbitem.Text)
        com.Parameters.AddWithValue("@sub", cmbsubitem.Text)
        dr = com.ExecuteReader
        While dr.Read
            st = dr.GetString(0)
            ' CheckGreaterMonth is called as an ordering test between two date strings. A date is
            ' kept only if it falls between the fixed starting date and Datto, so dates before
            ' Datfrom still count toward the opening balance.
            If CheckGreaterMonth("01/04/2023", st) = True And CheckGreaterMonth(st, Datto.Text) = True Then
                datelist.Add(dr.GetString(0))
            End If
        End While
        dr.Close()
        If cmbsubitem.Text = "" Then
            str = "select distinct(dat) from issuedmaterial where material=@item order by dat"
        Else
            str = "select distinct(dat) from issuedmaterial where material=@item and submaterial=@sub order by dat"
        End If
        com = New MySqlCommand(str, con)
        com.Parameters.AddWithValue("@item", cmbitem.Text)
        com.Parameters.AddWithValue("@sub", cmbsubitem.Text)
        dr = com.ExecuteReader
        While dr.Read
            flg = False
            st = dr.GetString(0)
            If CheckGreaterMonth("01/04/2023", st) = True And CheckGreaterMonth(st, Datto.Text) = True Then
                ' flg ends True only if no entry matched. With the list ["a","b"] and st="b", i=0
                ' sets flg True, then i=1 matches, sets flg False and exits, so "b" is not added
                ' twice.
                For i = 0 To datelist.Count - 1
                    If datelist.Item(i) = st Then
                        flg = False
                        Exit For
                    End If
                    flg = True
                Next

                ' With an empty list the loop body never runs and flg stays False, so the Count =
                ' 0 test is what adds the first date.
                If flg = True Or datelist.Count = 0 Then
                    datelist.Add(dr.GetString(0))
                End If
            End If
        End While
        dr.Close()

        'Creditmaterial dates
        If cmbsubitem.Text = "" Then
            str = "select distinct(dat) from creditmaterial where material=@item  order by dat"
        Else
            str = "select distinct(dat) from creditmaterial where material=@item  and submaterial=@sub order by dat"
        End If
        com = New MySqlCommand(str, con)
        com.Parameters.AddWithValue("@item", cmbitem.Text)
        com.Parameters.AddWithValue("@sub", cmbsubitem.Text)
        dr = com.ExecuteReader
        While dr.Read
            flg = False
            st = dr.GetString(0)
            If CheckGreaterMonth("01/04/2023", st) = True And CheckGreaterMonth(st, Datto.Text) = True Then
                For i = 0 To datelist.Count - 1
                    If datelist.Item(i) = st Then
                        flg = False
                        Exit For
                    End If
                    flg = True
                Next

                If flg = True Or datelist.Count = 0 Then
                    datelist.Add(dr.GetString(0))
                End If
            End If
        End While
        dr.Close()

        ' Bubble sort that swaps neighbours when CheckGreaterMonth(previous, current) is False.
        ' With 3 dates, the passes compare pairs (0,1),(1,2) and then (0,1), so the latest date
        ' moves to the end first.
        j = 0
        For i = 1 To datelist.Count - 1
            For j = 1 To datelist.Count - i
                If CheckGreaterMonth(datelist.Item(j - 1), datelist.Item(j)) = False Then
                    st = datelist.Item(j)
                    datelist.Item(j) = datelist.Item(j - 1)
                    datelist.Item(j - 1) = st
                End If
            Next
        Next

        dt = Nothing

        ' Each date is processed in a fixed order: issues first, then twisting receipts, then
        ' credit returns. That order sets the running balance shown on each row for the same date.
        For i = 0 To datelist.Count - 1
            Try
                If cmbsubitem.Text = "" Then
                    str = "select distinct(challan) from issuedmaterial where material=@item and dat=@dat order by challan"
                Else
                    str = "select distinct(challan) from issuedmaterial where material=@item and submaterial=@sub and dat=@dat order by challan"
                End If
                com = New MySqlCommand(str, con)
                com.Parameters.AddWithValue("@item", cmbitem.Text)
                com.Parameters.AddWithValue("@sub", cmbsubitem.Text)
                com.Parameters.AddWithValue("@dat", datelist.Item(i))
                dr1 = com.ExecuteReader
                ' Each distinct challan for the date is totalled separately and produces one
                ' ledger row.
                While dr1.Read
                    dt = Nothing
                    Try
                        ' The outer reader dr1 still holds con, and a MySQL connection allows only
                        ' one open reader, so the detail query runs on con1, which is opened and
                        ' closed for each challan.
                        con1.Open()

                        If cmbsubitem.Text = "" Then
                            st = "select * from issuedmaterial where material=@item and dat=@dat and challan=@ch"
                        Else
                            st = "select * from issuedmaterial where material=@item and submaterial=@sub and dat=@dat and challan=@ch"
                        End If
                        com1 = New MySqlCommand(st, con1)
                        com1.Parameters.AddWithValue("@item", cmbitem.Text)
                        com1.Parameters.AddWithValue("@sub", cmbsubitem.Text)
                        com1.Parameters.AddWithValue("@dat", datelist.Item(i))
                        com1.Parameters.AddWithValue("@ch", dr1.GetString(0))
                        dr = com1.ExecuteReader
                        While dr.Read
                            ' Column 7 is read as a string and converted implicitly to Decimal, so
                            ' dt becomes the challan's total issued quantity.
                            dt = dt + dr.GetString(7)
                        End While
                        st = dr.GetString(4)
                        ' The balance changes for every date since the fixed start, but rows are
                        ' shown only inside Datfrom to Datto. For example, an issue of 10 before
                        ' Datfrom makes the first visible row start from -10.
                        bal = bal - dt
                        If CheckGreaterMonth(Datfrom.Text, st) = True And CheckGreaterMonth(st, Datto.Text) = True Then
                            ListView1.Items.Add(dr.GetString(4))
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(dr.GetString(3))
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(dr.GetString(0))
                            ' Issue rows put 0 in receive column 3 and the challan total in issue
                            ' column 4. The totals pass below relies on this layout.
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(0)
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(dt)
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(Format(bal, "0.000"))
                            tot += dt
                            dt = Nothing
                        End If
                        dr.Close()
                        con1.Close()
                    Catch ex As Exception
                        ' Closing both the reader and con1 here keeps con1 closed, so the next
                        ' challan's con1.Open can succeed after a failure.
                        dr.Close()
                        con1.Close()
                    End Try

                End While
                dr1.Close()
            Catch ex As Exception
                dr1.Close()
            End Try



            ' Twisting receipts from dyngrec are grouped by chno and add their column 8 quantity
            ' to the balance.
            Try
                If cmbsubitem.Text = "" Then
                    str = "select distinct(chno) from dyngrec where item=@item and dat=@dat order by chno"
                Else
                    str = "select distinct(chno) from dyngrec where item=@item and loss=@sub and dat=@dat order by chno"
                End If
                com = New MySqlCommand(str, con)
                com.Parameters.AddWithValue("@item", cmbitem.Text)
                com.Parameters.AddWithValue("@sub", cmbsubitem.Text)
                com.Parameters.AddWithValue("@dat", datelist.Item(i))
                dr1 = com.ExecuteReader
                While dr1.Read
                    dt = Nothing
                    Try
                        con1.Open()

                        If cmbsubitem.Text = "" Then
                            st = "select *  from dyngrec where item=@item and dat=@dat and chno=@ch"
                        Else
                            st = "select * from dyngrec where item=@item and loss=@sub and dat=@dat and chno=@ch"
                        End If
                        com1 = New MySqlCommand(st, con1)
                        com1.Parameters.AddWithValue("@item", cmbitem.Text)
                        com1.Parameters.AddWithValue("@sub", cmbsubitem.Text)
                        com1.Parameters.AddWithValue("@dat", datelist.Item(i))
                        com1.Parameters.AddWithValue("@ch", dr1.GetString(0))
                        dr = com1.ExecuteReader
                        While dr.Read
                            dt = dt + dr.GetString(8)
                        End While
                        st = dr.GetString(2)
                        bal = bal + dt
                        If CheckGreaterMonth(Datfrom.Text, st) = True And CheckGreaterMonth(st, Datto.Text) = True Then
                            ListView1.Items.Add(dr.GetString(2))
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(dr.GetString(3))
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(dr.GetString(0))
                            ' Receipt rows are the mirror of issue rows: the quantity goes in
                            ' column 3 and 0 in column 4. The balance is added unformatted here,
                            ' unlike on issue rows.
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(dt)
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(0)
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(bal)
                            cn += dt
                            dt = Nothing
                        End If
                        dr.Close()
                        con1.Close()
                    Catch ex As Exception
                        dr.Close()
                        con1.Close()
                    End Try
                End While
                dr1.Close()
            Catch ex As Exception
                dr1.Close()
            End Try


            'Credit Material in this loop
            Try
                ' Credit returns are grouped by challan, sum column 5 and raise the balance just
                ' like receipts.
                If cmbsubitem.Text = "" Then
                    str = "select distinct(challan) from creditmaterial where material=@item  and dat=@dat order by challan "
                Else
                    str = "select distinct(challan) from creditmaterial where material=@item  and submaterial=@sub and dat=@dat order by challan "
                End If
                com = New MySqlCommand(str, con)
                com.Parameters.AddWithValue("@item", cmbitem.Text)
                com.Parameters.AddWithValue("@sub", cmbsubitem.Text)
                com.Parameters.AddWithValue("@dat", datelist.Item(i))
                dr1 = com.ExecuteReader
                While dr1.Read
                    dt = Nothing
                    Try
                        con1.Open()

                        If cmbsubitem.Text = "" Then
                            str = "select * from creditmaterial where material=@item  and dat=@dat and challan=@ch order by challan "
                        Else
                            str = "select * from creditmaterial where material=@item  and submaterial=@sub and dat=@dat and challan=@ch order by challan "
                        End If
                        com1 = New MySqlCommand(str, con1)
                        com1.Parameters.AddWithValue("@item", cmbitem.Text)
                        com1.Parameters.AddWithValue("@sub", cmbsubitem.Text)
                        com1.Parameters.AddWithValue("@dat", datelist.Item(i))
                        com1.Parameters.AddWithValue("@ch", dr1.GetString(0))
                        dr = com1.ExecuteReader
                        While dr.Read
                            dt = dt + dr.GetString(5)
                        End While
                        st = dr.GetString(2)
                        bal = bal + dt


                        If CheckGreaterMonth(Datfrom.Text, st) = True And CheckGreaterMonth(st, Datto.Text) = True Then
                            ListView1.Items.Add(dr.GetString(2))
                            ' The suffix marks credit rows so they can be told apart from dyngrec
                            ' receipts in the same columns.
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(dr.GetString(1) & "   Return")
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(dr.GetString(0))
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(dt)
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(0)
                            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(bal)
                            cn = cn + dt
                            dt = Nothing
                        End If
                        dr.Close()
                        con1.Close()
                    Catch ex As Exception
                        dr.Close()
                        con1.Close()
                    End Try

                End While
                dr1.Close()
            Catch ex As Exception
                dr1.Close()
            End Try
        Next

        ' Totals are rebuilt from the list itself, so cn's running value from the loop is
        ' discarded. tot1 becomes the sum of column 3 (receipts) and cn the sum of column 4
        ' (issues) over every row in ListView1.
        i = 0
        tot1 = Nothing
        cn = Nothing
        For i = 0 To ListView1.Items.Count - 1
            Try
                ' Rows whose column text cannot be converted to a number, or that lack that
                ' sub-item, are skipped by the empty Catch instead of stopping the sum.
                tot1 = tot1 + ListView1.Items(i).SubItems(3).Text
            Catch ex As Exception

            End Try
            Try
                cn = cn + ListView1.Items(i).SubItems(4).Text
            Catch ex As Exception

            End Try
        Next

        ' The closing row is dated Datto and carries the receipt total, the issue total and the
        ' last running balance, which includes activity before Datfrom.
        ListView1.Items.Add(Datto.Text)
        ListView1.Items(ListView1.Items.Count - 1).SubItems.Add("Total")
        ListView1.Items(ListView1.Items.Count - 1).SubItems.Add("")
        ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(tot1)
        ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(cn)
        ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(Format(bal, "0.000"))
        ListView1.Items(ListView1.Items.Count - 1).BackColor = Color.LightGreen
    End Function

    ''' <summary>
    ''' Clears ListView1 and lists issued rows and then twisting-receive rows, each under a heading
    ''' row, followed by three summary rows: total issued, total received and their difference. The
    ''' local i tracks the index of the row being filled, so it must advance by one for every
    ''' Items.Add.
    ''' </summary>
    Public Function twissting_receive()
        Dim com As New MySqlCommand
        Dim com1 As New MySqlCommand
        Dim dr As MySqlDataReader
        Dim dr1 As MySqlDataReader
        Dim str As String
        Dim i As Integer = 0
        Dim dt1 As Decimal = Nothing
        Dim st As String = ""
        Dim dt As Decimal = Nothing
        ' Clearing first makes i = 0 match the index of the first added row, so ListView1.Items(i)
        ' always addresses the newest row.
        ListView1.Items.Clear()
        ListView1.Items.Add("Weaver Issued Materials")
        ListView1.Items(i).BackColor = Color.LightSteelBlue
        i += 1
        ' This query always filters on the sub-item and has no ORDER BY, so dates appear in
        ' whatever order the database returns them.
        str = "select distinct(dat) from issuedmaterial where material=@item and submaterial=@sub"
        com = New MySqlCommand(str, con)
        com.Parameters.AddWithValue("@item", cmbitem.Text)
        com.Parameters.AddWithValue("@sub", cmbsubitem.Text)
        dr = com.ExecuteReader
        While dr.Read
            st = dr.GetString(0)
            ' Uses an earlier fixed starting date than twis_date, with Datto as the upper bound.
            ' Datfrom is not used in this method.
            If CheckGreaterMonth("01/04/2011", st) = True And CheckGreaterMonth(st, Datto.Text) = True Then
                Try
                    con1.Open()
                    str = "select * from issuedmaterial where material=@item and submaterial=@sub and dat=@dat"
                    com1 = New MySqlCommand(str, con1)
                    com1.Parameters.AddWithValue("@item", cmbitem.Text)
                    com1.Parameters.AddWithValue("@sub", cmbsubitem.Text)
                    com1.Parameters.AddWithValue("@dat", dr.GetString(0))
                    dr1 = com1.ExecuteReader
                    While dr1.Read
                        ' dt1 is a running total over all issued rows, so each row shows the
                        ' cumulative issue up to that row. For example, quantities 5 and 3 show 5
                        ' and then 8.
                        dt1 = dt1 + dr1.GetString(7)
                        ListView1.Items.Add(dr1.GetString(4))
                        ListView1.Items(i).SubItems.Add(dr1.GetString(3))
                        ListView1.Items(i).SubItems.Add(dr1.GetString(0))
                        ListView1.Items(i).SubItems.Add("-")
                        ListView1.Items(i).SubItems.Add(dr1.GetString(7))
                        ListView1.Items(i).SubItems.Add(dt1)
                        ' i is advanced only after a row is fully filled. A failure partway
                        ' through a row leaves i pointing at that partly filled row.
                        i = i + 1
                    End While
                    dr1.Close()
                    con1.Close()
                Catch ex As Exception
                    dr1.Close()
                    con1.Close()
                End Try
            End If
        End While
        dr.Close()

        ' The heading row takes index i, and i is then advanced so the receipt rows follow it.
        ListView1.Items.Add("Twisting Receive Material")
        ListView1.Items(i).BackColor = Color.LightSteelBlue
        i += 1
        str = "select distinct(dat) from dyngrec where item=@item and loss=@sub"
        com = New MySqlCommand(str, con)
        com.Parameters.AddWithValue("@item", cmbitem.Text)
        com.Parameters.AddWithValue("@sub", cmbsubitem.Text)
        dr = com.ExecuteReader
        While dr.Read
            st = dr.GetString(0)
            If CheckGreaterMonth("01/04/2011", st) = True And CheckGreaterMonth(st, Datto.Text) = True Then
                Try
                    con1.Open()
                    str = "select * from dyngrec where item=@item and loss=@sub and dat=@dat"
                    com1 = New MySqlCommand(str, con1)
                    com1.Parameters.AddWithValue("@item", cmbitem.Text)
                    com1.Parameters.AddWithValue("@sub", cmbsubitem.Text)
                    com1.Parameters.AddWithValue("@dat", dr.GetString(0))
                    dr1 = com1.ExecuteReader
                    While dr1.Read
                        ' dt accumulates column 8 of dyngrec in the same cumulative way as dt1
                        ' does for issues.
                        dt = dt + dr1.GetString(8)
                        ListView1.Items.Add(dr1.GetString(2))
                        ListView1.Items(i).SubItems.Add(dr1.GetString(3))
                        ListView1.Items(i).SubItems.Add(dr1.GetString(0))
                        ListView1.Items(i).SubItems.Add(dr1.GetString(8))
                        ListView1.Items(i).SubItems.Add("-")
                        ListView1.Items(i).SubItems.Add(dt)
                        i = i + 1
                    End While
                    dr1.Close()
                    con1.Close()
                Catch ex As Exception
                    dr1.Close()
                    con1.Close()
                End Try
            End If
        End While
        dr.Close()

        ' The summary rows put their value in the first sub-item column rather than under the
        ' quantity columns used by the detail rows.
        ListView1.Items.Add("Total Issued Material")
        ListView1.Items(i).BackColor = Color.LightGreen
        ListView1.Items(i).SubItems.Add(dt1)
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        i = i + 1
        ListView1.Items.Add("Total Dyeing Receive")
        ListView1.Items(i).BackColor = Color.LightSteelBlue
        ListView1.Items(i).SubItems.Add(dt)
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        i = i + 1
        ListView1.Items.Add("Balance")
        ListView1.Items(i).BackColor = Color.LightGreen
        ' The balance is received minus issued, shown to two decimals. For example, received 6 and
        ' issued 8 shows -2.00.
        ListView1.Items(i).SubItems.Add(Format((dt - dt1), "0.00"))
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
    End Function

End Class
