' Two routines of the Payment_summery2 form fill ListView1 with one summary row per challan for
' the dates in Datfrom and Datto. Each first collects distinct challan numbers whose dates pass
' CheckGreaterMonth against both bounds. Then, for each challan, it reads its purchase rows on
' con, totals them, and sums matching payments on con3. It appends a row that shows the balance
' and a running total (jun). Both share the class-level cAREA, Tot_pcs and connections: con must
' already be open, and con3 must be closed on entry because each challan opens and closes it.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports Microsoft.Reporting.WinForms

Partial Public Class Payment_summery2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Summarises carpet purchases: the value of each row comes from calculateArea (through cAREA)
    ''' times the price in column 9, and column 11 is subtracted alongside payments.
    ''' </summary>
    Public Sub load_datallpursum0()
        ListView1.Items.Clear()
        Dim pd As Decimal
        Dim cnname As String
        Dim fin As New List(Of String)
        Dim cmd, cmd1, cmd00, cmd01 As MySqlCommand
        Dim da As MySqlDataReader

        Dim sunam As String

        Dim exit1 As String '======for unique============
        Dim prchd As String

        Dim cgrd As Integer = 0
        Dim fy As String

        Dim pamt As Decimal

        Dim junk As MySqlDataReader
        Dim newto, newfrom, cmpname As String
        Dim bal As New Decimal
        bal = 0
        cmpname = ""
        Dim cgty As String = False

        Dim m As New Decimal
        m = 0
        Dim y As Integer = 0
        Dim jun As New Decimal
        jun = 0
        pd = 0
        prchd = ""
        sunam = "HEAD OFFICE-SRINAGAR"
        newto = "HEAD OFFICE"

        ' DISTINCT applies to the challan and date pair, so one challan can come back on several
        ' rows; the Contains check below keeps fin free of duplicates.
        cmd01 = New MySqlCommand("select distinct(challan),dat from purchase  where sid <> '" & sunam & "' or '" & newto & "' order by challan", con)
        junk = cmd01.ExecuteReader

        Try
            Do While junk.Read
                prchd = junk.GetValue(0)
                ' Only challans whose value is numerically below 999 are kept. A challan that
                ' is not a number is skipped.
                If IsNumeric(prchd) AndAlso prchd < 999 Then

                    ' Both calls must hold for a row to count, one against each bound of the
                    ' range; how months are compared is decided inside CheckGreaterMonth.
                    If CheckGreaterMonth(Datfrom.Text, junk.GetValue(1)) And CheckGreaterMonth(junk.GetValue(1), Datto.Text) = True Then
                        If Not fin.Contains(junk.GetString(0)) Then fin.Add(junk.GetString(0))
                    End If

                End If
            Loop

            ' The reader is closed on both paths because the per-challan query below runs on the
            ' same con, and a MySQL connection allows only one open reader.
            junk.Close()
        Catch ex As Exception
            junk.Close()
        End Try


        'Purchase price loading
        Dim exitme As Boolean = False
        Dim v As Integer = 0
        For v = 0 To fin.Count - 1

            ' These totals are reset for each challan, so bal, pd, pamt and m describe one challan
            ' only; jun and y carry across challans.
            exitme = False
            m = 0
            Dim ta As Decimal
            Dim cmd2 As New MySqlCommand
            Dim cnt, i As Integer
            i = 0
            Dim nb, pb As Decimal
            Dim ab, ac, gin, goak As Decimal
            Dim pno, fy1 As Integer
            Dim pc As Decimal
            pamt = 0
            pd = 0
            bal = 0
            cnt = 0
            Dim cgr As Integer = 0

            cmd = New MySqlCommand("select * from purchase where challan = @challan", con)
            cmd.Parameters.AddWithValue("@challan", fin.Item(v))
            da = cmd.ExecuteReader
            Dim uname As String
            Dim wc As String
            Dim cl As String
            Dim sname As String
            Dim idd, idd1 As String
            Dim ttlt1 As Decimal

            Dim inpfy As String
            Dim inpname As String
            Dim inpch As String

            Dim ttn As New Decimal
            'Payment history searching
            Try

                Do While da.Read
                    ' The range test is repeated per row, so a challan kept above contributes only
                    ' its rows whose date falls inside the range.
                    If CheckGreaterMonth(Datfrom.Text, da.GetValue(1)) And CheckGreaterMonth(da.GetValue(1), Datto.Text) = True Then
                        cgr = 0
                        cgty = False
                        ' cAREA is reset so a row whose unit code in column 10 matches none of the
                        ' cases adds nothing to bal.
                        cAREA = 0
                        Try

                            ' The unit code in column 10 picks the unit used by calculateArea. Any
                            ' other code makes no call, so cAREA stays 0.
                            If da.GetString(10) = "M" Then
                                calculateArea(da.GetString(7), "Meter")
                            ElseIf da.GetString(10) = "F" Then
                                calculateArea(da.GetString(7), "Feet")
                            ElseIf da.GetString(10) = "Y" Then
                                calculateArea(da.GetString(7), "Yard")
                            ElseIf da.GetString(10) = "I" Then
                                calculateArea(da.GetString(7), "Inch")
                            ElseIf da.GetString(10) = "P" Then
                                calculateArea(da.GetString(7), "Piece")
                            End If
                        Catch ex As Exception

                        End Try
                        ' cgr is set to 0 just above and incremented here, so it is 1 for every
                        ' row; it multiplies by 1 in the sums and counts one piece per row in
                        ' Tot_pcs.
                        cgr += 1
                        inpfy = ""
                        inpname = ""
                        inpch = ""
                        idd = ""
                        Dim pp As New Decimal
                        Try
                            inpfy = da.GetString(5)
                            inpname = da.GetString(6)
                            inpch = da.GetString(8)

                            idd = da.GetString(2)
                        Catch ex As Exception

                        End Try


                        Try
                            ' A price in column 9 that cannot be converted falls back to 0, so
                            ' that row adds 0 to bal.
                            pc = CDec(da.GetString(9))
                            pp = 0
                        Catch ex As Exception
                            pc = 0
                            pp = 0

                        End Try
                        Try


                            ' Each row's value is rounded to a whole number before it is added;
                            ' for example, cAREA 12.3 times pc 101 gives 1242.3, which adds 1242.
                            ' pp is 0 on both paths above, so the pd line adds 0.
                            bal = bal + Format(((cAREA * pc) * cgr), "0")
                            pd += Format(((cAREA * pp) * cgr), "0")
                            Tot_pcs = Tot_pcs + cgr
                            pc = 0
                            pp = 0
                            ' Column 11 is converted implicitly; if that conversion throws, bal
                            ' and pd for this row are already added and only m is skipped.
                            m += da.GetString(11)


                        Catch ex As Exception

                        End Try


                    End If

                Loop

                ' Payments are read on con3 because the da reader is still open on con.
                con3.Open()
                pamt = 0
                cmd = New MySqlCommand("select amount from payments where slipno = @slipno  and processof='Purchase Carpet' and id = @id", con3)
                cmd.Parameters.AddWithValue("@slipno", fin.Item(v))
                cmd.Parameters.AddWithValue("@id", da.GetString(4))
                junk = cmd.ExecuteReader
                Try
                    Do While junk.Read
                        pamt += junk.GetValue(0)
                    Loop
                Catch ex As Exception
                Finally
                    junk.Close()
                    con3.Close()
                End Try
                ' Example: bal 5000, pamt 2000, m 300 and pd 0 give nb = 5000 - 2000 - 300 + 0 =
                ' 2700.
                nb = CDec(bal) - pamt - m + pd
                ' jun is a running total over challans in the order of fin, so each row's last
                ' column includes every earlier row's balance.
                jun += nb
                pb = pd
                junk.Close()
                con3.Close()

                ' Row columns: column 1, column 4 and column 2 of the reader, then bal, the
                ' payments plus column 11 total, pd, this challan's balance and the running total.
                ListView1.Items.Add(da.GetString(1))
                ListView1.Items(y).SubItems.Add(da.GetString(4))
                ListView1.Items(y).SubItems.Add(da.GetString(2))
                ListView1.Items(y).SubItems.Add(bal)
                ListView1.Items(y).SubItems.Add(pamt + m)

                ListView1.Items(y).SubItems.Add(pd)
                ListView1.Items(y).SubItems.Add(nb)
                ListView1.Items(y).SubItems.Add(jun)

                da.Close()
            Catch ex As Exception
                con3.Close()
                con1.Close()
                da.Close()
            End Try

            ' y tracks the index of the next row added, so SubItems go onto the row just created.
            y = ListView1.Items.Count
            cnt += 1
            ' Tot_pcs is cleared after each challan, so it only ever holds one challan's piece
            ' count.
            Tot_pcs = 0
        Next


    End Sub
    ''' <summary>
    ''' Summarises material purchases: each row's value is rate times quantity less a discount, and
    ''' tax is a percentage of that value.
    ''' </summary>
    Public Sub load_datallpursummat0()
        ListView1.Items.Clear()
        Dim pd As Decimal
        Dim cnname As String
        Dim fin As New List(Of String)
        Dim cmd, cmd1, cmd00, cmd01 As MySqlCommand
        Dim da As MySqlDataReader

        Dim sunam As String

        Dim exit1 As String '======for unique============
        Dim prchd As String

        Dim cgrd As Integer = 0
        Dim fy As String

        Dim pamt As Decimal

        Dim junk As MySqlDataReader
        Dim newto, newfrom, cmpname As String
        Dim bal As New Decimal
        bal = 0
        cmpname = ""
        Dim cgty As String = False

        Dim m As New Decimal
        m = 0
        Dim y As Integer = 0
        Dim jun As New Decimal
        jun = 0
        pd = 0

        'Purchase price loading
        cmd01 = New MySqlCommand("select distinct(chno),dat from purchasematerial ", con)
        junk = cmd01.ExecuteReader
        Try
            Do While junk.Read
                prchd = junk.GetValue(0)
                If CheckGreaterMonth(Datfrom.Text, junk.GetValue(1)) And CheckGreaterMonth(junk.GetValue(1), Datto.Text) = True Then
                    If Not fin.Contains(junk.GetString(0)) Then fin.Add(junk.GetString(0))

                End If
            Loop


            junk.Close()
        Catch ex As Exception
            junk.Close()
        End Try

        Dim exitme As Boolean = False
        Dim v As Integer = 0
        For v = 0 To fin.Count - 1

            exitme = False
            Dim ta As New Decimal
            Dim cmd2 As New MySqlCommand
            Dim cnt, i As Integer
            i = 0

            Dim nb, pb As Decimal
            Dim ab, ac, gin, goak, gin1 As Decimal
            Dim pno, fy1 As Integer
            Dim pc As Decimal
            pamt = 0
            gin1 = 0

            cmd = New MySqlCommand("select * from purchasematerial where chno = @chno", con)
            cmd.Parameters.AddWithValue("@chno", fin.Item(v))

            da = cmd.ExecuteReader
            Dim namee, idd, chno As String
            Dim pp, rate, tax, uratee, pureq, sireq As New Decimal

            Dim uname As String
            Dim wc As String
            Dim cl As String
            Dim sname As String
            Dim idd1 As String
            Dim ttlt1 As Decimal

            Dim inpfy As String
            Dim inpname As String
            Dim inpch As String

            Dim ttn As New Decimal


            'Payment history searching
            Try

                Do While da.Read

                    ' The detail rows are date-checked on column 0, the first column returned by
                    ' select *.
                    If CheckGreaterMonth(Datfrom.Text, da.GetValue(0)) And CheckGreaterMonth(da.GetValue(0), Datto.Text) = True Then

                        ' ttn is cleared per row, so after the addition below it holds only this
                        ' row's quantity from column 6.
                        ttn = 0
                        cgty = False
                        inpfy = ""
                        inpname = ""
                        inpch = ""
                        idd = ""
                        Dim dis As New Decimal
                        Try
                            ttn += da.GetValue(6)

                            inpch = da.GetString(9)
                        Catch ex As Exception

                        End Try


                        Try
                            rate = da.GetValue(7)
                            ' Column 11 is read as a tax percentage and applied to the row value
                            ' at the tax step below.
                            dis = da.GetValue(11)
                        Catch ex As Exception
                            rate = 0
                            dis = 0


                        End Try
                        Try
                            Dim qntyj As Integer = 0

                            uname = da.GetString(10)
                            sname = da.GetValue(15)
                            qntyj = da.GetValue(6)

                            cAREA = Decimal.Zero
                            namee = ""
                            ' cAREA is forced to 1, so ok leaves rate times quantity unchanged.
                            cAREA = 1
                            Dim ok = cAREA
                            Dim dis1 As New Decimal
                            Try

                                ' A missing or unconvertible discount in column 13 counts as 0.
                                dis1 = da.GetValue(13)


                            Catch ex As Exception
                                dis1 = 0

                            End Try


                            ' Example: rate 250, quantity 4 and discount 100 add 250 * 4 - 100 =
                            ' 900 to ta.
                            ta += Format((((rate * ttn * ok)) - dis1), "0")

                            ' Continuing the example, a percentage of 5 adds 900 * 5 / 100 = 45 to
                            ' tax, rounded to a whole number as in ta.
                            tax += Format((((rate * ttn * ok)) - dis1) * dis / 100, "0")
                            Tot_pcs = Tot_pcs + ttn
                            rate = 0
                            dis = 0
                        Catch ex As Exception


                        End Try


                    End If
                Loop

                ' As in the carpet routine, con3 is used because da still holds con.
                con3.Open()
                pamt = 0
                cmd = New MySqlCommand("select amount from payments where slipno = @slipno  and processof='Purchase Item' and id = @id", con3)
                cmd.Parameters.AddWithValue("@slipno", fin.Item(v))
                cmd.Parameters.AddWithValue("@id", da.GetString(2))
                junk = cmd.ExecuteReader
                Try
                    Do While junk.Read
                        pamt += junk.GetValue(0)
                    Loop
                Catch ex As Exception
                Finally
                    junk.Close()
                    con3.Close()
                End Try


                ' Example: ta 900, tax 45 and pamt 500 give nb = 900 - 500 + 45 = 445.
                nb = CDec(ta) - pamt + tax

                jun += nb
                pc = tax
                junk.Close()
                con3.Close()

                ' Row columns: column 0, column 2 and column 9 of the reader, then ta, tax, their
                ' sum, the payments and the running total; nb appears only through jun.
                ListView1.Items.Add(da.GetString(0))
                ListView1.Items(y).SubItems.Add(da.GetString(2))
                ListView1.Items(y).SubItems.Add(da.GetString(9))

                ListView1.Items(y).SubItems.Add(ta)
                ListView1.Items(y).SubItems.Add(tax)
                ListView1.Items(y).SubItems.Add(ta + tax)
                ListView1.Items(y).SubItems.Add(pamt)
                ListView1.Items(y).SubItems.Add(jun)

                da.Close()
            Catch ex As Exception
                con3.Close()
                con1.Close()
                da.Close()
            End Try

            ' y moves to the next free row index for the next challan.
            y = ListView1.Items.Count
            cnt += 1
            Tot_pcs = 0
        Next


    End Sub

End Class
