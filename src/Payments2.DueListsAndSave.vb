' Loads a party's due and done entries from MySQL into the form's list views and writes pending
' payment rows back in one transaction. The combo boxes cmbId and cmbSlip select the records for
' every query. One loader (due_dta, data_prchase_by_id or data_sale) fills listDue, and showdone
' or showRecorddone fills listDone. calculate then sums fixed columns of both lists into the form
' fields due, done and t_cmsn, and save inserts listPayEntry rows into payments. All these methods
' rely on fixed column positions in the database rows and the list views.
Imports MySql
Imports MySql.Data.MySqlClient

Partial Public Class Payments2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one listDue row per distinct recdate for the selected slip and id: received amount, the
    ''' column-8 value and their difference, each formatted to two decimals.
    ''' </summary>
    Function due_dta()
        listDue.Items.Clear()
        Dim cmdIsu, cmdRec As MySqlCommand
        Dim rdrIsu, rdrRec As MySqlDataReader
        Dim chkd As New List(Of String)
        Dim chkd1 As New List(Of String)
        chkd.Clear()
        chkd1.Clear()
        ' Reassigned on every received row, so for each date it holds column 8 of the last row
        ' read.
        Dim abc As Double

        Dim rate As Double = 0
        Dim rec_qty As Double = 0
        Dim amount As Double = 0

        Dim r As Integer = 0
        Dim SqlRec As String
        Dim SqlIsu, sqlwgrate As String
        Dim wgrate As Double
        cmdIsu = New MySqlCommand


        Try
        con1.Open()
        SqlRec = "select distinct(recdate) from recieved where slipno=@slipno and id=@id "
        cmdRec = New MySqlCommand(SqlRec, con1)
        cmdRec.Parameters.AddWithValue("@slipno", cmbSlip.Text)
        cmdRec.Parameters.AddWithValue("@id", cmbId.Text)
        rdrRec = cmdRec.ExecuteReader

        ' The outer reader stays open on con1 while the inner queries run on con and con3, because
        ' a MySQL connection can have only one open reader at a time.
        While rdrRec.Read
            Dim qr As String = "select * from recieved where slipno=@slipno and id=@id and recdate=@recdate "
            cmdIsu = New MySqlCommand(qr, con)
            cmdIsu.Parameters.AddWithValue("@slipno", cmbSlip.Text)
            cmdIsu.Parameters.AddWithValue("@id", cmbId.Text)
            cmdIsu.Parameters.AddWithValue("@recdate", rdrRec.GetString(0))
            rdrIsu = cmdIsu.ExecuteReader
            While rdrIsu.Read
                abc = CDbl(rdrIsu.GetValue(8))
                ' The unit code in column 13 picks the unit name passed with column 11 to
                ' calculateArea; any other code skips the call, so cAREA keeps whatever value it
                ' already had.
                Select Case rdrIsu.GetValue(13)
                    Case "M"
                        calculateArea(rdrIsu.GetValue(11), "Meter")
                    Case "F"
                        calculateArea(rdrIsu.GetValue(11), "Feet")
                    Case "Y"
                        calculateArea(rdrIsu.GetValue(11), "Yard")
                    Case "I"
                        calculateArea(rdrIsu.GetValue(11), "Inch")
                    Case "P"
                        calculateArea(rdrIsu.GetValue(11), "Piece")

                End Select

                ' Column 7 is read as a string and converted to a number implicitly; quantities
                ' build up across all rows for the current date.
                rec_qty += cAREA * rdrIsu.GetString(7)

            End While
            rdrIsu.Close()
            ' The weaving rate is looked up once per date; if several rows match, the last one
            ' wins, and if none match wgrate stays 0 because it is reset after each date.
            con3.Open()
            sqlwgrate = "select weavingrate from isumasterrate where slipno=@slipno and id=@id"
            cmdIsu = New MySqlCommand(sqlwgrate, con3)
            cmdIsu.Parameters.AddWithValue("@slipno", cmbSlip.Text)
            cmdIsu.Parameters.AddWithValue("@id", cmbId.Text)
            rdrIsu = cmdIsu.ExecuteReader
            While rdrIsu.Read
                wgrate = CDbl(rdrIsu.GetValue(0))
            End While
            rdrIsu.Close()
            con3.Close()
            amount = rec_qty * wgrate
            ' Example: rec_qty 120 and wgrate 2.5 give amount 300; with abc 100, rate becomes 200.
            rate = amount - abc



            ' r is the index of the item just added, which holds because the list was cleared at
            ' the start.
            listDue.Items.Add(rdrRec.GetValue(0))
            listDue.Items(r).SubItems.Add(cmbSlip.Text)
            listDue.Items(r).SubItems.Add(Format(amount, "0.00"))
            listDue.Items(r).SubItems.Add(Format(abc, "0.00"))
            listDue.Items(r).SubItems.Add(Format(rate, "0.00"))

            r = r + 1
            ' Cleared so the next date's totals do not include this date's quantities.
            amount = 0
            rec_qty = 0
            wgrate = 0

        End While
        Finally
            ' Runs whether or not a query failed, so readers and both connections are closed on
            ' every path.
            If rdrIsu IsNot Nothing Then rdrIsu.Close()
            If rdrRec IsNot Nothing Then rdrRec.Close()
            con3.Close()
            con1.Close()
        End Try


    End Function
    ''' <summary>
    ''' Copies payments rows for the chosen id and slip into listDone in the column order 0, 3, 2,
    ''' 7, 5, 6. Column 3 therefore lands at subitem 1, which calculate sums as the amount already
    ''' paid. Uses con without opening it, so con must already be open.
    ''' </summary>
    Function showdone() As Boolean
        listDone.Items.Clear()
        Dim r As Integer = 0

        Dim sqlEntry As String = "select * from payments where id=@id and slipno=@slipno "
        Dim cmdEntry As New MySqlCommand(sqlEntry, con)
        cmdEntry.Parameters.AddWithValue("@id", cmbId.Text)
        cmdEntry.Parameters.AddWithValue("@slipno", cmbSlip.Text)
        Dim rdrEntry As MySqlDataReader = cmdEntry.ExecuteReader
        While rdrEntry.Read
            listDone.Items.Add(rdrEntry.GetValue(0))
            listDone.Items(r).SubItems.Add(rdrEntry.GetValue(3))
            listDone.Items(r).SubItems.Add(rdrEntry.GetValue(2))
            listDone.Items(r).SubItems.Add(rdrEntry.GetValue(7))
            listDone.Items(r).SubItems.Add(rdrEntry.GetValue(5))
            listDone.Items(r).SubItems.Add(rdrEntry.GetValue(6))


            r = r + 1
        End While
        rdrEntry.Close()
    End Function
    ''' <summary>
    ''' due sums listDue subitem 8 and done sums listDone subitem 1, both reset first. t_cmsn is not
    ''' reset here, so subitem 9 is added onto its earlier value. CDbl throws on empty or
    ''' non-numeric text, and every listDue row needs subitems up to index 9.
    ''' </summary>
    Function calculate() As Boolean
        Dim c As Integer = 0
        Dim count As Integer = 0
        due = 0
        done = 0
        For c = 0 To listDue.Items.Count - 1

            due = due + CDbl(listDue.Items(c).SubItems(8).Text)
        Next

        For c = 0 To listDue.Items.Count - 1

            t_cmsn = t_cmsn + CDbl(listDue.Items(c).SubItems(9).Text)
        Next


        For c = 0 To listDone.Items.Count - 1

            done = done + CDbl(listDone.Items(c).SubItems(1).Text)
        Next


    End Function
    ''' <summary>
    ''' Inserts one payments row per listPayEntry item inside a single transaction on con, so either
    ''' all rows are stored or none are. The parameters map list columns to table positions: item
    ''' text, then subitems 3, 5, 4, 2, 1, 8, 6, 7. An empty list only shows a message and returns
    ''' the default False.
    ''' </summary>
    Function save() As Boolean
        Dim trans As MySqlTransaction = Nothing
        Try
            Dim c As Integer = 0
            If listPayEntry.Items.Count = 0 Then
                MsgBox("No Record For Save", MsgBoxStyle.Information, "Empty Recordlist")
                Exit Function
            Else
                trans = con.BeginTransaction()
                For c = 0 To listPayEntry.Items.Count - 1
                    Dim sqlEntry As String = "insert into payments values(@v0,@v1,@v2,@v3,@v4,@v5,@v6,@v7,@v8 )"
                    Dim cmdEntry As New MySqlCommand(sqlEntry, con)
                    cmdEntry.Parameters.AddWithValue("@v0", listPayEntry.Items(c).Text)
                    cmdEntry.Parameters.AddWithValue("@v1", listPayEntry.Items(c).SubItems(3).Text)
                    cmdEntry.Parameters.AddWithValue("@v2", listPayEntry.Items(c).SubItems(5).Text)
                    cmdEntry.Parameters.AddWithValue("@v3", listPayEntry.Items(c).SubItems(4).Text)
                    cmdEntry.Parameters.AddWithValue("@v4", listPayEntry.Items(c).SubItems(2).Text)
                    cmdEntry.Parameters.AddWithValue("@v5", listPayEntry.Items(c).SubItems(1).Text)
                    cmdEntry.Parameters.AddWithValue("@v6", listPayEntry.Items(c).SubItems(8).Text)
                    cmdEntry.Parameters.AddWithValue("@v7", listPayEntry.Items(c).SubItems(6).Text)
                    cmdEntry.Parameters.AddWithValue("@v8", listPayEntry.Items(c).SubItems(7).Text)
                    cmdEntry.Transaction = trans
                    cmdEntry.ExecuteNonQuery()
                Next
                trans.Commit()
                ' Cleared after commit so the Catch block cannot try to roll back a transaction
                ' that has already been committed.
                trans = Nothing
                MsgBox("Data Save Successfully", MsgBoxStyle.Information, "Data Saved")
                ' The lists are cleared only after a successful commit; on failure they keep their
                ' rows so the save can be retried.
                listDue.Items.Clear()
                listDone.Items.Clear()
                listPayEntry.Items.Clear()


            End If


        Catch ex As Exception
            ' Any failed insert rolls back every row inserted before it in this call.
            If trans IsNot Nothing Then trans.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Data Not Saved")
        End Try
    End Function
    ''' <summary>
    ''' Lists purchasematerial rows by name when cmbId has text, otherwise by invoice from cmbSlip.
    ''' Each row gets its quantity as column 6 times column 7 in subitem 6. A coloured totals row is
    ''' appended last.
    ''' </summary>
    Function data_prchase_by_id()
        listDue.Items.Clear()
        listDone.Items.Clear()

        Dim chk As Boolean = False
        Dim sql As String
        Dim sqlValue As String
        Dim cmd, cmdPay As MySqlCommand
        Dim rdr As MySqlDataReader
        Dim cell As String = ""
        cmd = New MySqlCommand
        cmdPay = New MySqlCommand


        Dim r As Integer
        Dim count As Integer = 0
        Dim pc As Decimal = 0
        Dim id As Integer = 0

        Dim prchasediscount As Decimal = 0
        Dim prchaseqty As Decimal = 0
        Dim pvalue As Decimal = 0
        Dim pitemcmsn As Decimal = 0
        Dim payeedate As String


        If cmbId.Text <> "" Then
            sql = "select * from purchasematerial where name=@value"
            sqlValue = cmbId.Text
        Else
            sql = "select * from purchasematerial where invoice=@value"
            sqlValue = cmbSlip.Text
        End If

        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@value", sqlValue)
        rdr = cmd.ExecuteReader
        While rdr.Read

            If cmbSlip.Text = Nothing Then
                ' The date filter applies only when no slip is chosen; a row is kept only when
                ' both CheckGreaterMonth calls return True for the from and to dates.
                If CheckGreaterMonth(Datfrom.Text, rdr.GetValue(0)) And CheckGreaterMonth(rdr.GetValue(0), Datto.Text) Then

                Else
                    Continue While
                End If
            End If

                payeedate = ""

                ' id counts only rows that passed the filter, because Continue While skips the
                ' increment, so it always indexes the item just added.
                listDue.Items.Add(rdr.GetString(0))

                listDue.Items(id).SubItems.Add(rdr.GetString(1))
                listDue.Items(id).SubItems.Add(rdr.GetString(4))
                listDue.Items(id).SubItems.Add(rdr.GetString(6))
                listDue.Items(id).SubItems.Add("-")
                listDue.Items(id).SubItems.Add(rdr.GetString(7))

                ' Example: column 6 = 3 and column 7 = 40 give 120 in subitem 6, which is added to
                ' the quantity total.
                listDue.Items(id).SubItems.Add(CDbl(rdr.GetString(6)) * CDbl(rdr.GetString(7)))
                listDue.Items(id).SubItems.Add("0.00")
                listDue.Items(id).SubItems.Add(rdr.GetString(8))


                listDue.Items(id).SubItems.Add("0.00")
                listDue.Items(id).SubItems.Add(rdr.GetString(11))


                ' The subitem text is converted implicitly to Decimal.
                prchaseqty += (listDue.Items(id).SubItems(6).Text)
                prchasediscount += (listDue.Items(id).SubItems(8).Text)
                pitemcmsn += listDue.Items(id).SubItems(10).Text
                pvalue += listDue.Items(id).SubItems(7).Text


                id = id + 1
                count = count + 1


        End While
        rdr.Close()

        ' The totals row is added even when no rows matched. Its index id equals the number of
        ' data rows because the list was cleared first. Its subitems sit at the same positions as
        ' the data columns.
        listDue.Items.Add("")

        listDue.Items(id).BackColor = Color.LightSkyBlue

        listDue.Items(id).SubItems.Add("Tot.Pcs")
        listDue.Items(id).SubItems.Add(count)
        listDue.Items(id).SubItems.Add("")
        listDue.Items(id).SubItems.Add("")
        listDue.Items(id).SubItems.Add("")
        listDue.Items(id).SubItems.Add(prchaseqty)
        listDue.Items(id).SubItems.Add(pvalue)
        listDue.Items(id).SubItems.Add(prchasediscount)
        listDue.Items(id).SubItems.Add("0.00")
        listDue.Items(id).SubItems.Add(pitemcmsn)

        showRecorddone()

    End Function
    ''' <summary>
    ''' Lists invoice rows into listDue with a totals row, using the same column layout as the
    ''' purchase loader. It searches by name only when an id is set and the slip is empty, otherwise
    ''' by invoiceno.
    ''' </summary>
    Function data_sale()
        listDue.Items.Clear()
        listDone.Items.Clear()

        Dim chk As Boolean = False
        Dim sql As String
        Dim sqlValue As String
        Dim cmd, cmdPay As MySqlCommand
        Dim rdr As MySqlDataReader
        Dim cell As String = ""
        cmd = New MySqlCommand
        cmdPay = New MySqlCommand


        Dim r As Integer
        Dim count As Integer = 0
        Dim pc As Decimal = 0
        Dim id As Integer = 0

        Dim prchasediscount As Decimal = 0
        Dim prchaseqty As Decimal = 0
        Dim pvalue As Decimal = 0
        Dim pitemcmsn As Decimal = 0
        Dim payeedate As String
        Dim data1 As String = ""
        Dim data2 As String = ""
        Dim data As Integer = 0


        If cmbId.Text <> "" And cmbSlip.Text = "" Then
            sql = "select * from invoice where name=@value"
            sqlValue = cmbId.Text
        Else
            sql = "select * from invoice where invoiceno=@value"
            sqlValue = cmbSlip.Text
        End If

        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@value", sqlValue)
        rdr = cmd.ExecuteReader
        Dim sqlPay As String = ""
        While rdr.Read
            data2 = ""
            data1 = ""

            ' data1 receives the text after the last hyphen in column 6; for example "AB-CD-EF"
            ' gives "EF". With no hyphen it stays empty, and that value is used as the row's date.
            data2 = rdr.GetString(6)
            For data = 1 To data2.Length
                If Mid(data2, data, 1) = "-" Then
                    data1 = Mid(data2, data + 1)
                End If
            Next

            If cmbSlip.Text = "" Then
                If CheckGreaterMonth(Datfrom.Text, data1) And CheckGreaterMonth(data1, Datto.Text) Then

                Else
                    Continue While
                End If
            End If
            payeedate = ""


            listDue.Items.Add(data1)
            listDue.Items(id).SubItems.Add(rdr.GetString(0))

            listDue.Items(id).SubItems.Add(rdr.GetString(5))
            listDue.Items(id).SubItems.Add(rdr.GetString(1))
            listDue.Items(id).SubItems.Add(rdr.GetString(3))
            listDue.Items(id).SubItems.Add(0)
            listDue.Items(id).SubItems.Add(rdr.GetString(4))

            listDue.Items(id).SubItems.Add(rdr.GetString(11))



            ' Subitem 8 holds column 4 minus column 11; for example 500 and 120 give 380.
            listDue.Items(id).SubItems.Add(CDbl(rdr.GetString(4)) - CDbl(rdr.GetString(11)))


            listDue.Items(id).SubItems.Add("0.00")
            listDue.Items(id).SubItems.Add("0.00")
            ' Quantity adds column 4, discount adds the difference, commission adds the fixed
            ' "0.00", and value adds column 11.
            prchaseqty += (listDue.Items(id).SubItems(6).Text)
            prchasediscount += (listDue.Items(id).SubItems(8).Text)
            pitemcmsn += listDue.Items(id).SubItems(10).Text
            pvalue += listDue.Items(id).SubItems(7).Text

            id = id + 1
            count = count + 1

        End While
        rdr.Close()

        ' As in the purchase loader, the totals row is appended even for an empty result and lines
        ' up with the data columns.
        listDue.Items.Add("")

        listDue.Items(id).BackColor = Color.LightSkyBlue

        listDue.Items(id).SubItems.Add("Tot.Pcs")
        listDue.Items(id).SubItems.Add(count)
        listDue.Items(id).SubItems.Add("")
        listDue.Items(id).SubItems.Add("")
        listDue.Items(id).SubItems.Add("")
        listDue.Items(id).SubItems.Add(prchaseqty)
        listDue.Items(id).SubItems.Add(pvalue)
        listDue.Items(id).SubItems.Add(prchasediscount)
        listDue.Items(id).SubItems.Add("0.00")
        listDue.Items(id).SubItems.Add(pitemcmsn)

        showRecorddone()

    End Function
End Class
