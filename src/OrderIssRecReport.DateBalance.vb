' Builds a date-wise balance report in ListView3, with one row for each issueorder record whose
' issued quantity minus received quantity is not zero, followed by a totals row. Distinct issue
' dates are read over con and put in order with CheckGreaterMonth. Each date's records are then
' read while the outer reader dr stays open on con, so every nested lookup (received and issued
' sums, sheet details, pay mode, rate) runs on con2 or con1. Those two connections are opened and
' closed around each lookup with no check of their state first. Rows are filled by index i, which
' must always equal the number of data rows added so far.
Imports MySql.Data.MySqlClient

Partial Public Class OrderIssRecReport
    Inherits System.Windows.Forms.Form

    Function bal_by_date()

        ListView3.Items.Clear()

        Dim ad As Boolean = False

        Dim cmd As New MySqlCommand
        Dim cmd1 As New MySqlCommand
        Dim dr, dr1 As MySqlDataReader
        ' aa counts the data rows shown, tsc totals the balance column and tq totals the area
        ' column, all for the final totals row.
        Dim aa As Integer = 0
        Dim tq As Decimal = 0.0
        Dim ta As Decimal = 0.0
        Dim ta2 As Decimal = 0.0
        Dim tq2 As Decimal = 0.0
        Dim ta3 As Decimal = 0.0
        Dim tsc As Integer = 0
        Dim qlty As String = ""
        Dim dat, sdat As String
        Dim lst As New List(Of String)
        Dim i, J As Integer
        Dim tqq As Integer = 0
        Dim ttq As Integer = 0
        Dim iqt As Integer = 0
        Dim io As String
        Dim sqldr As String
        Dim Sqlc As String

        ' Each distinct dat becomes one pass of the main loop below, so the report rows come out
        ' grouped by issue date.
        Dim sql As String = "select distinct(dat) from issueorder "
        cmd = New MySqlCommand(sql, con)
        dr = cmd.ExecuteReader
        While dr.Read
            lst.Add(dr.GetString(0))
        End While
        dr.Close()
        ' Bubble sort: a neighbouring pair is swapped whenever CheckGreaterMonth(lst(J - 1),
        ' lst(J)) is False, so the final order is whatever that test accepts between neighbours.
        ' With zero or one date neither loop runs.
        For i = 1 To lst.Count - 1

            For J = 1 To lst.Count - i

                If CheckGreaterMonth(lst(J - 1), lst(J)) = True Then
                Else
                    sdat = lst(J)
                    lst(J) = lst(J - 1)
                    lst(J - 1) = sdat
                End If
            Next
        Next
        ' From here i is the ListView3 index of the next data row, and it is advanced only once a
        ' row is complete.
        i = 0
        J = 0
        For J = 0 To lst.Count - 1

            sql = "select * from issueorder where  dat=@dat"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@dat", lst(J))
            dr = cmd.ExecuteReader
            While dr.Read
                ' When CheckBox1 is unchecked the Datfrom..Datto filter tests column 2, otherwise
                ' column 9. A record outside the range jumps to dd, the End While, which moves on
                ' to the next record without adding a row.
                If CheckBox1.Checked = False Then
                    If CheckGreaterMonth(Datfrom.Text, dr.GetValue(2)) = True And CheckGreaterMonth(dr.GetValue(2), Datto.Text) = True Then
                    Else
                        GoTo dd
                    End If
                Else
                    If CheckGreaterMonth(Datfrom.Text, dr.GetValue(9)) = True And CheckGreaterMonth(dr.GetValue(9), Datto.Text) = True Then
                    Else
                        GoTo dd
                    End If
                End If
                sdat = ""
                ' The order number is copied into cmbodrno, and the later lookups read it back
                ' from there as @osno.
                cmbodrno.Text = dr.GetString(1)
                'Recieved Quantity
                tqq = 0
                ' If the received lookup fails, con2 and dr are closed and the error is passed on.
                Try
                    con2.Open()

                    ' Sums every received quantity for the same id, tno, delivery date (column 9),
                    ' order and slip. Each text value is converted implicitly to a number as it is
                    ' added.
                    Sqlc = "select quantity from recieved where id=@id and tno=@tno and ddat=@ddat and osno=@osno and slipno=@slipno"
                    cmd1 = New MySqlCommand(Sqlc, con2)
                    cmd1.Parameters.AddWithValue("@id", dr.GetString(0))
                    cmd1.Parameters.AddWithValue("@tno", dr.GetString(4))
                    cmd1.Parameters.AddWithValue("@ddat", dr.GetString(9))
                    cmd1.Parameters.AddWithValue("@osno", cmbodrno.Text)
                    cmd1.Parameters.AddWithValue("@slipno", dr.GetString(5))
                    dr1 = cmd1.ExecuteReader

                    While dr1.Read
                        tqq = tqq + dr1.GetString(0)
                    End While
                    dr1.Close()
                    con2.Close()

                    con2.Open()

                    ttq = 0
                    ' The issued total for the same keys is summed again from issueorder, so every
                    ' issue row sharing those keys counts towards it.
                    sqldr = "select quantity from issueorder where id=@id and slipno=@slipno and  osno=@osno and tno=@tno and dat=@dat"
                    cmd1 = New MySqlCommand(sqldr, con2)
                    cmd1.Parameters.AddWithValue("@id", dr.GetString(0))
                    cmd1.Parameters.AddWithValue("@slipno", dr.GetString(5))
                    cmd1.Parameters.AddWithValue("@osno", cmbodrno.Text)
                    cmd1.Parameters.AddWithValue("@tno", dr.GetString(4))
                    cmd1.Parameters.AddWithValue("@dat", lst(J))
                    dr1 = cmd1.ExecuteReader
                    While dr1.Read

                        ttq = ttq + dr1.GetString(0)

                    End While

                    dr1.Close()
                    con2.Close()
                Catch ex As Exception
                    con2.Close()
                    dr.Close()
                    Throw
                End Try
                ' The balance is issued minus received. For example, 10 issued and 4 received
                ' gives 6. 10 issued and 10 received gives 0, and that record is skipped before
                ' any row is added, leaving i unchanged.
                iqt = ttq - tqq


                If iqt = 0 Then
                    GoTo dd
                End If
                ListView3.Items.Add(dr.GetString(2))
                sdat = dr.GetString(7)

                con1.Open()

                ' The sheet details for this order and tno supply quality, design and the column 4
                ' value. The While loop reads through every matching row before any values are
                ' taken.
                sql = "select * from sheetdetails where osno=@osno and tno=@tno"

                cmd1 = New MySqlCommand(sql, con1)
                cmd1.Parameters.AddWithValue("@osno", dr.GetString(1))
                cmd1.Parameters.AddWithValue("@tno", dr.GetString(4))
                dr1 = cmd1.ExecuteReader
                While dr1.Read
                    ad = True

                End While

                ' These are declared without an initializer inside the loop, so VB would keep the
                ' previous row's values; the rate lookup's keys are cleared for each row.
                Dim qqty, dqty, slipno, mode, qty As String
                qqty = ""
                dqty = ""
                slipno = ""

                ' A failure anywhere in this block pads the row with "-" cells up to the area column
                ' and closes dr1 and con1.
                Try

                    ' Columns 1 to 3 are added here, and qqty and dqty keep quality and design as
                    ' keys for the rate lookup below.
                    ListView3.Items(i).SubItems.Add(dr1.GetString(14))
                    ListView3.Items(i).SubItems.Add(dr1.GetString(2))
                    ListView3.Items(i).SubItems.Add(dr1.GetString(4))


                    qqty = dr1.GetString(14)
                    dqty = dr1.GetString(2)
                    slipno = dr.GetString(5)
                    dr1.Close()


                    ' The pay mode is fetched as a separate query on con1 after dr1 is closed,
                    ' since one MySQL connection carries only one open reader at a time.
                    sql = "select paymode from issueorder where id=@id and osno=@osno and tno=@tno and slipno=@slipno and dat=@dat"
                    cmd1 = New MySqlCommand(sql, con1)
                    cmd1.Parameters.AddWithValue("@id", dr.GetString(0))
                    cmd1.Parameters.AddWithValue("@osno", cmbodrno.Text)
                    cmd1.Parameters.AddWithValue("@tno", dr.GetString(4))
                    cmd1.Parameters.AddWithValue("@slipno", dr.GetString(5))
                    cmd1.Parameters.AddWithValue("@dat", lst(J))
                    dr1 = cmd1.ExecuteReader
                    While dr1.Read
                    End While
                    ' Column 4 is the pay mode and column 5 is the balance iqt. The same pay mode
                    ' text is the input passed to calculateArea.
                    ListView3.Items(i).SubItems.Add(dr1.GetString(0))
                    ListView3.Items(i).SubItems.Add(iqt)

                    mode = dr.GetString(6)
                    qty = dr1.GetString(0)
                    If dr.GetString(6) = "M" Then
                        calculateArea(dr1.GetString(0), "Meter")
                        ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * iqt)
                    ElseIf dr.GetString(6) = "F" Then
                        calculateArea(dr1.GetString(0), "Feet")

                        ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * iqt)
                    Else
                        If dr.GetString(6) = "P" Then
                            calculateArea(dr1.GetString(0), "Piece")

                            ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * iqt)
                        Else
                            If dr.GetString(6) = "I" Then
                                calculateArea(dr1.GetString(0), "Inch")

                                ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * iqt)
                            Else
                                calculateArea(dr1.GetString(0), "Yard")
                                ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * iqt)
                            End If
                        End If
                    End If
                    dr1.Close()
                    con1.Close()

                Catch ex As Exception
                    ' SubItems counts column 0, so padding to 7 makes columns 5 and 6 exist for
                    ' the totals below. It also places the rate and amount that follow in columns
                    ' 7 and 8.
                    Do While ListView3.Items(i).SubItems.Count < 7
                        ListView3.Items(i).SubItems.Add("-")
                    Loop
                    dr1.Close()
                    con1.Close()
                End Try
                ' The success path and the failure path above both close con1, so it can be opened
                ' again here for the rate lookup.
                con1.Open()


                ' Both branches run the same isumasterrate lookup keyed by order, quality, design
                ' and slip. Columns 7 and 8 take its columns 3 and 5, or "0" and "0" when reading
                ' them fails.
                If mode = "P" Then
                    sql = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
                    cmd1 = New MySqlCommand(sql, con1)
                    cmd1.Parameters.AddWithValue("@osno", dr.GetString(1))
                    cmd1.Parameters.AddWithValue("@qlty", qqty)
                    cmd1.Parameters.AddWithValue("@design", dqty)
                    cmd1.Parameters.AddWithValue("@slipno", slipno)
                    dr1 = cmd1.ExecuteReader
                    While dr1.Read
                        ad = True
                    End While
                    Try

                        ListView3.Items(i).SubItems.Add(dr1.GetString(3))
                        ListView3.Items(i).SubItems.Add(dr1.GetString(5))
                        dr1.Close()

                    Catch ex As Exception

                        ListView3.Items(i).SubItems.Add("0") 'rate
                        ListView3.Items(i).SubItems.Add("0") 'amount
                        dr1.Close()
                    End Try

                Else
                    sql = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
                    cmd1 = New MySqlCommand(sql, con1)
                    cmd1.Parameters.AddWithValue("@osno", dr.GetString(1))
                    cmd1.Parameters.AddWithValue("@qlty", qqty)
                    cmd1.Parameters.AddWithValue("@design", dqty)
                    cmd1.Parameters.AddWithValue("@slipno", slipno)

                    dr1 = cmd1.ExecuteReader
                    While dr1.Read
                        ad = True
                    End While
                    Try

                        ListView3.Items(i).SubItems.Add(dr1.GetString(3))
                        ListView3.Items(i).SubItems.Add(dr1.GetString(5))

                        dr1.Close()

                    Catch ex As Exception
                        ListView3.Items(i).SubItems.Add("0") 'rate
                        ListView3.Items(i).SubItems.Add("0") 'amount
                        dr1.Close()
                    End Try
                End If

                ' Columns 9 to 13 hold the order number, slip number, the record's column 9, its
                ' id and its column 8.
                ListView3.Items(i).SubItems.Add(dr.GetString(1))
                ListView3.Items(i).SubItems.Add(dr.GetString(5))
                ListView3.Items(i).SubItems.Add(dr.GetString(9))
                ListView3.Items(i).SubItems.Add(dr.GetString(0))
                ListView3.Items(i).SubItems.Add(dr.GetString(8))
                con1.Close()

                aa = aa + 1
                Try
                    ' The column 6 area is added to tq. A "-" placeholder or other non-numeric
                    ' text throws and is left out of the total.
                    tq = Convert.ToDouble(tq) + ListView3.Items(i).SubItems(6).Text

                Catch ex As Exception

                End Try

                Try
                    ' The column 5 balance is added to tsc in the same way, and a "-" placeholder
                    ' is skipped.
                    tsc = tsc + ListView3.Items(i).SubItems(5).Text
                Catch ex As Exception

                End Try

                ' i moves on only here, so it stays equal to aa and to the number of data rows in
                ' ListView3.
                i = i + 1
dd:         End While
            dr.Close()

        Next

        ' The totals row goes at index i, the data-row count. It holds the item count in column 1
        ' and the balance and area totals in columns 5 and 6, lining up with the data columns; the
        ' remaining cells stay blank.
        ListView3.Items.Add("Total.")
        ListView3.Items(i).BackColor = Drawing.Color.LightSkyBlue
        ListView3.Items(i).SubItems.Add(aa & "  Items")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add(tsc)
        ListView3.Items(i).SubItems.Add(tq)

        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
    End Function

End Class
