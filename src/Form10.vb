' Builds a profit-and-loss report from the MySQL packing and purchase tables and shows it in
' ReportViewer1. On load, the combo box is filled with the packing list numbers. Button2 then
' builds either one invoice's report or a report covering every invoice whose date falls between
' Datfrom and Datto. Each report row compares a sale amount with a purchase cost: the sale amount
' comes from packingdetail times the invoice's currate; the purchase cost is looked up by bale
' number on a second connection, con1. Each row of the packing reader is turned into one Class1
' item, and the list of items is bound through BindingSource.
Imports MySql.Data.MySqlClient
Public Class Form10

    Private Sub Form10_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_invno()
    End Sub
    ''' <summary>
    ''' Clears and refills ComboBox1 from the primary connection con. Any exception raised while
    ''' reading is swallowed, so the list is simply left partly filled.
    ''' </summary>
    Function load_invno()
        ComboBox1.Text = ""
        ComboBox1.Items.Clear()
        Dim cmd As MySqlCommand
        Dim read As MySqlDataReader
        Dim sql As String
        ' DISTINCT with ORDER BY gives each packing list number once, in sorted order.
        sql = "select distinct(PackinglistNo) from packinggeneral order by PackinglistNo"
        cmd = New MySqlCommand(sql, con)
        read = cmd.ExecuteReader
        Try
            While read.Read
                ComboBox1.Items.Add(read.GetString(0))
                ' The same values also go into the autocomplete source, so typed invoice numbers
                ' can be completed.
                ComboBox1.AutoCompleteCustomSource.Add(read.GetString(0))
            End While
            read.Close()

        Catch ex As Exception

        Finally
            read.Close()
        End Try

    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the report for the single invoice typed or picked in ComboBox1. First it reads the
    ''' invoice's currate, then it walks its packingdetail rows in carpet number order.
    ''' </summary>
    Function load_data()
        ReportViewer1.Clear()
        Dim cmd, cmd1 As MySqlCommand
        Dim read, read1 As MySqlDataReader
        Dim sql, salcur As String
        Dim salvalr As Decimal = 0
        Dim bldatlst As New List(Of Class1)
        sql = "select currate from packinggeneral where PackingListNo=@invno"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@invno", ComboBox1.Text)
        read = cmd.ExecuteReader
        Try
            While read.Read
                ' When there is no matching row, salvalr stays 0 and every sale amount becomes 0.
                ' When there are several rows, the last one wins.
                salvalr = read.GetValue(0)
                ' salcur receives the same currate value, as text, and is shown after the "#" in
                ' Srate.
                salcur = read.GetValue(0)
            End While
            read.Close()
        Catch ex As Exception
            salvalr = 0
            salcur = 0
            read.Close()
        End Try
        ' Each packingdetail row becomes one report line. Column 1 is quality, 2 design, 4 size, 5
        ' carpet or bale number, 6 unit letter and 12 rate.
        sql = "select * from packingdetail where PackingListNo=@invno order by carpetno"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@invno", ComboBox1.Text)
        read = cmd.ExecuteReader
        Try
        While read.Read
            Dim bz As New Class1
            bz.Companynm = CompanyNam

            bz.Companyad = "Profit and Loss Report Invoice Wise Print Date " & Format(Date.Today, "dd MM yyyy")
            bz.dt = "Invoice No : " & ComboBox1.Text
            bz.Cno = read.GetString(5)
            bz.Quality = read.GetString(1)
            bz.design = read.GetString(2)
            bz.SSize = read.GetString(4)
            Dim sunit As String = read.GetString(6)
            If sunit = "M" Then
                calculateArea(read.GetString(4), "Meter")
            ElseIf sunit = "F" Then
                calculateArea(read.GetString(4), "Feet")
            ElseIf sunit = "Y" Then
                calculateArea(read.GetString(4), "Yard")
            ElseIf sunit = "I" Then
                calculateArea(read.GetString(4), "Inch")
            Else
                calculateArea(read.GetString(4), "Piece")
            End If
            ' SArea takes the value cAREA holds right after the sale-side calculateArea call. The
            ' later calls for the purchase size overwrite cAREA.
            bz.SArea = cAREA
            bz.Srate = read.GetString(12) & "#" & salcur
            Dim rate As Decimal
            rate = 0
            rate = read.GetString(12)
            ' The sale rate is multiplied by currate. For example, rate 10 with currate 80 gives
            ' 800.
            rate = rate * salvalr
            Dim gAmount As Decimal
            Try
                bz.NetAmount = Format(cAREA * rate, "0.00")
            Catch ex As Exception
                bz.NetAmount = Format(0, "0.00")
            End Try

            ' gAmount keeps the sale amount for the profit figure. The Format result is converted
            ' back to Decimal, rounded to two places.
            gAmount = Format(cAREA * rate, "0.00")
            Dim found As Boolean = False
            Try
                ' A second connection is used because the packingdetail reader still holds con
                ' open. It is opened and closed once per detail row.
                con1.Open()
                sql = "select * from purchase where baleno=@baleno"
                cmd1 = New MySqlCommand(sql, con1)
                ' The purchase row is matched on the carpet or bale number from detail column 5.
                ' Purchase columns 7, 9 and 10 supply size, rate and unit.
                cmd1.Parameters.AddWithValue("@baleno", read.GetString(5))
                read1 = cmd1.ExecuteReader
                While read1.Read
                    found = True
                    bz.Size = read1.GetString(7)
                    ' CInt rounds to the nearest integer, so the displayed rate can differ from
                    ' the rate used in the amount.
                    bz.rate = CInt(read1.GetString(9))

                    sunit = read1.GetString(10)
                    Select Case sunit
                        Case "M"
                            calculateArea(read1.GetString(7), "Meter")
                        Case "F"
                            calculateArea(read1.GetString(7), "Feet")
                        Case "Y"
                            calculateArea(read1.GetString(7), "Yard")
                        Case "I"
                            calculateArea(read1.GetString(7), "Inch")
                        Case Else
                            calculateArea(read1.GetString(7), "Piece")
                    End Select
                    rate = 0
                    rate = read1.GetString(9)
                    ' Only the first matching purchase row is used.
                    Exit While
                End While
                read1.Close()
                con1.Close()
            Catch ex As Exception
                con1.Close()
                If read1 IsNot Nothing Then read1.Close()
                ' Any failure in the lookup resets found, so the row falls back to its own packing
                ' size, rate and unit below.
                found = False
            End Try

            ' With no purchase match, the cost side reuses the packing size and rate without the
            ' currate multiplier, and sunit is reset to the packing unit.
            If found = False Then
                bz.Size = read.GetString(4)
                bz.rate = CInt(read.GetString(12))

                sunit = read.GetString(6)
                Select Case sunit
                    Case "M"
                        calculateArea(read.GetString(4), "Meter")
                    Case "F"
                        calculateArea(read.GetString(4), "Feet")
                    Case "Y"
                        calculateArea(read.GetString(4), "Yard")
                    Case "I"
                        calculateArea(read.GetString(4), "Inch")
                    Case Else
                        calculateArea(read.GetString(4), "Piece")
                End Select
                rate = 0
                rate = read.GetString(12)
            End If
            ' GrossAmount is the cost side: the purchase (or fallback) area times the purchase (or
            ' fallback) rate.
            bz.GrossAmount = Format(cAREA * rate, "0.00")
            Dim netamt As Decimal = 0
            netamt = Format(cAREA * rate, "0.00")
            ' Profit is the sale amount minus the cost. For example, 6 × 800 = 4800 minus 6 × 600
            ' = 3600 gives 1200.
            bz.Profit = gAmount - netamt
            ' The area shown uses the unit of the cost side. Meter areas are multiplied by 10.76
            ' and yard areas by 9, so an area of 2.5 in meters is shown as 26.90. All other units
            ' are shown unchanged.
            Select Case sunit
                Case "M"
                    cAREA = Format(cAREA * 10.76, "0.00")
                    bz.Area = cAREA
                Case "Y"
                    cAREA = Format(cAREA * 9, "0.00")
                    bz.Area = cAREA
                Case Else
                    bz.Area = Format(cAREA, "0.00")
            End Select
            bldatlst.Add(bz)
            ' These per-row values are cleared so nothing carries over to the next detail row.
            gAmount = 0
            rate = 0
            netamt = 0
            sunit = ""
        End While
        Finally
        read.Close()
        End Try
        ' Binding the finished list replaces the report's data, and RefreshReport redraws the
        ' report.
        BindingSource.DataSource = bldatlst
        ReportViewer1.RefreshReport()
    End Function
    ''' <summary>
    ''' Same row building as load_data, but repeated for every invoice in the date range. All rows
    ''' go into one list, and the header shows the range instead of an invoice number.
    ''' </summary>
    Function load_data_datewise()
        ReportViewer1.Clear()
        Dim cmd, cmd1 As MySqlCommand
        Dim read, read1 As MySqlDataReader
        Dim sql, salcur As String
        Dim salvalr As Decimal = 0
        Dim bldatlst As New List(Of Class1)
        Dim invlist As New List(Of String)
        salvalr = 0
        sql = "select PackingDate,packinglistNo from packinggeneral order by packinglistNo"
        cmd = New MySqlCommand(sql, con)
        read1 = cmd.ExecuteReader
        While read1.Read
            ' An invoice is kept when CheckGreaterMonth holds both from Datfrom to its PackingDate
            ' and from that date to Datto.
            If CheckGreaterMonth(Datfrom.Text, read1.GetValue(0)) And CheckGreaterMonth(read1.GetValue(0), Datto.Text) Then
                invlist.Add(read1.GetString(1))
            End If
        End While
        ' The reader must be closed before the per-invoice queries run on the same connection.
        read1.Close()
        For i = 0 To invlist.Count - 1
            ' currate and its text are reset for each invoice, so an invoice without a rate does
            ' not inherit the previous invoice's rate.
            salvalr = 0
            salcur = ""
            sql = "select currate from packinggeneral where PackingListNo=@invno"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@invno", invlist.Item(i))
            read = cmd.ExecuteReader
            Try
                While read.Read
                    salvalr = read.GetValue(0)
                    salcur = read.GetValue(0)
                End While
                read.Close()
            Catch ex As Exception
                salvalr = 0
                salcur = 0
                read.Close()
            End Try
            sql = "select * from packingdetail where PackingListNo=@invno order by carpetno"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@invno", invlist.Item(i))
            read = cmd.ExecuteReader
            Try
            While read.Read
                Dim bz As New Class1
                bz.Companynm = CompanyNam

                bz.Companyad = "Profit and Loss Report Invoice Wise Print Date " & Format(Date.Today, "dd MM yyyy")
                bz.dt = "Date From : " & Datfrom.Text & " To " & Datto.Text
                bz.Cno = read.GetString(5)
                bz.Quality = read.GetString(1)
                bz.design = read.GetString(2)
                bz.SSize = read.GetString(4)
                Dim sunit As String = read.GetString(6)
                If sunit = "M" Then
                    calculateArea(read.GetString(4), "Meter")
                ElseIf sunit = "F" Then
                    calculateArea(read.GetString(4), "Feet")
                ElseIf sunit = "Y" Then
                    calculateArea(read.GetString(4), "Yard")
                ElseIf sunit = "I" Then
                    calculateArea(read.GetString(4), "Inch")
                Else
                    calculateArea(read.GetString(4), "Piece")
                End If
                bz.SArea = cAREA
                bz.Srate = read.GetString(12) & "#" & salcur
                Dim rate As Decimal
                rate = 0
                rate = read.GetString(12)
                rate = rate * salvalr
                Dim gAmount As Decimal
                Try
                    bz.NetAmount = Format(cAREA * rate, "0.00")
                Catch ex As Exception
                    bz.NetAmount = Format(0, "0.00")
                End Try

                gAmount = Format(cAREA * rate, "0.00")
                Dim found As Boolean = False
                Try
                    con1.Open()
                    sql = "select * from purchase where baleno=@baleno"
                    cmd1 = New MySqlCommand(sql, con1)
                    cmd1.Parameters.AddWithValue("@baleno", read.GetString(5))
                    read1 = cmd1.ExecuteReader
                    While read1.Read
                        found = True
                        bz.Size = read1.GetString(7)
                        bz.rate = CInt(read1.GetString(9))

                        sunit = read1.GetString(10)
                        Select Case sunit
                            Case "M"
                                calculateArea(read1.GetString(7), "Meter")
                            Case "F"
                                calculateArea(read1.GetString(7), "Feet")
                            Case "Y"
                                calculateArea(read1.GetString(7), "Yard")
                            Case "I"
                                calculateArea(read1.GetString(7), "Inch")
                            Case Else
                                calculateArea(read1.GetString(7), "Piece")
                        End Select
                        rate = 0
                        rate = read1.GetString(9)
                        Exit While
                    End While
                    read1.Close()
                    con1.Close()
                Catch ex As Exception
                    con1.Close()
                    read1.Close()
                    found = False
                End Try

                ' The fallback behaves as in load_data: the packing size, rate and unit are used
                ' for the cost side.
                If found = False Then
                    bz.Size = read.GetString(4)
                    bz.rate = CInt(read.GetString(12))

                    sunit = read.GetString(6)
                    Select Case sunit
                        Case "M"
                            calculateArea(read.GetString(4), "Meter")
                        Case "F"
                            calculateArea(read.GetString(4), "Feet")
                        Case "Y"
                            calculateArea(read.GetString(4), "Yard")
                        Case "I"
                            calculateArea(read.GetString(4), "Inch")
                        Case Else
                            calculateArea(read.GetString(4), "Piece")
                    End Select
                    rate = 0
                    rate = read.GetString(12)
                End If
                bz.GrossAmount = Format(cAREA * rate, "0.00")
                Dim netamt As Decimal = 0
                netamt = Format(cAREA * rate, "0.00")
                bz.Profit = gAmount - netamt
                ' The same meter and yard conversion is applied to the displayed area as in
                ' load_data.
                Select Case sunit
                    Case "M"
                        cAREA = Format(cAREA * 10.76, "0.00")
                        bz.Area = cAREA
                    Case "Y"
                        cAREA = Format(cAREA * 9, "0.00")
                        bz.Area = cAREA
                    Case Else
                        bz.Area = Format(cAREA, "0.00")
                End Select
                bldatlst.Add(bz)
                gAmount = 0
                rate = 0
                netamt = 0
                sunit = ""
            End While
            Finally
            read.Close()
            End Try
        Next i
        BindingSource.DataSource = bldatlst
        ReportViewer1.RefreshReport()

    End Function

    ''' <summary>
    ''' If ComboBox1 has text, the single-invoice report is built. An empty box builds the report
    ''' for the date range instead.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ComboBox1.Text <> "" Then
            load_data()
        Else
            load_data_datewise()
        End If

    End Sub
End Class
