' Works out a supplier's running balance for the account in cmbnam.Text and shows it in lblamt,
' with Cr or Dr in lbldr_cr. An opening balance and start date come from netbal. Purchase dates
' and 'purchase carpet' payment dates inside the Datfrom/Datto window are merged, deduplicated and
' put in order with CheckGreaterMonth. Each date then adds its purchase rows' area-based value,
' less column 11, and subtracts that date's payments slip by slip. Nested queries run on con3,
' con2 and con4 while a reader is open, because a MySQL connection serves only one open reader at
' a time.
Imports MySql.Data.MySqlClient
Partial Public Class Payment_summery2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Sub load_datapuramt0()
        Dim colindex As Integer = 0
        ' Holds each date to process as the text the database returned, one entry per date.
        Dim datelist As New List(Of String)

        Dim accName As String
        Dim chk As String
        Dim amt As Decimal
        Dim dat_from As String

        amt = 0.0
        accName = ""
        chk = False
        ' Stays 0 when no netbal row matches, so the balance then starts from zero.
        Dim bal As Decimal = 0.0
        Dim cntr As Integer = 0
        Dim nwqry As String = "select * from netbal where id= @id"
        Dim cmnd As New MySqlCommand(nwqry, con)
        cmnd.Parameters.AddWithValue("@id", cmbnam.Text)
        Dim ms As MySqlDataReader
        Try
            ms = cmnd.ExecuteReader()
            ' If several netbal rows match, the values of the last row read are kept.
            While ms.Read
                accName = ms.GetString(1)
                bal = ms.GetValue(2)
                chk = True
            End While
            ms.Close()
        Catch ex As Exception
            ' ms is still Nothing when ExecuteReader itself threw. Leaving here keeps lblamt and
            ' lbldr_cr at their earlier values.
            If ms IsNot Nothing Then ms.Close()
            Exit Sub
        End Try
        ' With a netbal row, its column 1 becomes the start date. It is shown in TextBox1 and
        ' filters the purchase dates below. Without one, Datfrom.Text is used.
        If chk = True Then
            dat_from = accName
        Else
            dat_from = Datfrom.Text
        End If
        TextBox1.Text = dat_from
        amt += bal

        nwqry = "select distinct(dat) from purchase where sid= @id"
        cmnd = New MySqlCommand(nwqry, con)
        cmnd.Parameters.AddWithValue("@id", cmbnam.Text)
        ms = cmnd.ExecuteReader()
        Try
            While ms.Read
                If chk = True Then
                    ' A date is kept only when CheckGreaterMonth accepts both the pair (start,
                    ' date) and the pair (date, Datto.Text).
                    If CheckGreaterMonth(TextBox1.Text, ms.GetValue(0)) = True And CheckGreaterMonth(ms.GetValue(0), Datto.Text) = True Then
                        datelist.Add(ms.GetString(0))
                    End If
                Else
                    If CheckGreaterMonth(Datfrom.Text, ms.GetValue(0)) = True And CheckGreaterMonth(ms.GetValue(0), Datto.Text) = True Then
                        datelist.Add(ms.GetString(0))
                    End If
                End If

            End While
            ms.Close()
        Catch ex As Exception
            ms.Close()
        End Try

        nwqry = "select distinct(dat) from payments where processof='purchase carpet' and id= @id"
        cmnd = New MySqlCommand(nwqry, con)
        cmnd.Parameters.AddWithValue("@id", cmbnam.Text)
        ms = cmnd.ExecuteReader()
        Try
            While ms.Read
                ' Payment dates are windowed by Datfrom.Text even when netbal supplied another
                ' start date.
                If CheckGreaterMonth(Datfrom.Text, ms.GetValue(0)) = True And CheckGreaterMonth(ms.GetValue(0), Datto.Text) = True Then
                    Dim chck As Boolean = False
                    ' The match uses exact string equality, so a date already taken from purchases
                    ' is not added twice.
                    For i As Integer = 0 To datelist.Count - 1
                        If ms.GetString(0) = datelist.Item(i) Then
                            chck = True
                            Exit For
                        End If
                    Next
                    If chck = False Then
                        datelist.Add(ms.GetString(0))
                    End If
                End If

            End While
            ms.Close()
        Catch ex As Exception
            ms.Close()
        End Try
        ' Bubble sort: adjacent entries swap whenever CheckGreaterMonth(previous, current) is
        ' False. The final order is therefore whatever CheckGreaterMonth treats as ascending.
        For i As Integer = 1 To datelist.Count - 1
            For j As Integer = 1 To datelist.Count - i
                If CheckGreaterMonth(datelist.Item(j - 1), datelist.Item(j)) = True Then
                Else
                    Dim k As String = datelist.Item(j)
                    datelist.Item(j) = datelist.Item(j - 1)
                    datelist.Item(j - 1) = k
                End If
            Next
        Next

        chk = False
        Dim detid As Integer = 0
        ' Handles one date per pass. Purchases add to amt first, then that date's payments are
        ' subtracted.
        For i As Integer = 0 To datelist.Count - 1
            chk = False
            Dim mulltpr As Decimal = 0

            Dim newq As String

            Dim cmnd7 As New MySqlCommand


            Dim count As Integer = 0
            Dim rate As Decimal = 0.0
            Dim rate1 As Decimal = 0.0
            Dim average As Decimal = 0.0
            Dim total As Decimal = 0.0
            Dim advance As Decimal = 0.0
            Dim stock As Decimal = 0.0

            Dim counter As Integer = 0
            Dim qty As Decimal = 0.0
            Dim qty2 As Decimal = 0.0
            Dim iname As String = ""
            Dim cmd As String = ""
            Dim meas As String = ""
            Dim lot As String = ""
            Dim dat As String = ""
            Dim id As String = ""

            Dim adv As Decimal = 0.0
            counter = 0
            newq = "select * from purchase where dat=@dat and sid= @id"
            cmnd = New MySqlCommand(newq, con)
            cmnd.Parameters.AddWithValue("@dat", datelist.Item(i))
            cmnd.Parameters.AddWithValue("@id", cmbnam.Text)
            ms = cmnd.ExecuteReader()
            Try
                While ms.Read
                    ' Each row is checked against the Datfrom/Datto window again, using column 1.
                    If CheckGreaterMonth(Datfrom.Text, ms.GetValue(1)) = True And CheckGreaterMonth(ms.GetValue(1), Datto.Text) = True Then
                        counter = 0
                        chk = False
                        cAREA = 0
                        Try
                            If ms.GetString(10) = "M" Then
                                calculateArea(ms.GetString(7), "Meter")
                            ElseIf ms.GetString(10) = "F" Then
                                calculateArea(ms.GetString(7), "Feet")
                            ElseIf ms.GetString(10) = "Y" Then
                                calculateArea(ms.GetString(7), "Yard")
                            ElseIf ms.GetString(10) = "I" Then
                                calculateArea(ms.GetString(7), "Inch")
                            ElseIf ms.GetString(10) = "P" Then
                                calculateArea(ms.GetString(7), "Piece")
                            End If
                        Catch ex As Exception
                        End Try
                        ' The string "1" converts to the multiplier 1 used in the products below.
                        counter = "1"
                        lot = ""
                        dat = ""
                        cmd = ""
                        id = ""
                        Dim tb As Decimal = 0.0
                        Try
                            lot = ms.GetString(5)
                            dat = ms.GetString(6)
                            cmd = ms.GetString(8)
                            id = ms.GetString(2)
                        Catch ex As Exception
                        End Try
                        Try
                            ' If column 9 cannot be read or converted, the catch sets the quantity
                            ' to 0, so the row's total is 0.
                            qty = ms.GetString(9)
                            tb = "0"
                        Catch ex As Exception
                            qty = "0"
                            tb = "0"
                        End Try
                        Try
                            rate1 = 0
                            ' Rounded to two decimals through Format and converted back. For
                            ' example, area 2.5 and quantity 3 give "7.50", which becomes 7.50.
                            total = Format((cAREA * qty * (counter)), "0.00")
                            ' tb is 0 on every path, so qty2, and later rate, come out 0.
                            qty2 = Format((cAREA * tb * (counter)), "0.00")
                            ' If column 11 cannot be read, rate1 keeps the 0 set above and nothing
                            ' is deducted.
                            rate1 = ms.GetString(11)
                            qty = "0"
                            tb = "0"
                        Catch ex As Exception
                        End Try
                        Dim amt1 As Decimal = 0.0
                        Dim tamt As Decimal = 0.0

                        ' A separate connection is used because ms still holds con's only reader.
                        con3.Open()
                        Dim req As String = ""
                        Dim cmd2 As MySqlCommand
                        req = "select amount from payments where dat=@dat  and processof='Purchase Carpet' and id= @id"
                        cmd2 = New MySqlCommand(req, con3)
                        cmd2.Parameters.AddWithValue("@dat", datelist.Item(i))
                        cmd2.Parameters.AddWithValue("@id", cmbnam.Text)
                        Dim ms1 As MySqlDataReader
                        ms1 = cmd2.ExecuteReader()
                        Try
                            While ms1.Read
                                amt1 += ms1.GetValue(0)
                            End While

                        Catch ex As Exception
                        Finally
                            ms1.Close()
                            con3.Close()
                        End Try
                        ' Each row adds its value minus column 11. For example, total 50 and
                        ' rate1 5 add 45; the day's payments are subtracted once, slip by slip,
                        ' below.
                        tamt = total - rate1 + qty2
                        amt += tamt
                        rate = qty2
                        ms1.Close()
                        con3.Close()
                    End If
                End While
                ms.Close()
            Catch ex As Exception
                con1.Close()
                ms.Close()
            End Try

            ' chk is reset to False for every date and every row, so the payment branch runs for
            ' each date.
            If chk = True Then
            Else
                ' con2 carries the slip list while con4 sums each slip, since both readers must be
                ' open at once.
                con2.Open()
                nwqry = "select distinct(slipno) from payments where dat=@dat and processof='Purchase Carpet' and id= @id"
                cmnd = New MySqlCommand(nwqry, con2)
                cmnd.Parameters.AddWithValue("@dat", datelist.Item(i))
                cmnd.Parameters.AddWithValue("@id", cmbnam.Text)
                Dim ms2 As MySqlDataReader
                ms2 = cmnd.ExecuteReader()
                While ms2.Read
                    Dim adv_amt As Decimal = 0

                    con4.Open()
                    Dim req As String = ""
                    Dim cmd2 As MySqlCommand
                    req = "select amount from payments where dat=@dat and processof='Purchase Carpet' and id= @id and slipno = @slipno"
                    cmd2 = New MySqlCommand(req, con4)
                    cmd2.Parameters.AddWithValue("@dat", datelist.Item(i))
                    cmd2.Parameters.AddWithValue("@id", cmbnam.Text)
                    cmd2.Parameters.AddWithValue("@slipno", ms2.GetString(0))
                    Dim ms1 As MySqlDataReader
                    ms1 = cmd2.ExecuteReader()
                    Try
                        While ms1.Read
                            adv_amt += ms1.GetValue(0)
                        End While
                        ms1.Close()
                    Catch ex As Exception
                        ms1.Close()
                        con4.Close()
                    End Try
                    con4.Close()
                    ' For example, an opening 1000, plus 45 from purchases, minus slips of 200 and
                    ' 100, leaves 745.
                    amt -= adv_amt
                End While
                ms2.Close()
                con2.Close()
            End If
        Next
        ' A balance of exactly zero is marked Dr.
        If amt > 0.0 Then
            lbldr_cr.Text = "Cr"
        Else
            lbldr_cr.Text = "Dr"
        End If
        ' The Decimal is converted to text implicitly, with no fixed number of decimals.
        lblamt.Text = amt
    End Sub


End Class
