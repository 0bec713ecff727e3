' Works out a supplier's running balance for the supplier chosen in cmbnam and shows it in lblamt,
' marked Cr or Dr. The opening balance and its start date come from netbal, falling back to
' Datfrom when no row matches. Purchase dates and 'purchase carpet' payment dates inside the
' chosen range are merged into one list and sorted with CheckGreaterMonth. For each date, purchase
' rows add area times rate less column 11, and each payment slip is subtracted. The nested readers
' run on the separate connections con3, con2 and con4 while another reader stays open.
Imports MySql.Data.MySqlClient

Partial Public Class Payment_summery0
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Sub load_datapuramt0()

        ' Holds each distinct date string to be processed; filled from purchases, then from
        ' payments, then sorted in place before the main loop.
        Dim a As New List(Of String)
        Dim j As Integer = 0
        Dim datm As String
        Dim flg As String
        Dim openbal As Decimal
        Dim total_amt As Decimal
        Dim x As Integer
        Dim ss, sq As String
        Dim temp1, t, tot_weight, man_weight As Decimal
        total_amt = 0.0
        datm = ""
        flg = False
        openbal = 0.0

        Dim processof As String
        ''''''
        Dim cmd13 As MySqlCommand
        Dim dr3 As MySqlDataReader
        Dim cmd14 As MySqlCommand
        Dim dr4 As MySqlDataReader

        ''''''''''''opening balance collecting from account setting 
        Dim llll As Integer = 0


        ss = "select * from netbal where id= @id"




        Dim cmd9 As New MySqlCommand(ss, con)
        cmd9.Parameters.AddWithValue("@id", cmbnam.Text)
        Dim data As MySqlDataReader

        ' If several netbal rows match, the last one read sets the start date and opening balance;
        ' flg records that at least one was found.
        Try
            data = cmd9.ExecuteReader
            While data.Read
                Dim auser As String = data.GetString(1)
                Dim apass As Decimal = data.GetValue(2)
                datm = auser
                openbal = apass
                flg = True
            End While
            data.Close()

        Catch ex As Exception
            If data IsNot Nothing Then data.Close()
            ' A failed lookup leaves every label unchanged, because the method returns before any
            ' total is shown.
            Exit Sub
        End Try

        If (flg) = True Then
            datm = datm
        Else
            datm = Datfrom.Text
        End If

        ' TextBox1 carries the start date into the purchase-date filter below.
        TextBox1.Text = datm


        total_amt = total_amt + openbal
        ''end openig balance

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ss = "select distinct(dat) from purchase where sid= @sid"

        cmd9 = New MySqlCommand(ss, con)
        cmd9.Parameters.AddWithValue("@sid", cmbnam.Text)
        data = cmd9.ExecuteReader
        Try
            ' With an opening balance on record, purchase dates are taken from its date rather
            ' than from Datfrom, so the two ranges can differ.
            While data.Read

                If (flg = True) Then
                    If (CheckGreaterMonth(TextBox1.Text, data.GetValue(0)) = True And CheckGreaterMonth(data.GetValue(0), Datto.Text) = True) Then

                        a.Add(data.GetString(0))
                    End If
                Else
                    If (CheckGreaterMonth(Datfrom.Text, data.GetValue(0)) = True And CheckGreaterMonth(data.GetValue(0), Datto.Text) = True) Then

                        a.Add(data.GetString(0))
                    End If

                End If

            End While
            data.Close()
        Catch ex As Exception
            data.Close()

        End Try

        ss = "select distinct(dat) from payments where processof='purchase carpet'and id= @id"

        cmd9 = New MySqlCommand(ss, con)
        cmd9.Parameters.AddWithValue("@id", cmbnam.Text)
        data = cmd9.ExecuteReader
        Try
            While data.Read

                ' Payment dates always use Datfrom as their lower bound. A date is appended only
                ' if the linear search finds it nowhere in the list.
                If (CheckGreaterMonth(Datfrom.Text, data.GetValue(0)) = True And CheckGreaterMonth(data.GetValue(0), Datto.Text) = True) Then

                    Dim check_pre_add As Boolean = False
                    For j = 0 To a.Count() - 1
                        If (data.GetString(0) = a.Item(j)) Then

                            check_pre_add = True
                            Exit For
                        End If
                    Next
                    If (check_pre_add = False) Then
                        a.Add(data.GetString(0))
                    End If

                End If


            End While
            data.Close()
        Catch ex As Exception
            data.Close()
        End Try


        ' Bubble sort: adjacent dates are swapped whenever CheckGreaterMonth(a(x-1), a(x)) is
        ' False. With three dates, the passes compare pairs (0,1),(1,2) and then (0,1).
        For j = 1 To a.Count() - 1
            For x = 1 To a.Count() - j

                If CheckGreaterMonth(a(x - 1), a(x)) Then
                    Continue For
                End If

                Dim temp As String = a(x)
                a(x) = a(x - 1)
                a(x - 1) = temp


            Next
        Next
        flg = False
        Dim flg1 As String
        Dim adddeduct As String

        Dim temp11 As Integer
        Dim unit, pname, purchid, updt As String
        Dim cmd8 As MySqlCommand
        Dim dr3_ As MySqlDataReader
        Dim dr As MySqlDataReader
        Dim val As Integer
        Dim tempbgw As Integer
        Dim temppur As Decimal
        Dim templen, tempwt, qty As Decimal
        Dim weight As Decimal = 0
        Dim tempadd As Decimal = 0
        Dim temppay As Decimal = 0
        Dim diff As Decimal
        temp1 = 0


        ' Each date is visited once, because duplicates were removed when the list was merged;
        ' purchases add to total_amt and payments subtract from it.
        For j = 0 To a.Count() - 1

            flg = False
            temppur = 0.0
            cmd13 = New MySqlCommand
            tempbgw = 0
            templen = 0.0
            tempwt = 0.0
            qty = 0.0
            t = 0
            tempadd = 0
            weight = 0
            val = 0
            x = 0
            tempbgw = 0
            ss = "select * from purchase where dat=@dat and sid= @sid"

            cmd8 = New MySqlCommand(ss, con)
            cmd8.Parameters.AddWithValue("@dat", a.Item(j))
            cmd8.Parameters.AddWithValue("@sid", cmbnam.Text)
            dr3_ = cmd8.ExecuteReader
            Try
                While dr3_.Read
                    ' Each purchase row is filtered again on column 1 against Datfrom..Datto, even
                    ' when the date list was built from the netbal date.
                    If (CheckGreaterMonth(Datfrom.Text, dr3_.GetValue(1)) = True And CheckGreaterMonth(dr3_.GetValue(1), Datto.Text) = True) Then

                        val = 0
                        flg = False
                        ' A row whose area cannot be worked out is valued at 0, not at the area
                        ' left from the row before.
                        cAREA = 0

                        Try
                            ' Column 10 holds a unit code for the size text in column 7. Any other
                            ' code, or a failed calculation, leaves cAREA at 0.
                            If (dr3_.GetString(10) = "M") Then

                                calculateArea(dr3_.GetString(7), "Meter")
                            ElseIf (dr3_.GetString(10) = "F") Then

                                calculateArea(dr3_.GetString(7), "Feet")
                            ElseIf (dr3_.GetString(10) = "Y") Then

                                calculateArea(dr3_.GetString(7), "Yard")
                            ElseIf (dr3_.GetString(10) = "I") Then

                                calculateArea(dr3_.GetString(7), "Inch")
                            ElseIf (dr3_.GetString(10) = "P") Then

                                calculateArea(dr3_.GetString(7), "Piece")
                            End If
                        Catch ex As Exception
                        End Try
                        val = "1"

                        unit = ""
                        pname = ""
                        updt = ""
                        purchid = ""
                        diff = 0


                        Try
                            unit = dr3_.GetString(5)
                            pname = dr3_.GetString(6)
                            updt = dr3_.GetString(8)
                            purchid = dr3_.GetString(2)
                        Catch ex As Exception
                        End Try
                        Try
                            ' Column 9 is the rate. If it cannot be read, the rate becomes 0, so
                            ' the row adds nothing but still subtracts column 11.
                            temppur = dr3_.GetString(9)
                            diff = "0"
                        Catch ex As Exception
                            temppur = "0"
                            diff = "0"
                        End Try
                        Try
                            tempwt = 0

                            ' Because diff is always 0 at this point, tempadd is always 0. For
                            ' example, area 12.5 at rate 40 gives weight 500.00. If column 11
                            ' cannot be read, tempwt stays 0 while weight keeps its value.
                            weight = Format((cAREA * temppur * val), "0.00")
                            tempadd = Format(((cAREA * diff * val)), "0.00")
                            tempwt = dr3_.GetString(11)
                            temppur = "0"
                            diff = "0"
                        Catch ex As Exception
                        End Try

                        man_weight = 0
                        tot_weight = 0
                        ' con3 is a separate connection because dr3_ is still open on con, and a
                        ' connection can have only one active reader.
                        con3.Open()
                        ss = "select amount from payments where dat=@dat  and processof='Purchase Carpet'and id= @id"

                        cmd9 = New MySqlCommand(ss, con3)
                        cmd9.Parameters.AddWithValue("@dat", a.Item(j))
                        cmd9.Parameters.AddWithValue("@id", cmbnam.Text)
                        dr = cmd9.ExecuteReader
                        Try
                            While dr.Read
                                man_weight += dr.GetValue(0)
                            End While
                        Catch ex As Exception
                        Finally
                            dr.Close()
                            con3.Close()
                        End Try

                        ' For example, a value of 500 with 0 in column 11 adds 500 to the
                        ' balance; the day's payments are subtracted once, slip by slip, below.
                        tot_weight = weight - tempwt + tempadd

                        total_amt = total_amt + tot_weight

                        temp1 = tempadd

                        dr.Close()
                        con3.Close()

                    End If

                End While

                dr3_.Close()
            Catch ex As Exception
                ' Only the reader and con1 are closed here, so a failure part way through skips
                ' the remaining purchase rows for this date.
                con1.Close()

                dr3_.Close()

            End Try




            ' flg is only ever set to False inside the loop, so this payment step runs for every
            ' date, whether or not it had purchases.
            If (flg = False) Then ''For payment 
                ' con2 serves the slip-number reader while con4 sums each slip, because the two
                ' readers are open at the same time.
                con2.Open()

                ss = "select distinct(slipno) from payments where dat=@dat and processof='Purchase Carpet'and id= @id"
                cmd8 = New MySqlCommand(ss, con2)
                cmd8.Parameters.AddWithValue("@dat", a.Item(j))
                cmd8.Parameters.AddWithValue("@id", cmbnam.Text)

                dr3_ = cmd8.ExecuteReader
                While dr3_.Read

                    Dim tempx As Decimal = 0
                    con4.Open()
                    ' Amounts are summed per slip; with slips of 300 and 200 on one date, 500 in
                    ' total comes off the balance.
                    ss = "select amount from payments where dat=@dat and processof='Purchase Carpet'and id= @id and slipno = @slipno"
                    cmd9 = New MySqlCommand(ss, con4)
                    cmd9.Parameters.AddWithValue("@dat", a.Item(j))
                    cmd9.Parameters.AddWithValue("@id", cmbnam.Text)
                    cmd9.Parameters.AddWithValue("@slipno", dr3_.GetString(0))
                    dr = cmd9.ExecuteReader
                    Try
                        While dr.Read
                            tempx += dr.GetValue(0)
                        End While
                        dr.Close()
                    Catch ex As Exception
                        dr.Close()
                        con4.Close()
                    End Try
                    con4.Close()

                    total_amt = total_amt - tempx

                End While

                dr3_.Close()
                con2.Close()

            End If


        Next
        ' A balance of exactly zero is shown as Dr. For example, opening 1000 plus a purchase of
        ' 500 less payments of 500 gives 1000, shown as Cr.
        If (total_amt > 0.0) Then
            lbldr_cr.Text = "Cr"
        Else
            lbldr_cr.Text = "Dr"
        End If
        lblamt.Text = total_amt

    End Sub
End Class
