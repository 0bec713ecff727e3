' Builds a ledger in ListView1 for the party chosen in cmbnam between Datfrom and Datto, with a
' running balance in the last column. It first adds an opening-balance row taken from netbal. It
' then gathers the distinct receipt dates and weaving payment dates in range, removes duplicates
' and orders them with CheckGreaterMonth. For each date it adds one row per received slip, priced
' from area, rate and piece count and set against that date's payments, and, when no slip of the
' date matched an issue detail, one green row per paid slip number. The running total sum and the
' row index ind carry through every step, and ind must equal the next ListView1 row so that
' SubItems land on the right item.
Imports MySql.Data.MySqlClient
Imports dbBR.Num2Alpha


Partial Public Class Payment_summery2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When checked, TextBox1 replaces Datfrom as the lower bound for collecting receipt and
    ''' payment dates; the per-slip filter further down still uses Datfrom.
    ''' </summary>
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Clears and rebuilds the whole list on each call. Every row gets eight columns: date,
    ''' description, slip or draft number, amount earned, amount paid, ww, row change and running
    ''' balance.
    ''' </summary>
    Sub load_saldata()
        ListView1.Items.Clear()

        Dim adap1 As MySqlCommand
        Dim sno As New List(Of String)
        Dim tampo As String
        Dim pp As Integer = 0

        Dim d2 As String
        Dim rc, x, y As Integer
        Dim multcnt As Decimal
        Dim c4 As String
        '/////////////////////////////////////////////////////////////////////
        '/////////////////////////////////////////////////////////////////////
        Dim i As Integer
        ' Running balance shown in the last column: it starts at the opening quantity, each slip
        ' row adds its crun and each payment row subtracts its total.
        Dim sum As Decimal = 0
        Dim opqty As Decimal = 0
        Dim tmpdd As String
        Dim exst As Boolean
        d2 = ""
        ' tmpdd records whether any netbal row fell inside the date range.
        tmpdd = False
        opqty = 0
        i = 0
        Dim ind As Integer = 0

        Dim qr1 As String = "select * from netbal where id= @id"
        Dim cmd1 As New MySqlCommand(qr1, con)
        cmd1.Parameters.AddWithValue("@id", cmbnam.Text)
        Dim dr1 As MySqlDataReader
        dr1 = cmd1.ExecuteReader()
        ' Every in-range netbal row overwrites d2 and opqty, so the last matching row read
        ' supplies the opening balance; with no match the date falls back to Datfrom and the
        ' balance stays 0.
        While dr1.Read
            Dim fd As Boolean = CheckGreaterMonth(Datfrom.Text, CStr(dr1.GetValue(1))) And CheckGreaterMonth(CStr(dr1.GetValue(1)), Datto.Text)
            If fd = True Then
                d2 = dr1.GetString(1)
                opqty = CDec(dr1.GetValue(2))
                tmpdd = True

            End If
        End While
        dr1.Close()
        If tmpdd = True Then

        Else
            d2 = Datfrom.Text

        End If
        ' The opening row is added even when opqty is 0, so slip and payment rows always start at
        ' index 1.
        ListView1.Items.Add(d2)
        ListView1.Items(ind).SubItems.Add("Opening Balance ")
        ListView1.Items(ind).SubItems.Add("Opn.Bal.")
        ListView1.Items(ind).SubItems.Add(opqty)
        ListView1.Items(ind).SubItems.Add("0.00")
        ListView1.Items(ind).SubItems.Add("0.00")
        ListView1.Items(ind).SubItems.Add(opqty)
        ListView1.Items(ind).SubItems.Add(opqty)
        ind = ind + 1
        sum = sum + opqty

        ' sno collects the dates to report, first from receipts and then from weaving payments.
        qr1 = "select distinct(recdate) from recieved where id= @id"
        cmd1 = New MySqlCommand(qr1, con)
        cmd1.Parameters.AddWithValue("@id", cmbnam.Text)
        dr1 = cmd1.ExecuteReader()
        Try
            While dr1.Read
                ' A receipt date that cannot be read or compared is skipped instead of ending the
                ' scan.
                Try
                If CheckBox1.Checked = True Then
                    If (CheckGreaterMonth(TextBox1.Text, CStr(dr1.GetValue(0))) And CheckGreaterMonth(CStr(dr1.GetValue(0)), Datto.Text)) = True Then
                        sno.Add(dr1.GetString(0))
                    End If
                Else
                    If (CheckGreaterMonth(Datfrom.Text, CStr(dr1.GetValue(0))) And CheckGreaterMonth(CStr(dr1.GetValue(0)), Datto.Text)) = True Then
                        sno.Add(dr1.GetString(0))
                    End If
                End If
                Catch ex As Exception
                End Try
            End While
            dr1.Close()
        Catch ex As Exception
            dr1.Close()
        End Try

        qr1 = "select distinct(dat) from payments where processof='weaving'and id= @id"
        cmd1 = New MySqlCommand(qr1, con)
        cmd1.Parameters.AddWithValue("@id", cmbnam.Text)
        dr1 = cmd1.ExecuteReader()
        Try
            While dr1.Read
                If CheckBox1.Checked = True Then
                    If (CheckGreaterMonth(TextBox1.Text, CStr(dr1.GetValue(0))) And CheckGreaterMonth(CStr(dr1.GetValue(0)), Datto.Text)) = True Then
                        exst = False
                        ' Linear search keeps sno free of duplicates when a payment date equals a
                        ' receipt date already collected.
                        For i = 0 To sno.Count - 1
                            If dr1.GetString(0) = sno(i) Then
                                exst = True
                                Exit For
                            End If
                        Next
                        If exst = False Then
                            sno.Add(dr1.GetString(0))
                        End If
                    End If
                Else
                    If (CheckGreaterMonth(Datfrom.Text, CStr(dr1.GetValue(0))) And CheckGreaterMonth(CStr(dr1.GetValue(0)), Datto.Text)) = True Then
                        exst = False
                        For i = 0 To sno.Count - 1
                            If dr1.GetString(0) = sno(i) Then
                                exst = True
                                Exit For
                            End If
                        Next
                        If exst = False Then
                            sno.Add(dr1.GetString(0))
                        End If
                    End If
                End If

            End While
            dr1.Close()
        Catch ex As Exception
            dr1.Close()
        End Try

        ' Bubble sort: with n dates there are n-1 passes, pass x checks n-x neighbouring pairs and
        ' swaps any pair for which CheckGreaterMonth(earlier, later) is False. Example: sno = [B,
        ' A] with CheckGreaterMonth(B, A) False; pass x=1, y=1 swaps it to [A, B].
        For x = 1 To sno.Count - 1
            For y = 1 To sno.Count - x
                Dim ckresult As Boolean = CheckGreaterMonth(sno(y - 1), sno(y))
                If ckresult = True Then

                Else
                    Dim tr As String = sno(y)
                    sno(y) = sno(y - 1)
                    sno(y - 1) = tr
                End If
            Next

        Next
        Dim tflt As Boolean = False
        Dim apnd1 As Integer = 0
        ' Declared outside the date loop, so it keeps the ww of the last slip row that reached its
        ' assignment, even one from an earlier date, and is 0 before any.
        Dim outstrg As Decimal
        Dim mind As Integer
        For mind = 0 To sno.Count - 1

            tflt = False

            Dim pftr As Decimal = 0
            ' dayPaid limits the date's payment sum to the first slip row processed for this date.
            Dim dayPaid As Boolean = False
            Dim nam1 As String
            Dim mcmd As New MySqlCommand
            Dim tslp As Integer = 0
            Dim netarea As Decimal = 0
            Dim ar1 As Decimal = 0
            Dim arch As Decimal = 0
            Dim tnetarea As Decimal = 0
            Dim totoutstrg As Decimal = 0
            Dim c1 As Integer = 0
            Dim acpt As Decimal = 0
            Dim output As Decimal = 0
            Dim result As Decimal = 0
            Dim ww As Decimal = 0
            Dim nr, dpt As Integer
            tslp = 0

            qr1 = "select * from recieved where recdate=@recdate and id= @id"
            cmd1 = New MySqlCommand(qr1, con)
            cmd1.Parameters.AddWithValue("@recdate", sno(mind))
            cmd1.Parameters.AddWithValue("@id", cmbnam.Text)
            dr1 = cmd1.ExecuteReader()
            Try
                While dr1.Read
                    Try

                    ' Rows are filtered by their own date column against Datfrom, even when
                    ' CheckBox1 made TextBox1 the lower bound for collecting dates.
                    If (CheckGreaterMonth(Datfrom.Text, CStr(dr1.GetValue(12))) And CheckGreaterMonth(CStr(dr1.GetValue(12)), Datto.Text)) = True Then
                        tslp = 0

                        cAREA = 0
                        Try
                            If dr1.GetString(13) = "M" Then
                                calculateArea(dr1.GetString(11), "Meter")
                            ElseIf dr1.GetString(13) = "F" Then
                                calculateArea(dr1.GetString(11), "Feet")
                            ElseIf dr1.GetString(13) = "Y" Then
                                calculateArea(dr1.GetString(11), "Yard")
                            ElseIf dr1.GetString(13) = "I" Then
                                calculateArea(dr1.GetString(11), "Inch")
                            ElseIf dr1.GetString(13) = "P" Then
                                calculateArea(dr1.GetString(11), "Piece")
                            End If
                        Catch ex As Exception
                        End Try

                        tslp = CInt(dr1.GetString(7))

                        ' A separate connection is needed because dr1 still holds con open, and a
                        ' MySqlDataReader allows only one open reader per connection.
                        con1.Open()
                        Dim qly As String = ""
                        Dim dsn As String = ""
                        Dim prb As String = ""
                        Dim output22 As String = ""
                        Dim ach As Decimal = 0
                        qr1 = "select * from isudetails where osno=@osno and wf=@wf and Slipno=@slipno"
                        cmd1 = New MySqlCommand(qr1, con1)
                        cmd1.Parameters.AddWithValue("@osno", dr1.GetString(1))
                        cmd1.Parameters.AddWithValue("@wf", dr1.GetString(4))
                        cmd1.Parameters.AddWithValue("@slipno", dr1.GetString(2))
                        Dim dr21 As MySqlDataReader
                        dr21 = cmd1.ExecuteReader()
                        Try

                            ' tflt becomes True as soon as any slip of this date has an issue
                            ' detail. That stops the standalone payment rows for this date.
                            If dr21.Read Then
                                tflt = True
                            End If
                            ' With no issue detail row these reads throw, the catch skips adding
                            ' the row, and the later SubItems.Add on Items(ind) fails, sending
                            ' control to the outer catch that realigns ind.
                            qly = dr21.GetString(3)
                            dsn = dr21.GetString(4)
                            prb = dr21.GetString(5)
                            output22 = dr1.GetString(2)

                            ListView1.Items.Add(dr1.GetString(12))
                            ListView1.Items(ind).SubItems.Add(dr1.GetString(11) & "/" & dsn & "/" & qly & "/" & tslp & " Pcs")
                            ListView1.Items(ind).SubItems.Add(dr1.GetString(2))
                        Catch ex As Exception
                            dr21.Close()
                        End Try
                        dr21.Close()

                        ' Matches the rate entry by the quality and design from the issue detail
                        ' and by this slip number; the last matching row wins, and any failure
                        ' sets both rates to 0.
                        qr1 = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
                        cmd1 = New MySqlCommand(qr1, con1)
                        cmd1.Parameters.AddWithValue("@osno", dr1.GetString(1))
                        cmd1.Parameters.AddWithValue("@qlty", qly)
                        cmd1.Parameters.AddWithValue("@design", dsn)
                        cmd1.Parameters.AddWithValue("@slipno", output22)
                        Try
                            dr21 = cmd1.ExecuteReader()
                            While dr21.Read
                                arch = CDec(dr21.GetString(3))
                                ach = CDec(dr21.GetString(5))
                            End While
                        Catch ex As Exception
                            arch = 0
                            ach = 0

                        End Try
                        Try
                            pftr = CDec(dr1.GetString(8))

                            ' result is area × rate (column 3) × pieces, rounded to two places; ww
                            ' does the same with column 5. Example: area 6, arch 12.5, tslp 4
                            ' gives 300.00, and ach 0.5 gives ww 12.00.
                            result = CDec(Format((cAREA * arch * tslp), "0.00"))
                            ww = CDec(Format((cAREA * ach * tslp), "0.00"))
                            ListView1.Items(ind).SubItems.Add(result)
                            arch = 0
                            ach = 0
                            dr21.Close()
                            con1.Close()
                        Catch ex As Exception
                            ListView1.Items(ind).SubItems.Add("0")
                            dr21.Close()
                            con1.Close()
                        End Try
                        Dim prun As Decimal = 0
                        Dim crun As Decimal = 0


                        con3.Open()
                        ' The weaving payments of this date are summed against the first slip
                        ' row of the date only. pftr (column 8) is added to the paid column.
                        qr1 = "select amount from payments where dat=@dat  and processof='weaving'and id= @id"
                        cmd1 = New MySqlCommand(qr1, con3)
                        cmd1.Parameters.AddWithValue("@dat", sno(mind))
                        cmd1.Parameters.AddWithValue("@id", cmbnam.Text)
                        Dim dr311 As MySqlDataReader
                        dr311 = cmd1.ExecuteReader()
                        Try
                            While dr311.Read
                                If Not dayPaid Then prun = prun + dr311.GetValue(0)
                            End While
                            dayPaid = True
                            ListView1.Items(ind).SubItems.Add(prun + pftr)
                        Catch ex As Exception
                            ListView1.Items(ind).SubItems.Add("0")

                        Finally

                            dr311.Close()
                            con3.Close()
                        End Try
                        ' Row change is earned − paid − pftr + ww. Example: result 300, prun 100,
                        ' pftr 20, ww 12 gives crun 192, which is added to sum. Slip rows after
                        ' the first one of the date have prun 0.
                        crun = result - prun - pftr + ww
                        sum = sum + crun
                        outstrg = ww
                        ListView1.Items(ind).SubItems.Add(ww)
                        ListView1.Items(ind).SubItems.Add(crun)
                        ListView1.Items(ind).SubItems.Add(sum)

                        dr311.Close()
                        con3.Close()

                        ind = ind + 1
                        apnd1 = apnd1 + 1
                    End If
                    Catch ex As Exception
                        con1.Close()
                        ' Realigns ind with the real row count after a row that was added only
                        ' partly or not at all, so later rows go to their own item.
                        ind = ListView1.Items.Count
                    End Try
                End While
                dr1.Close()
            Catch ex As Exception
                con1.Close()
                dr1.Close()
            End Try

            ' Standalone payment rows appear only for dates where no slip found an issue detail;
            ' otherwise the date's payments were already counted in the first slip row's paid
            ' column.
            If tflt = False Then

                ' con2 carries the distinct slip-number reader and con4 the per-slip amount
                ' reader, so each open reader has its own connection.
                con2.Open()
                Try
                qr1 = "select distinct(slipno) from payments where dat=@dat and processof='weaving'and id= @id"
                cmd1 = New MySqlCommand(qr1, con2)
                cmd1.Parameters.AddWithValue("@dat", sno(mind))
                cmd1.Parameters.AddWithValue("@id", cmbnam.Text)
                Dim dr2 As MySqlDataReader
                dr2 = cmd1.ExecuteReader()
                While dr2.Read
                    ' Each payment slip number gets one row: its amounts are summed, and ddno and
                    ' remarks come from the last payment row read.
                    Dim sum16 As Decimal = 0
                    Dim pyd, pjr As String
                    con4.Open()
                    Dim dr3 As MySqlDataReader
                    qr1 = "select amount,ddno,remarks from payments where slipno=@slipno and dat=@dat and processof='weaving'and id= @id"
                    cmd1 = New MySqlCommand(qr1, con4)
                    cmd1.Parameters.AddWithValue("@slipno", dr2.GetString(0))
                    cmd1.Parameters.AddWithValue("@dat", sno(mind))
                    cmd1.Parameters.AddWithValue("@id", cmbnam.Text)
                    dr3 = cmd1.ExecuteReader()
                    Try
                        While dr3.Read
                            sum16 = sum16 + dr3.GetValue(0)
                            pyd = dr3.GetValue(1)
                            pjr = Convert.ToString(dr3.GetValue(2))
                        End While
                        dr3.Close()
                    Catch ex As Exception
                        dr3.Close()
                        con4.Close()
                    End Try
                    con4.Close()
                    ' A slip whose payments total zero produces no row. Otherwise the total goes
                    ' in the paid column, outstrg in the sixth column, and the total is subtracted
                    ' from sum before it is shown. Example: sum 500 and sum16 150 give a balance
                    ' of 350.
                    If sum16 <> 0 Then
                        ListView1.Items.Add(sno(mind))
                        ListView1.Items(ind).SubItems.Add(" Pyt. Aganst W.Carpet  " & pjr)
                        ListView1.Items(ind).SubItems.Add(pyd)
                        ListView1.Items(ind).SubItems.Add("0")
                        ListView1.Items(ind).SubItems.Add(sum16)
                        ListView1.Items(ind).SubItems.Add(outstrg)
                        ListView1.Items(ind).SubItems.Add("0")
                        ListView1.Items(ind).BackColor = Color.LightGreen
                        sum = sum - sum16
                        ListView1.Items(ind).SubItems.Add(sum)
                        ind = ind + 1
                    End If
                End While

                dr2.Close()
                Finally
                    con2.Close()
                    con4.Close()
                End Try
            End If


        Next
    End Sub
End Class
