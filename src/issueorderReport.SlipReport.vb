' Builds an issue-order slip report on this form from the issueorder, sheetdetails and recieved
' tables. Choosing an id in txtId fills cmbSlip with that id's slip numbers through loadSlip, and
' pressing Enter in cmbSlip fills txtId and txtDate from the chosen slip through loadAllRecord.
' showData reads the issueorder rows for the id and slip on con and runs nested queries on con1,
' con2 and con3 for each order and tno. For each design line it writes issued, received and
' balance figures into the list view, and it ends with a totals row. The methods share the form's
' controls and connections, and the issued and received areas depend on cAREA after each
' calculateArea call.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components
Partial Public Class issueorderReport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Function loadSlip() As Boolean
        ' Fills cmbSlip with each distinct slip number for the id in txtId, clearing it first so a
        ' new id replaces the old choices. ExecuteReader runs before the Try, so a query error or
        ' a closed con reaches the caller, while errors inside the read loop are ignored.
        Dim sql As String = "select distinct(slipno) from issueorder where id=@id"
        Dim cmd As New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        Dim rdr As MySqlDataReader
        rdr = cmd.ExecuteReader
        Try
            cmbSlip.Items.Clear()
            Do While rdr.Read
                cmbSlip.Items.Add(rdr.GetString(0))
            Loop
            rdr.Close()
        Catch ex As Exception
        Finally
            rdr.Close()
        End Try
    End Function

    Public Function loadRecord() As Boolean
        ' Each matching row overwrites txtOrder and txtDate, so with several matches the last row
        ' read wins, and with none the boxes keep their old text.
        Dim sql As String = "select osno,dat from issueorder where slipno=@slipno and id=@id"
        Dim cmd As New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@slipno", cmbSlip.Text)
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        Dim rdr As MySqlDataReader
        rdr = cmd.ExecuteReader
        Try
            Do While rdr.Read
                txtOrder.Text = rdr.GetValue(0).ToString
                txtDate.Text = rdr.GetValue(1).ToString
            Loop
            rdr.Close()
        Catch ex As Exception
        Finally
            rdr.Close()
        End Try
    End Function

    Public Function loadAllRecord() As Boolean
        ' Matches on slip alone, so an id can be found from the slip.
        Dim sql As String = "select id,osno,dat from issueorder where slipno=@slipno "
        Dim cmd As New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@slipno", cmbSlip.Text)
        Dim rdr As MySqlDataReader
        rdr = cmd.ExecuteReader
        Try
            Do While rdr.Read
                ' In VB, comparing a String to Nothing with = is also true for an empty string, so
                ' a blank txtId counts as unset. The first row sets txtId, so later rows take the
                ' Else branch: rows with ids 7, 7 and 9 leave txtId at 7, and txtDate ends with
                ' the third row's date.
                If txtId.Text = Nothing Then
                    txtDate.Text = rdr.GetValue(2).ToString
                    txtId.Text = rdr.GetValue(0).ToString
                Else
                    txtDate.Text = rdr.GetValue(2).ToString
                End If
            Loop
            rdr.Close()
        Catch ex As Exception
        Finally
            rdr.Close()
        End Try
    End Function

    Private Sub txtId_KeyDown(sender As Object, e As KeyEventArgs) Handles txtId.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call showDataid()
        End If
    End Sub

    Private Sub txtId_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtId.SelectedIndexChanged
        ' Stops loadSlip from querying with an empty id.
        If txtId.Text = Nothing Then
            Exit Sub
        End If
        loadSlip()
    End Sub

    Private Sub cmbSlip_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbSlip.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call loadAllRecord()
        End If
    End Sub

    Public Function showData() As Boolean
        Dim rdr, rdr1, rdr4 As MySqlDataReader
        list.Items.Clear()
        ' The column ordinals used below are 0 for osno, 3 for slipno, 4 for the len unit and 5
        ' for startbale.
        Dim sql As String = "select osno,quantity,tno,slipno,len,startbale,endbale from issueorder where id=@id and slipno=@slipno "
        Dim cmd As New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        cmd.Parameters.AddWithValue("@slipno", cmbSlip.Text)
        Dim i As Integer = 0
        ' MySql Connector allows one open reader per connection, so while rdr holds con, the
        ' nested queries run on con1, con2 and con3. These Open calls sit outside the Try, so each
        ' connection must be closed on entry, or the error escapes before the Finally.
        con1.Open()
        con2.Open()
        Dim areasum, passedareasum, weightsum, area, isswt, issueqty, ratio, avgratio As Decimal
        Dim quantitysum, curbalesum, issueweightsum, curbale As Integer
        quantitysum = 0
        areasum = 0
        passedareasum = 0
        weightsum = 0
        area = 0
        isswt = 0

        Try
            rdr = cmd.ExecuteReader
            Do While rdr.Read
                ' list1 collects this order's distinct tno values. j counts the issueorder rows
                ' read across all of them and later sets how many outer rows are skipped.
                Dim list1 As New List(Of Integer)
                Dim quantity As Integer
                Dim oquantity, quantity1 As Integer
                Dim igu As Integer = 0
                Dim endb As Integer = 0
                Dim j As Integer = 0
                oquantity = 0
                quantity1 = 0
                curbale = 0
                quantity = 0
                con3.Open()
                Dim sql2 As Object = "select distinct(tno) from issueorder where id=@id and slipno=@slipno and osno=@osno "
                Dim cmd2 As New MySqlCommand(sql2, con3)
                cmd2.Parameters.AddWithValue("@id", txtId.Text)
                cmd2.Parameters.AddWithValue("@slipno", rdr.GetValue(3))
                cmd2.Parameters.AddWithValue("@osno", rdr.GetValue(0))
                Dim rdr2 As MySqlDataReader
                rdr2 = cmd2.ExecuteReader
                Do While rdr2.Read
                    list1.Add(rdr2.GetValue(0))
                Loop
                rdr2.Close()
                con3.Close()
                ' There is one pass per distinct tno, and i moves to the next list row once per
                ' sheet row.
                For k As Integer = 0 To list1.Count - 1
                    oquantity = 0
                    quantity1 = 0
                    igu = rdr.GetValue(5)
                    sql = "select siz,design,quality,color,quality from sheetdetails where osno=@osno and tno=@tno"
                    cmd = New MySqlCommand(sql, con1)
                    cmd.Parameters.AddWithValue("@osno", rdr.GetValue(0))
                    cmd.Parameters.AddWithValue("@tno", list1(k))
                    rdr1 = cmd.ExecuteReader
                    Do While rdr1.Read
                        ' Each sheetdetails row becomes one list row holding osno, design, color,
                        ' siz and quality. i indexes that new row only because list was cleared at
                        ' the start and rows are only ever appended.
                        list.Items.Add(rdr.GetValue(0))
                        list.Items(i).SubItems.Add(rdr1.GetValue(1))
                        list.Items(i).SubItems.Add(rdr1.GetValue(3))
                        list.Items(i).SubItems.Add(rdr1.GetValue(0))
                        list.Items(i).SubItems.Add(rdr1.GetValue(2))
                        ' The len unit picks the measure for calculateArea. Any value other than
                        ' M, F or Y skips the call, and cAREA keeps its earlier value.
                        If rdr.GetValue(4) = "M" Then
                            Call calculateArea(rdr1.GetValue(0), "Meter")
                        ElseIf rdr.GetValue(4) = "F" Then
                            Call calculateArea(rdr1.GetValue(0), "Feet")
                        ElseIf rdr.GetValue(4) = "Y" Then
                            Call calculateArea(rdr1.GetValue(0), "Yard")
                        End If
                        con3.Open()
                        ' Sums the issued quantity for this osno, tno and slip, and endb keeps the
                        ' last endbale read. rdr3 is closed before the recieved query reuses con2.
                        sql = "select quantity,endbale from issueorder where osno=@osno and tno=@tno and slipno=@slipno "
                        cmd = New MySqlCommand(sql, con2)
                        cmd.Parameters.AddWithValue("@osno", rdr.GetValue(0))
                        cmd.Parameters.AddWithValue("@tno", list1(k))
                        cmd.Parameters.AddWithValue("@slipno", rdr.GetValue(3))
                        Dim rdr3 As MySqlDataReader
                        rdr3 = cmd.ExecuteReader
                        Do While rdr3.Read
                            oquantity = (oquantity + rdr3.GetValue(0))
                            endb = rdr3.GetValue(1)
                            j = j + 1
                        Loop
                        issueqty = 0
                        rdr3.Close()
                        con3.Close()
                        Try
                            ' Issued area is cAREA times the issued quantity, rounded to two
                            ' places by Format and converted back to Decimal. For example, cAREA
                            ' 2.5 and 4 pieces give 10.00. If this throws, issueqty stays 0.
                            issueqty = cAREA * oquantity
                            issueqty = Format(issueqty, "0.00")
                        Catch ex As Exception
                        End Try
                        list.Items(i).SubItems.Add(issueqty)
                        areasum = areasum + issueqty
                        list.Items(i).SubItems.Add(oquantity)
                        ' issueweightsum adds the issued piece count.
                        issueweightsum = issueweightsum + oquantity

                        quantity1 = 0
                        isswt = 0
                        area = 0
                        sql = "select quantity,weight from recieved where osno=@osno and tno=@tno and slipno=@slipno "
                        cmd = New MySqlCommand(sql, con2)
                        cmd.Parameters.AddWithValue("@osno", rdr.GetValue(0))
                        cmd.Parameters.AddWithValue("@tno", list1(k))
                        cmd.Parameters.AddWithValue("@slipno", rdr.GetValue(3))
                        Try
                            rdr4 = cmd.ExecuteReader
                            ' Received quantity and weight are summed over every matching recieved
                            ' row; with no rows both stay 0.
                            Do While rdr4.Read
                                quantity1 = quantity1 + rdr4.GetValue(0)
                                isswt = isswt + rdr4.GetValue(1)
                            Loop
                            list.Items(i).SubItems.Add(quantity1)
                            quantitysum += quantity1
                            weightsum = weightsum + isswt
                            ' Balance is issued minus received, so 10 issued and 4 received give
                            ' 6.
                            curbale = oquantity - quantity1
                            rdr4.Close()
                            curbalesum = curbalesum + curbale
                            list.Items(i).SubItems.Add(curbale)
                        Catch ex As Exception
                            If rdr4 IsNot Nothing Then rdr4.Close()
                            ' quantity is still 0 here, so a failed recieved query shows 0
                            ' received and the full issued count as the balance, and neither
                            ' quantitysum nor curbalesum changes.
                            list.Items(i).SubItems.Add(quantity)
                            curbale = oquantity - quantity
                            list.Items(i).SubItems.Add(curbale)
                        End Try
                        Try
                            ' Passed area applies the same cAREA to the received count and feeds
                            ' passedareasum, the divisor of the final average.
                            area = cAREA * quantity1
                            area = Format(area, "0.00")
                        Catch ex As Exception

                        End Try
                        'CALCULATE AREA 

                        passedareasum = passedareasum + area

                        list.Items(i).SubItems.Add(isswt)  'CALCULATED WEIGHT
                        Try
                            ' Weight per passed area. Decimal division by zero throws, so a row
                            ' with nothing received shows 0. For example, 12.5 over 5.00 gives
                            ' 2.50.
                            ratio = isswt / area

                            ratio = Format(ratio, "0.00")
                        Catch ex As Exception
                            ratio = 0
                        End Try
                        list.Items(i).SubItems.Add(ratio)
                        i += 1
                    Loop
                    rdr1.Close()
                Next
                ' Moves the outer reader past j - 1 rows so that rows already summed above are not
                ' listed again. For example, j = 3 reads twice, and j of 0 or 1 reads none. The
                ' rows skipped follow the server's row order, because the outer query has no ORDER
                ' BY.
                For x As Integer = 0 To j - 2
                    rdr.Read()
                Next
            Loop
            rdr.Close()
        Catch ex As Exception
            ' The rows added so far stay, and the totals below are still appended.
            MsgBox(ex.Message)
        Finally
            ' The readers start as Nothing, which is why they are checked. con3 can still be open
            ' if the failure came between its Open and Close.
            If rdr1 IsNot Nothing Then rdr1.Close()
            If rdr4 IsNot Nothing Then rdr4.Close()
            If rdr IsNot Nothing Then rdr.Close()
            con1.Close()
            con2.Close()
            If con3.State = ConnectionState.Open Then con3.Close()
        End Try
        ' Adds a blank spacer row, then the totals row, each with eleven cells to match the data
        ' rows.
        i = list.Items.Count
        list.Items.Add("")
        list.Items(i).SubItems.Add("")
        list.Items(i).SubItems.Add("")
        list.Items(i).SubItems.Add("")
        list.Items(i).SubItems.Add("")
        list.Items(i).SubItems.Add("")
        list.Items(i).SubItems.Add("")
        list.Items(i).SubItems.Add("")
        list.Items(i).SubItems.Add("")
        list.Items(i).SubItems.Add("")
        list.Items(i).SubItems.Add("")
        i += 1
        list.Items.Add("")
        list.Items(i).SubItems.Add("")
        list.Items(i).SubItems.Add("")
        list.Items(i).SubItems.Add("")
        ' The label sits under the quality column, so the sums fall under issued area, issued
        ' count, received count, balance and weight.
        list.Items(i).SubItems.Add("Total: ")
        list.Items(i).SubItems.Add(areasum)   'AREA SUM
        list.Items(i).SubItems.Add(issueweightsum)   'ISSUE WEIGHT SUM 
        list.Items(i).SubItems.Add(quantitysum)   'PASSED QUANTITY
        list.Items(i).SubItems.Add(curbalesum)
        list.Items(i).SubItems.Add(weightsum)
        Try
            ' Average ratio is total weight over total passed area, not a mean of the row ratios.
            ' For example, rows of 10 over 5 and 20 over 5 give 30 / 10 = 3.00. Zero passed area
            ' gives 0.
            avgratio = weightsum / passedareasum

            avgratio = Format(avgratio, "0.00")
        Catch ex As Exception
            avgratio = 0
        End Try
        list.Items(i).SubItems.Add(avgratio)


    End Function

End Class
