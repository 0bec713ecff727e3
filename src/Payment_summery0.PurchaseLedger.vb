' Fills ListView1 with ledgers read from MySQL for the id typed in cmbnam, optionally narrowed to
' one bill in cmbbilno. When no bill is given, each row's date must also pass CheckGreaterMonth
' against Datfrom and Datto. load_datapur0 builds a purchase-carpet ledger: an opening-balance
' row, then for each collected date its purchase rows followed by green payment rows, carrying a
' running balance in the last column. load_Paymnt lists payment rows for the category chosen by
' four radio buttons, with a cumulative amount. Both clear the list first and address rows through
' a serial counter that must equal the number of items added so far; con is used as already open,
' while con2, con3 and con4 are opened and closed here around their own readers.
Imports MySql.Data.MySqlClient
Partial Public Class Payment_summery0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every row it adds has eight columns: date, description, reference, purchase amount, regtot,
    ''' lT, the row's own balance and the running balance.
    ''' </summary>
    Public Sub load_datapur0()

        Dim gCARPET_WIDTH As String
        Dim gCARPET_RATEantser As String
        ListView1.Items.Clear()

        Dim cmd As MySqlCommand
        Dim cmd1 As MySqlCommand
        Dim cmd2 As MySqlCommand
        Dim cmd3 As MySqlCommand
        Dim counters As Integer = 0
        Dim datesha As New List(Of String)

        Dim datarry As Integer
        Dim reader As MySqlDataReader
        Dim issetopening As String
        Dim OPNDATE As String
        Dim qry As String
        ' Nothing on a Decimal is 0, so the running balance starts at zero.
        Dim runbal As Decimal = Nothing
        Dim openning As Decimal
        OPNDATE = ""
        ' issetopening is a String, so False and True are stored as text and converted back when
        ' compared below.
        issetopening = False
        openning = Nothing
        Dim serial As Integer = 0
        qry = "select * from netbal where id= @id and remark2 ='purchase carpet'"

        '---------------------for opning 
        cmd = New MySqlCommand((qry), con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        reader = cmd.ExecuteReader
        Try
            ' Each netbal row that passes both checks overwrites the previous one, so the last
            ' matching row read supplies the opening date and amount; with no match openning stays
            ' 0 and the date falls back to Datfrom.
            Do While reader.Read
                If CheckGreaterMonth(Datfrom.Text, reader.GetValue(1)) = True And CheckGreaterMonth(reader.GetValue(1), Datto.Text) = True Then
                    OPNDATE = reader.GetString(1)
                    openning = reader.GetValue(2)
                    issetopening = True


                End If
            Loop
            reader.Close()
        Catch ex As Exception
            reader.Close()

        End Try
        If issetopening = True Then
            OPNDATE = OPNDATE
        Else
            OPNDATE = Datfrom.Text
        End If
        ' The opening row shows the amount as the purchase amount, the row balance and the running
        ' balance, with 0.00 in the two middle columns.
        ListView1.Items.Add(OPNDATE)
        ListView1.Items.Item(serial).SubItems.Add("Opening Balance")
        ListView1.Items.Item(serial).SubItems.Add("Opn.Bal.")
        ListView1.Items.Item(serial).SubItems.Add(CStr(openning))
        ListView1.Items.Item(serial).SubItems.Add("0.00")
        ListView1.Items.Item(serial).SubItems.Add("0.00")
        ListView1.Items.Item(serial).SubItems.Add(CStr(openning))
        ListView1.Items.Item(serial).SubItems.Add(CStr(openning))
        serial += 1
        '----*(end for opening balance


        runbal = runbal + openning
        ' With a bill number the dates come only from that challan, and the date-range check below
        ' is skipped.
        If cmbbilno.Text <> "" Then
            qry = "select distinct(dat) from purchase where sid= @id and challan = @bilno"
        Else
            qry = "select distinct(dat) from purchase where sid= @id"
        End If
        cmd = New MySqlCommand((qry), con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        ' @bilno is added in both cases; only the bill-number query uses it.
        cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
        reader = cmd.ExecuteReader
        Try
            Do While reader.Read

                ' An empty branch means accept: a bill number accepts every row, otherwise only
                ' rows passing both CheckGreaterMonth calls reach the Add below.
                If cmbbilno.Text <> "" Then
                ElseIf CheckGreaterMonth(Datfrom.Text, reader.GetValue(0)) = True And CheckGreaterMonth(reader.GetValue(0), Datto.Text) = True Then


                Else

                    Continue Do
                End If

                datesha.Add(reader.GetString(0))

            Loop

            reader.Close()
        Catch ex As Exception
            reader.Close()

        End Try


        ' Payment dates for the same id, and slip number when given, are merged into the same list
        ' so that days with payments but no purchases still get rows.
        If cmbbilno.Text <> "" Then
            qry = "select distinct(dat) from payments where processof='purchase carpet' and id= @id and slipno = @bilno"
        Else
            qry = "select distinct(dat) from payments where processof='purchase carpet' and id= @id"
        End If
        cmd = New MySqlCommand((qry), con)
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
        reader = cmd.ExecuteReader
        Try
            Do While reader.Read
                If cmbbilno.Text <> "" Then
                ElseIf CheckGreaterMonth(Datfrom.Text, reader.GetValue(0)) = True And CheckGreaterMonth(reader.GetValue(0), Datto.Text) = True Then


                Else

                    Continue Do
                End If
                Dim fnd As Boolean = False
                ' Linear search so that a payment date already taken from purchases is not added
                ' twice.
                For counters = 0 To datesha.Count - 1
                    If reader.GetString(0) = datesha(counters) Then
                        fnd = True
                        Exit For
                    Else

                    End If

                Next
                If fnd <> True Then

                    datesha.Add(reader.GetString(0))
                End If

            Loop

            reader.Close()
        Catch ex As Exception
            reader.Close()

        End Try

        ' Bubble sort driven by CheckGreaterMonth: a pair is swapped whenever
        ' CheckGreaterMonth(earlier, later) is not True. With three dates the first pass compares
        ' positions 0/1 and 1/2, the second only 0/1.
        For datarry = 1 To datesha.Count - 1
            For i = 1 To datesha.Count - datarry
                If CheckGreaterMonth(datesha(i - 1), datesha(i)) = True Then

                Else
                    Dim temp As String
                    temp = datesha(i)
                    datesha(i) = datesha(i - 1)
                    datesha(i - 1) = temp
                End If

            Next
        Next

        Dim rnbalrr As Decimal
        Dim ddt As String
        Dim fd As Boolean = False
        Dim j As Integer = 0
        ' One pass per collected date: its purchase rows first, then its payments grouped by ddno.
        For n = 0 To datesha.Count - 1

            fd = False
            Dim orgtot As Decimal
            Dim gtotal As String
            Dim amttot As String
            Dim regtot As Decimal = Nothing
            Dim cmd31 As New MySqlCommand
            Dim serial1 As Integer = 0
            Dim AQTY As Decimal = Nothing
            Dim lT As Decimal = Nothing
            Dim TOTAR As String = ""
            Dim ddd1 As Decimal = 0
            Dim gtotalmtr As Decimal = Nothing
            Dim gtotalmtr1 As Decimal = 0
            Dim ddd2 As Decimal = Nothing
            Dim Mxpound As Decimal = Nothing
            Dim b6 As Decimal
            Dim tottal As Decimal = Nothing
            Dim sr As String = ""
            Dim CRPRT As Decimal
            Dim PQTY1 As Decimal
            serial1 = 0
            If cmbbilno.Text <> "" Then
                qry = "select * from purchase where dat=@dat and sid= @id and challan = @bilno"
            Else
                qry = "select * from purchase where dat=@dat and sid= @id"
            End If
            cmd = New MySqlCommand((qry), con)
            cmd.Parameters.AddWithValue("@dat", datesha(n))
            cmd.Parameters.AddWithValue("@id", cmbnam.Text)
            cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
            ' This reader holds con open for the whole date, which is why the payment queries
            ' inside use con3, con2 and con4; MySQL Connector/NET allows one open reader per
            ' connection.
            reader = cmd.ExecuteReader
            Try
                Do While reader.Read

                    sr = reader.GetValue(2)
                    ' Rows whose column 2 is 999 or more are skipped. Text that CDbl cannot
                    ' convert throws into the outer Catch, which ends the rows for this date.
                    If CDbl(sr) >= 999 Then
                        Continue Do
                    End If

                    If cmbbilno.Text <> "" Then

                    ElseIf CheckGreaterMonth(Datfrom.Text, reader.GetValue(1)) = True And CheckGreaterMonth(reader.GetValue(1), Datto.Text) = True Then


                    Else

                        Continue Do
                    End If
                    gtotalmtr = 0
                    fd = False
                    ' cAREA is reset per row so a row whose area is not calculated contributes 0
                    ' rather than the previous row's area.
                    cAREA = 0
                    Try

                        ' The unit letter in column 10 picks the unit passed to calculateArea; any
                        ' other letter, or an error, leaves the area at 0.
                        If reader.GetString(10) = "M" Then
                            calculateArea(reader.GetString(7), "Meter")
                        ElseIf reader.GetString(10) = "F" Then
                            calculateArea(reader.GetString(7), "Feet")
                        ElseIf reader.GetString(10) = "Y" Then
                            calculateArea(reader.GetString(7), "Yard")
                        ElseIf reader.GetString(10) = "I" Then
                            calculateArea(reader.GetString(7), "Inch")
                        ElseIf reader.GetString(10) = "P" Then
                            calculateArea(reader.GetString(7), "Piece")


                        End If
                    Catch ex As Exception

                    End Try

                    ' The multiplier is fixed at 1, so it shows as "1 Pcs" and leaves the amounts
                    ' unchanged.
                    gtotalmtr = 1
                    Dim WIDTH As String = ""
                    Dim RATEantser As String = ""
                    Dim CARPET_RATE As String = ""
                    Dim PATTERN As String = ""
                    Dim PRICE As Decimal = Nothing
                    Try
                        WIDTH = reader.GetValue(5).ToString()
                        RATEantser = reader.GetValue(6).ToString()
                        CARPET_RATE = reader.GetValue(8).ToString()
                        PATTERN = reader.GetString(2)
                        ListView1.Items.Add(reader.GetString(1))
                        ' Description is column 7 (the size passed to calculateArea), then columns
                        ' 6 and 5, then the multiplier, e.g. "8x10/45/12/1 Pcs".
                        ListView1.Items.Item(serial).SubItems.Add(reader.GetValue(7).ToString() & "/" & RATEantser & "/" & WIDTH & "/" & gtotalmtr & " Pcs")
                        ListView1.Items.Item(serial).SubItems.Add(reader.GetString(2))

                    Catch ex As Exception

                    End Try

                    Try
                        ' PRICE is 0 on both paths, so lT below always works out to 0.
                        AQTY = CDec(reader.GetString(9))
                        PRICE = 0
                    Catch ex As Exception
                        AQTY = 0
                        PRICE = 0
                    End Try
                    Try
                        ' regtot is converted from column 11; if that or the arithmetic fails, the
                        ' column shows 0 but tottal, lT and regtot keep their earlier values from
                        ' this date, and those still feed the balance.
                        regtot = reader.GetString(11)
                        '********for carpet amount ca conditions 

                        tottal = Format((cAREA * AQTY) * gtotalmtr, "0")
                        lT = Format((cAREA * PRICE) * gtotalmtr, "0")

                        ' tottal is cAREA times quantity, rounded by Format to a whole number:
                        ' cAREA 12.4 and AQTY 3 give 37.2, stored as 37.
                        ListView1.Items.Item(serial).SubItems.Add(CStr(tottal))
                        AQTY = 0
                        PRICE = 0
                    Catch ex As Exception
                        ListView1.Items.Item(serial).SubItems.Add("0")

                    End Try

                    Dim tothis As Decimal = Nothing
                    Dim thisbal As Decimal = Nothing
                    Dim dr As MySqlDataReader

                    ' Separate connection because reader still has con busy.
                    con3.Open()
                    If cmbbilno.Text <> "" Then
                        qry = "select amount from payments where dat=@dat and processof='Purchase Carpet' and id= @id and slipno = @bilno"
                    Else
                        qry = "select amount from payments where dat=@dat and processof='Purchase Carpet' and id= @id"
                    End If
                    cmd1 = New MySqlCommand(qry, con3)
                    cmd1.Parameters.AddWithValue("@dat", datesha(n))
                    cmd1.Parameters.AddWithValue("@id", cmbnam.Text)
                    cmd1.Parameters.AddWithValue("@bilno", cmbbilno.Text)
                    dr = cmd1.ExecuteReader
                    Try
                        Do While dr.Read

                        Loop
                        dr.Close()
                        con3.Close()
                        ' The fifth column shows regtot from the purchase row, not a sum of the
                        ' payment amounts just queried.
                        ListView1.Items.Item(serial).SubItems.Add(CStr(regtot))


                    Catch ex As Exception
                        ListView1.Items.Item(serial).SubItems.Add("0")

                    Finally
                        ' Runs after the Try as well, so the reader and con3 get closed a second
                        ' time on success.
                        dr.Close()
                        con3.Close()
                    End Try


                    thisbal = tottal - tothis - regtot + lT
                    ' With lT at 0 this is tottal minus regtot: tottal 37 and regtot 10 give 27,
                    ' and a running balance of 100 becomes 127.
                    thisbal = tottal - regtot + lT
                    runbal = runbal + thisbal
                    ' rnbalrr is declared outside the date loop, so the payment rows show the lT
                    ' of the last purchase row processed, even from an earlier date.
                    rnbalrr = lT

                    ListView1.Items.Item(serial).SubItems.Add(CStr(lT))
                    ListView1.Items.Item(serial).SubItems.Add(CStr(thisbal))
                    ListView1.Items.Item(serial).SubItems.Add(CStr(runbal))
                    ' serial must advance once per added item so Items.Item(serial) keeps pointing
                    ' at the newest row.
                    serial += 1
                    j += 1

                Loop
                reader.Close()
            Catch ex As Exception
                con1.Close()
                con3.Close()
                reader.Close()
            End Try


            ' fd is only ever assigned False, so this payment section runs for every date.
            If fd = False Then
                con2.Open()
                Try
                If cmbbilno.Text <> "" Then
                    qry = "select distinct(ddno) from payments where dat=@dat and processof='Purchase Carpet' and id= @id and slipno = @bilno"
                Else
                    qry = "select distinct(ddno) from payments where dat=@dat and processof='Purchase Carpet' and id= @id"
                End If
                cmd = New MySqlCommand(qry, con2)
                cmd.Parameters.AddWithValue("@dat", datesha(n))
                cmd.Parameters.AddWithValue("@id", cmbnam.Text)
                cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
                Dim dr3 As MySqlDataReader
                ' dr3 stays open on con2 while each ddno is summed through con4.
                dr3 = cmd.ExecuteReader

                Do While dr3.Read
                    Dim destsum As Decimal = Nothing
                    Dim ddn As String

                    Dim [rem] As String

                    ' con4 is opened per ddno and closed after its reader.
                    con4.Open()
                    If cmbbilno.Text <> "" Then
                        qry = "select amount,ddno,remarks from payments where dat=@dat and processof='Purchase Carpet' and id= @id and ddno =@ddno and slipno = @bilno"
                    Else

                        qry = "select amount,ddno,remarks from payments where dat=@dat and processof='Purchase Carpet' and id= @id and ddno =@ddno"
                    End If
                    Dim dr1 As MySqlDataReader
                    cmd = New MySqlCommand(qry, con4)
                    cmd.Parameters.AddWithValue("@dat", datesha(n))
                    cmd.Parameters.AddWithValue("@id", cmbnam.Text)
                    cmd.Parameters.AddWithValue("@ddno", dr3.GetString(0))
                    cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
                    dr1 = cmd.ExecuteReader
                    Try
                        Do While dr1.Read
                            ' Amounts sharing a date and ddno are summed, e.g. 500 and 300 give
                            ' 800; ddn and the remark come from the last row read.
                            destsum = destsum + dr1.GetValue(0)
                            ddn = dr1.GetValue(1)
                            [rem] = Convert.ToString(dr1.GetValue(2))
                        Loop
                        dr1.Close()
                    Catch ex As Exception
                        dr1.Close()
                        con4.Close()

                    End Try
                    con4.Close()


                    ' A ddno whose amounts total 0 adds no row and leaves the balance unchanged.
                    If destsum <> 0 Then
                        ListView1.Items.Add(datesha(n))
                        ListView1.Items.Item(serial).SubItems.Add("Pyt.Aganst P.Carpet  " & [rem])
                        ListView1.Items.Item(serial).SubItems.Add(ddn)
                        ListView1.Items.Item(serial).SubItems.Add("0")
                        ListView1.Items.Item(serial).SubItems.Add(CStr(destsum))
                        ListView1.Items.Item(serial).SubItems.Add(CStr(rnbalrr))
                        ListView1.Items.Item(serial).SubItems.Add("0")


                        ' Payment rows are highlighted green to separate them from purchase rows.
                        ListView1.Items.Item(serial).BackColor = Color.LightGreen

                        ' Payments reduce the running balance: 127 less 800 gives -673.
                        runbal = runbal - destsum
                        ListView1.Items.Item(serial).SubItems.Add(CStr(runbal))
                        serial += 1

                    End If

                Loop
                dr3.Close()
                Finally
                ' Both connections are closed even if a query inside throws.
                con2.Close()
                con4.Close()
                End Try
            End If


        Next

    End Sub


    ''' <summary>
    ''' Lists raw payment rows for one category with a cumulative total, in the same ListView used
    ''' by the ledger.
    ''' </summary>
    Public Sub load_Paymnt()
        ListView1.Items.Clear()

        Dim cmd As MySqlCommand
        Dim cmd1 As MySqlCommand
        Dim cmd2 As MySqlCommand
        Dim cmd3 As MySqlCommand
        Dim counters As Integer = 0
        Dim datesha As New List(Of String)
        Dim datarry As Integer
        Dim reader As MySqlDataReader
        Dim issetopening As String
        Dim OPNDATE As String
        Dim qry As String
        Dim openning As Decimal = Nothing
        OPNDATE = ""
        issetopening = False
        openning = Nothing
        Dim serial As Integer = 0

        Dim cmddisp As String
        ' con4 is opened before the query text is chosen and carries the reader below.
        con4.Open()
        ' RadioButton4, 1, 2 and 3 select Weaving, Cont Carpet, Purchase Item and Purchase Carpet;
        ' within each, a name filters by id, otherwise a bill number filters by slipno, otherwise
        ' every payment of that category is read.
        If RadioButton4.Checked = True Then
            If cmbnam.Text <> "" Then
                cmddisp = "select dat,ddno,id,slipno,amount,remarks from payments where id=@id and processof='Weaving'"
            Else
                If cmbbilno.Text <> "" Then
                    cmddisp = "select dat,ddno,id,slipno,amount,remarks from payments where slipno=@bilno and processof='Weaving'"
                Else
                    cmddisp = "select dat,ddno,id,slipno,amount,remarks from payments where processof='Weaving'"
                End If

            End If

        ElseIf RadioButton1.Checked = True Then
            If cmbnam.Text <> "" Then
                cmddisp = "select dat,ddno,id,slipno,amount,remarks from payments where id=@id and processof='Cont Carpet'"
            Else
                If cmbbilno.Text <> "" Then
                    cmddisp = "select dat,ddno,id,slipno,amount,remarks from payments where slipno=@bilno and processof='Cont Carpet'"
                Else
                    cmddisp = "select dat,ddno,id,slipno,amount,remarks from payments where processof='Cont Carpet'"
                End If

            End If
        ElseIf RadioButton2.Checked = True Then
            If cmbnam.Text <> "" Then
                cmddisp = "select dat,ddno,id,slipno,amount,remarks from payments where id=@id and processof='Purchase Item'"
            Else
                If cmbbilno.Text <> "" Then
                    cmddisp = "select dat,ddno,id,slipno,amount,remarks from payments where slipno=@bilno and processof='Purchase Item'"
                Else
                    cmddisp = "select dat,ddno,id,slipno,amount,remarks from payments where processof='Purchase Item'"
                End If

            End If
        ElseIf RadioButton3.Checked = True Then
            If cmbnam.Text <> "" Then
                cmddisp = "select dat,ddno,id,slipno,amount,remarks from payments where id=@id and processof='Purchase Carpet'"
            Else
                If cmbbilno.Text <> "" Then

                    cmddisp = "select dat,ddno,id,slipno,amount,remarks from payments where slipno=@bilno and processof='Purchase Carpet'"
                Else
                    cmddisp = "select dat,ddno,id,slipno,amount,remarks from payments where processof='Purchase Carpet'"

                End If
            End If
        End If
        Dim dr As MySqlDataReader
        cmd = New MySqlCommand(cmddisp, con4)
        ' Both parameters are always added; each query text uses at most one of them.
        cmd.Parameters.AddWithValue("@id", cmbnam.Text)
        cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
        dr = cmd.ExecuteReader
        Dim destsum As Decimal = 0
        Try
            Do While dr.Read
                ' Any bill number text disables the date-range check, even when the name filter
                ' chose a query that ignores slipno.
                If cmbbilno.Text <> "" Then
                ElseIf CheckGreaterMonth(Datfrom.Text, dr.GetValue(0)) = True And CheckGreaterMonth(dr.GetValue(0), Datto.Text) = True Then
                Else
                    Continue Do
                End If

                ' destsum accumulates in read order: amounts 200 then 350 show 200 and 550 in the
                ' seventh column.
                destsum = destsum + dr.GetValue(4)
                ListView1.Items.Add(dr.GetValue(0))
                ListView1.Items.Item(serial).SubItems.Add(dr.GetValue(1))
                ListView1.Items.Item(serial).SubItems.Add(dr.GetValue(2))
                ListView1.Items.Item(serial).SubItems.Add(dr.GetValue(3))
                ListView1.Items.Item(serial).SubItems.Add(dr.GetValue(4))

                ListView1.Items.Item(serial).SubItems.Add(dr.GetValue(5))
                ListView1.Items.Item(serial).SubItems.Add(CStr(destsum))
                ' An empty eighth column keeps the same column count as the ledger rows.
                ListView1.Items.Item(serial).SubItems.Add("")
                serial += 1

            Loop
            ' The connection is closed before the reader in both paths.
            con4.Close()
            dr.Close()

        Catch ex As Exception
            con4.Close()
            dr.Close()

        End Try


    End Sub


End Class
