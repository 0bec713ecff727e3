' Builds a purchase ledger in ListView1 for the name in cmbnam and/or the bill number in cmbbilno,
' limited to the Datfrom–Datto range. It adds an opening-balance row, then, for each date, one row
' per bill and one light-green row per payment, each with a running balance, and ends with a Total
' row. Dates come from purchasematerial and from 'Purchase Item' payments; they are merged without
' duplicates and bubble-sorted with CheckGreaterMonth before any rows are built. Nested readers
' use separate connections: con must already be open, while con2, con3 and con4 must be closed on
' entry because each is opened just before its query and closed after it. The counter cnt indexes
' the row being filled, and bal, tota and cr carry the running balance, the total billed and the
' total paid across the whole pass.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components


Partial Public Class Payment_summery2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Sub load_purmat()
        ' Clearing first keeps cnt, which starts at 0, equal to the index of the next row added;
        ' every SubItems call below relies on this.
        ListView1.Items.Clear()
        Dim cmd2 As MySqlCommand
        Dim cmd As MySqlCommand
        Dim cmd3 As MySqlCommand
        Dim cmd4 As MySqlCommand

        Dim myDr As MySqlDataReader
        Dim myDr2 As MySqlDataReader
        Dim myDr3 As MySqlDataReader
        Dim myDr4 As MySqlDataReader

        Dim query As String
        Dim query2, query3, query4 As String
        Dim lotnumconcerned As String
        Dim IDcollected As New List(Of String)
        Dim found As String
        Dim foundCNIC As String = ""
        Dim foundOPBAL As Decimal
        foundOPBAL = 0
        Dim bal As Decimal
        bal = 0

        Dim cnt As Integer
        cnt = 0

        found = False

        ' Reads the opening balance: column 1 holds a date and column 2 the balance, and only rows
        ' dated inside the range count.
        query = "select * from netbal where id= @nam and remark2='Purchase Item'"
        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@nam", cmbnam.Text)
        myDr = cmd.ExecuteReader

        Try
            While myDr.Read
                ' The range test calls CheckGreaterMonth both ways (Datfrom against the row date,
                ' then the row date against Datto); when several rows pass, the last one read
                ' supplies the date and balance.
                If CheckGreaterMonth(Datfrom.Text, myDr.GetValue(1)) And CheckGreaterMonth(myDr.GetValue(1), Datto.Text) Then
                    foundCNIC = myDr.GetString(1)
                    foundOPBAL = myDr.GetValue(2)
                    found = True
                End If
            End While
            myDr.Close()
        Catch ex As Exception
            myDr.Close()
            Throw
        End Try
        ' With no matching row, the opening line is dated at Datfrom and carries a balance of 0.
        If found = True Then
            foundCNIC = foundCNIC
        Else
            foundCNIC = Datfrom.Text
        End If

        ' Opening row: the balance is shown in the amount column and in both balance columns, and
        ' it seeds bal so later rows continue from it.
        ListView1.Items.Add(foundCNIC)
        ListView1.Items(cnt).SubItems.Add("Opn.Bal.")
        ListView1.Items(cnt).SubItems.Add("Opn Bal.")

        ListView1.Items(cnt).SubItems.Add(foundOPBAL)
        ListView1.Items(cnt).SubItems.Add("0")
        ListView1.Items(cnt).SubItems.Add("0")
        ListView1.Items(cnt).SubItems.Add(foundOPBAL)
        ListView1.Items(cnt).SubItems.Add(foundOPBAL)
        ListView1.Items(cnt).SubItems.Add(foundOPBAL)

        cnt = cnt + 1
        bal = bal + foundOPBAL


        ' Gathers the distinct purchase dates for the chosen name, the chosen bill number, or
        ' both; only dates inside the range are kept.
        If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
            query = "select distinct(dat) from purchasematerial where name= @nam and chno= @bilno"
        ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
            query = "select distinct(dat) from purchasematerial where chno= @bilno"
        ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
            query = "select distinct(dat) from purchasematerial where name= @nam"
        End If
        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@nam", cmbnam.Text)
        cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
        myDr = cmd.ExecuteReader
        While myDr.Read
            If CheckGreaterMonth(Datfrom.Text, myDr.GetValue(0)) And CheckGreaterMonth(myDr.GetValue(0), Datto.Text) Then
                IDcollected.Add(myDr.GetString(0))
            End If

        End While
        myDr.Close()

        ' Adds payment dates recorded against purchases, using the same filters, with slipno
        ' standing in for the bill number.
        If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
            query = "select distinct(dat) from payments where processof ='Purchase Item' and id= @nam and slipno = @bilno"
        ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
            query = "select distinct(dat) from payments where processof ='Purchase Item' and slipno = @bilno"
        ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
            query = "select distinct(dat) from payments where processof ='Purchase Item' and id= @nam"
        End If
        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@nam", cmbnam.Text)
        cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
        myDr = cmd.ExecuteReader
        While myDr.Read
            ' Without a bill number, payment dates must pass the range test; with a bill number,
            ' every matching payment date is taken whatever its date. Either way, a linear scan
            ' skips dates already collected.
            If cmbbilno.Text = "" Then
                If CheckGreaterMonth(Datfrom.Text, myDr.GetValue(0)) And CheckGreaterMonth(myDr.GetValue(0), Datto.Text) Then
                    found = False
                    For i = 0 To IDcollected.Count - 1
                        If myDr.GetString(0) = IDcollected(i) Then
                            found = True
                            Exit For
                        End If
                    Next
                    If found = False Then
                        IDcollected.Add(myDr.GetString(0))
                    End If

                End If
            Else
                found = False
                For i = 0 To IDcollected.Count - 1
                    If myDr.GetString(0) = IDcollected(i) Then
                        found = True
                        Exit For
                    End If
                Next
                If found = False Then
                    IDcollected.Add(myDr.GetString(0))
                End If
            End If

        End While
        myDr.Close()

        ' Bubble sort on the date strings: after pass b, the last b entries are in place. An empty
        ' or one-item list runs no passes.
        For b = 1 To IDcollected.Count - 1
            For i = 1 To IDcollected.Count - b
                ' A pair stays put when CheckGreaterMonth(earlier slot, later slot) is true and is
                ' swapped otherwise, so the list ends in the same order the Datfrom/Datto test
                ' assumes.
                If CheckGreaterMonth(IDcollected(i - 1), IDcollected(i)) = True Then


                Else
                    'do this to change dates
                    Dim sTemp As String = IDcollected(i)
                    IDcollected(i) = IDcollected(i - 1)
                    IDcollected(i - 1) = sTemp

                End If
            Next
        Next

        Dim check_items As Boolean
        Dim tota As Decimal
        Dim cr As Decimal
        check_items = False
        tota = 0

        cr = 0
        ' Each date produces its bill rows first, then its payment rows, so the running balance
        ' follows that order within a day.
        For y = 0 To IDcollected.Count - 1
            check_items = False
            ' Distinct bill numbers (chno) on this date; each one becomes a single ledger row.
            If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                query = "select distinct(chno) from purchasematerial where dat=@dat and name= @nam and chno= @bilno"
            ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
                query = "select distinct(chno) from purchasematerial where dat=@dat and chno= @bilno"
            ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
                query = "select distinct(chno) from purchasematerial where dat=@dat and name= @nam"
            End If

            cmd = New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@dat", IDcollected(y))
            cmd.Parameters.AddWithValue("@nam", cmbnam.Text)
            cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
            myDr2 = cmd.ExecuteReader()
            While myDr2.Read()
                ' These totals are declared inside the loop, so they reset to zero for each bill.
                Dim lotnum As String
                lotnum = ""
                Dim ctr As Integer
                ctr = 0
                Dim amt As Decimal
                Dim vatamt As Decimal
                amt = 0
                vatamt = 0
                Dim cartQuantity As Decimal
                Dim totalamount As Decimal
                cartQuantity = 0
                totalamount = 0
                Dim totalvat As Decimal
                totalvat = 0
                lotnum = myDr2.GetString(0)

                ' The MySQL client allows one open reader per connection, and myDr2 still holds
                ' con, so the line items are read on con2.
                con2.Open()

                Dim l As Decimal
                If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                    query2 = "select quantity,rate,vat,lotno,type,orderno from purchasematerial where dat=@dat and chno=@chno and name= @nam"
                ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
                    query2 = "select quantity,rate,vat,lotno,type,orderno from purchasematerial where dat=@dat and chno=@chno"
                ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
                    query2 = "select quantity,rate,vat,lotno,type,orderno from purchasematerial where dat=@dat and chno=@chno and name= @nam"
                End If
                cmd2 = New MySqlCommand(query2, con2)
                cmd2.Parameters.AddWithValue("@dat", IDcollected(y))
                cmd2.Parameters.AddWithValue("@chno", myDr2.GetString(0))
                cmd2.Parameters.AddWithValue("@nam", cmbnam.Text)
                myDr3 = cmd2.ExecuteReader()
                Dim ordernum As Decimal
                Dim MatodCount As String
                ordernum = 0
                l = 0
                Try
                    ' Every line of the bill is summed into amt (goods) and vatamt (tax);
                    ' lotnumconcerned ends up holding the lot number of the last line read.
                    While myDr3.Read()
                        Dim assettype As String
                        lotnumconcerned = myDr3.GetString(3)
                        assettype = myDr3.GetValue(4)
                        ordernum = myDr3.GetValue(1)
                        cAREA = 0
                        MatodCount = ""
                        ' cAREA is set to 1 and copied into l, so the multiplier in the line-value
                        ' formula is 1.
                        cAREA = 1
                        l = cAREA
                        Dim material As Decimal
                        Dim vat As Decimal
                        vat = 0
                        Dim objtype As Decimal
                        Try
                            ' The orderno column is read as text and converted to Decimal so it
                            ' can be subtracted; if the read or the conversion throws, 0 is used.
                            objtype = myDr3.GetString(5)
                        Catch ex As Exception
                            objtype = 0
                        End Try

                        ' Line value = LineValue(quantity) × LineValue(rate) × l − objtype, then
                        ' rounded to two places. For example, if those give 10 and 12.5 and
                        ' objtype is 0, the material is 125.00.
                        material = (((LineValue(myDr3.GetValue(0)) * LineValue(myDr3.GetValue(1))) * l) - objtype)
                        material = Format(material, "0.00")
                        ' VAT = material × rate% / 100, rounded to a whole number through Format
                        ' "0". For example, 125.00 at 17 gives 21.25, which becomes 21.
                        vat = ((material * LineValue(myDr3.GetValue(2))) / 100)
                        vat = Format(vat, "0")
                        amt = CDbl(amt) + Format(material, "0.00")
                        vatamt = CDbl(vatamt) + Format(vat, "0")
                    End While
                    con2.Close()
                    myDr3.Close()
                Catch ex As Exception
                    con2.Close()
                    myDr3.Close()
                    myDr2.Close()
                    Throw
                End Try

                ' tota adds each bill's goods plus VAT and excludes the opening balance.
                tota = tota + (amt + vatamt)

                ' A third connection gives the first full row of this bill, whose columns 4 and 5
                ' go into the description.
                con3.Open()
                If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                    query3 = "select * from purchasematerial where dat=@dat and chno=@chno and name= @nam"
                ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
                    query3 = "select * from purchasematerial where dat=@dat and chno=@chno"
                ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
                    query3 = "select * from purchasematerial where dat=@dat and chno=@chno and name= @nam"
                End If
                cmd3 = New MySqlCommand(query3, con3)
                cmd3.Parameters.AddWithValue("@dat", IDcollected(y))
                cmd3.Parameters.AddWithValue("@chno", myDr2.GetString(0))
                cmd3.Parameters.AddWithValue("@nam", cmbnam.Text)
                myDr4 = cmd3.ExecuteReader
                Try
                    ' Only one row is read. Any exception while building the row is caught, and
                    ' Finally still closes myDr4 and con3 so the next bill can reopen con3.
                    myDr4.Read()
                    check_items = True
                    If ctr = 0 Then
                        ListView1.Items.Add(IDcollected(y))
                        ListView1.Items(cnt).SubItems.Add(myDr4.GetValue(4) & " / " & myDr4.GetValue(5) & " / " & lotnumconcerned)
                        ListView1.Items(cnt).SubItems.Add(myDr2.GetString(0))
                    Else
                        ListView1.Items.Add("-")
                        ListView1.Items(cnt).SubItems.Add("-")
                        ListView1.Items(cnt).SubItems.Add("-")
                    End If

                    ' The bill row holds date, description, bill number, goods, VAT, bill total, 0
                    ' paid, and then the running balance twice.
                    ListView1.Items(cnt).SubItems.Add(amt)
                    Dim BAL4 As Decimal
                    Dim balmat As Decimal
                    BAL4 = 0
                    balmat = 0
                    ListView1.Items(cnt).SubItems.Add(vatamt)
                    ' BAL4 stays 0, so balmat is the bill total. For example, an opening balance
                    ' of 500 plus 125 + 21 brings bal to 646.
                    balmat = (amt + vatamt) - BAL4
                    bal = bal + balmat

                    If ctr = 0 Then

                        ListView1.Items(cnt).SubItems.Add(balmat)
                        ListView1.Items(cnt).SubItems.Add("0")
                        ListView1.Items(cnt).SubItems.Add(bal)
                        ListView1.Items(cnt).SubItems.Add(bal)
                    Else
                        ListView1.Items(cnt).SubItems.Add(0)
                        ListView1.Items(cnt).SubItems.Add("0")
                        ListView1.Items(cnt).SubItems.Add(0 - BAL4)
                        ListView1.Items(cnt).SubItems.Add(bal)
                    End If

                    ' cnt and the row add move together; if one advanced without the other, later
                    ' SubItems calls would land on the wrong row.
                    cnt = cnt + 1
                    ctr = ctr + 1

                Catch ex As Exception

                Finally
                    myDr4.Close()
                    con3.Close()

                End Try

            End While

            ' con2 was already closed after the line items, so it can be reopened here for this
            ' date's payment documents.
            myDr2.Close()

            ' Lists the distinct ddno values of purchase payments on this date; con4 then serves
            ' the per-document amounts while myDr2 is open on con2.
            con2.Open()
            If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                query = "select distinct(ddno) from payments where dat=@dat and processof='Purchase Item' and id= @nam and slipno = @bilno"
            ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
                query = "select distinct(ddno) from payments where dat=@dat and processof='Purchase Item' and slipno= @bilno"
            ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
                query = "select distinct(ddno) from payments where dat=@dat and processof='Purchase Item' and id= @nam"
            End If
            cmd = New MySqlCommand(query, con2)
            cmd.Parameters.AddWithValue("@dat", IDcollected(y))
            cmd.Parameters.AddWithValue("@nam", cmbnam.Text)
            cmd.Parameters.AddWithValue("@bilno", cmbbilno.Text)
            Dim dfr As String
            Dim remk As String
            myDr2 = cmd.ExecuteReader
            While myDr2.Read
                Dim grosspayment As Decimal

                grosspayment = 0
                con4.Open()
                If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                    query4 = "select amount,ddno,remarks from payments where dat=@dat and processof='Purchase Item' and id= @nam and ddno =@ddno and slipno = @bilno"
                ElseIf cmbbilno.Text <> "" And cmbnam.Text = "" Then
                    query4 = "select amount,ddno,remarks from payments where dat=@dat and processof='Purchase Item' and slipno= @bilno and ddno =@ddno"
                ElseIf cmbbilno.Text = "" And cmbnam.Text <> "" Then
                    query4 = "select amount,ddno,remarks from payments where dat=@dat and processof='Purchase Item' and id= @nam and ddno =@ddno"
                End If
                cmd4 = New MySqlCommand(query4, con4)
                cmd4.Parameters.AddWithValue("@dat", IDcollected(y))
                cmd4.Parameters.AddWithValue("@nam", cmbnam.Text)
                cmd4.Parameters.AddWithValue("@ddno", myDr2.GetString(0))
                cmd4.Parameters.AddWithValue("@bilno", cmbbilno.Text)
                myDr3 = cmd4.ExecuteReader
                Try
                    ' Sums the amount of every payment row sharing this ddno and date; dfr and
                    ' remk keep the last row's ddno and remarks for the row text. If reading
                    ' fails, the sum gathered so far is still used.
                    While myDr3.Read
                        grosspayment = grosspayment + myDr3.GetValue(0)
                        dfr = myDr3.GetValue(1)
                        remk = Convert.ToString(myDr3.GetValue(2))

                    End While
                    myDr3.Close()
                    con4.Close()
                Catch ex As Exception
                    myDr3.Close()
                    con4.Close()
                End Try

                ' Documents whose total is 0 add no row and leave bal and cr unchanged.
                If grosspayment <> 0 Then

                    ListView1.Items.Add(IDcollected(y))
                    ListView1.Items(cnt).SubItems.Add("Pay Aganst Purchase " & remk)
                    ListView1.Items(cnt).SubItems.Add(dfr)
                    ListView1.Items(cnt).SubItems.Add("0")
                    ListView1.Items(cnt).SubItems.Add("0")
                    ListView1.Items(cnt).SubItems.Add("0")
                    ListView1.Items(cnt).BackColor = Color.LightGreen
                    ' A payment reduces the running balance. Continuing the example, a 200 payment
                    ' brings 646 down to 446, and cr rises by 200.
                    bal = bal - grosspayment
                    ListView1.Items(cnt).SubItems.Add(grosspayment)
                    ListView1.Items(cnt).SubItems.Add(bal)
                    cnt = cnt + 1
                    cr = cr + grosspayment
                End If
            End While
            con2.Close()
            myDr2.Close()

        Next
        ' The Total row goes at index cnt, one past the last row added.
        ListView1.Items.Add("Total")
        ListView1.Items(cnt).SubItems.Add("---")
        ListView1.Items(cnt).SubItems.Add("---")
        ListView1.Items(cnt).SubItems.Add("---")
        ListView1.Items(cnt).SubItems.Add("---")
        ' Billed total, paid total and their difference. In the example this gives 146, 200 and
        ' −54; the difference leaves out the opening balance that the running-balance column
        ' includes.
        ListView1.Items(cnt).SubItems.Add(Format(tota, "0.00"))
        ListView1.Items(cnt).SubItems.Add(Format(cr, "0.00"))
        ListView1.Items(cnt).SubItems.Add(Format(tota - cr, "0.00"))

    End Sub

End Class
