' Builds a purchase-material ledger in ListView1 for the supplier in cmbnam and/or the bill number
' in cmbbilno, over the Datfrom to Datto range. It first writes an opening-balance row from
' netbal, then merges the in-range purchase and payment dates into one list and sorts it. For each
' date it appends one row per bill (quantity times rate plus VAT, each rounded) and then one row
' per payment reference. A single running total, tot, carries across all rows: bills add to it and
' payments subtract from it. Outer queries read on con, while nested queries use con2, con3 and
' con4, each opened and closed around its own reader.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components
Partial Public Class Payment_summery0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects con to be open already and con2, con3 and con4 to be closed, because it opens and
    ''' closes those three itself around each nested reader.
    ''' </summary>
    Public Sub load_purmat()

        ' Clearing first keeps count1 equal to the index of the row just added, since every row is
        ' appended and count1 rises by one after each.
        ListView1.Items.Clear()

        Dim da1, da2, da4 As MySqlCommand
        Dim dd As MySqlDataReader
        Dim da5 As MySqlCommand
        Dim dd1 As MySqlDataReader
        Dim opndat As String

        Dim list As New List(Of String)

        Dim sql As String
        Dim sql2, sql3, sql4 As String
        Dim orderno As String
        Dim wop As Integer

        Dim ch As Boolean
        Dim opamt As String = ""
        Dim opnobaamt As Decimal = 0.0
        Dim ch1 As Boolean
        Dim opbal As String = False

        Dim count1 As Integer = 0
        ' Running balance starts at the opening amount, grows by each bill total and falls by each
        ' payment. For example, 1000 opening plus a bill of 500 with 25 VAT gives 1525, and a
        ' later 300 payment gives 1225.
        Dim tot As Decimal = 0.0

        Dim i As Integer
        i = 0
        Dim dd2, dd3, dd4 As MySqlDataReader

        ' netbal rows for this name supply the opening balance, with column 1 read as the date and
        ' column 2 as the amount.
        sql = "select * from netbal where id= @name and remark2='Purchase Material'"
        da1 = New MySqlCommand(sql, con)
        da1.Parameters.AddWithValue("@name", cmbnam.Text)
        dd2 = da1.ExecuteReader
        Try
            Do While dd2.Read
                ' Only rows dated inside the range count, and when several do, the last one read
                ' wins because each overwrites opamt and opnobaamt.
                If CheckGreaterMonth(Datfrom.Text, dd2.GetValue(1)) = True And CheckGreaterMonth(dd2.GetValue(1), Datto.Text) = True Then

                    opamt = dd2.GetString(1)
                    opnobaamt = CDec(dd2.GetValue(2))
                    opbal = True
                End If
            Loop
            dd2.Close()
        Catch ex As Exception
            ' Closing before rethrowing frees con, which can hold only one open reader at a time.
            dd2.Close()
            Throw
        End Try

        ' With no in-range netbal row, the opening row takes the From date and an amount of zero.
        If opbal Then
            opamt = opamt
        Else
            opamt = Datfrom.Text
        End If

        ' The opening row repeats its amount in the amount, total and balance columns and leaves
        ' payment and VAT at 0.00.
        ListView1.Items.Add(opamt)
        ListView1.Items(count1).SubItems.Add("Opn.Bal.")
        ListView1.Items(count1).SubItems.Add("Opn Bal.")

        ListView1.Items(count1).SubItems.Add(opnobaamt)
        ListView1.Items(count1).SubItems.Add("0.00")
        ListView1.Items(count1).SubItems.Add("0.00")
        ListView1.Items(count1).SubItems.Add(opnobaamt)

        ListView1.Items(count1).SubItems.Add(opnobaamt)

        ListView1.Items(count1).SubItems.Add(opnobaamt)

        count1 = count1 + 1
        tot = tot + opnobaamt

        ' The three branches pick the filter by which of name and bill number were entered, and
        ' the same pattern repeats for every query below.
        If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
            sql = "select distinct(dat) from purchasematerial where name= @name and chno= @chno"
        ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
            sql = "select distinct(dat) from purchasematerial where chno= @chno"
        ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
            sql = "select distinct(dat) from purchasematerial where name= @name"
        End If

        da1 = New MySqlCommand(sql, con)
        da1.Parameters.AddWithValue("@name", cmbnam.Text)
        da1.Parameters.AddWithValue("@chno", cmbbilno.Text)
        dd2 = da1.ExecuteReader
        Do While dd2.Read
            If CheckGreaterMonth(Datfrom.Text, dd2.GetValue(0)) = True And CheckGreaterMonth(dd2.GetValue(0), Datto.Text) = True Then


                ' Collects each distinct purchase date that falls in range.
                list.Add(dd2.GetString(0))
            End If
        Loop
        dd2.Close()
        If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
            sql = "select distinct(dat) from payments where processof ='Purchase Material' and id= @name and slipno = @chno"
        ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
            sql = "select distinct(dat) from payments where processof ='Purchase Material' and slipno = @chno"
        ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
            sql = "select distinct(dat) from payments where processof ='Purchase Material' and id= @name"

        End If

        da1 = New MySqlCommand(sql, con)
        da1.Parameters.AddWithValue("@name", cmbnam.Text)
        da1.Parameters.AddWithValue("@chno", cmbbilno.Text)
        dd2 = da1.ExecuteReader
        Do While dd2.Read
            ' Without a bill number, payment dates are range-checked and merged only if not
            ' already listed. With a bill number, they are merged without the range check.
            If cmbbilno.Text = "" Then
                If CheckGreaterMonth(Datfrom.Text, dd2.GetValue(0)) = True And CheckGreaterMonth(dd2.GetValue(0), Datto.Text) = True Then
                    ch1 = False

                    For i = 0 To list.Count - 1
                        If dd2.GetString(0) = list(i) Then
                            ch1 = True
                            Exit For
                        End If
                    Next
                    If ch1 = False Then
                        list.Add(dd2.GetString(0))
                    End If
                End If
            Else

                ch = False
                For i = 0 To list.Count - 1
                    If dd2.GetString(0) = list(i) Then
                        ch = True
                        Exit For
                    End If
                Next
                If ch = False Then
                    list.Add(dd2.GetString(0))
                End If


            End If

        Loop
        dd2.Close()

        ' Bubble sort over the merged dates. Each adjacent pair for which
        ' CheckGreaterMonth(earlier, later) is False gets swapped, so the list ends ordered by the
        ' same test used for the range filter, and purchases and payments interleave by date.
        For i = 1 To list.Count - 1
            For j = 1 To list.Count - i

                If CheckGreaterMonth(list(j - 1), list(j)) = True Then
                    Continue For
                End If
                opndat = list(j)
                list(j) = list(j - 1)
                list(j - 1) = opndat

            Next
        Next

        ch1 = False

        ' One pass per date writes that date's bill rows first and its payment rows after, so on a
        ' shared date purchases come before payments.
        For wop = 0 To list.Count - 1

            ch1 = False


            If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                sql = "select distinct(chno) from purchasematerial where dat= @dat and name= @name and chno= @chno"

            ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
                sql = "select distinct(chno) from purchasematerial where dat= @dat and chno= @chno"
            ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
                sql = "select distinct(chno) from purchasematerial where dat= @dat and name= @name"
            End If

            da1 = New MySqlCommand(sql, con)
            da1.Parameters.AddWithValue("@dat", list(wop))
            da1.Parameters.AddWithValue("@name", cmbnam.Text)
            da1.Parameters.AddWithValue("@chno", cmbbilno.Text)
            ' dd1 keeps con busy for the whole bill loop, so the per-bill queries run on con2 and
            ' con3.
            dd1 = da1.ExecuteReader

            Dim s1 As String

            Dim vatday As Integer
            Dim vat1 As Decimal
            Dim netrate As Decimal
            Dim rate As Decimal
            Dim vat2 As Decimal
            Dim qtyrate As Decimal

            ' The per-bill accumulators start from zero for each bill number.
            Do While dd1.Read()
                s1 = ""
                vatday = 0
                qtyrate = 0.0
                rate = 0.0
                vat2 = 0.0
                vat1 = 0.0
                netrate = 0.0

                s1 = dd1.GetString(0)


                con2.Open()

                If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                    sql2 = "select quantity,rate,vat from purchasematerial where dat= @dat and chno= @chno and name= @name"

                ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
                    sql2 = "select quantity,rate,vat from purchasematerial where dat= @dat and chno= @chno"
                ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
                    ' Even without a typed bill number, the current bill from dd1 fills @chno, so
                    ' each of these queries is narrowed to one bill.
                    sql2 = "select quantity,rate,vat from purchasematerial where dat= @dat and chno= @chno and name= @name"
                End If


                da5 = New MySqlCommand(sql2, con2)
                da5.Parameters.AddWithValue("@dat", list(wop))
                da5.Parameters.AddWithValue("@chno", dd1.GetString(0))
                da5.Parameters.AddWithValue("@name", cmbnam.Text)
                dd3 = da5.ExecuteReader

                Try
                    Do While dd3.Read

                        ' Each line's value is quantity times rate, and its VAT is that value
                        ' times the VAT percentage divided by 100.
                        qtyrate = LineValue(dd3.GetValue(0)) * LineValue(dd3.GetValue(1))
                        vat2 = (qtyrate * LineValue(dd3.GetValue(2))) / 100


                        ' Both are rounded to whole units before adding. For example, quantity 3
                        ' at 12.4 gives 37.2, which is added as 37, and 5% VAT of 1.86 is added as
                        ' 2.
                        rate = rate + Format(qtyrate, "0")
                        vat1 = vat1 + Format(vat2, "0")


                    Loop
                    con2.Close()
                    dd3.Close()
                Catch ex As Exception
                    ' Errors while summing are swallowed, so the bill's sums stay at whatever had
                    ' been reached.
                    con2.Close()
                    dd3.Close()
                End Try

                con3.Open()

                If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                    sql3 = "select * from purchasematerial where dat= @dat and chno= @chno and name= @name"


                ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
                    sql3 = "select * from purchasematerial where dat= @dat and chno= @chno"
                ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
                    sql3 = "select * from purchasematerial where dat= @dat and chno= @chno and name= @name"
                End If

                da2 = New MySqlCommand(sql3, con3)
                da2.Parameters.AddWithValue("@dat", list(wop))
                da2.Parameters.AddWithValue("@chno", dd1.GetString(0))
                da2.Parameters.AddWithValue("@name", cmbnam.Text)
                ' Only the first row of the bill is read, and its columns 4 and 5 are joined with
                ' a slash for the description column.
                dd4 = da2.ExecuteReader

                Try

                    dd4.Read()

                    ch1 = True

                    If vatday = 0 Then
                        ListView1.Items.Add(list(wop))
                        ListView1.Items(count1).SubItems.Add(dd4.GetValue(4) & " / " & dd4.GetValue(5))
                        ListView1.Items(count1).SubItems.Add(dd1.GetString(0))
                    Else
                        ListView1.Items.Add("-")
                        ListView1.Items(count1).SubItems.Add("-")
                        ListView1.Items(count1).SubItems.Add("-")
                    End If

                    ListView1.Items(count1).SubItems.Add(rate)
                    ListView1.Items(count1).SubItems.Add("0")
                    Dim kkvat As Decimal = 0.0
                    Dim ctot As Decimal = 0.0

                    ListView1.Items(count1).SubItems.Add(vat1)

                    ' The bill total is the rounded amount plus the rounded VAT. kkvat is zero
                    ' here, so nothing is deducted.
                    ctot = (rate + vat1) - kkvat

                    tot = tot + ctot

                    If vatday = 0 Then
                        ' The updated balance is written into each of the last two columns.
                        ListView1.Items(count1).SubItems.Add(ctot)
                        ListView1.Items(count1).SubItems.Add(tot)
                        ListView1.Items(count1).SubItems.Add(tot)
                    Else
                        ListView1.Items(count1).SubItems.Add("0")
                        ListView1.Items(count1).SubItems.Add(0 - kkvat)
                        ListView1.Items(count1).SubItems.Add(tot)
                    End If

                    count1 = count1 + 1
                    vatday = vatday + 1

                Catch ex As Exception

                Finally
                    dd4.Close()
                    ' Finally closes con3 whether or not the row could be read, so the next bill
                    ' can reopen it.
                    con3.Close()
                End Try


            Loop

            dd1.Close()

            ' con2 was closed after the VAT sum, so it can be reopened here for this date's
            ' payment references.
            con2.Open()

            If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                sql = "select distinct(ddno) from payments where dat= @dat and processof='Purchase Material' and id= @name and slipno = @chno"
            ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
                sql = "select distinct(ddno) from payments where dat= @dat and processof='Purchase Material' and slipno= @chno"
            ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
                sql = "select distinct(ddno) from payments where dat= @dat and processof='Purchase Material' and id= @name"

            End If
            da1 = New MySqlCommand(sql, con2)
            da1.Parameters.AddWithValue("@dat", list(wop))
            da1.Parameters.AddWithValue("@name", cmbnam.Text)
            da1.Parameters.AddWithValue("@chno", cmbbilno.Text)
            dd = da1.ExecuteReader

            ' For each distinct payment reference, all its amounts on this date are added into
            ' p_p, and orderno keeps the reference from the last row read.
            Do While dd.Read
                Dim p_p As Decimal = 0.0
                con4.Open()
                If cmbbilno.Text <> "" And cmbnam.Text <> "" Then

                    sql4 = "select amount,ddno,remarks from payments where dat= @dat and processof='Purchase Material' and id= @name and ddno = @ddno and slipno = @chno"

                ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then

                    sql4 = "select amount,ddno,remarks from payments where dat= @dat and processof='Purchase Material' and slipno= @chno and ddno = @ddno"
                ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
                    sql4 = "select amount,ddno,remarks from payments where dat= @dat and processof='Purchase Material' and id= @name and ddno = @ddno"

                End If
                da4 = New MySqlCommand(sql4, con4)
                da4.Parameters.AddWithValue("@dat", list(wop))
                da4.Parameters.AddWithValue("@name", cmbnam.Text)
                da4.Parameters.AddWithValue("@ddno", dd.GetString(0))
                da4.Parameters.AddWithValue("@chno", cmbbilno.Text)
                ' dd1 can be reused because the bill reader on it was closed at the end of the
                ' bill loop.
                dd1 = da4.ExecuteReader




                Try
                    Do While dd1.Read
                        p_p = p_p + dd1.GetValue(0)
                        orderno = dd1.GetValue(1)
                    Loop
                    dd1.Close()
                    con4.Close()
                Catch ex As Exception
                    dd1.Close()
                    con4.Close()
                End Try
                Dim pp As String = "Purchase Material"
                ' A reference whose amounts sum to zero gets no row and leaves the balance
                ' unchanged.
                If p_p <> 0 Then
                    ListView1.Items.Add(list(wop))
                    ListView1.Items(count1).SubItems.Add("Pay Aganst  " & pp)
                    ListView1.Items(count1).SubItems.Add(orderno)
                    ListView1.Items(count1).SubItems.Add("0")
                    ListView1.Items(count1).SubItems.Add(p_p)
                    ListView1.Items(count1).SubItems.Add("0")
                    ListView1.Items(count1).SubItems.Add("0")
                    ' Payment rows are shaded green and subtract from the running balance. For
                    ' example, 1525 less a 300 payment shows 1225.
                    ListView1.Items(count1).BackColor = Color.LightGreen

                    tot = tot - p_p

                    ListView1.Items(count1).SubItems.Add(tot)
                    count1 = count1 + 1
                End If


            Loop
            ' con2 is closed before the next date's bill loop reopens it.
            con2.Close()
            dd.Close()
        Next
    End Sub
End Class
