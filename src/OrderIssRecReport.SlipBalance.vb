' Builds a per-slip balance report in ListView3 for the slip number in ComboBox1. The slip's issue
' dates are read from issueorder and sorted. Each issue row on each date (optionally limited to
' the Datfrom–Datto range) is compared with its received quantity, and rows with a nonzero balance
' become list items, enriched from sheetdetails and isumasterrate. The outer reader stays open on
' con while the per-row lookups run on con2 and con1, which are opened and closed around each
' lookup. A final "Total." row sums the balance and area columns.
Imports MySql.Data.MySqlClient
Partial Public Class OrderIssRecReport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Function bal_by_Slip()
        ' Clearing first matters because i starts at 0 and is used as ListView3.Items(i), so it
        ' must equal the index of the item just added.
        ListView3.Items.Clear()

        Dim cmd As New MySqlCommand, ssql, ssql1 As String, cmd1 As New MySqlCommand

        Dim dr, dr1, dr4 As MySqlDataReader, hni As Boolean = False

        Dim i, j As Integer, k, o As String, TrNRng As String

        Dim m, n, p, cv As String

        Dim soh As Integer = 0

        Dim trn, dsp, qntt As Decimal
        Dim rqnt As String, rodr, rissu As Decimal

        Dim qty As Integer = 0
        Dim bqty As Integer = 0
        Dim itemCount As Integer = 0

        Dim sbalqty As Integer = 0

        Dim DateColl As List(Of String) = New List(Of String)

        ssql = "select distinct(dat) from issueorder where Slipno=@slipno"

        cmd = New MySqlCommand(ssql, con)
        cmd.Parameters.AddWithValue("@slipno", ComboBox1.Text)
        dr = cmd.ExecuteReader()

        While dr.Read()
            DateColl.Add(dr.GetString(0))
        End While
        dr.Close()

        ' Bubble sort over the date strings. A pair is swapped whenever CheckGreaterMonth(earlier,
        ' later) returns False, so afterwards adjacent dates follow that function's ordering rule.
        ' With fewer than two dates the loops do not run.
        For ik As Integer = 1 To DateColl.Count - 1
            For jk As Integer = 1 To DateColl.Count - ik
                If CheckGreaterMonth(DateColl.Item(jk - 1), DateColl.Item(jk)) = True Then
                Else
                    'SWAP
                    Dim U As String = DateColl.Item(jk)
                    DateColl.Item(jk) = DateColl.Item(jk - 1)
                    DateColl.Item(jk - 1) = U
                End If
            Next
        Next

        i = 0
        j = 0
        k = ""
        ' j is reused here as the date index, while i keeps counting list items across all dates.
        For j = 0 To DateColl.Count - 1
            ssql = "select * from issueorder where Slipno=@slipno and dat=@dat"

            cmd = New MySqlCommand(ssql, con)
            cmd.Parameters.AddWithValue("@slipno", ComboBox1.Text)
            cmd.Parameters.AddWithValue("@dat", DateColl.Item(j))
            dr = cmd.ExecuteReader()

            While dr.Read()
                ' When CheckBox1 is ticked, only rows whose column 9 date passes both
                ' CheckGreaterMonth checks against Datfrom and Datto are kept. Others jump to nxtp
                ' before any item is added, so i stays in step with the list.
                If CheckBox1.Checked = False Then
                Else
                    If CheckGreaterMonth(Datfrom.Text, dr.GetValue(9)) = True And CheckGreaterMonth(dr.GetValue(9), Datto.Text) = True Then
                    Else
                        GoTo nxtp
                    End If
                End If

                cv = ""

                soh = 0
                ' The received and issued lookups run on con2 while dr is still open on con,
                ' because Connector/NET allows only one open reader per connection. If a lookup
                ' fails, con2 and dr are closed and the error is passed on.
                Try
                    'Code for checking issues slip

                    con2.Open()
                    ' soh sums the received quantities matching this row's id, tno, date, osno and
                    ' slip. Because soh is an Integer, each Double sum is rounded back to Integer
                    ' on assignment.
                    ssql = "select quantity from recieved where id=@id and tno=@tno and ddat=@ddat and osno=@osno and slipno=@slipno"
                    cmd1 = New MySqlCommand(ssql, con2)
                    cmd1.Parameters.AddWithValue("@id", dr.GetString(0))
                    cmd1.Parameters.AddWithValue("@tno", dr.GetString(4))
                    cmd1.Parameters.AddWithValue("@ddat", dr.GetString(9))
                    cmd1.Parameters.AddWithValue("@osno", dr.GetString(1))
                    cmd1.Parameters.AddWithValue("@slipno", ComboBox1.Text)
                    dr1 = cmd1.ExecuteReader()
                    While dr1.Read()
                        soh += CDbl(dr1.GetString(0))
                    End While
                    dr1.Close()
                    con2.Close()
                    con2.Open()
                    bqty = 0
                    ' bqty sums every issueorder quantity for the same slip, osno, tno and date,
                    ' not only this row's quantity.
                    ssql = "select quantity from issueorder where Slipno=@slipno and  osno=@osno and tno=@tno and dat=@dat"
                    cmd1 = New MySqlCommand(ssql, con2)
                    cmd1.Parameters.AddWithValue("@slipno", ComboBox1.Text)
                    cmd1.Parameters.AddWithValue("@osno", dr.GetString(1))
                    cmd1.Parameters.AddWithValue("@tno", dr.GetString(4))
                    cmd1.Parameters.AddWithValue("@dat", DateColl.Item(j))
                    dr1 = cmd1.ExecuteReader()
                    While dr1.Read()
                        bqty += CDbl(dr1.GetString(0))
                    End While
                    dr1.Close()
                    con2.Close()
                Catch ex As Exception
                    con2.Close()
                    dr.Close()
                    Throw
                End Try

                ' Example: 10 issued and 4 received gives 6. A negative result is still listed;
                ' only exactly 0 is skipped.
                sbalqty = bqty - soh

                If sbalqty = 0 Then GoTo nxtp

                ' Column 0 holds the issue date, and from here on ListView3.Items(i) is this new
                ' item.
                ListView3.Items.Add(DateColl.Item(j))

                cv = dr.GetString(7)
                p = ""
                m = ""
                n = ""

                con1.Open()
                ' sheetdetails supplies list columns 1–3 (its fields 14, 2 and 4) and the quality
                ' and design values used later in the rate lookup.
                ssql1 = "select * from sheetdetails where osno=@osno and tno=@tno"
                cmd1 = New MySqlCommand(ssql1, con1)
                cmd1.Parameters.AddWithValue("@osno", dr.GetString(1))
                cmd1.Parameters.AddWithValue("@tno", dr.GetString(4))
                dr4 = cmd1.ExecuteReader()
                While dr4.Read()
                    hni = True
                End While
                ' If any lookup in this block throws, the Catch pads the row with "-" cells up to
                ' the area column. Those cells then fail the numeric conversions in the totals.
                Try
                    ListView3.Items(i).SubItems.Add(dr4.GetString(14))
                    ListView3.Items(i).SubItems.Add(dr4.GetString(2))
                    ListView3.Items(i).SubItems.Add(dr4.GetString(4))

                    p = dr4.GetString(14)
                    m = dr4.GetString(2)
                    ' n takes the issue row's column 5, which is later passed as the slipno of the
                    ' isumasterrate lookup.
                    n = dr.GetString(5)

                    dr4.Close()
                    ssql1 = "select distinct(paymode) from issueorder where Slipno=@slipno and  osno=@osno and tno=@tno and dat=@dat"
                    cmd1 = New MySqlCommand(ssql1, con1)
                    cmd1.Parameters.AddWithValue("@slipno", ComboBox1.Text)
                    cmd1.Parameters.AddWithValue("@osno", dr.GetString(1))
                    cmd1.Parameters.AddWithValue("@tno", dr.GetString(4))
                    cmd1.Parameters.AddWithValue("@dat", DateColl.Item(j))
                    dr4 = cmd1.ExecuteReader()
                    While dr4.Read()

                    End While
                    ' Subitem 4 is the paymode value and subitem 5 is the balance quantity. The
                    ' total row reads the balance back from subitem 5.
                    ListView3.Items(i).SubItems.Add(dr4.GetString(0))
                    ListView3.Items(i).SubItems.Add(sbalqty)

                    o = dr.GetString(6)
                    rqnt = dr4.GetString(0)

                    ' The unit letter in column 6 picks the calculateArea unit: M Meter, F Feet, I
                    ' Inch, P Piece, and anything else Yard. cAREA is rounded to two decimals
                    ' before the multiplication, e.g. 1.236 becomes "1.24", and 1.24 × 6 = 7.44
                    ' goes in subitem 6.
                    If dr.GetString(6) = "M" Then
                        Call calculateArea(dr4.GetString(0), "Meter")
                        ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * sbalqty)

                    ElseIf dr.GetString(6) = "F" Then
                        Call calculateArea(dr4.GetString(0), "Feet")
                        ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * sbalqty)

                    ElseIf dr.GetString(6) = "I" Then
                        Call calculateArea(dr4.GetString(0), "Inch")
                        ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * sbalqty)

                    ElseIf dr.GetString(6) = "P" Then
                        Call calculateArea(dr4.GetString(0), "Piece")
                        ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * sbalqty)
                    Else
                        Call calculateArea(dr4.GetString(0), "Yard")
                        ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * sbalqty)

                    End If
                    dr4.Close()
                    con1.Close()
                Catch ex As Exception
                    Do While ListView3.Items(i).SubItems.Count < 7
                        ListView3.Items(i).SubItems.Add("-")
                    Loop
                    dr4.Close()
                    con1.Close()
                End Try

                con1.Open()

                If CStr(o) = "P" Then
                    ssql1 = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
                Else
                    ssql1 = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
                End If

                ' p, m and n are still empty strings when the sheetdetails block failed before
                ' setting them, so the rate lookup then runs with empty quality, design and slip
                ' values.
                cmd1 = New MySqlCommand(ssql1, con1)
                cmd1.Parameters.AddWithValue("@osno", dr.GetString(1))
                cmd1.Parameters.AddWithValue("@qlty", If(p, ""))
                cmd1.Parameters.AddWithValue("@design", If(m, ""))
                cmd1.Parameters.AddWithValue("@slipno", If(n, ""))
                dr4 = cmd1.ExecuteReader()
                While dr4.Read()
                    hni = True
                End While

                Try
                    ' Subitems 7 and 8 come from isumasterrate columns 3 and 5. When that read
                    ' fails, "0" is used for each, which keeps the later columns aligned.
                    ListView3.Items(i).SubItems.Add(dr4.GetString(3))
                    ListView3.Items(i).SubItems.Add(dr4.GetString(5))
                    dr4.Close()

                Catch ex As Exception
                    ListView3.Items(i).SubItems.Add("0")
                    ListView3.Items(i).SubItems.Add("0")
                    dr4.Close()

                End Try
                ' Subitems 9–13 hold osno, column 5, the column 9 date, the id and column 8 from
                ' the issue row.
                ListView3.Items(i).SubItems.Add(dr.GetString(1))
                ListView3.Items(i).SubItems.Add(dr.GetString(5))

                ListView3.Items(i).SubItems.Add(dr.GetString(9))
                ListView3.Items(i).SubItems.Add(dr.GetString(0))
                ListView3.Items(i).SubItems.Add(dr.GetString(8))

                con1.Close()

                ' itemCount counts only listed rows, so filtered and zero-balance rows are
                ' excluded from the "Items" figure.
                itemCount += 1

                Try
                    ' trn accumulates the area in subitem 6 and qty accumulates the balance in
                    ' subitem 5. The empty Catch blocks leave a total unchanged when its cell is
                    ' not numeric.
                    trn = Convert.ToDouble(trn) + ListView3.Items(i).SubItems(6).Text
                Catch ex As Exception
                End Try
                Try
                    qty = qty + ListView3.Items(i).SubItems(5).Text
                Catch ex As Exception
                End Try
                i += 1
' Skipped rows land here without touching i or itemCount.
nxtp:
            End While
            dr.Close()

        Next

        ' After the loop, i equals the number of data rows, so the total row is added at index i.
        ' qty and trn sit in subitems 5 and 6, under the balance and area columns, and the other
        ' cells are "-".
        ListView3.Items.Add("Total.")
        ListView3.Items(i).BackColor = Color.LightSkyBlue
        ListView3.Items(i).SubItems.Add(itemCount & "  Items")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add(qty)
        ListView3.Items(i).SubItems.Add(trn)
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        ListView3.Items(i).SubItems.Add("-")
        i += 1

    End Function
End Class
