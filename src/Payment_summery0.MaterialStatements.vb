' Builds material-purchase statements in ListView1 from the MySQL tables purchasematerial,
' payments and netbal. load_purmat0 builds a dated ledger for the party in cmbnam, optionally
' limited to the bill in cmbbilno. It starts with an opening-balance row, then lists each date in
' order with its bill rows followed by green payment rows, and carries a running balance in the
' last column. load_purmatall0 builds one summary row per party with purchases, payments, opening
' amount and a cumulative total. Button2_Click resets the list columns and picks a loader from the
' radio buttons and check boxes, while the loaders share the form's connections, nesting readers
' on con2, con3 and con4 because a MySQL connection serves one open reader at a time.
Imports MySql.Data.MySqlClient
Partial Public Class Payment_summery0
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim data As String

    Friend WithEvents Panel1 As System.Windows.Forms.Panel


    ''' <summary>
    ''' Precondition: con must already be open and con2, con3 and con4 closed, because this method
    ''' reads on con and opens and closes the other three itself.
    ''' </summary>
    Sub load_purmat0()

        ListView1.Items.Clear()

        Dim dtn As New List(Of String)
        Dim cmdin As MySqlCommand
        Dim cmdin3 As MySqlCommand
        Dim cm As MySqlCommand
        Dim cm2 As MySqlCommand
        Dim rd As MySqlDataReader
        Dim rd2 As MySqlDataReader
        Dim rd3 As MySqlDataReader
        Dim rd4 As MySqlDataReader
        Dim sql As String
        Dim sql2 As String
        Dim sql3 As String
        Dim sql4 As String
        Dim ct As Integer
        Dim stos As Integer
        Dim stoo As String
        ' ctr indexes the row just added: each Items.Add is followed by subitems on Items(ctr) and
        ' then ctr + 1, so ctr must keep equal to ListView1.Items.Count.
        Dim ctr As Integer = 0
        Dim amt, samt, tac, cbal, adda, ototal, aabal As Decimal
        Dim datepay As String = ""
        Dim adv As Decimal = 0
        Dim chk As String
        Dim det As String
        stos = 0
        ' chk is a String, so False is stored as "False"; the later comparison with True converts
        ' it back.
        chk = False

        ' Of the party's Purchase Material netbal rows whose date (column 1) lies in the
        ' Datfrom–Datto range, the last one read supplies the opening date and amount (column 2);
        ' if none match, the amount stays 0.
        sql = "select * from netbal where id= @id and remark2='Purchase Material'"

        cmdin = New MySqlCommand(sql, con)
        cmdin.Parameters.AddWithValue("@id", cmbnam.Text)
        rd = cmdin.ExecuteReader

        Try
            While rd.Read = True
                If CheckGreaterMonth(Datfrom.Text, rd.GetValue(1)) And CheckGreaterMonth(rd.GetValue(1), Datto.Text) Then
                    datepay = rd.GetString(1)
                    adv = rd.GetValue(2)
                    chk = True
                End If
            End While

            rd.Close()
        Catch ex As Exception
            rd.Close()
        End Try

        ' When no netbal row fell in range, the opening row is dated Datfrom instead.
        If chk = True Then
            datepay = datepay
        Else
            datepay = Datfrom.Text
        End If

        ' The opening amount fills the total and all three balance columns and seeds the running
        ' balance ototal.
        ListView1.Items.Add(datepay)
        ListView1.Items(ctr).SubItems.Add("Opening Balance")
        ListView1.Items(ctr).SubItems.Add("Opn Bal.")
        ListView1.Items(ctr).SubItems.Add(adv)
        ListView1.Items(ctr).SubItems.Add("0.00")
        ListView1.Items(ctr).SubItems.Add("0.00")
        ListView1.Items(ctr).SubItems.Add(adv)
        ListView1.Items(ctr).SubItems.Add(adv)
        ListView1.Items(ctr).SubItems.Add(adv)
        ctr = ctr + 1
        ototal = ototal + adv

        ' dtn gathers every distinct date that has a bill or a payment, limited to one bill number
        ' when cmbbilno is filled.
        If cmbbilno.Text <> "" Then
            sql = "select distinct(dat) from purchasematerial where name= @name and chno= @chno"
        Else
            sql = "select distinct(dat) from purchasematerial where name= @name"
        End If

        cmdin = New MySqlCommand(sql, con)
        cmdin.Parameters.AddWithValue("@name", cmbnam.Text)
        ' Both parameters are always added; only the query text that mentions @chno uses the
        ' second one.
        cmdin.Parameters.AddWithValue("@chno", cmbbilno.Text)
        rd = cmdin.ExecuteReader
        While rd.Read = True
            If CheckGreaterMonth(Datfrom.Text, rd.GetValue(0)) And CheckGreaterMonth(rd.GetValue(0), Datto.Text) = True Then
                dtn.Add(rd.GetString(0))
            End If
        End While
        rd.Close()
        If cmbbilno.Text <> "" Then
            sql = "select distinct(dat) from payments where processof ='Purchase Material' and id= @id and slipno = @slipno"
        Else
            sql = "select distinct(dat) from payments where processof ='Purchase Material' and id= @id"
        End If
        cmdin = New MySqlCommand(sql, con)
        cmdin.Parameters.AddWithValue("@id", cmbnam.Text)
        cmdin.Parameters.AddWithValue("@slipno", cmbbilno.Text)
        rd = cmdin.ExecuteReader

        While rd.Read = True
            ' Without a bill filter, payment dates are kept only inside the range; with a bill
            ' filter, every payment date for that slip number is taken without the range test. In
            ' both cases, dates already in dtn are skipped by the linear search.
            If cmbbilno.Text = "" Then
                If CheckGreaterMonth(Datfrom.Text, rd.GetValue(0)) And CheckGreaterMonth(rd.GetValue(0), Datto.Text) = True Then
                    Dim fou As Boolean = False
                    For j = 0 To dtn.Count - 1 Step 1
                        If rd.GetString(0) = dtn(j) Then
                            fou = True
                            Exit For
                        End If
                    Next
                    If fou = False Then
                        dtn.Add(rd.GetString(0))
                    End If
                End If
            Else
                Dim fou As Boolean = False
                For j = 0 To dtn.Count - 1 Step 1
                    If rd.GetString(0) = dtn(j) Then
                        fou = True
                        Exit For
                    End If
                Next
                If fou = False Then
                    dtn.Add(rd.GetString(0))
                End If
            End If

        End While
        rd.Close()

        ' Bubble sort: an adjacent pair is swapped whenever CheckGreaterMonth(previous, next) is
        ' false. Afterwards, every neighbouring pair passes the same test used for the range
        ' bounds, so a later date followed by an earlier one ends up reversed.
        For j = 1 To dtn.Count - 1 Step 1
            For k = 1 To dtn.Count - j Step 1
                Dim gb2 As Boolean = CheckGreaterMonth(dtn(k - 1), dtn(k))

                If gb2 = True Then
                Else
                    Dim tem As String
                    tem = dtn(k)
                    dtn(k) = dtn(k - 1)
                    dtn(k - 1) = tem
                End If
            Next
        Next


        Dim flg As Boolean = False
        ' For each date, bills are listed before payments, so the running balance rises with that
        ' day's bills before the day's payments are subtracted.
        For j = 0 To dtn.Count - 1 Step 1

            flg = False


            If cmbbilno.Text <> "" Then
                sql4 = "select distinct(chno) from purchasematerial where dat=@dat and name= @name and chno= @chno"
            Else
                sql4 = "select distinct(chno) from purchasematerial where dat=@dat and name= @name"
            End If
            cmdin = New MySqlCommand(sql4, con)
            cmdin.Parameters.AddWithValue("@dat", dtn(j))
            cmdin.Parameters.AddWithValue("@name", cmbnam.Text)
            cmdin.Parameters.AddWithValue("@chno", cmbbilno.Text)
            ' rd2 stays open on con for the whole bill loop, which is why the sums and detail rows
            ' are read on con2 and con3.
            rd2 = cmdin.ExecuteReader
            While rd2.Read = True
                ' The per-bill accumulators are reset so each bill's row shows only its own sums.
                det = ""
                ct = 0
                amt = 0
                samt = 0
                tac = 0
                adda = 0
                aabal = 0
                det = rd2.GetString(0)

                ' con2 is opened per bill, and the Try closes it on either path so the next Open
                ' succeeds.
                con2.Open()
                sql = "select total,vat from purchasematerial where dat=@dat" + "  and chno=@chno and name= @name"
                cm = New MySqlCommand(sql, con2)
                cm.Parameters.AddWithValue("@dat", dtn(j))
                cm.Parameters.AddWithValue("@chno", rd2.GetString(0))
                cm.Parameters.AddWithValue("@name", cmbnam.Text)
                rd = cm.ExecuteReader
                Try
                    While rd.Read = True
                        ' det holds the bill number as text and is compared numerically, so only
                        ' bills numbered below 999 add to amt and tac; a non-numeric number raises
                        ' an error, the Catch runs, and the sums stay 0.
                        If det < 999.0 Then
                            samt = rd.GetValue(0)
                            adda = rd.GetValue(1)
                            ' Each value is rounded to a whole number by Format before summing;
                            ' for example, a total of 1234.6 and vat of 61.7 add 1235 to amt and
                            ' 62 to tac.
                            amt = amt + (Format(samt, "0"))
                            tac = tac + (Format(adda, "0"))
                        End If
                    End While
                    con2.Close()
                    rd.Close()
                Catch ex As Exception
                    con2.Close()
                    rd.Close()
                End Try

                con3.Open()
                sql = "select * from purchasematerial where dat=@dat" + "  and chno=@chno and name= @name"
                cm2 = New MySqlCommand(sql, con3)
                cm2.Parameters.AddWithValue("@dat", dtn(j))
                cm2.Parameters.AddWithValue("@chno", rd2.GetString(0))
                cm2.Parameters.AddWithValue("@name", cmbnam.Text)
                rd3 = cm2.ExecuteReader
                Try
                    ' Only the first detail row of the bill is read, to supply columns 4 and 5 for
                    ' the particulars text.
                    rd3.Read()
                    flg = True
                    If ct = 0 Then
                        ListView1.Items.Add(dtn(j))
                        ListView1.Items(ctr).SubItems.Add(rd3.GetValue(4) & " / " & rd3.GetValue(5))
                        ListView1.Items(ctr).SubItems.Add(rd2.GetString(0))
                    Else
                        ListView1.Items.Add("-")
                        ListView1.Items(ctr).SubItems.Add("-")
                        ListView1.Items(ctr).SubItems.Add("-")
                    End If
                    ' Tot.Amt shows amt − tac, for example 1235 − 62 = 1173. The tax column shows
                    ' tac, and the bill balance is the full amt, which is also added to ototal.
                    ListView1.Items(ctr).SubItems.Add(amt - tac)
                    ListView1.Items(ctr).SubItems.Add("0")
                    aabal = 0
                    cbal = 0
                    ListView1.Items(ctr).SubItems.Add(tac)
                    cbal = (amt)
                    ototal = ototal + (cbal)
                    If ct = 0 Then
                        ListView1.Items(ctr).SubItems.Add(cbal)
                        ListView1.Items(ctr).SubItems.Add(ototal)
                        ListView1.Items(ctr).SubItems.Add(ototal)
                    Else
                        ListView1.Items(ctr).SubItems.Add("0")
                        ListView1.Items(ctr).SubItems.Add("0.00")
                        ListView1.Items(ctr).SubItems.Add(ototal)
                    End If
                    ctr = ctr + 1
                    ct = ct + 1
                Catch ex As Exception
                Finally
                    ' Finally closes rd3 and con3 even when the row could not be read, so the next
                    ' bill can reopen con3.
                    rd3.Close()
                    con3.Close()
                End Try
            End While
            ' rd2 must be closed here because the same variable is reused below for each cheque's
            ' amounts.
            rd2.Close()
            ' rd4 lists the distinct cheque numbers (ddno) paid on this date and stays open on
            ' con2 while each cheque's amounts are summed on con4.
            con2.Open()
            If cmbbilno.Text <> "" Then
                sql2 = "select distinct(ddno) from payments where dat=@dat and processof='Purchase Material' and id= @id and slipno = @slipno"
            Else
                sql2 = "select distinct(ddno) from payments where dat=@dat and processof='Purchase Material' and id= @id"
            End If
            cmdin = New MySqlCommand(sql2, con2)
            cmdin.Parameters.AddWithValue("@dat", dtn(j))
            cmdin.Parameters.AddWithValue("@id", cmbnam.Text)
            cmdin.Parameters.AddWithValue("@slipno", cmbbilno.Text)
            rd4 = cmdin.ExecuteReader

            While rd4.Read = True
                tac = 0
                con4.Open()
                If cmbbilno.Text <> "" Then
                    sql3 = "select amount,ddno,remarks from payments where dat=@dat and processof='Purchase Material' and id= @id and ddno =@ddno and slipno = @slipno"
                Else
                    sql3 = "select amount,ddno,remarks from payments where dat=@dat and processof='Purchase Material' and id= @id and ddno =@ddno"
                End If
                cmdin3 = New MySqlCommand(sql3, con4)
                cmdin3.Parameters.AddWithValue("@dat", dtn(j))
                cmdin3.Parameters.AddWithValue("@id", cmbnam.Text)
                cmdin3.Parameters.AddWithValue("@ddno", rd4.GetString(0))
                cmdin3.Parameters.AddWithValue("@slipno", cmbbilno.Text)
                rd2 = cmdin3.ExecuteReader
                Try
                    While rd2.Read = True
                        ' tac becomes the sum of all amounts for this cheque and date; stoo keeps
                        ' the ddno of the last row read, shown as the cheque number.
                        tac = tac + rd2.GetValue(0)
                        stoo = rd2.GetValue(1)
                    End While
                    rd2.Close()
                    con4.Close()
                Catch ex As Exception
                    rd2.Close()
                    con4.Close()
                End Try
                det = "Purchase Material"

                ' A cheque whose amounts sum to zero gets no row and leaves the running balance
                ' unchanged.
                If tac <> 0 Then

                    ListView1.Items.Add(dtn(j))
                    ListView1.Items(ctr).SubItems.Add("Pay Aganst" & "  " & det)
                    ListView1.Items(ctr).SubItems.Add(stoo)
                    ListView1.Items(ctr).SubItems.Add("0")
                    ListView1.Items(ctr).SubItems.Add(tac)
                    ListView1.Items(ctr).SubItems.Add("0")
                    ListView1.Items(ctr).SubItems.Add("0")
                    ListView1.Items(ctr).BackColor = Color.LightGreen
                    ' The payment lowers the running balance; for example, 2173 becomes 1173 after
                    ' a payment of 1000.
                    ototal = ototal - tac
                    ListView1.Items(ctr).SubItems.Add(ototal)
                    ctr = ctr + 1
                End If

            End While
            con2.Close()
            rd4.Close()
        Next

    End Sub

    ''' <summary>
    ''' Precondition: con must be open; every query here runs on con one after another, each reader
    ''' closed before the next command executes.
    ''' </summary>
    Sub load_purmatall0()

        ListView1.Items.Clear()
        Dim cmdin As MySqlCommand
        Dim cmd2 As MySqlCommand
        Dim cm3 As MySqlCommand
        Dim cm4 As MySqlCommand
        Dim dtn As New List(Of String)
        Dim rd As MySqlDataReader
        Dim rd2 As MySqlDataReader
        Dim rd3 As MySqlDataReader
        Dim sql, sql2 As String
        Dim sql3, sql4 As String
        Dim slno As Integer
        Dim namno As Integer
        Dim total As Decimal = 0
        Dim datepayment As String = ""
        Dim advance As Decimal = 0
        Dim ctr As Integer = 0
        Dim amt, samt, tac As Decimal
        Dim det As String

        Dim aabal, totbal As Decimal
        Dim adva, addate As Decimal
        Dim gb As Boolean
        Dim radd, radva As Decimal

        Dim dir As New List(Of String)
        Dim hr As String


        Dim tradva, tradd, troad, tottroad, troadva As Decimal
        Dim boo As Integer
        Dim radvan, aobal As Decimal

        ' Parties with these four fixed names are left out of the summary; id2, id3 and id4 are
        ' form fields that are overwritten here.
        hr = "HEAD OFFICE-SRINAGAR"
        id2 = "HEAD OFFICE"
        id3 = "B.O. DELHI"
        id4 = "B.O.DELHI"

        ' The distinct names come back ordered by name, which fixes the row order and the serial
        ' numbers.
        sql = "select distinct(name)from purchasematerial where name <> @hr and " + "name <> @match2 and " + "name <> @match3 and " + "name <> @match4 order by name "
        cmdin = New MySqlCommand(sql, con)
        cmdin.Parameters.AddWithValue("@hr", hr)
        cmdin.Parameters.AddWithValue("@match2", id2)
        cmdin.Parameters.AddWithValue("@match3", id3)
        cmdin.Parameters.AddWithValue("@match4", id4)
        rd = cmdin.ExecuteReader
        Try
            While rd.Read = True
                dir.Add(rd.GetString(0))
            End While
            rd.Close()
        Catch ex As Exception
            rd.Close()
        End Try

        namno = 0
        slno = 1


        For i = 0 To dir.Count - 1 Step 1
            ' aabal takes the amount (column 2) of the last netbal row for the party, with no date
            ' or remark filter, and is 0 if there is none.
            sql = "select * from netbal where id= @id"
            cmdin = New MySqlCommand(sql, con)
            cmdin.Parameters.AddWithValue("@id", dir(i))
            rd = cmdin.ExecuteReader
            aabal = 0
            Try
                While rd.Read = True
                    aabal = rd.GetValue(2)
                End While
                rd.Close()
            Catch ex As Exception
                rd.Close()
            End Try

            datepayment = Datfrom.Text

            boo = 0
            addate = 0
            aobal = 0
            totbal = 0
            det = ""

            ' Purchases: rows whose column 9 is numerically below 999 and whose date (column 0) is
            ' in range add column 8, rounded to a whole number, to addate.
            sql3 = "select * from purchasematerial where name= @name"
            cm3 = New MySqlCommand(sql3, con)
            cm3.Parameters.AddWithValue("@name", dir(i))
            rd2 = cm3.ExecuteReader
            Try
                While rd2.Read = True
                    det = rd2.GetValue(9)
                    If det < 999.0 Then
                        gb = CheckGreaterMonth(Datfrom.Text, rd2.GetValue(0)) And CheckGreaterMonth(rd2.GetValue(0), Datto.Text)
                        If gb = True Then
                            aobal = rd2.GetValue(8)
                            addate = addate + (Format(aobal, "0"))
                        End If
                    End If
                End While
                rd2.Close()
            Catch ex As Exception
                rd2.Close()
            End Try

            radva = 0
            radd = 0
            ' Payments: column 3 of the party's Purchase Material payments dated in range is
            ' summed into radva.
            sql4 = "select * from payments where processof ='Purchase Material' and id= @id"
            cm4 = New MySqlCommand(sql4, con)
            cm4.Parameters.AddWithValue("@id", dir(i))
            rd3 = cm4.ExecuteReader
            Try
                While rd3.Read = True
                    gb = CheckGreaterMonth(Datfrom.Text, rd3.GetValue(0)) And CheckGreaterMonth(rd3.GetValue(0), Datto.Text)
                    If gb = True Then
                        radva = radva + rd3.GetValue(3)
                    End If
                End While
                rd3.Close()
            Catch ex As Exception
                rd3.Close()
            End Try
            ' Party balance = purchases − payments + opening, for example 2000 − 1200 + 500 =
            ' 1300. total carries the cumulative sum, so after a previous total of 700 this row
            ' shows 2000.
            totbal = (addate - radva) + aabal
            total = total + totbal

            ' The row holds, in order: serial number, party, "0", purchases, payments, opening
            ' amount, party balance and cumulative total.
            ListView1.Items.Add(slno)
            ListView1.Items(ctr).SubItems.Add(dir(i))
            ListView1.Items(ctr).SubItems.Add("0")
            ListView1.Items(ctr).SubItems.Add(addate)
            ListView1.Items(ctr).SubItems.Add(radva)
            ListView1.Items(ctr).SubItems.Add(aabal)
            ListView1.Items(ctr).SubItems.Add(totbal)
            ListView1.Items(ctr).SubItems.Add(total)
            ctr = ctr + 1
            slno = slno + 1
        Next
        ctr = ctr + 1

    End Sub
    ''' <summary>
    ''' RadioButton1 or RadioButton4 always lead to load_Paymnt. Otherwise CheckBox5 decides between
    ''' the purchase reports and load_Paymnt.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Panel1.Visible = False
        ListView1.Items.Clear()
        If RadioButton1.Checked = True Then
            load_Paymnt()
        ElseIf RadioButton4.Checked = True Then
            load_Paymnt()
        ElseIf CheckBox5.Checked = True Then
            ' ListView1.Clear removes the columns as well as the items, so the eight headers are
            ' re-added before a loader fills the rows.
            ListView1.Clear()
            ListView1.Columns.Add("Date", 70)
            ListView1.Columns.Add("Partiqulars", 300)
            ListView1.Columns.Add("Bill/Cheq No", 100)
            ListView1.Columns.Add("Tot.Amt", 100)
            ListView1.Columns.Add("Pay/Pen Amt.", 100)
            ListView1.Columns.Add("Inc./Tax", 100)
            ListView1.Columns.Add("Balance Rs", 100)
            ListView1.Columns.Add("Tot.Balance Rs", 120)
            ' With RadioButton3, the all-parties summary runs only when both the name and bill
            ' boxes are empty; otherwise CheckBox4 chooses load_datapursum over load_datapur.
            If RadioButton3.Checked = True Then
                If CheckBox4.Checked = False Then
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
                ListView1.Items.Clear()
                ListView1.Clear()
                ListView1.Columns.Add("Date", 70)
                ListView1.Columns.Add("Partiqulars", 300)
                ' The third header reads "Bill No." for the all-parties view and "Bill/Cheq No."
                ' when a party is chosen.
                If cmbnam.Text = "" Then
                    ListView1.Columns.Add("Bill No.", 100)
                Else
                    ListView1.Columns.Add("Bill/Cheq No.", 100)
                End If
                ListView1.Columns.Add("Tot.Amt", 80)
                ListView1.Columns.Add("Pay.Amt", 100)
                ListView1.Columns.Add("Tax Amt.", 100)
                ListView1.Columns.Add("Balance Rs", 100)
                ListView1.Columns.Add("Tot.Balance Rs", 120)
                ' This mirrors the RadioButton3 choice: unchecked selects load_purmatall or
                ' load_purmat, and checked selects the mat0 summary loaders. data is set only in
                ' the checked case.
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
            ' Reached when CheckBox5 is unchecked and neither RadioButton1 nor RadioButton4 is
            ' checked.
            load_Paymnt()
        End If

    End Sub


End Class
