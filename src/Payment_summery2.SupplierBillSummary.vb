' Fills ListView1 with a per-bill payment summary for one supplier, in two variants: carpet
' purchases from the purchase table and material purchases from the purchasematerial table. Both
' methods first collect distinct bill numbers, keeping each one only if it matches the bill-number
' box or passes the Datfrom/Datto check. For each bill they then read its rows on con, total the
' purchase value, and sum the matching payments through a second reader on con3, because con still
' holds the open row reader. Each bill's balance is added to a running balance shown on its row.
' The methods share the form fields cAREA and Tot_pcs, and Tot_pcs is zeroed after each bill; only
' the material variant ends with a Total row.
Imports MySql.Data.MySqlClient
Partial Public Class Payment_summery2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists carpet purchase bills for the supplier in cmbnam, one row per bill, with pieces,
    ''' purchase value, payments and balance. A non-empty cmbbilno limits the list to that bill and
    ''' skips the date check.
    ''' </summary>
    Public Sub load_datapursum0() 'purchase carpet
        Me.ListView1.Items.Clear()

        Dim msum As String
        Dim cmd0 As MySqlCommand
        Dim cmd1 As MySqlCommand
        ' Subitems are added through Items(NO), so NO must equal the index of the row that
        ' Items.Add just created.
        Dim NO As Integer = 0
        Dim len As Integer
        Dim dr As MySqlDataReader
        Dim dr1 As MySqlDataReader
        Dim tsum As Decimal
        Dim total_paid As String
        Dim samt As Decimal
        Dim msg As Boolean
        Dim vqty As Integer
        Dim vrate As Decimal
        Dim amt As Decimal
        Dim tcon As Decimal
        Dim mrate As Decimal
        Dim mamnt As Decimal
        Dim totno As Integer
        ' Holds the challan numbers to summarise, each at most once, in the order first read.
        Dim vendor_list As List(Of String) = New List(Of String)

        ''''''''''''''''''taking challan no.202107''''''''''''''''
        If cmbbilno.Text <> "" Then
            ' DISTINCT applies to the challan and date pair, so a bill with rows on more than one
            ' date comes back once per date; it is queued only once below.
            msum = "select distinct(challan),dat from purchase where sid= @sid and challan = @challan"
        Else
            msum = "select distinct(challan),dat from purchase where sid= @sid"
        End If
        cmd0 = New MySqlCommand(msum, con)
        cmd0.Parameters.AddWithValue("@sid", cmbnam.Text)
        ' Both parameters are bound every time, so one set of bindings serves either query text.
        cmd0.Parameters.AddWithValue("@challan", cmbbilno.Text)
        dr = cmd0.ExecuteReader 'taking challan no.202107

        Try

            Do While dr.Read
                ' The empty branch keeps every row when a bill number is chosen. Otherwise a row
                ' is kept only when CheckGreaterMonth returns true for Datfrom against the row
                ' date and for the row date against Datto; And evaluates both calls.
                If cmbbilno.Text <> "" Then
                ElseIf CheckGreaterMonth(Datfrom.Text, dr.GetValue(1)) And CheckGreaterMonth(dr.GetValue(1), Datto.Text) Then
                Else
                    Continue Do
                End If
                If Not vendor_list.Contains(dr.GetString(0)) Then vendor_list.Add(dr.GetString(0))

            Loop
            dr.Close()
        Catch ex As Exception

            ' The reader is closed on failure so that con can run the per-bill queries; bills
            ' gathered before the failure are still summarised.
            dr.Close()
        End Try
        '''''''''''''''''''taking vendor   ''''''''''''''''
        msg = False
        Dim smm As Integer = 0

        ' The accumulators live outside the loop, so they are reset here to keep one bill's totals
        ' from leaking into the next.
        For l As Integer = 0 To vendor_list.Count - 1
            msg = False
            Dim samnt As Decimal = 0
            Dim cmd As MySqlCommand = New MySqlCommand
            tcon = 0
            mrate = 0
            mamnt = 0
            totno = 0
            tsum = 0
            tcon = 0
            vqty = 0
            totno = 0
            If cmbbilno.Text <> "" Then
                msum = "select * from purchase where challan = @vchallan and sid= @sid and challan = @challan"
            Else
                msum = "select * from purchase where challan = @vchallan and sid= @sid"
            End If
            cmd0 = New MySqlCommand(msum, con)
            cmd0.Parameters.AddWithValue("@vchallan", vendor_list(l))
            cmd0.Parameters.AddWithValue("@sid", cmbnam.Text)
            cmd0.Parameters.AddWithValue("@challan", cmbbilno.Text)
            dr = cmd0.ExecuteReader 'taking all vendor...with date condition


            Try
                While dr.Read
                    If cmbbilno.Text <> "" Then
                    ElseIf CheckGreaterMonth(Datfrom.Text, dr.GetValue(1)) And CheckGreaterMonth(dr.GetValue(1), Datto.Text) Then

                    Else
                        Continue While
                    End If
                    ' totno is zeroed and then incremented, so each row counts as exactly one
                    ' piece, both in the products below and in Tot_pcs.
                    totno = 0
                    msg = False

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

                    totno = totno + 1
                    Dim mdat As String = ""
                    Dim mwdt As String = ""
                    Dim minvc As String = ""

                    Dim mrmes As String = ""
                    Dim mnetwt As Decimal = 0
                    Dim mtral As Decimal = 0
                    Try
                        mdat = dr.GetString(5)
                        mwdt = dr.GetString(6)
                        minvc = dr.GetString(8)
                        mrmes = dr.GetString(2)
                    Catch ex As Exception

                    End Try

                    ' mnetwt comes from column 9 and falls back to 0 if the read fails. mtral is 0
                    ' on both paths, so mamnt stays 0 in this method.
                    Try
                        mnetwt = dr.GetString(9)
                        mtral = "0"
                    Catch ex As Exception
                        mnetwt = "0"
                        mtral = "0"
                    End Try


                    Try
                        ' Column 11 is summed per bill into samnt and counted as paid, alongside
                        ' the payments table.
                        samnt = samnt + dr.GetString(11) 'total paid amount
                        ' Example: cAREA 12.5 and column 9 = 40 give 500. Format with "0" rounds
                        ' to a whole number, so 6.75 becomes "7" before it is added back into the
                        ' Decimal.
                        tcon = tcon + Format(((cAREA * mnetwt) * totno), "0")   ' nw to area 
                        mamnt = mamnt + Format(((cAREA * mtral) * totno), "0")

                        Tot_pcs = Tot_pcs + totno
                        mnetwt = "0"
                        mtral = "0"


                    Catch ex As Exception

                    End Try

                End While
                ' Payments are read on con3 because dr still keeps con busy. con3 is closed in
                ' Finally so that the next bill's Open succeeds.
                con3.Open()
                tsum = 0
                If cmbbilno.Text <> "" Then
                    msum = "select amount from payments where slipno = @vchallan and processof='Purchase Carpet' and id= @sid and slipno = @challan"
                Else
                    msum = "select amount from payments where slipno = @vchallan and processof='Purchase Carpet' and id= @sid"
                End If
                cmd1 = New MySqlCommand(msum, con3)
                cmd1.Parameters.AddWithValue("@vchallan", vendor_list(l))
                cmd1.Parameters.AddWithValue("@sid", cmbnam.Text)
                cmd1.Parameters.AddWithValue("@challan", cmbbilno.Text)
                dr1 = cmd1.ExecuteReader 'taking pay

                Try


                    While dr1.Read 'taking pay
                        ' tsum totals the amount of each payment filed as 'Purchase Carpet'
                        ' against this challan and supplier.
                        tsum = tsum + dr1.GetValue(0)
                    End While
                Catch ex As Exception
                Finally
                    dr1.Close()
                    con3.Close()
                End Try

                ' Example: tcon 10000, payments 3000, column 11 total 2000 and mamnt 0 give a
                ' balance of 5000.
                amt = tcon - tsum - samnt + mamnt                 'balance value

                ' vrate is never reset, so each row shows the sum of its own balance and all
                ' earlier ones: balances 5000 then 1200 show 6200 on the second row.
                vrate = vrate + amt
                samt = mamnt

                dr1.Close()
                con3.Close()

                ' Row layout: reader column 1, supplier with piece count, reader column 2,
                ' purchase value, payments plus column 11, mamnt, bill balance, running balance.
                ListView1.Items.Add(dr.GetString(1))
                ListView1.Items(NO).SubItems.Add(cmbnam.Text & "/" & Tot_pcs & " Pcs") 'name & pcs
                ListView1.Items(NO).SubItems.Add(dr.GetString(2))
                ListView1.Items(NO).SubItems.Add(tcon) 'purchase
                ListView1.Items(NO).SubItems.Add(tsum + samnt)                                                            'total payment
                ListView1.Items(NO).SubItems.Add(mamnt)
                ListView1.Items(NO).SubItems.Add(amt)                          'balance 
                ListView1.Items(NO).SubItems.Add(vrate)              'total balance amount

                dr.Close()
            Catch ex As Exception

                ' A failure anywhere in this bill's block closes the readers and drops the rest of
                ' that row, but the loop still moves on to the next bill.
                con1.Close()
                dr.Close()
            End Try
            ' NO is the index the next bill's row will take.
            NO = ListView1.Items.Count
            smm = smm + 1
            ' Tot_pcs is a form field, so it is zeroed here so that the next bill's piece count
            ' starts fresh.
            Tot_pcs = 0
        Next l


    End Sub

    ''' <summary>
    ''' Lists material purchase bills, filtered by supplier name, by bill number, by both or by
    ''' neither, and ends with a Total row of grand purchase, payments and balance.
    ''' </summary>
    Sub load_datapursummat0()
        ListView1.Items.Clear()

        Dim dr As MySqlDataReader
        Dim dr1 As MySqlDataReader
        Dim NO As Integer = 0
        Dim len As Integer
        Dim cmd0 As MySqlCommand
        Dim cmd1 As MySqlCommand
        Dim msum As String
        Dim vqty As Decimal
        Dim tsum As Decimal
        Dim tpamt As Decimal
        Dim vrate As Decimal
        Dim amt As Decimal
        Dim total_paid As String
        Dim samt As String
        Dim msg As Boolean
        Dim vchallan As String
        Dim tcon As Decimal
        Dim mrate As Decimal
        Dim mamnt As Decimal
        Dim totno As Integer
        Dim blGST As Boolean
        Dim vendor_list As List(Of String) = New List(Of String)
        tpamt = 0
        samt = ""
        vchallan = False
        tcon = 0
        vrate = 0
        amt = 0
        Dim tfamno As String = ""
        Dim qty As Decimal = 0

        Dim cmd As MySqlCommand

        Dim fna As String = ""
        Dim ccm As String = ""
        Dim dtm As String = ""
        Dim chntm As String = ""
        Dim met As String = ""
        Dim rte As Decimal = 0

        Dim mvch As String

        ' The four query texts cover the combinations of name and bill number; with neither set,
        ' every bill in the table is a candidate, subject to the date check.
        If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
            mvch = "select distinct(chno),dat from purchasematerial where name= @name and chno = @chno"
        ElseIf cmbnam.Text <> "" And cmbbilno.Text = "" Then
            mvch = "select distinct(chno),dat from purchasematerial where name= @name"
        ElseIf cmbnam.Text = "" And cmbbilno.Text <> "" Then
            mvch = "select distinct(chno),dat from purchasematerial where chno= @chno"
        Else
            mvch = "select distinct(chno),dat from purchasematerial "
        End If


        cmd0 = New MySqlCommand(mvch, con)
        cmd0.Parameters.AddWithValue("@name", cmbnam.Text)
        cmd0.Parameters.AddWithValue("@chno", cmbbilno.Text)
        dr = cmd0.ExecuteReader 'taking challan no.202107

        Try

            Do While dr.Read
                vchallan = dr.GetValue(0)
                If cmbbilno.Text <> "" Then
                ElseIf CheckGreaterMonth(Datfrom.Text, dr.GetValue(1)) And CheckGreaterMonth(dr.GetValue(1), Datto.Text) Then

                Else
                    Continue Do
                End If
                If Not vendor_list.Contains(dr.GetString(0)) Then vendor_list.Add(dr.GetString(0))

            Loop
            dr.Close()
        Catch ex As Exception

            dr.Close()
        End Try
        vrate = 0
        amt = 0
        Dim prtot As Decimal = 0
        msg = False
        Dim smm As Integer = 0

        ' One pass per bill: its rows are read and totalled, then its payments are summed and one
        ' list row is written.
        For l As Integer = 0 To vendor_list.Count - 1
            msg = False
            Dim samnt As Decimal = 0
            Dim cmd10 As MySqlCommand = New MySqlCommand
            tcon = 0
            mrate = 0
            mamnt = 0
            totno = 0
            Dim tname As String

            tsum = 0
            totno = 0
            tpamt = 0

            Dim mvh As String

            If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                mvh = "select * from purchasematerial where chno = @vchno and name= @name and chno = @chno"

            ElseIf cmbnam.Text <> "" And cmbbilno.Text = "" Then
                mvh = "select * from purchasematerial where chno = @vchno and name= @name"

            ElseIf cmbnam.Text = "" And cmbbilno.Text <> "" Then
                ' With only a bill number set, rows are matched on that bill alone, whatever the
                ' name column holds.
                mvh = "select * from purchasematerial where chno = @chno"
            Else

                mvh = "select * from purchasematerial where chno = @vchno"
            End If
            cmd0 = New MySqlCommand(mvh, con)
            cmd0.Parameters.AddWithValue("@vchno", vendor_list(l))
            cmd0.Parameters.AddWithValue("@name", cmbnam.Text)
            cmd0.Parameters.AddWithValue("@chno", cmbbilno.Text)
            dr = cmd0.ExecuteReader 'taking all vendor...with date condition


            Try
                While dr.Read
                    If cmbbilno.Text <> "" Then
                    ElseIf CheckGreaterMonth(Datfrom.Text, dr.GetValue(0)) And CheckGreaterMonth(dr.GetValue(0), Datto.Text) Then
                    Else
                        Continue While
                    End If
                    ' tpamt is reset per row, so after the next read it holds only column 6 of the
                    ' current row.
                    tpamt = 0

                    msg = False

                    tname = ""
                    tfamno = ""
                    fna = ""
                    ccm = ""
                    chntm = ""
                    Dim rrcv As Decimal = 0
                    Try
                        tpamt = tpamt + dr.GetValue(6)
                        chntm = dr.GetString(9)


                        ' tfamno keeps column 2 of the last row read for this bill; it stands in
                        ' for the name when cmbnam is empty.
                        tfamno = dr.GetString(2)
                    Catch ex As Exception

                    End Try
                    'cHECKING
                    Try
                        ' qty (column 7) and rrcv (column 11) both fall back to 0 if either read
                        ' fails.
                        qty = dr.GetValue(7)
                        rrcv = dr.GetValue(11)

                    Catch ex As Exception
                        qty = "0"
                        rrcv = "0"
                    End Try


                    'pcs 

                    Try

                        Dim mbno As String
                        Dim mbnt As String
                        Dim dtr As String
                        Dim frm As String
                        Dim n As Integer

                        n = 0
                        'pcs
                        mbno = dr.GetString(10) 'unit
                        mbnt = dr.GetValue(15) 'pcs
                        n = dr.GetValue(6)  'totu unit from frommaterial     to purchasematerial

                        Dim txper As Decimal = 0
                        cAREA = 0
                        Dim bk As String = ""

                        ' cAREA is forced to 1, so the factor ah leaves the line total unchanged.
                        cAREA = 1
                        Dim ah As Decimal = cAREA                       'purchase conversion rate

                        Dim mrrcv As Decimal = 0
                        Try

                            ' txper comes from column 13 and is subtracted from the line total; it
                            ' is 0 when unreadable.
                            txper = dr.GetValue(13)

                        Catch ex As Exception
                            txper = 0
                        End Try

                        ' Example: qty 5, tpamt 200 and txper 50 give 950, added as "950.00".
                        tcon = tcon + Format(((((qty * tpamt) * ah) - txper)), "0.00")                   'purchase total

                        ' rrcv is applied as a percentage of the same line total and rounded to a
                        ' whole number: 950 * 18 / 100 = 171.
                        mamnt = mamnt + Format((((((qty * tpamt) * ah) - txper) * rrcv) / 100), "0")


                        ' Here Tot_pcs adds column 6 rather than a row count.
                        Tot_pcs = Tot_pcs + tpamt

                        qty = "0"
                        rrcv = "0"


                    Catch ex As Exception

                    End Try


                End While
                ' prtot collects purchase plus tax across all bills for the Total row.
                prtot = prtot + (tcon + mamnt)
                con3.Open()
                samnt = 0
                If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                    mvh = "select amount from payments where slipno = @vchno and processof='Purchase Item' and id= @name and slipno = @chno"
                ElseIf cmbnam.Text <> "" And cmbbilno.Text = "" Then
                    mvh = "select amount from payments where slipno = @vchno and processof='Purchase Item' and id= @name"
                ElseIf cmbnam.Text = "" And cmbbilno.Text <> "" Then
                    mvh = "select amount from payments where slipno = @vchno and processof='Purchase Item' and id= @name"
                Else
                    ' With no name chosen, payments are matched on tfamno, which
                    ' holds column 2 of the last row read for this bill.
                    mvh = "select amount from payments where slipno = @vchno and processof='Purchase Item' and id= @famno"
                End If
                cmd = New MySqlCommand(mvh, con3)
                cmd.Parameters.AddWithValue("@vchno", vendor_list(l))
                ' When no name is chosen, @name falls back to tfamno, so the bill-only branch
                ' matches payments on the last row's column 2.
                cmd.Parameters.AddWithValue("@name", If(cmbnam.Text = "", tfamno, cmbnam.Text))
                cmd.Parameters.AddWithValue("@chno", cmbbilno.Text)
                cmd.Parameters.AddWithValue("@famno", tfamno)
                dr1 = cmd.ExecuteReader 'taking pay
                Try


                    While dr1.Read 'taking pay
                        samnt = samnt + dr1.GetValue(0)
                    End While
                Catch ex As Exception
                Finally
                    dr1.Close()
                    con3.Close()
                End Try

                ' Example: tcon 950, mamnt 171 and payments 500 leave a balance of 621.
                amt = tcon - samnt + mamnt                 'balance value

                vrate = vrate + amt

                dr1.Close()
                con3.Close()
                ' vqty is the grand total of payments across bills, shown in the Total row.
                vqty = vqty + samnt

                ' Row layout: challan, name, reader column 9, purchase, tax, purchase plus tax,
                ' payments, running balance.
                ListView1.Items.Add(dr.GetString(0))  'challn
                If cmbnam.Text = "" Then
                    ListView1.Items(NO).SubItems.Add(tfamno) 'name 
                Else
                    ListView1.Items(NO).SubItems.Add(cmbnam.Text) 'name
                End If
                ListView1.Items(NO).SubItems.Add(dr.GetString(9))

                ListView1.Items(NO).SubItems.Add(tcon) 'purchase
                ListView1.Items(NO).SubItems.Add(mamnt) 'gst tax
                ListView1.Items(NO).SubItems.Add(tcon + mamnt)   'purchase + gst tax
                ListView1.Items(NO).SubItems.Add(samnt) 'total payment
                ListView1.Items(NO).SubItems.Add(vrate) 'total balance amount

                dr.Close()
            Catch ex As Exception

                con1.Close()
                dr.Close()
            End Try
            ' NO moves to the next free index; after the last bill it points at the slot the Total
            ' row takes.
            NO = ListView1.Items.Count
            smm = smm + 1
            Tot_pcs = 0
        Next l


        ' With no bills, NO is still 0, so the Total row becomes row 0 and all its sums read 0.00.
        ListView1.Items.Add("Total")

        ' The four placeholders fill the name, column 9, purchase and tax columns, so the three
        ' totals line up under purchase plus tax, payments and balance.
        ListView1.Items(NO).SubItems.Add("---")
        ListView1.Items(NO).SubItems.Add("---")
        ListView1.Items(NO).SubItems.Add("---")
        ListView1.Items(NO).SubItems.Add("---")

        ListView1.Items(NO).SubItems.Add(Format(prtot, "0.00"))
        ListView1.Items(NO).SubItems.Add(Format(vqty, "0.00"))
        ' Example: prtot 12000 and vqty 7000 give a closing balance of 5000.00.
        ListView1.Items(NO).SubItems.Add(Format(prtot - vqty, "0.00"))

    End Sub
End Class
