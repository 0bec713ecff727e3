' Builds a weaver order report in the form's list view from the MySQL tables issueorder,
' sheetdetails and recieved. Both methods read issue rows for the id in txtId; the second method
' also filters by the order number in txtOrder. For each distinct tno of an osno, each matching
' sheetdetails row becomes one list row showing issued area and count, received count and weight,
' the shortfall, and weight per received area. Running sums feed a closing totals row. Connections
' con1, con2 and con3 are opened and closed inside each method, and con must already be open
' before either method runs.
Imports MySql.Data.MySqlClient
Partial Public Class issueorderReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the list with one row per sheetdetails match for every osno issued under txtId, then
    ''' appends a blank row and a totals row. Every exception inside the main Try is swallowed, so a
    ''' failure partway leaves only the rows added so far, followed by totals of those rows.
    ''' </summary>
    Public Function showDataid() As Boolean
        Me.list.Items.Clear()
        Dim bale As Integer, quan As Integer
        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        Dim total As MySqlDataReader, total1 As MySqlDataReader, total2 As MySqlDataReader
        Dim i As Integer, j As Integer
        ' Results are ordered by osno, so all rows for one osno arrive together and the skip loop
        ' at the end of each pass can step over them.
        Dim strsql As String = "select osno,quantity,tno,slipno,len,startbale,endbale from issueorder where id=@id order by osno"
        cmd = New MySqlCommand(strsql, con)
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        i = 0
        ' Both connections must be open before the loop starts: con1 serves sheetdetails queries
        ' and con2 serves the quantity and received queries while the outer reader on con stays
        ' open.
        con1.Open()
        con2.Open()
        'calculate total
        Dim names As Integer
        Dim actual As Decimal = 0
        Dim arec As Decimal = 0
        Dim itotal As Decimal = 0
        Dim brec As Integer
        Dim rectotal As Decimal = 0
        Dim difftot As Integer = 0
        Dim bal As Integer
        Dim percent As Decimal = 0

        Dim barec As Integer = 0

        Dim precent As Decimal = 0
        Dim ttlareaarilam As Decimal = 0
        Dim bdec As Decimal = 0

        Try
            total = cmd.ExecuteReader
            While total.Read
                Dim lists As New List(Of Integer)
                Dim lists2 As New List(Of String)
                Dim actualArea As Integer = 0
                bal = 0
                quan = 0
                Dim actualCsheet As Integer = 0
                Dim recCsheet As Integer = 0
                difftot = 0
                brec = 0
                ' con3 is used only for the tno lookup, and it is closed again before the per-tno
                ' queries run.
                con3.Open()
                Dim strsql2 = "select distinct(tno),slipno from issueorder where id=@id and osno=@osno"
                Dim cmd2 As MySqlCommand = New MySqlCommand(strsql2, con3)
                cmd2.Parameters.AddWithValue("@id", txtId.Text)
                cmd2.Parameters.AddWithValue("@osno", total.GetValue(0))
                Dim reader2 As MySqlDataReader = cmd2.ExecuteReader
                ' One tno can come back with several slip numbers. Only the first slipno seen for
                ' each tno is kept, so lists and lists2 stay index-aligned: lists2(k) is the slip
                ' shown for lists(k).
                While reader2.Read
                    If Not lists.Contains(CInt(reader2.GetValue(0))) Then
                        lists.Add(reader2.GetValue(0))
                        lists2.Add(reader2.GetValue(1))
                    End If
                End While
                reader2.Close()
                con3.Close()
                For k As Integer = 0 To lists.Count - 1
                    actualCsheet = 0
                    recCsheet = 0
                    ' cArea is cleared before each tno, so a row whose len code is not M, F or Y
                    ' multiplies by 0 and shows an area of 0.
                    cArea = 0
                    actualArea = total.GetValue(5)
                    'First
                    strsql = "select siz,design,quality,color,quality from sheetdetails where osno=@osno and tno=@tno"
                    cmd = New MySqlCommand(strsql, con1)
                    cmd.Parameters.AddWithValue("@osno", total.GetValue(0))
                    cmd.Parameters.AddWithValue("@tno", lists(k).ToString())
                    reader = cmd.ExecuteReader()
                    While reader.Read
                        ' Column order is slip number, design, color, size, quality, read from
                        ' sheetdetails fields 1, 3, 0 and 2.
                        Me.list.Items.Add(lists2(k))
                        i = Me.list.Items.Count - 1
                        Me.list.Items(i).SubItems.Add(reader.GetValue(1))
                        Me.list.Items(i).SubItems.Add(reader.GetValue(3))
                        Me.list.Items(i).SubItems.Add(reader.GetValue(0))
                        Me.list.Items(i).SubItems.Add(reader.GetValue(2))

                        ' The len column of the outer issueorder row selects the unit name passed
                        ' to calculateArea with the size text. The products below use the value
                        ' cAREA holds after that call.
                        If total.GetValue(4) = "M" Then
                            calculateArea(reader.GetValue(0), "Meter")
                        ElseIf total.GetValue(4) = "F" Then
                            calculateArea(reader.GetValue(0), "Feet")
                        ElseIf total.GetValue(4) = "Y" Then
                            calculateArea(reader.GetValue(0), "Yard")
                        End If

                        con3.Open()
                        strsql = "select quantity,endbale from issueorder where osno=@osno and tno=@tno and id=@id"
                        cmd = New MySqlCommand(strsql, con2)
                        cmd.Parameters.AddWithValue("@osno", total.GetValue(0))
                        cmd.Parameters.AddWithValue("@tno", lists(k).ToString())
                        cmd.Parameters.AddWithValue("@id", txtId.Text)
                        total1 = cmd.ExecuteReader
                        actualCsheet = 0
                        ' Sums quantity over every issueorder row for this osno and tno. quan
                        ' counts those rows across all tno values of the osno and later drives how
                        ' many outer rows are skipped.
                        While total1.Read
                            actualCsheet += total1.GetValue(0)
                            bal = total1.GetValue(1)
                            quan += 1
                        End While
                        actual = 0
                        total1.Close()
                        con3.Close()
                        ' Format rounds to two decimals through a string that is converted back to
                        ' Decimal. For example, a cAREA of 2.5 with an actualCsheet of 40 gives
                        ' 100.00.
                        Try
                            actual = cAREA * actualCsheet
                            actual = Format(actual, "0.00")
                        Catch ex As Exception

                        End Try
                        Me.list.Items(i).SubItems.Add(actual)
                        itotal += actual

                        Me.list.Items(i).SubItems.Add(actualCsheet)
                        names += actualCsheet


                        'Recieved
                        arec = 0

                        recCsheet = 0
                        precent = 0
                        strsql = "select quantity,weight from recieved where osno=@osno and tno=@tno and id=@id "
                        cmd = New MySqlCommand(strsql, con2)
                        cmd.Parameters.AddWithValue("@osno", total.GetValue(0))
                        cmd.Parameters.AddWithValue("@tno", lists(k).ToString())
                        cmd.Parameters.AddWithValue("@id", txtId.Text)
                        ' Received quantities and weights are summed over all recieved rows for
                        ' this osno, tno and id. If none exist, both stay 0 and the shortfall
                        ' equals the issued count.
                        Try
                            total2 = cmd.ExecuteReader
                            While total2.Read
                                recCsheet += total2.GetValue(0)
                                arec += total2.GetValue(1)
                            End While
                            Me.list.Items(i).SubItems.Add(recCsheet)
                            barec += recCsheet
                            rectotal = rectotal + arec
                            ' Shortfall is issued minus received. For example, 40 issued and 30
                            ' received gives 10, which is added to bale.
                            difftot = actualCsheet - recCsheet

                            total2.Close()

                            bale += difftot
                            Me.list.Items(i).SubItems.Add(difftot)

                        Catch ex As Exception
                            If total2 IsNot Nothing Then total2.Close()

                            Me.list.Items(i).SubItems.Add(brec)
                            difftot = actualCsheet - brec

                            Me.list.Items(i).SubItems.Add(difftot)
                        End Try

                        Try
                            ' Received area uses the same per-piece area. With a cAREA of 2.5 and
                            ' 30 received, precent is 75.00, which is added to ttlareaarilam.
                            precent = cAREA * recCsheet
                            precent = Format(precent, "0.00")
                        Catch ex As Exception

                        End Try
                        ttlareaarilam = ttlareaarilam + precent

                        Me.list.Items(i).SubItems.Add(arec)
                        Try
                            ' Weight per received area. A weight of 150 over 75.00 gives 2.00.
                            ' When precent is 0, Decimal division throws DivideByZeroException and
                            ' the ratio is shown as 0.
                            percent = arec / precent
                            percent = Format(percent, "0.00")
                        Catch ex As Exception
                            percent = 0
                        End Try

                        Me.list.Items(i).SubItems.Add(percent)
                        'End
                    End While
                    reader.Close()
                    i += 1
                Next
                ' After all tno values of this osno are listed, the outer reader advances quan - 1
                ' further rows. For example, a quan of 3 means two extra Read calls before the
                ' While test reads again.
                For skipped As Integer = 0 To quan - 2
                    total.Read()
                Next
            End While
            total.Close()
        Catch ex As Exception
        Finally
            If reader IsNot Nothing Then reader.Close()
            If total2 IsNot Nothing Then total2.Close()
            If total IsNot Nothing Then total.Close()

            con1.Close()
            con2.Close()
            con3.Close()
        End Try
        ' Blank separator row with ten subitems, so it spans the same eleven columns as the data
        ' rows.
        j = Me.list.Items.Count
        Me.list.Items.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        j += 1

        Me.list.Items.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        ' The "Total: " label sits in the quality column, so each sum below lines up under its own
        ' column.
        Me.list.Items(j).SubItems.Add("Total: ")
        Me.list.Items(j).SubItems.Add(itotal)
        Me.list.Items(j).SubItems.Add(names)
        Me.list.Items(j).SubItems.Add(barec)
        Me.list.Items(j).SubItems.Add(bale)
        Me.list.Items(j).SubItems.Add(rectotal)

        Try

            ' Overall weight per received area. Received weight over received area is computed
            ' from the sums rather than by averaging the per-row ratios. If no area was received,
            ' the division throws and the total ratio is shown as 0.
            bdec = rectotal / ttlareaarilam

            bdec = Format(bdec, "0.00")

        Catch ex As Exception
            bdec = 0
        End Try
        Me.list.Items(j).SubItems.Add(bdec)

    End Function
    ''' <summary>
    ''' Same report as showDataid, restricted to the osno typed in txtOrder. The first column shows
    ''' the osno instead of a slip number.
    ''' </summary>
    Public Function showDataidos() As Boolean
        Me.list.Items.Clear()
        Dim bale As Integer, quan As Integer
        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        Dim total As MySqlDataReader, total1 As MySqlDataReader, total2 As MySqlDataReader
        Dim i As Integer, j As Integer
        ' The @order filter on osno narrows the outer reader to the single order in txtOrder.
        Dim strsql As String = "select osno,quantity,tno,slipno,len,startbale,endbale from issueorder where id=@id and osno =@order"
        cmd = New MySqlCommand(strsql, con)
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        cmd.Parameters.AddWithValue("@order", txtOrder.Text)

        i = 0
        con1.Open()
        con2.Open()
        'calculate total
        Dim names As Integer
        Dim actual As Decimal = 0
        Dim arec As Decimal = 0
        Dim itotal As Decimal = 0
        Dim brec As Integer
        Dim rectotal As Decimal = 0
        Dim difftot As Integer = 0
        Dim bal As Integer
        Dim percent As Decimal = 0

        Dim barec As Integer = 0

        Dim precent As Decimal = 0
        Dim ttlareaarilam As Decimal = 0
        Dim bdec As Decimal = 0


        Try
            total = cmd.ExecuteReader
            While total.Read
                Dim lists As New List(Of Integer)
                Dim actualArea As Integer = 0
                bal = 0
                quan = 0
                Dim actualCsheet As Integer = 0
                Dim recCsheet As Integer = 0
                difftot = 0
                brec = 0
                con3.Open()
                ' The tno lookup repeats the order filter, and duplicate tno values are not
                ' removed here. A tno that the database returns more than once is processed again
                ' and adds another set of rows and sums.
                Dim strsql2 = "select distinct(tno) from issueorder where id=@id and osno=@osno and osno =@order"
                Dim cmd2 As MySqlCommand = New MySqlCommand(strsql2, con3)
                cmd2.Parameters.AddWithValue("@id", txtId.Text)
                cmd2.Parameters.AddWithValue("@osno", total.GetValue(0))
                cmd2.Parameters.AddWithValue("@order", txtOrder.Text)
                Dim reader2 As MySqlDataReader = cmd2.ExecuteReader
                While reader2.Read
                    lists.Add(reader2.GetValue(0))
                End While
                reader2.Close()
                con3.Close()
                For k As Integer = 0 To lists.Count - 1

                    actualCsheet = 0
                    recCsheet = 0
                    cArea = 0
                    actualArea = total.GetValue(5)
                    'First
                    strsql = "select siz,design,quality,color,quality from sheetdetails where osno=@osno and tno=@tno"
                    cmd = New MySqlCommand(strsql, con1)
                    cmd.Parameters.AddWithValue("@osno", total.GetValue(0))
                    cmd.Parameters.AddWithValue("@tno", lists(k).ToString())
                    reader = cmd.ExecuteReader()
                    While reader.Read
                        ' The first column holds the osno from the outer row, because no slip
                        ' numbers are fetched in this variant.
                        Me.list.Items.Add(total.GetValue(0))
                        i = Me.list.Items.Count - 1
                        Me.list.Items(i).SubItems.Add(reader.GetValue(1))
                        Me.list.Items(i).SubItems.Add(reader.GetValue(3))
                        Me.list.Items(i).SubItems.Add(reader.GetValue(0))
                        Me.list.Items(i).SubItems.Add(reader.GetValue(2))

                        ' Unit selection, area lookup and issued-count summing follow the same
                        ' steps as in showDataid, with cArea reset to 0 per tno.
                        If total.GetValue(4) = "M" Then
                            calculateArea(reader.GetValue(0), "Meter")
                        ElseIf total.GetValue(4) = "F" Then
                            calculateArea(reader.GetValue(0), "Feet")
                        ElseIf total.GetValue(4) = "Y" Then
                            calculateArea(reader.GetValue(0), "Yard")
                        End If

                        con3.Open()
                        strsql = "select quantity,endbale from issueorder where osno=@osno and tno=@tno and id=@id"
                        cmd = New MySqlCommand(strsql, con2)
                        cmd.Parameters.AddWithValue("@osno", total.GetValue(0))
                        cmd.Parameters.AddWithValue("@tno", lists(k).ToString())
                        cmd.Parameters.AddWithValue("@id", txtId.Text)
                        total1 = cmd.ExecuteReader
                        actualCsheet = 0
                        While total1.Read
                            actualCsheet += total1.GetValue(0)
                            bal = total1.GetValue(1)
                            quan += 1
                        End While
                        actual = 0
                        total1.Close()
                        con3.Close()
                        Try
                            actual = cAREA * actualCsheet
                            actual = Format(actual, "0.00")
                        Catch ex As Exception

                        End Try
                        Me.list.Items(i).SubItems.Add(actual)
                        itotal += actual

                        Me.list.Items(i).SubItems.Add(actualCsheet)
                        names += actualCsheet


                        'Recieved
                        arec = 0

                        recCsheet = 0
                        precent = 0
                        ' Received totals for this osno, tno and id. The catch branch below falls
                        ' back to 0 received, just as in showDataid.
                        strsql = "select quantity,weight from recieved where osno=@osno and tno=@tno and id=@id "
                        cmd = New MySqlCommand(strsql, con2)
                        cmd.Parameters.AddWithValue("@osno", total.GetValue(0))
                        cmd.Parameters.AddWithValue("@tno", lists(k).ToString())
                        cmd.Parameters.AddWithValue("@id", txtId.Text)
                        Try
                            total2 = cmd.ExecuteReader
                            While total2.Read
                                recCsheet += total2.GetValue(0)
                                arec += total2.GetValue(1)
                            End While
                            Me.list.Items(i).SubItems.Add(recCsheet)
                            barec += recCsheet
                            rectotal = rectotal + arec
                            difftot = actualCsheet - recCsheet

                            total2.Close()

                            bale += difftot
                            Me.list.Items(i).SubItems.Add(difftot)

                        Catch ex As Exception
                            If total2 IsNot Nothing Then total2.Close()

                            Me.list.Items(i).SubItems.Add(brec)
                            difftot = actualCsheet - brec

                            Me.list.Items(i).SubItems.Add(difftot)
                        End Try

                        Try
                            precent = cAREA * recCsheet
                            precent = Format(precent, "0.00")
                        Catch ex As Exception

                        End Try
                        ttlareaarilam = ttlareaarilam + precent

                        Me.list.Items(i).SubItems.Add(arec)
                        Try
                            ' When the received area is 0, the ratio falls to 0 through the
                            ' DivideByZeroException handler.
                            percent = arec / precent
                            percent = Format(percent, "0.00")
                        Catch ex As Exception
                            percent = 0
                        End Try

                        Me.list.Items(i).SubItems.Add(percent)
                        'End
                    End While
                    reader.Close()
                    i += 1
                Next
                ' This variant advances the outer reader quan more rows, one more than showDataid
                ' does. For example, a quan of 2 performs two extra Read calls.
                For skipped As Integer = 0 To quan - 1
                    total.Read()
                Next
            End While
            total.Close()
        Catch ex As Exception
        Finally
            ' Cleanup is wrapped in its own Try, so a failure while closing a reader or connection
            ' does not escape the method.
            Try
                If reader IsNot Nothing Then reader.Close()
                If total2 IsNot Nothing Then total2.Close()
                If total IsNot Nothing Then total.Close()

                con1.Close()
                con2.Close()
                con3.Close()
            Catch ex As Exception

            End Try
        End Try
        ' The separator row and totals row mirror showDataid, with each sum under the column it
        ' totals.
        j = Me.list.Items.Count
        Me.list.Items.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        j += 1

        Me.list.Items.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("")
        Me.list.Items(j).SubItems.Add("Total: ")
        Me.list.Items(j).SubItems.Add(itotal)
        Me.list.Items(j).SubItems.Add(names)
        Me.list.Items(j).SubItems.Add(barec)
        Me.list.Items(j).SubItems.Add(bale)
        Me.list.Items(j).SubItems.Add(rectotal)

        Try

            ' Overall ratio of received weight to received area, falling back to 0 when no area
            ' was received.
            bdec = rectotal / ttlareaarilam

            bdec = Format(bdec, "0.00")

        Catch ex As Exception
            bdec = 0
        End Try
        Me.list.Items(j).SubItems.Add(bdec)

    End Function
End Class
