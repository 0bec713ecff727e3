' Builds purchased-material supplier ledgers in ListView1 from the MySQL tables purchasematerial,
' payments and netbal, and routes the report button to the matching loader. load_purmat00 lists
' one supplier's opening balance, bills and payments in date order with a running balance, while
' load_purmatall0 writes one summary row per supplier with a running group total. Button2_Click
' rebuilds the column headers and picks a loader from the radio buttons and check boxes. All of
' them read the filters cmbnam, cmbbilno, Datfrom and Datto. con is used without being opened
' here, so it must already be open; con2 to con4 are opened and closed around each nested query.
Imports MySql.Data.MySqlClient
Partial Public Class Payment_summery2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' id2, id3 and id4 are names that load_purmatall0 leaves out of its supplier list; Nothing is
    ''' sent as an empty string.
    ''' </summary>
    Private id2 As String
    Private id3 As String
    Private id4 As String
    ''' <summary>
    ''' Holds the text "True" or "False", set by Button2_Click after a summary loader runs; True
    ''' means a supplier or bill filter was given.
    ''' </summary>
    Private data As String
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Builds one supplier's ledger. Rows are an opening balance, then, for each sorted date, one
    ''' row per bill and one row per payment slip. depbal carries the running balance: bills add to
    ''' it and payments subtract from it.
    ''' </summary>
    Sub load_purmat00()
        Dim billtot As Decimal
        Dim cel As String
        ListView1.Items.Clear()
        Dim cmd, cmd3, cmd4, cmd5 As MySqlCommand
        Dim sc As New List(Of String)
        Dim dt As String
        Dim i, j, ii As Integer
        Dim cnt As Decimal
        Dim opn As String = ""
        Dim opnbal As Decimal = 0
        Dim chck As Boolean
        Dim rd, dr2, dr1, dr, dr3 As MySqlDataReader
        Dim sno, k As Integer
        Dim sel As String
        Dim ddt, qr, qr2 As String
        Dim amt As Decimal
        Dim itmsno As Integer = 0
        Dim depbal As Decimal = 0
        Dim tothing As Decimal
        ' dt serves first as a found-flag for the opening balance and later as the swap temporary
        ' in the date sort.
        j = 0

        dt = False

        ' Among netbal rows for this supplier whose date falls inside the range, the last one read
        ' supplies the opening date and balance. If none match, the balance stays 0 and the row is
        ' dated Datfrom.
        sel = "select * from netbal where id= @id and remark2='Purchase Material'"
        cmd = New MySqlCommand(sel, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        rd = cmd.ExecuteReader
        Try
            While rd.Read
                If CheckGreaterMonth(Datfrom.Text, rd.GetValue(1)) = True And CheckGreaterMonth(rd.GetValue(1), Datto.Text) = True Then
                    opn = rd.GetString(1)
                    opnbal = rd.GetValue(2)
                    dt = True
                End If
            End While
            rd.Close()
        Catch ex As Exception
            rd.Close()
        End Try
        If dt = True Then
            opn = opn
        Else
            opn = Datfrom.Text
        End If

        ' itmsno tracks the index of the row being filled, so it only matches ListView rows
        ' because the list was cleared at the start.
        ListView1.Items.Add(opn)
        ListView1.Items(itmsno).SubItems.Add("Opening Balance")
        ListView1.Items(itmsno).SubItems.Add("Opn Bal.")
        ListView1.Items(itmsno).SubItems.Add(opnbal)
        ListView1.Items(itmsno).SubItems.Add("0.00")
        ListView1.Items(itmsno).SubItems.Add("0.00")
        ListView1.Items(itmsno).SubItems.Add(opnbal)
        ListView1.Items(itmsno).SubItems.Add(opnbal)
        ListView1.Items(itmsno).SubItems.Add(opnbal)
        itmsno += 1
        depbal = depbal + opnbal
        ' @chno is always added, but it only takes part when a bill number is given. The same
        ' pattern is used for every query below.
        If cmbbilno.Text <> "" Then
            qr = "select distinct(dat) from purchasematerial where name= @name and chno= @chno"
        Else
            qr = "select distinct(dat) from purchasematerial where name= @name"
        End If
        cmd = New MySqlCommand(qr, con)
        cmd.Parameters.AddWithValue("@name", cmbnam.Text)
        cmd.Parameters.AddWithValue("@chno", cmbbilno.Text)
        rd = cmd.ExecuteReader
        While rd.Read
            If CheckGreaterMonth(Datfrom.Text, rd.GetValue(0)) = True And CheckGreaterMonth(rd.GetValue(0), Datto.Text) = True Then
                sc.Add(rd.GetString(0))
            End If
        End While
        rd.Close()

        ' Payment dates are merged into sc without duplicates. When a bill number is given, the
        ' date-range check is skipped for payment dates.
        If cmbbilno.Text <> "" Then
            qr = "select distinct(dat) from payments where processof ='Purchase Material'and id= @id and slipno = @slipno"
        Else
            qr = "select distinct(dat) from payments where processof ='Purchase Material'and id= @id"
        End If
        cmd = New MySqlCommand(qr, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        cmd.Parameters.AddWithValue("@slipno", cmbbilno.Text)
        rd = cmd.ExecuteReader
        While rd.Read
            If cmbbilno.Text = "" Then
                If CheckGreaterMonth(Datfrom.Text, rd.GetValue(0)) = True And CheckGreaterMonth(rd.GetValue(0), Datto.Text) = True Then
                    chck = False
                    For i = 0 To sc.Count - 1
                        If rd.GetString(0) = sc(i) Then
                            chck = True
                            Exit For
                        End If
                    Next
                    If chck = False Then
                        sc.Add(rd.GetString(0))
                    End If
                End If
            Else
                chck = False
                For i = 0 To sc.Count - 1
                    If rd.GetString(0) = sc(i) Then
                        chck = True
                        Exit For
                    End If
                Next
                If chck = False Then
                    sc.Add(rd.GetString(0))
                End If
            End If

        End While
        rd.Close()

        ' Bubble sort of the date strings using CheckGreaterMonth. Adjacent dates are swapped
        ' whenever CheckGreaterMonth(earlier, later) returns False. With 3 dates, pass 1 compares
        ' positions (0,1) then (1,2), and pass 2 compares only (0,1).
        For j = 1 To sc.Count - 1
            For i = 1 To sc.Count - j
                If CheckGreaterMonth(sc(i - 1), sc(i)) = True Then
                Else
                    dt = sc(i)
                    sc(i) = sc(i - 1)
                    sc(i - 1) = dt
                End If
            Next
        Next

        chck = False
        Dim columnString As String


        For i = 0 To sc.Count - 1
            chck = False
            If cmbbilno.Text <> "" Then
                qr = "select distinct(chno) from purchasematerial where dat=@dat and name= @name and chno= @chno"
            Else
                qr = "select distinct(chno) from purchasematerial where dat=@dat and name= @name"
            End If
            cmd = New MySqlCommand(qr, con)
            cmd.Parameters.AddWithValue("@dat", sc(i))
            cmd.Parameters.AddWithValue("@name", cmbnam.Text)
            cmd.Parameters.AddWithValue("@chno", cmbbilno.Text)
            rd = cmd.ExecuteReader
            ' Each distinct bill number on this date gives one ledger row. The nested queries use
            ' con2 and con3 because rd still holds con open, and a MySQL connection serves one
            ' open reader at a time.
            While rd.Read
                cel = ""
                sno = 0
                cnt = 0
                amt = 0
                tothing = 0
                billtot = 0
                cel = rd.GetString(0)
                con2.Open()
                qr2 = "select total,vat from purchasematerial where dat=@dat and chno=@chno and name= @name"
                cmd3 = New MySqlCommand(qr2, con2)
                cmd3.Parameters.AddWithValue("@dat", sc(i))
                cmd3.Parameters.AddWithValue("@chno", rd.GetString(0))
                cmd3.Parameters.AddWithValue("@name", cmbnam.Text)
                dr2 = cmd3.ExecuteReader
                Try
                    While dr2.Read
                        ' cel holds the bill number as text and is compared numerically. Bills
                        ' numbered 999 or higher add nothing, so their amounts stay 0.
                        If cel < 999 Then
                            cnt = dr2.GetValue(0)
                            billtot = dr2.GetValue(1)
                            ' Each total and VAT is rounded to a whole number before summing. For
                            ' example, 1180.40 and 180.40 add 1180 and 180.
                            amt = amt + Format(cnt, "0")
                            tothing = tothing + Format(billtot, "0")
                        End If
                    End While

                    con2.Close()
                    dr2.Close()
                Catch ex As Exception
                    con2.Close()
                    dr2.Close()
                End Try
                con3.Open()
                qr = "select * from purchasematerial where dat=@dat and chno=@chno and name= @name"
                cmd5 = New MySqlCommand(qr, con3)
                cmd5.Parameters.AddWithValue("@dat", sc(i))
                cmd5.Parameters.AddWithValue("@chno", rd.GetString(0))
                cmd5.Parameters.AddWithValue("@name", cmbnam.Text)
                dr3 = cmd5.ExecuteReader
                Try
                    ' Only the first detail row of the bill is read, to show columns 4 and 5 as
                    ' the particulars.
                    dr3.Read()
                    chck = True
                    If sno = 0 Then
                        ListView1.Items.Add(sc(i))
                        ListView1.Items(itmsno).SubItems.Add(dr3.GetValue(4) & " / " & dr3.GetValue(5))
                        ListView1.Items(itmsno).SubItems.Add(rd.GetString(0))
                    Else
                        ListView1.Items.Add("-")
                        ListView1.Items(itmsno).SubItems.Add("-")
                        ListView1.Items(itmsno).SubItems.Add("-")
                    End If
                    ' The total includes VAT, so the net amount is total minus VAT. For example,
                    ' total 1180 with VAT 180 shows 1000, GST 180 and total 1180, and raises
                    ' depbal by 1180.
                    ListView1.Items(itmsno).SubItems.Add(amt - tothing)
                    ListView1.Items(itmsno).SubItems.Add("0")
                    Dim payamt As Decimal = 0
                    Dim totamt As Decimal = 0
                    ListView1.Items(itmsno).SubItems.Add(tothing)
                    totamt = amt
                    depbal = depbal + totamt
                    If sno = 0 Then
                        ListView1.Items(itmsno).SubItems.Add(totamt)
                        ListView1.Items(itmsno).SubItems.Add(depbal)
                        ListView1.Items(itmsno).SubItems.Add(depbal)
                    Else
                        ListView1.Items(itmsno).SubItems.Add(0)
                        ListView1.Items(itmsno).SubItems.Add("0.00")
                        ListView1.Items(itmsno).SubItems.Add(depbal)
                    End If
                    itmsno += 1
                    sno = sno + 1
                Catch ex As Exception
                Finally
                    dr3.Close()
                    con3.Close()
                End Try
            End While
            rd.Close()
            ' con2 was closed after the bill totals, so it can be reopened here for the payment
            ' slips on this date. The amount query runs on con4 while dr1 keeps con2 busy.
            con2.Open()
            If cmbbilno.Text <> "" Then
                qr = "select distinct(ddno) from payments where dat=@dat and processof='Purchase Material'and id= @id and slipno = @slipno"
            Else
                qr = "select distinct(ddno) from payments where dat=@dat and processof='Purchase Material'and id= @id"
            End If
            cmd = New MySqlCommand(qr, con2)
            cmd.Parameters.AddWithValue("@dat", sc(i))
            cmd.Parameters.AddWithValue("@id", cmbnam.Text)
            cmd.Parameters.AddWithValue("@slipno", cmbbilno.Text)
            dr1 = cmd.ExecuteReader
            While dr1.Read
                Dim tmp1 As Decimal = 0
                con4.Open()
                Dim tmp3 As String
                If cmbbilno.Text <> "" Then
                    columnString = "select amount,ddno,remarks from payments where dat=@dat and processof='Purchase Material'and id= @id and ddno =@ddno and slipno = @slipno"
                Else
                    columnString = "select amount,ddno,remarks from payments where dat=@dat and processof='Purchase Material'and id= @id and ddno =@ddno"
                End If
                cmd5 = New MySqlCommand(columnString, con4)
                cmd5.Parameters.AddWithValue("@dat", sc(i))
                cmd5.Parameters.AddWithValue("@id", cmbnam.Text)
                cmd5.Parameters.AddWithValue("@ddno", dr1.GetString(0))
                cmd5.Parameters.AddWithValue("@slipno", cmbbilno.Text)
                dr = cmd5.ExecuteReader
                Try
                    ' All amounts for this slip number are summed. tmp3 keeps the slip number from
                    ' the last row read.
                    While dr.Read
                        tmp1 += dr.GetValue(0)
                        tmp3 = dr.GetValue(1)
                    End While
                    dr.Close()
                    con4.Close()
                Catch ex As Exception
                    dr.Close()
                    con4.Close()
                End Try
                Dim tmp2 As String
                tmp2 = "Purchase Material"
                ' Slips whose amounts net to zero produce no row. The others are shaded green and
                ' lower depbal. For example, a 500 payment against a balance of 1680 shows 1180.
                If tmp1 <> 0 Then
                    ListView1.Items.Add(sc(i))
                    ListView1.Items(itmsno).SubItems.Add("Pay Aganst  " & tmp2)
                    ListView1.Items(itmsno).SubItems.Add(tmp3)
                    ListView1.Items(itmsno).SubItems.Add("0")
                    ListView1.Items(itmsno).SubItems.Add(tmp1)
                    ListView1.Items(itmsno).SubItems.Add("0")
                    ListView1.Items(itmsno).SubItems.Add("0")
                    ListView1.Items(itmsno).BackColor = Color.LightGreen
                    depbal = depbal - tmp1
                    ListView1.Items(itmsno).SubItems.Add(depbal)
                    itmsno += 1
                End If
            End While
            con2.Close()
            dr1.Close()
        Next

    End Sub

    ''' <summary>
    ''' Writes one summary row per supplier: the range's bill total, payments, opening balance, the
    ''' closing figure, and a running total over all suppliers so far.
    ''' </summary>
    Sub load_purmatall0()
        ListView1.Items.Clear()
        Dim cmd, cmd1, cmd2, cmd3, cmd4 As MySqlCommand
        Dim i, j, ii As Integer
        Dim nme As List(Of String)
        Dim cnt As Decimal
        Dim opn As String = ""
        Dim opnbal As Decimal = 0
        Dim nic As Decimal
        Dim sno, k As Integer
        Dim columnString As String
        Dim dr, dr1, dr2, dr3, dr4 As MySqlDataReader
        Dim idcnt As Integer = 0
        Dim totgrp As Decimal = 0
        Dim ahead As New List(Of String)
        Dim cel As String
        Dim pdno As Integer
        Dim sumcrdt As Decimal
        Dim sumdebit As Decimal
        Dim depbal As Decimal
        Dim rslcr, rdsldbt, rsldes, rsladd As Decimal
        Dim pwrhead As String
        ' cel has not been assigned yet, so @n1 becomes an empty string through If(cel, "").
        columnString = "select distinct(name)from purchasematerial where name <> @n1 and name <> @n2 and name <> @n3 and name <> @n4 order by name "
        cmd1 = New MySqlCommand(columnString, con)
        cmd1.Parameters.AddWithValue("@n1", If(cel, ""))
        cmd1.Parameters.AddWithValue("@n2", If(id2, ""))
        cmd1.Parameters.AddWithValue("@n3", If(id3, ""))
        cmd1.Parameters.AddWithValue("@n4", If(id4, ""))
        dr = cmd1.ExecuteReader
        Try
            While dr.Read
                ahead.Add(dr.GetString(0))
            End While

            dr.Close()
        Catch ex As Exception
            dr.Close()
        End Try
        idcnt = 0
        j = 1
        For i = 0 To ahead.Count - 1
            ' The opening balance is the third column of the last netbal row for the supplier. No
            ' date or remark filter is applied here.
            columnString = "select * from netbal where id= @id"
            cmd1 = New MySqlCommand(columnString, con)
            cmd1.Parameters.AddWithValue("@id", ahead(i))
            dr = cmd1.ExecuteReader
            opnbal = 0
            Try
                While dr.Read
                    opnbal = dr.GetValue(2)
                End While
                dr.Close()
            Catch ex As Exception
                dr.Close()
            End Try
            opn = Datfrom.Text
            sno = 0
            rdsldbt = 0
            rslcr = 0
            sumcrdt = 0
            pwrhead = ""

            columnString = "select * from purchasematerial where name= @name"
            cmd3 = New MySqlCommand(columnString, con)
            cmd3.Parameters.AddWithValue("@name", ahead(i))
            dr1 = cmd3.ExecuteReader
            Try
                While dr1.Read
                    ' Column 9 is read as text and compared numerically. Only rows below 999 that
                    ' are dated inside the range add their rounded column 8 to sumcrdt.
                    pwrhead = dr1.GetValue(9)
                    If pwrhead < 999 Then
                        If CheckGreaterMonth(Datfrom.Text, dr1.GetValue(0)) = True And CheckGreaterMonth(dr1.GetValue(0), Datto.Text) = True Then
                            rsldes = dr1.GetValue(8)
                            sumcrdt = sumcrdt + Format(rsldes, "0")
                        End If
                    End If
                End While
                dr1.Close()
            Catch ex As Exception
                dr1.Close()
            End Try
            rslcr = 0
            rdsldbt = 0
            Dim ttlass, sumdbt, bk As Decimal
            sumdbt = 0
            ' Payments are matched with processof 'Purchase Item' and summed from column 3 when
            ' their date falls in range.
            columnString = "select * from payments where processof ='Purchase Item'and id= @id"
            cmd2 = New MySqlCommand(columnString, con)
            cmd2.Parameters.AddWithValue("@id", ahead(i))
            dr4 = cmd2.ExecuteReader
            Try
                While dr4.Read
                    If CheckGreaterMonth(Datfrom.Text, dr4.GetValue(0)) = True And CheckGreaterMonth(dr4.GetValue(0), Datto.Text) = True Then
                        sumdbt = sumdbt + dr4.GetValue(3)
                    End If
                End While
                dr4.Close()
            Catch ex As Exception
                dr4.Close()
            End Try

            ' bk = bills − payments + opening balance, and totgrp accumulates bk. For example,
            ' bills 5000, payments 2000 and opening 500 give bk 3500; with a previous totgrp of
            ' 1000, the row shows 4500.
            ttlass = sumcrdt - sumdbt
            bk = ttlass + opnbal
            totgrp = totgrp + bk
            ' The first column is the 1-based serial j. idcnt is the 0-based index of the same
            ' row.
            ListView1.Items.Add(j)
            ListView1.Items(idcnt).SubItems.Add(ahead(i))
            ListView1.Items(idcnt).SubItems.Add("0")
            ListView1.Items(idcnt).SubItems.Add(sumcrdt)
            ListView1.Items(idcnt).SubItems.Add(sumdbt)
            ListView1.Items(idcnt).SubItems.Add(opnbal)
            ListView1.Items(idcnt).SubItems.Add(bk)
            ListView1.Items(idcnt).SubItems.Add(totgrp)
            idcnt = idcnt + 1
            j += 1
        Next
        idcnt = idcnt + 1

    End Sub

    ''' <summary>
    ''' Dispatches the report. RadioButton4 or an unchecked CheckBox5 shows payments. Otherwise
    ''' RadioButton3 selects detailed reports and RadioButton2 material reports, and CheckBox4 picks
    ''' the summary loaders.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Panel1.Visible = False
        ListView1.Items.Clear()
        If RadioButton4.Checked = True Then
            load_Paymnt()

        ElseIf CheckBox5.Checked = True Then
            ' ListView1.Clear removes columns as well as items, so the headers are rebuilt before
            ' each loader fills rows.
            ListView1.Clear()
            ListView1.Columns.Add("Date", 70)
            ListView1.Columns.Add("Partiqulars", 300)
            ListView1.Columns.Add("Bill/Memo No", 80)
            ListView1.Columns.Add("Amount", 100)
            ListView1.Columns.Add("Gst Amt", 80)
            ListView1.Columns.Add("Tot.Amt.", 100)
            ListView1.Columns.Add("Pay Amt.", 100)
            ListView1.Columns.Add("Tot.Balance Rs", 120)
            If RadioButton3.Checked = True Then '-------Detailed--Summery------
                If CheckBox4.Checked = False Then
                    ' With neither a supplier nor a bill number, the all-supplier summary is used
                    ' regardless of CheckBox4.
                    If cmbnam.Text = "" And cmbbilno.Text = "" Then
                        load_datallpursum()
                        data = False
                    Else
                        load_datapur()
                        data = True
                    End If

                Else
                    If cmbnam.Text = "" And cmbbilno.Text = "" Then
                        load_datallpursum()
                        data = False
                    Else
                        load_datapursum()
                        data = True
                    End If

                End If

            ElseIf RadioButton2.Checked = True Then
                ' The header set is rebuilt for material reports. The third column is labelled
                ' "Bill No." for all suppliers and "Bill/Chq No." when one supplier is chosen,
                ' because that view mixes bills and payment slips.
                ListView1.Items.Clear()
                ListView1.Clear()
                ListView1.Columns.Add("Date", 70)
                ListView1.Columns.Add("Partiqulars", 300)
                If cmbnam.Text = "" Then
                    ListView1.Columns.Add("Bill No.", 60)
                Else
                    ListView1.Columns.Add("Bill/Chq No.", 60)
                End If

                ListView1.Columns.Add("Amount", 90)
                ListView1.Columns.Add("Gst Amt.", 70)
                ListView1.Columns.Add("Tot.Amt Rs", 100)
                ListView1.Columns.Add("Pay.Amt", 100)
                ListView1.Columns.Add("Bal.Amt Rs", 120)
                ' If CheckBox4 is unchecked, the per-bill loaders run and data is left unchanged.
                ' Only the summary loaders update the data flag.
                If CheckBox4.Checked = False Then
                    If cmbnam.Text = "" And cmbbilno.Text = "" Then
                        load_purmatall()
                    Else
                        load_purmat()
                    End If
                Else
                    If cmbnam.Text = "" And cmbbilno.Text = "" Then
                        load_datallpursummat0()
                        data = False
                    Else
                        load_datapursummat0()
                        data = True
                    End If
                End If

            End If
        Else


            load_Paymnt()
        End If


    End Sub
End Class
