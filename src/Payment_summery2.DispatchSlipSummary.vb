' Builds per-slip account summaries in ListView1 from MySQL tables: load_datallpursum covers sale
' slips in finiss, load_datallpursum2 covers purchase challans, and load_datapursum narrows the
' first to one slip. Each loader works in passes. It first collects distinct slip numbers whose
' date passes CheckGreaterMonth against Datfrom and Datto, then re-reads every row of each slip to
' total its value, then sums that slip's payments on Con3 while the detail reader is still open on
' con. Each slip becomes one row whose last column is a running balance carried across slips. Both
' loaders share the form fields Tot_pcs and cAREA.
Imports MySql.Data.MySqlClient
Partial Public Class Payment_summery2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Sub load_datallpursum()
        ' The list is cleared first so that k, starting at 0, is the index of the first row added.
        ListView1.Items.Clear()
        Dim lod As Decimal
        Dim pbill As String
        Dim pb As New List(Of String)
        Dim sc As MySqlCommand
        Dim k As Integer = 0
        Dim sc1 As MySqlCommand
        Dim readerm2 As MySqlDataReader

        Dim i As Integer

        Dim rf As Decimal = 0
        Dim dis As Decimal
        Dim slp As Decimal

        Dim sc30 As MySqlCommand
        Dim readerspayi As MySqlDataReader
        Dim td As Boolean
        Dim totip As Integer
        Dim pck As Decimal = 0
        Dim pp As Decimal = 0

        Dim ps As Decimal
        Dim condition As String
        ' With a party in cmbnam, both the slip list and the slip detail queries are limited to
        ' that id; @id is added even when the query text doesn't use it.
        If cmbnam.Text <> "" Then
            condition = "select distinct(gpno),dat from finiss where id =@id"
        Else
            condition = "select distinct(gpno),dat from finiss "
        End If

        sc = New MySqlCommand(condition, con)
        sc.Parameters.AddWithValue("@id", cmbnam.Text)
        readerm2 = sc.ExecuteReader
        Try

            ' A slip is kept when CheckGreaterMonth(Datfrom, date) and CheckGreaterMonth(date,
            ' Datto) both hold. DISTINCT works on the slip and date pair, so one slip on two dates
            ' comes back twice; pb.Contains keeps it once.
            Do While readerm2.Read = True
                pbill = readerm2.GetValue(0)
                If CheckGreaterMonth(Datfrom.Text, readerm2.GetValue(1)) = True And _
                    CheckGreaterMonth(readerm2.GetValue(1), Datto.Text) Then
                    If Not pb.Contains(readerm2.GetString(0)) Then pb.Add(readerm2.GetString(0))
                End If
            Loop
            readerm2.Close()

        Catch ex As Exception
            ' A read error ends collection early, but the slips already gathered are still listed.
            readerm2.Close()
        End Try
        td = False
        totip = 0

        ' k is the ListView row index of the next slip's row.
        For i = 0 To pb.Count - 1
            ' Per-slip totals start again here. slp is not set anywhere else in this method, so it
            ' adds 0 to the balance and to the paid column.
            td = False
            slp = 0
            sc1 = New MySqlCommand
            Dim darea As Decimal = 0

            pp = 0
            Dim btl As Integer = 0
            Dim ur As Decimal = 0
            Dim phr As Decimal = 0
            dis = 0

            Dim sr2 As Decimal
            Dim pfg As String
            Dim read As MySqlDataReader
            If cmbnam.Text <> "" Then
                condition = "select * from finiss where gpno =@gpno and id= @id"
            Else
                condition = "select * from finiss where gpno =@gpno"
            End If
            sc = New MySqlCommand(condition, con)
            sc.Parameters.AddWithValue("@gpno", pb(i))
            sc.Parameters.AddWithValue("@id", cmbnam.Text)
            read = sc.ExecuteReader
            Try
                Do While read.Read = True


                    ' Each detail row passes its column 0 through the same range check, and only
                    ' matching rows add to the slip totals.
                    If CheckGreaterMonth(Datfrom.Text, read.GetValue(0)) = True And _
                             CheckGreaterMonth(read.GetValue(0), Datto.Text) Then

                        btl = 0
                        td = False
                        Try

                            ' Column 9 is the piece count. If it doesn't convert, btl stays 0 and
                            ' the row adds only minus its discount to the value.
                            btl = btl + read.GetString(9)
                        Catch ex As Exception
                            btl = btl
                        End Try
                        Try
                            dis = dis + read.GetString(15)
                        Catch ex As Exception
                            dis = dis
                        End Try
                        Dim itmdet As String = ""

                        Dim pclr1 As String = ""
                        Dim pcat1 As String = ""

                        Dim date1 As String = ""
                        sr2 = 0
                        Try
                            itmdet = read.GetString(5)
                            pclr1 = read.GetString(6)
                            pcat1 = read.GetString(8)
                            date1 = read.GetString(1)
                        Catch ex As Exception
                        End Try


                        Try
                            ' Column 10 is the rate and column 4 a percentage. If either fails to
                            ' convert, both are zeroed together.
                            pp = CDec(read.GetValue(10))
                            sr2 = CDec(read.GetValue(4))
                        Catch ex As Exception
                            pp = 0
                            sr2 = 0

                        End Try

                        Dim uni As String = read.GetString(8)

                        pfg = read.GetValue(14)
                        Try
                            ' dis is set here to this row's column 15 alone, or 0 if it doesn't
                            ' convert, and that is the amount subtracted below.
                            dis = CDec(read.GetValue(15))
                        Catch ex As Exception
                            dis = 0
                        End Try

                        ' cAREA is cleared before calculateArea is called and read back after it,
                        ' so a failed call leaves darea at 0.
                        cAREA = 0
                        Dim drs As String = ""
                        If pfg = "Feet" Then
                            drs = "Feet"
                        ElseIf pfg = "Meter" Then
                            drs = "Meter"
                        ElseIf pfg = "Yard" Then
                            drs = "Yard"
                        ElseIf pfg = "Inch" Then
                            drs = "Inch"
                        End If

                        ' Only Meter, Feet and Yard in column 14 get an area from column 8. Inch
                        ' and every other value count as area 1.
                        If drs = "Meter" Or drs = "Feet" Or drs = "Yard" Then
                            darea = 0
                            Try
                                calculateArea(uni, drs)
                                darea = (CDec(Format(cAREA, "0.0000")))
                            Catch ex As Exception

                            End Try
                        Else
                            cAREA = 1
                            darea = cAREA
                        End If

                        ' Any area of 1 or less, including 0, counts as 1; larger areas keep three
                        ' decimals. For example, 2.34567 becomes 2.346 and 0.5 becomes 1.
                        If darea > 1 Then
                            darea = Format(darea, "0.000")
                        Else
                            darea = 1
                        End If
                        Try
                            ' Each row adds (area × rate × pieces − discount) rounded to 2 places.
                            ' For example, area 2, rate 100, 3 pieces and discount 50 give 550.00;
                            ' at column 4 = 10 the row also adds 55.00 to phr.
                            ur = ur + Format((darea * pp * btl) - dis, "0.00")

                            phr = phr + Format(((darea * pp * btl - dis) * sr2) / 100, "0.00")
                            ' Tot_pcs is a form field. It gathers this slip's pieces for the
                            ' second column and is reset after the slip.
                            Tot_pcs = Tot_pcs + btl
                            pp = 0
                            sr2 = 0
                        Catch ex As Exception

                        End Try
                    End If
                Loop

                ' Payments are read on Con3 because read still holds con. The Finally block closes
                ' Con3 so that the next slip can open it again.
                Con3.Open()

                pck = 0
                condition = "select amount from payments where slipno =@slipno  and processof='Sale Item'and id= @id"
                sc30 = New MySqlCommand(condition, Con3)
                sc30.Parameters.AddWithValue("@slipno", pb(i))
                If cmbnam.Text <> "" Then
                    sc30.Parameters.AddWithValue("@id", cmbnam.Text)
                Else
                    ' With no party selected, the payment id comes from column 2 of the slip
                    ' reader.
                    sc30.Parameters.AddWithValue("@id", read.GetString(2))
                End If
                readerspayi = sc30.ExecuteReader
                Try
                    Do While readerspayi.Read
                        pck = pck + readerspayi.GetValue(0)
                    Loop
                Catch ex As Exception
                Finally
                    readerspayi.Close()
                    Con3.Close()
                End Try
                ' Balance = value − payments − slp + the percentage total. For example, 550 − 300
                ' − 0 + 55 = 305.
                rf = ur - pck - slp + phr
                ' lod is never reset inside the loop, so it starts at 0 and keeps a running total
                ' over all listed slips.
                lod = lod + rf

                ps = phr
                readerspayi.Close()
                Con3.Close()
                ' Row layout: column 0, "column 2/pieces Pcs", column 1, value, paid, percentage
                ' total, slip balance, running balance.
                ListView1.Items.Add(read.GetString(0))
                ListView1.Items.Item(k).SubItems.Add(read.GetString(2) & "/" & Tot_pcs & " Pcs")
                ListView1.Items.Item(k).SubItems.Add(read.GetString(1))
                ListView1.Items.Item(k).SubItems.Add(ur)
                ListView1.Items.Item(k).SubItems.Add(pck + slp)
                ListView1.Items.Item(k).SubItems.Add(phr)
                ListView1.Items.Item(k).SubItems.Add(rf)
                ListView1.Items.Item(k).SubItems.Add(lod)

                read.Close()

            Catch ex As Exception
                ' Any failure in this slip skips its row and its share of lod. Closing the
                ' connections lets the next slip start fresh.
                Con3.Close()
                con1.Close()
                read.Close()

            End Try
            ' k is re-read from Count, so a skipped slip doesn't misalign the next row's SubItems.
            k = ListView1.Items.Count

            totip = totip + 1
            Tot_pcs = 0
        Next


    End Sub
    Public Sub load_datallpursum2()
        ListView1.Items.Clear()
        Dim lod As Decimal
        Dim pbill As String
        Dim pb As New List(Of String)
        Dim sc As MySqlCommand
        Dim k As Integer = 0
        Dim sc1 As MySqlCommand
        ' Purchases whose sid equals either of these two names are left out of the list.
        Dim pbbw As String = "HEAD OFFICE-SRINAGAR"
        Dim pbhw As String = "HEAD OFFICE"
        Dim readerm2 As MySqlDataReader

        Dim sc22 As MySqlCommand

        Dim i As Integer

        Dim ps1 As Decimal
        Dim ps2 As Decimal
        Dim ps3 As Decimal
        Dim ps6 As Decimal

        Dim rf As Decimal = 0
        Dim pclr As Decimal = 0
        Dim readertreat As MySqlDataReader

        Dim td As Boolean
        Dim totip As Integer
        Dim pck As Decimal = 0

        Dim condition As String

        condition = "select distinct(challan),dat from purchase  where sid <> @pbbw and sid <> @pbhw order by challan"
        sc = New MySqlCommand(condition, con)
        sc.Parameters.AddWithValue("@pbbw", pbbw)
        sc.Parameters.AddWithValue("@pbhw", pbhw)
        readerm2 = sc.ExecuteReader
        Try

            Do While readerm2.Read = True
                pbill = readerm2.GetValue(0)
                ' AndAlso skips non-numeric challans before the numeric test, so only challan
                ' numbers below 999 are listed.
                If IsNumeric(pbill) AndAlso pbill < 999 Then
                    If CheckGreaterMonth(Datfrom.Text, readerm2.GetValue(1)) = True And _
                    CheckGreaterMonth(readerm2.GetValue(1), Datto.Text) Then
                        If Not pb.Contains(readerm2.GetString(0)) Then pb.Add(readerm2.GetString(0))
                    End If

                End If
            Loop
            readerm2.Close()
        Catch ex As Exception

            readerm2.Close()
        End Try
        td = False
        totip = 0

        For i = 0 To pb.Count - 1
            td = False
            ps2 = 0
            sc1 = New MySqlCommand
            ps1 = 0
            ps6 = 0
            ps3 = 0

            Dim btl As Integer = 0
            Dim ss As Decimal

            Dim read As MySqlDataReader
            condition = "select * from purchase where challan =@challan"

            sc = New MySqlCommand(condition, con)
            sc.Parameters.AddWithValue("@challan", pb(i))
            read = sc.ExecuteReader
            Try
                Do While read.Read = True
                    If CheckGreaterMonth(Datfrom.Text, read.GetValue(1)) = True And _
                    CheckGreaterMonth(read.GetValue(1), Datto.Text) Then
                        btl = 0
                        td = False
                        ' The letter in column 10 picks the unit for the size in column 7. Any
                        ' other letter leaves cAREA at 0, so that row adds no value.
                        cAREA = 0
                        Try
                            If read.GetString(10) = "M" Then
                                calculateArea(read.GetString(7), "Meter")
                            ElseIf read.GetString(10) = "F" Then
                                calculateArea(read.GetString(7), "Feet")
                            ElseIf read.GetString(10) = "Y" Then
                                calculateArea(read.GetString(7), "Yard")
                            ElseIf read.GetString(10) = "I" Then
                                calculateArea(read.GetString(7), "Inch")
                            ElseIf read.GetString(10) = "P" Then
                                calculateArea(read.GetString(7), "Piece")
                            End If
                        Catch ex As Exception

                        End Try

                        ' Each purchase row counts as one piece.
                        btl = btl + 1
                        Dim itmdet As String = ""
                        Dim pclr1 As String = ""
                        Dim pcat1 As String = ""
                        Dim date1 As String = ""
                        ss = 0
                        Try
                            itmdet = read.GetString(5)
                            pclr1 = read.GetString(6)
                            pcat1 = read.GetString(8)
                            date1 = read.GetString(2)
                        Catch ex As Exception

                        End Try

                        Try
                            ' Column 9 is the rate. ss is never anything but 0, so ps6 stays 0 and
                            ' the balance reduces to ps3 − pck − ps2.
                            ps1 = read.GetString(9)
                            ss = 0
                        Catch ex As Exception
                            ps1 = 0
                            ss = 0
                        End Try

                        Try
                            ' Value is rounded to whole units. For example, cAREA 6.25 at rate 120
                            ' for 1 piece gives 750.
                            ps3 = ps3 + Format(cAREA * CDec(ps1) * btl, "0")
                            ps6 = ps6 + Format(cAREA * ss * btl, "0")
                            Tot_pcs = Tot_pcs + btl
                            ps1 = 0
                            ss = 0
                            ' Column 11 is added after the value. If it fails to convert, the
                            ' row's value has already counted but this amount has not.
                            ps2 = ps2 + read.GetString(11)

                        Catch ex As Exception

                        End Try


                    End If
                Loop

                Con3.Open()

                pck = 0
                ' Payments are matched on challan, on 'Purchase Carpet' and on column 4 of the
                ' purchase reader.
                condition = "select amount from payments where slipno =@slipno  and processof='Purchase Carpet'and id= @id"

                sc22 = New MySqlCommand(condition, Con3)
                sc22.Parameters.AddWithValue("@slipno", pb(i))
                sc22.Parameters.AddWithValue("@id", read.GetString(4))
                readertreat = sc22.ExecuteReader
                Try
                    Do While readertreat.Read
                        pck = pck + readertreat.GetValue(0)
                    Loop
                Catch ex As Exception
                Finally
                    readertreat.Close()
                    Con3.Close()
                End Try
                rf = ps3 - pck - ps2 + ps6
                lod = lod + rf
                pclr = ps6

                readertreat.Close()
                Con3.Close()
                ' Row layout: column 1, column 4, column 2, value, paid plus column 11 total, ps6,
                ' slip balance, running balance.
                ListView1.Items.Add(read.GetString(1))

                ListView1.Items.Item(k).SubItems.Add(read.GetString(4))
                ListView1.Items.Item(k).SubItems.Add(read.GetString(2))

                ListView1.Items.Item(k).SubItems.Add(ps3)
                ListView1.Items.Item(k).SubItems.Add(pck + ps2)
                ListView1.Items.Item(k).SubItems.Add(ps6)
                ListView1.Items.Item(k).SubItems.Add(rf)
                ListView1.Items.Item(k).SubItems.Add(lod)


                read.Close()

            Catch ex As Exception
                Con3.Close()
                con1.Close()
                read.Close()
            End Try
            ' As in load_datallpursum, k follows Count so that a failed challan doesn't shift
            ' later rows.
            k = ListView1.Items.Count

            totip = totip + 1
            Tot_pcs = 0

        Next


    End Sub

    ''' <summary>
    ''' Single-party form of load_datallpursum: the slips of cmbnam, or only the slip in cmbbilno.
    ''' </summary>
    Public Sub load_datapursum()
        ' The full list is built first. An empty cmbbilno keeps every slip.
        load_datallpursum()
        If cmbbilno.Text = "" Then Exit Sub
        ' The loop runs backward so that RemoveAt doesn't shift rows not yet checked. Kept rows
        ' still show the running balance summed over every slip loaded, removed ones included.
        For i As Integer = ListView1.Items.Count - 1 To 0 Step -1
            If ListView1.Items(i).SubItems(2).Text <> cmbbilno.Text Then ListView1.Items.RemoveAt(i)
        Next
    End Sub

    Sub load_datapursummat()
        ' This only forwards to load_datapursummat0, so both names give the same result.
        load_datapursummat0()
    End Sub

End Class
