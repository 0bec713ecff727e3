' Works out the running purchase balance for the id typed in cmbnam and shows it in lblamt, with a
' Cr or Dr marker in lbldr_cr. load_datapuramt starts from the carried balance in netbal. It
' gathers the dates in the chosen range that have purchase rows or 'purchase carpet' payments, and
' orders them with CheckGreaterMonth. For each date it adds each purchase row's sales figure less
' its column-11 amount, then subtracts that date's payments slip by slip. con must already be
' open, while con2, con3 and con4 are opened and closed here so that nested readers each get their
' own connection, since a MySQL connection carries one open reader at a time.
Imports MySql.Data.MySqlClient
Partial Public Class Payment_summery0
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Sub load_datapuramt()
        Dim dr As MySqlDataReader
        Dim i As Integer = 0
        Dim cmd, cmd_amt, cmd_serch, cmd_pmnt As MySqlCommand
        Dim st_arr As New List(Of String)
        Dim SQL As String
        Dim row As Integer
        Dim dataset As String
        Dim dr_cr As Decimal = 0
        Dim prev_date As String = ""
        Dim check_pre_rec As String = False
        Dim prev_bal As Decimal
        Dim nofpayments As Integer = 0
        Dim val_chk As Boolean
        Dim unit_p, vt, proc, Slno As String
        Dim prntamount, mnt_mount, prev_paid, plusdet, avgqty, famnt As Decimal
        Dim dr_pmnt, dr_chk As MySqlDataReader
        ' Column 1 of netbal is the start date and column 2 the carried balance; if several rows
        ' match, the last one read wins. With no row, prev_bal stays 0 and the flag stays unset. A
        ' failure here exits before any label is changed.
        SQL = "select * from netbal where id= @id"
        cmd = New MySqlCommand(SQL, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        Try
            dr = cmd.ExecuteReader
            While dr.Read
                prev_date = dr.GetString(1)
                prev_bal = dr.GetValue(2)
                check_pre_rec = True

            End While
            dr.Close()
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            Exit Sub
        End Try
        If check_pre_rec = True Then
        Else
            ' With no netbal row the range starts at Datfrom; TextBox1 holds whichever start was
            ' chosen and is read back when filtering purchase dates.
            prev_date = Datfrom.Text
        End If
        TextBox1.Text = prev_date
        ' A positive dr_cr means credit, so the carried balance seeds the running total.
        dr_cr = dr_cr + prev_bal
        SQL = "select distinct(dat) from purchase where sid= @id"
        cmd = New MySqlCommand(SQL, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        dr = cmd.ExecuteReader
        Try
            While dr.Read
                ' The lower bound is the netbal date when a row exists, otherwise Datfrom; the
                ' upper bound is always Datto.
                If check_pre_rec = True Then
                    If CheckGreaterMonth(TextBox1.Text, dr.GetValue(0)) = True And CheckGreaterMonth(dr.GetValue(0), Datto.Text) = True Then
                        st_arr.Add(dr.GetString(0))
                    End If
                Else
                    If CheckGreaterMonth(Datfrom.Text, dr.GetValue(0)) = True And CheckGreaterMonth(dr.GetValue(0), Datto.Text) = True Then
                        st_arr.Add(dr.GetString(0))
                    End If
                End If


            End While
            dr.Close()
        Catch ex As Exception
            dr.Close()
        End Try

        ' Payment dates always use Datfrom as the lower bound, even when a netbal row exists.
        SQL = "select distinct(dat) from payments where processof='purchase carpet'and id= @id"
        cmd = New MySqlCommand(SQL, con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        dr = cmd.ExecuteReader
        Try
            While dr.Read
                If CheckGreaterMonth(Datfrom.Text, dr.GetValue(0)) = True And CheckGreaterMonth(dr.GetValue(0), Datto.Text) = True Then
                    val_chk = False
                    ' The linear scan skips dates already collected, so each date is processed
                    ' once and its payments are not subtracted twice.
                    For i = 0 To st_arr.Count - 1
                        If dr.GetString(0) = st_arr.Item(i) Then
                            val_chk = True
                            Exit For
                        End If
                    Next
                    If val_chk = False Then
                        st_arr.Add(dr.GetString(0))

                    End If
                End If
            End While
            dr.Close()
        Catch ex As Exception
            dr.Close()
        End Try

        ' Bubble sort that swaps neighbours whenever CheckGreaterMonth(left, right) is not True;
        ' with three dates it makes two passes of two and then one comparison, and with zero or
        ' one date it does nothing.
        For i = 1 To st_arr.Count - 1
            For row = 1 To st_arr.Count - i
                If CheckGreaterMonth(st_arr.Item(row - 1), st_arr.Item(row)) <> True Then
                    dataset = st_arr.Item(row)
                    st_arr.Item(row) = st_arr.Item(row - 1)
                    st_arr.Item(row - 1) = dataset
                End If
            Next
        Next
        Dim sttval As Boolean
        sttval = False
        Dim stscount As Integer = 0

        ' Every per-date total is reset here, so nothing carries from one date to the next except
        ' dr_cr.
        For i = 0 To st_arr.Count - 1
            sttval = False
            prntamount = 0
            cmd_amt = New MySqlCommand
            Dim mnthcountd As Integer = 0
            Dim avgsts As Decimal = 0
            Dim net_bal As Decimal = 0
            Dim avgmonth As Decimal = 0
            Dim rateperunit As Decimal = 0
            Dim prev_mnth_gtot As Decimal = 0
            Dim tot_mntcount As Integer = 0
            Dim avgptys As Decimal = 0
            Dim mntamount As Decimal = 0
            Dim oqty As Decimal = 0
            Dim sales As Decimal = 0
            Dim mntper As Integer = 0
            mnthcountd = 0
            SQL = "select * from purchase where dat=@dat and sid= @id"
            cmd = New MySqlCommand(SQL, con)
            cmd.Parameters.AddWithValue("@dat", st_arr.Item(i))
            cmd.Parameters.AddWithValue("@id", cmbnam.Text)
            dr = cmd.ExecuteReader
            Try
                While dr.Read
                    ' Column 1 is the row's date, checked again against Datfrom and Datto.
                    If CheckGreaterMonth(Datfrom.Text, dr.GetValue(1)) = True And CheckGreaterMonth(dr.GetValue(1), Datto.Text) = True Then
                        mntper = 0
                        sttval = False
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
                        ' The multiplier is fixed at 1 for every row that passes the date check.
                        mntper = 1
                        unit_p = ""
                        vt = ""
                        proc = ""
                        Slno = ""
                        mnt_mount = 0

                        Try
                            unit_p = dr.GetString(5)
                            vt = dr.GetString(6)
                            proc = dr.GetString(8)
                            Slno = dr.GetString(2)

                        Catch ex As Exception

                        End Try

                        Try
                            ' Column 9 is the rate per unit; if it cannot be read, the rate falls
                            ' back to 0.
                            avgptys = dr.GetString(9)
                            mnt_mount = "0"

                        Catch ex As Exception
                            avgptys = "0"
                            mnt_mount = "0"
                        End Try
                        Try
                            prntamount = 0
                            ' Format rounds to two decimals as text, which converts back to
                            ' Decimal; area 12.345 at rate 10 gives 123.45. mntamount comes out 0
                            ' because mnt_mount was just set to 0. If column 11 cannot be read,
                            ' prntamount stays 0 and the whole sales figure counts.
                            sales = Format((cAREA * avgptys) * mntper, "0.00")
                            mntamount = Format((cAREA * mnt_mount) * mntper, "0.00")
                            prntamount = dr.GetString(11)
                            avgptys = "0"
                            mnt_mount = "0"
                        Catch ex As Exception
                        End Try
                        prev_paid = 0
                        plusdet = 0
                        ' con3 is needed because dr still has an open reader on con.
                        con3.Open()
                        SQL = "select amount from payments where dat=@dat  and processof='Purchase Carpet'and id= @id"
                        cmd_pmnt = New MySqlCommand(SQL, con3)
                        cmd_pmnt.Parameters.AddWithValue("@dat", st_arr.Item(i))
                        cmd_pmnt.Parameters.AddWithValue("@id", cmbnam.Text)
                        dr_pmnt = cmd_pmnt.ExecuteReader
                        Try
                            While dr_pmnt.Read
                                prev_paid = prev_paid + dr_pmnt.GetValue(0)
                            End While

                        Catch ex As Exception

                        Finally
                            dr_pmnt.Close()
                            con3.Close()
                        End Try
                        ' Example: sales 500.00 and 50.00 in column 11 adds 450.00 to the balance;
                        ' the day's payments are subtracted once, slip by slip, below.
                        plusdet = sales - prntamount + mntamount
                        dr_cr = dr_cr + plusdet
                        avgqty = mntamount
                        dr_pmnt.Close()
                        con3.Close()

                    End If
                End While
                dr.Close()
            Catch ex As Exception
                con1.Close()
                dr.Close()
            End Try
            ' sttval is only ever set to False, so this block runs for every date.
            If sttval = False Then
                con2.Open()
                ' Payments are grouped by slip number; con4 carries the inner reader while dr_chk
                ' is open on con2.
                SQL = "select distinct(slipno) from payments where dat=@dat and processof='Purchase Carpet'and id= @id"
                cmd_serch = New MySqlCommand(SQL, con2)
                cmd_serch.Parameters.AddWithValue("@dat", st_arr.Item(i))
                cmd_serch.Parameters.AddWithValue("@id", cmbnam.Text)
                dr_chk = cmd_serch.ExecuteReader
                While dr_chk.Read
                    famnt = 0
                    con4.Open()
                    SQL = "select amount from payments where dat=@dat and processof='Purchase Carpet'and id= @id and slipno = @slipno"
                    cmd_pmnt = New MySqlCommand(SQL, con4)
                    cmd_pmnt.Parameters.AddWithValue("@dat", st_arr.Item(i))
                    cmd_pmnt.Parameters.AddWithValue("@id", cmbnam.Text)
                    cmd_pmnt.Parameters.AddWithValue("@slipno", dr_chk.GetString(0))
                    dr_pmnt = cmd_pmnt.ExecuteReader
                    Try
                        While dr_pmnt.Read
                            famnt = famnt + dr_pmnt.GetValue(0)
                        End While
                        dr_pmnt.Close()
                    Catch ex As Exception
                        dr_pmnt.Close()
                        con4.Close()
                    End Try
                    con4.Close()
                    ' Slip A paying 200 and slip B paying 100 and 50 lower dr_cr by 350 in total.
                    dr_cr = dr_cr - famnt
                End While
                dr_chk.Close()
                con2.Close()
            End If

        Next

        ' Zero counts as Dr. Starting from 1000, a 450 addition and 350 of payments give 1100,
        ' which shows as Cr.
        If dr_cr > 0 Then
            lbldr_cr.Text = "Cr"
        Else
            lbldr_cr.Text = "Dr"
        End If
        ' The signed value is shown, so a debit appears as a negative amount, such as -75 beside
        ' Dr.
        lblamt.Text = dr_cr
    End Sub
End Class
