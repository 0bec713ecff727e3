' Builds two purchase summaries on this form from the MySQL tables. load_datallpursummat collects
' chno values from purchasematerial that fall between Datfrom and Datto, totals each one's value
' and earlier amount, subtracts payments logged against that slip, and adds one ListView1 row per
' chno with a running total. load_datapuramt starts from the netbal figure for the name in cmbnam
' and merges purchase and payment dates into one ordered list. For each date it adds the net value
' of the purchase rows and subtracts that day's payments, and the sign of the result sets
' lbldr_cr. Both methods read on con, which must already be open, and open and close con2, con3
' and con4 themselves.
Imports MySql.Data.MySqlClient


Partial Public Class Payment_summery2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills ListView1 with one row per qualifying chno. Each row holds that chno's value, paid
    ''' amount, earlier amount, net and the running net across rows.
    ''' </summary>
    Public Sub load_datallpursummat()
        ' Clearing first keeps i in step with the rows, because ListView1.Items(i) must address
        ' the row just added.
        ListView1.Items.Clear()
        Dim z, totamt As Decimal
        Dim qstr, id5 As String
        Dim cmd, cmd2, cmd3, cmd4 As MySqlCommand
        Dim lstother As New List(Of String)
        Dim i As Integer = 0
        Dim flag, flag2 As Boolean
        Dim dr, dr2, dr3 As MySqlDataReader
        Dim j As Integer
        Dim paidamt, purprev, microtal, inttot As Decimal

        Dim rname As String
        Dim recnt As Integer
        totamt = 0
        rname = ""
        paidamt = 0
        z = 0

        ' Rows whose name matches any of these four are left out by the first query. Both Delhi
        ' spellings are listed so that either form is excluded.
        id = "HEAD OFFICE"
        id2 = "HEAD OFFICE-SRINAGAR"
        id3 = "B.O. DELHI"

        id4 = "B.O.DELHI"

        qstr = "select distinct(chno),dat from purchasematerial  where name <> @id and name <> @id2 and name <> @id3 and name <> @id4 order by chno"
        cmd = New MySqlCommand(qstr, con)
        cmd.Parameters.AddWithValue("@id", id)
        cmd.Parameters.AddWithValue("@id2", id2)
        cmd.Parameters.AddWithValue("@id3", id3)
        cmd.Parameters.AddWithValue("@id4", id4)
        dr = cmd.ExecuteReader
        Try

            While dr.Read
                id5 = dr.GetValue(0)
                ' A row is kept only when CheckGreaterMonth holds both from Datfrom to the row
                ' date and from the row date to Datto.
                If CheckGreaterMonth(Datfrom.Text, dr.GetValue(1)) = True And CheckGreaterMonth(dr.GetValue(1), Datto.Text) = True Then
                    ' Only numeric chno values below 999 are kept. For example, "45" passes while
                    ' "1200" fails the comparison, and "A12" fails IsNumeric, so AndAlso never
                    ' compares it.
                    If IsNumeric(id5) AndAlso id5 < 999 Then
                        If Not lstother.Contains(dr.GetString(0)) Then lstother.Add(dr.GetString(0))
                    End If

                End If
            End While
            dr.Close()
        Catch ex As Exception
            ' If a read fails partway, the chno values gathered so far are still processed below.
            dr.Close()
        End Try
        flag = False
        j = 0
        ' z, microtal and inttot are reset for each chno, so a row shows only its own figures,
        ' while totamt carries on across rows.
        For k = 0 To lstother.Count - 1
            flag = False
            z = 0
            cmd2 = New MySqlCommand

            Dim rcnt As Integer = 0
            Dim amt, roy, adv, r, cgst, sgst, tcs As Decimal
            Dim tamt As Decimal
            amt = 0
            roy = 0
            Dim rec As Integer
            Dim cm, cm2, cm3, cm4, fmu, sname, lrno, des, fabtype As String
            Dim tr, roytaxamt, rectotamt, prevrctot As Decimal
            adv = 0
            cgst = 0
            tamt = 0
            r = 0
            tcs = 0
            rec = 0
            rectotamt = 0
            inttot = 0
            microtal = 0
            tr = 0
            rcnt = 0
            cm = "select * from purchasematerial where chno =@chno"
            cmd2 = New MySqlCommand(cm, con)
            cmd2.Parameters.AddWithValue("@chno", lstother(k))
            dr2 = cmd2.ExecuteReader
            Try
                While dr2.Read
                    ' Each purchasematerial row is filtered by the date in its column 0, using the
                    ' same two range tests.
                    If CheckGreaterMonth(Datfrom.Text, dr2.GetValue(0)) = True And CheckGreaterMonth(dr2.GetValue(0), Datto.Text) = True Then
                        tr = 0
                        flag = False
                        fabtype = ""
                        lrno = ""
                        cm3 = ""
                        sname = ""
                        prevrctot = 0
                        Try
                            ' tr is zeroed just above, so after this line it holds only this row's
                            ' column 6.
                            tr += dr2.GetValue(6)
                            sname = dr2.GetString(9)
                        Catch ex As Exception

                        End Try
                        ' If column 7 or column 11 cannot be read, both fall back to 0, even when
                        ' column 7 alone was read.
                        Try
                            rectotamt = dr2.GetValue(7)
                            prevrctot = dr2.GetValue(11)
                        Catch ex As Exception
                            rectotamt = "0"
                            prevrctot = "0"
                        End Try

                        Try

                            z = z + dr2.GetValue(11)
                            ' The row value is rate times tr, rounded to a whole number by Format
                            ' and converted back to Decimal. For example, 12.4 × 3 = 37.2 adds 37.
                            microtal = microtal + Format(rectotamt * tr, "0")
                            inttot = inttot + Format(prevrctot, "0")
                            ' Tot_pcs builds up across rows and is reset to 0 after each chno at
                            ' the end of the loop.
                            Tot_pcs = Tot_pcs + tr
                            rectotamt = "0"
                            prevrctot = "0"
                        Catch ex As Exception

                        End Try


                    End If
                End While
                ' Payments are read on con3 because dr2 still has con open, and a MySqlConnection
                ' allows only one open reader at a time.
                con3.Open()
                paidamt = 0
                ' Payments are matched when the slip number equals the chno, the process is
                ' 'Purchase Material', and the id comes from column 2.
                cm = "select amount from payments where slipno =@slipno  and processof='Purchase Material'and id= @id"
                cmd3 = New MySqlCommand(cm, con3)
                cmd3.Parameters.AddWithValue("@slipno", lstother(k))
                cmd3.Parameters.AddWithValue("@id", dr2.GetString(2))
                dr3 = cmd3.ExecuteReader
                Try
                    While dr3.Read
                        paidamt = paidamt + dr3.GetValue(0)
                    End While
                Catch ex As Exception


                Finally
                    dr3.Close()
                    con3.Close()

                End Try


                ' Net equals value minus paid plus the earlier amount. For example, 5000 - 1500 +
                ' 200 = 3700, which is then added to totamt.
                r = microtal - paidamt + inttot
                totamt = totamt + r
                purprev = inttot

                dr3.Close()
                con3.Close()

                ' The row's columns are column 0, column 2, column 9, then value, paid, earlier,
                ' net and running total.
                ListView1.Items.Add(dr2.GetString(0))
                ListView1.Items(i).SubItems.Add(dr2.GetString(2))
                ListView1.Items(i).SubItems.Add(dr2.GetString(9))
                ListView1.Items(i).SubItems.Add(microtal)
                ListView1.Items(i).SubItems.Add(paidamt)
                ListView1.Items(i).SubItems.Add(inttot)
                ListView1.Items(i).SubItems.Add(r)
                ListView1.Items(i).SubItems.Add(totamt)
                dr2.Close()

            Catch ex As Exception
                con3.Close()
                con1.Close()
                dr2.Close()

            End Try

            ' i now points to the position the next added row will take.
            i = ListView1.Items.Count

            j += 1
            Tot_pcs = 0
        Next

    End Sub


    ''' <summary>
    ''' Works out the net balance for the name in cmbnam across the purchase and payment dates. It
    ''' shows the result in lblamt, with Cr or Dr in lbldr_cr.
    ''' </summary>
    Public Sub load_datapuramt()
        Dim z, totamt As Decimal
        Dim qstr, id5, id6 As String
        Dim cmd, cmd2, cmd3, cmd4 As MySqlCommand
        Dim lstother As New List(Of String)
        Dim i As Integer = 0
        Dim flag, flag2 As Boolean
        Dim dr, dr2, dr3 As MySqlDataReader
        Dim j As Integer
        Dim paidamt, prev As Decimal
        Dim tdate As String
        Dim found As Boolean
        Dim aa As Decimal
        tdate = ""
        ' id6 marks whether a netbal row was found for the name.
        id6 = False
        aa = 0
        Dim des, fabtype, shape, cust As String
        Dim recnt As Integer
        Dim lrdat As String
        prev = 0
        i = 0
        ' If several netbal rows match, the loop keeps the last one's date (column 1) and amount
        ' (column 2).
        qstr = "select * from netbal where id= @id"
        cmd = New MySqlCommand(qstr, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        Try
            dr = cmd.ExecuteReader

            While dr.Read
                tdate = dr.GetString(1)
                aa = dr.GetValue(2)

                id6 = True


            End While
            dr.Close()
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            ' If reading netbal fails, the method exits and leaves both labels unchanged.
            Exit Sub
        End Try

        If id6 = True Then
            tdate = tdate
        Else

            tdate = Datfrom.Text
        End If

        TextBox1.Text = tdate
        ' The netbal amount becomes the opening balance.
        prev = prev + aa

        qstr = "select distinct(dat) from purchase where sid= @sid"
        cmd = New MySqlCommand(qstr, con)
        cmd.Parameters.AddWithValue("@sid", cmbnam.Text)
        dr = cmd.ExecuteReader
        Try

            While dr.Read
                If id6 = True Then
                    If CheckGreaterMonth(TextBox1.Text, dr.GetValue(0)) = True And CheckGreaterMonth(dr.GetValue(0), Datto.Text) = True Then
                        lstother.Add(dr.GetString(0))
                    End If
                Else
                    If CheckGreaterMonth(Datfrom.Text, dr.GetValue(0)) = True And CheckGreaterMonth(dr.GetValue(0), Datto.Text) = True Then
                        lstother.Add(dr.GetString(0))
                    End If
                End If

            End While
            dr.Close()
        Catch ex As Exception
            dr.Close()
        End Try


        ' Payment dates are always tested against Datfrom. A date is added only if no equal string
        ' is already in the list, which the loop below checks one entry at a time.
        qstr = "select distinct(dat) from payments where processof='purchase Item'and id= @id"
        cmd = New MySqlCommand(qstr, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        dr = cmd.ExecuteReader
        Try
            While dr.Read
                If CheckGreaterMonth(Datfrom.Text, dr.GetValue(0)) = True And CheckGreaterMonth(dr.GetValue(0), Datto.Text) = True Then
                    found = False
                    For k = 0 To lstother.Count - 1
                        If dr.GetString(0) = lstother(k) Then
                            found = True
                            Exit For
                        End If
                    Next
                    If found = False Then
                        lstother.Add(dr.GetString(0))
                    End If
                End If


            End While
            dr.Close()
        Catch ex As Exception
            dr.Close()
        End Try

        Dim date2 As String
        ' Bubble sort. Adjacent dates are swapped whenever CheckGreaterMonth of the earlier and
        ' later entry is False, so each pass k moves one more entry into its final place. Three
        ' dates need two passes.
        For k = 1 To lstother.Count - 1
            For k2 = 1 To lstother.Count - k
                If CheckGreaterMonth(lstother(k2 - 1), lstother(k2)) = True Then

                Else
                    date2 = lstother(k2)
                    lstother(k2) = lstother(k2 - 1)
                    lstother(k2 - 1) = date2
                End If
            Next
        Next
        found = False
        j = 0
        For k = 0 To lstother.Count - 1
            found = False
            z = 0
            cmd2 = New MySqlCommand
            recnt = 0
            Dim rcnt As Integer = 0
            Dim amt, roy, adv, r, cgst, sgst, tcs As Decimal
            Dim tamt As Decimal
            Dim rec As Integer
            Dim cm, fmu, sname As String
            Dim tr, roytaxamt, rectotamt As Decimal
            tamt = 0
            adv = 0
            cgst = 0
            sgst = 0
            r = 0
            tcs = 0
            rec = 0
            tr = 0
            rectotamt = 0
            roytaxamt = 0
            rcnt = 0
            ' Reads every purchase row for this date and name. Each row is filtered again by its
            ' column 1 date.
            cm = "select * from purchase where dat=@dat and sid= @sid"
            cmd2 = New MySqlCommand(cm, con)
            cmd2.Parameters.AddWithValue("@dat", lstother(k))
            cmd2.Parameters.AddWithValue("@sid", cmbnam.Text)
            dr2 = cmd2.ExecuteReader
            Try
                While dr2.Read
                    If CheckGreaterMonth(Datfrom.Text, dr2.GetValue(1)) = True And CheckGreaterMonth(dr2.GetValue(1), Datto.Text) = True Then
                        recnt = 0
                        found = False
                        ' cAREA is reset before calculateArea. The unit letter in column 10 picks
                        ' the unit used with column 7, and an unknown letter or a read error
                        ' leaves cAREA at 0, so the row's value comes out 0.
                        cAREA = 0
                        Try

                            If dr2.GetString(10) = "M" Then
                                calculateArea(dr2.GetString(7), "Meter")
                            ElseIf dr2.GetString(10) = "F" Then
                                calculateArea(dr2.GetString(7), "Feet")
                            ElseIf dr2.GetString(10) = "Y" Then
                                calculateArea(dr2.GetString(7), "Yard")
                            ElseIf dr2.GetString(10) = "I" Then
                                calculateArea(dr2.GetString(7), "Inch")
                            ElseIf dr2.GetString(10) = "P" Then
                                calculateArea(dr2.GetString(7), "Piece")
                            End If


                        Catch ex As Exception

                        End Try

                        ' recnt is the multiplier in the value formulas and is fixed at 1 for each
                        ' row.
                        recnt = "1"
                        fmu = ""
                        fabtype = ""
                        lrdat = ""
                        sname = ""
                        Try
                            fmu = dr2.GetString(5)
                            fabtype = dr2.GetString(6)
                            lrdat = dr2.GetString(8)
                            sname = dr2.GetString(2)


                        Catch ex As Exception

                        End Try
                        Dim alteroy As Decimal = 0
                        Try
                            ' The rate comes from column 9, and a failed read or conversion sets
                            ' it to 0.
                            tr = dr2.GetString(9)
                            alteroy = "0"
                        Catch ex As Exception
                            tr = "0"
                            alteroy = "0"
                        End Try
                        Try
                            adv = 0
                            ' Value equals area times rate, formatted to two decimals. For
                            ' example, an area of 20 at 250 gives 5000.00. alteroy is 0 on both
                            ' paths, so rectotamt comes out 0.
                            roytaxamt = Format(cAREA * tr * recnt, "0.00")
                            rectotamt = Format(cAREA * alteroy * recnt, "0.00")
                            ' adv was set to 0 above, so if column 11 cannot be read the advance
                            ' stays 0 while the value already worked out is kept.
                            adv = dr2.GetString(11)
                            tr = "0"
                            alteroy = "0"
                        Catch ex As Exception

                        End Try

                        Dim prevrctot, sleprectot As Decimal
                        prevrctot = 0

                        sleprectot = 0
                        ' con3 is used because dr2 still has con open.
                        con3.Open()
                        cm = "select amount from payments where dat=@dat  and processof='Purchase Carpet'and id= @id"
                        cmd3 = New MySqlCommand(cm, con3)
                        cmd3.Parameters.AddWithValue("@dat", lstother(k))
                        cmd3.Parameters.AddWithValue("@id", cmbnam.Text)
                        dr3 = cmd3.ExecuteReader
                        Try
                            While dr3.Read
                                prevrctot = prevrctot + dr3.GetValue(0)
                            End While
                        Catch ex As Exception


                        Finally
                            dr3.Close()
                            con3.Close()

                        End Try


                        ' Net for one purchase row is value minus the advance. For example,
                        ' 5000.00 - 500 gives 4500, which is added to the running balance; the
                        ' day's payments are subtracted once, slip by slip, below.
                        tamt = roytaxamt - adv + rectotamt
                        prev = prev + tamt
                        r = rectotamt

                        dr3.Close()
                        con3.Close()

                    End If
                End While
                dr2.Close()

            Catch ex As Exception
                con1.Close()
                dr2.Close()

            End Try

            ' Subtracts this date's 'Purchase Carpet' payments slip by slip. Slip numbers are read
            ' on con2, and each slip's amounts are summed on con4 because dr2 keeps con2 busy.
            If found = False Then
                Dim prevrctot As Decimal
                con2.Open()
                cm = "select distinct(slipno) from payments where dat=@dat and processof='Purchase Carpet'and id= @id"
                cmd2 = New MySqlCommand(cm, con2)
                cmd2.Parameters.AddWithValue("@dat", lstother(k))
                cmd2.Parameters.AddWithValue("@id", cmbnam.Text)
                dr2 = cmd2.ExecuteReader
                While dr2.Read
                    ' Reset for each slip. For example, slip 101 with 300 and 200, and slip 102
                    ' with 1000, lower prev by 500 and then by 1000.
                    prevrctot = 0

                    con4.Open()
                    cm = "select amount from payments where dat=@dat and processof='Purchase Carpet'and id= @id and slipno = @slipno"
                    cmd3 = New MySqlCommand(cm, con4)
                    cmd3.Parameters.AddWithValue("@dat", lstother(k))
                    cmd3.Parameters.AddWithValue("@id", cmbnam.Text)
                    cmd3.Parameters.AddWithValue("@slipno", dr2.GetString(0))
                    dr3 = cmd3.ExecuteReader
                    Try
                        While dr3.Read
                            prevrctot = prevrctot + dr3.GetValue(0)
                        End While
                        dr3.Close()
                    Catch ex As Exception
                        dr3.Close()
                        con4.Close()

                    End Try
                    con4.Close()
                    prev = prev - prevrctot
                End While
                dr2.Close()
                con2.Close()
            End If
        Next

        ' A positive balance shows Cr, and zero or below shows Dr. For example, 1000 + 4500 - 1500
        ' = 4000 shows Cr with 4000, while -200 shows Dr with -200.
        If prev > 0 Then
            lbldr_cr.Text = "Cr"
        Else
            lbldr_cr.Text = "Dr"
        End If
        lblamt.Text = prev

    End Sub

End Class
