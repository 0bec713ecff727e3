' Builds the pending-balance list in ListView3 for the id chosen in ComboBox5: issued lines in
' issueorder are taken date by date, each is compared with what the recieved table holds for it,
' and only lines with a non-zero difference are listed. The main reader on con stays open over
' each date's rows while lookups run on con2 (issued and received totals) and con1 (sheet details,
' paymode, rates), each opened and closed around its own queries. Columns are appended by
' position, so the catch blocks pad missing values to keep later columns in place. A totals row
' with the item count, pending quantity and amount is added last.
Imports MySql.Data.MySqlClient

Partial Public Class OrderIssRecReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its result is the filled ListView3 and it returns Nothing. con must already be open, since
    ''' readers run on it without Open, while con1 and con2 must be closed on entry because this
    ''' method calls Open on them itself.
    ''' </summary>
    Public Function bal_by_ord()
        ListView3.Items.Clear()

        Dim k As Boolean = False
        Dim cmd As New MySqlCommand
        Dim cmd1 As New MySqlCommand
        Dim qry, qry2, qty_arivd, qty_iss, qlty, design, slipno, sno, iss_mtr, pamnt, slip, paymnt As String
        Dim rd, rd1 As MySqlDataReader
        Dim Asfrom, Asto, Aareato, sum_issreq As Decimal
        Dim bal_qty As Integer
        Dim cmn, aaa As Decimal
        Dim items As Integer = 0
        Dim qt As String = ""
        ' Each distinct issue date is held once, as text, so that date's rows are fetched and
        ' listed together.
        Dim dats As New List(Of String)

        Dim q, aqty_arivd, aqty_iss As Integer
        Dim ddqty As Integer = 0
        Dim qbal As Integer = 0

        'unique date query
        qry = "select distinct(dat) from issueorder where id=@id"
        cmd = New MySqlCommand(qry, con)
        cmd.Parameters.AddWithValue("@id", ComboBox5.Text)
        rd = cmd.ExecuteReader
        While (rd.Read())
            dats.Add(rd.GetString(0))
        End While
        rd.Close()
        'sort date
        For i As Integer = 1 To dats.Count - 1
            For j As Integer = 1 To dats.Count - i
                If checkGreaterMonth(dats(j - 1), dats(j)) Then
                Else
                    Dim temp As String = dats(j)
                    dats(j) = dats(j - 1)
                    dats(j - 1) = temp
                End If
            Next
        Next

        'unique date query end

        Dim tmpqty As Integer

        ' index is the row being filled. Rows are only appended and index grows once per added
        ' row, so after the loop it equals the number of data rows, which is where the totals row
        ' lands.
        Dim index As Integer = 0
        Dim iss_indx As Integer = 0
        For iss_indx = 0 To dats.Count - 1
            'distinct date query 
            qry2 = "select * from issueorder where id=@id and dat=@dat"
            cmd1 = New MySqlCommand(qry2, con)
            cmd1.Parameters.AddWithValue("@id", ComboBox5.Text)
            cmd1.Parameters.AddWithValue("@dat", dats(iss_indx))
            ' rd1 stays open on con for the whole date. That is why every lookup inside runs on
            ' con1 or con2: a MySQL connection allows one open reader at a time.
            rd1 = cmd1.ExecuteReader
            While (rd1.Read())
                ' With CheckBox1 unchecked the range test uses column 2, and with it checked it
                ' uses column 9. A row is kept only when checkGreaterMonth(Datfrom, value) and
                ' checkGreaterMonth(value, Datto) both hold.
                If Not CheckBox1.Checked Then
                    If checkGreaterMonth(Datfrom.Text, rd1.GetValue(2)) And checkGreaterMonth(rd1.GetValue(2), Datto.Text) Then

                    Else
                        Continue While
                    End If
                Else
                    If checkGreaterMonth(Datfrom.Text, rd1.GetValue(9)) And checkGreaterMonth(rd1.GetValue(9), Datto.Text) Then

                    Else
                        Continue While
                    End If
                End If
                paymnt = ""
                Try
                    ' Reset per issued line. With no match the whole issued quantity counts as
                    ' pending. If a lookup fails, con2 and rd1 are closed and the error is passed
                    ' on.
                    ddqty = 0
                    Try

                        ' Sums every received quantity for this issued line, matched on tno
                        ' (column 4), ddat (column 9), osno (column 1) and slipno (column 5).
                        ' Quantities come as text and are converted implicitly to Integer, so a
                        ' non-numeric value throws.
                        con2.Open()

                        Dim d_date_qty As String = "select quantity from recieved where id=@id and tno=@tno and ddat=@ddat and osno=@osno and slipno=@slipno"
                        Dim cmd_del_qty As New MySqlCommand(d_date_qty, con2)
                        cmd_del_qty.Parameters.AddWithValue("@id", ComboBox5.Text)
                        cmd_del_qty.Parameters.AddWithValue("@tno", rd1.GetString(4))
                        cmd_del_qty.Parameters.AddWithValue("@ddat", rd1.GetString(9))
                        cmd_del_qty.Parameters.AddWithValue("@osno", rd1.GetString(1))
                        cmd_del_qty.Parameters.AddWithValue("@slipno", rd1.GetString(5))
                        Dim red_del_qty As MySqlDataReader = cmd_del_qty.ExecuteReader

                        While (red_del_qty.Read())
                            ddqty += red_del_qty.GetString(0)

                        End While
                        red_del_qty.Close()
                        con2.Close()
                    Catch ex As Exception
                        con2.Close()
                        Throw
                    End Try

                    con2.Open()
                    'issue qty cal
                    aqty_iss = 0
                    ' Sums issued quantity over all issueorder rows that share this line's slip,
                    ' osno, tno, date and id, so several rows for one line count together.
                    Dim s_issue_qty As String = "select quantity from issueorder where slipno=@slipno and osno=@osno and tno=@tno and dat=@dat and id=@id"

                    Dim cmd_issue As New MySqlCommand(s_issue_qty, con2)
                    cmd_issue.Parameters.AddWithValue("@slipno", rd1.GetString(5))
                    cmd_issue.Parameters.AddWithValue("@osno", rd1.GetString(1))
                    cmd_issue.Parameters.AddWithValue("@tno", rd1.GetString(4))
                    cmd_issue.Parameters.AddWithValue("@dat", dats(iss_indx))
                    cmd_issue.Parameters.AddWithValue("@id", ComboBox5.Text)
                    Dim red_issue As MySqlDataReader = cmd_issue.ExecuteReader

                    While (red_issue.Read())
                        aqty_iss += red_issue.GetString(0)
                    End While
                    red_issue.Close()
                    con2.Close()


                    ' Example: issued rows 6 and 4 give 10 and received rows 4 and 3 give 7, so
                    ' qbal is 3. If more was received than issued, qbal goes negative and the line
                    ' is still listed.
                    qbal = aqty_iss - ddqty

                Catch ex As Exception
                    con2.Close()
                    rd1.Close()
                    Throw
                End Try

                ' Only a balance of exactly 0 drops the line, before any row is added, so index
                ' stays unchanged.
                If qbal = 0 Then

                    Continue While
                Else
                    ListView3.Items.Add(dats(iss_indx))

                    qt = rd1.GetString(7)
                    qlty = ""
                    design = ""
                    slipno = ""

                    'find qlty ans meter
                    con1.Open()
                    ' Sheet columns 14, 2 and 4 fill subitems 1 to 3. Columns 14 and 2 also become
                    ' qlty and design for the rate lookup further down.
                    sno = "select * from sheetdetails where osno=@osno and tno=@tno"
                    cmd1 = New MySqlCommand(sno, con1)
                    cmd1.Parameters.AddWithValue("@osno", rd1.GetString(1))
                    cmd1.Parameters.AddWithValue("@tno", rd1.GetString(4))
                    rd = cmd1.ExecuteReader
                    While (rd.Read())
                        k = True
                    End While
                    Try


                        ListView3.Items(index).SubItems.Add(rd.GetString(14))
                        ListView3.Items(index).SubItems.Add(rd.GetString(2))
                        ListView3.Items(index).SubItems.Add(rd.GetString(4))
                        qlty = (rd.GetString(14))
                        design = rd.GetString(2)
                        slipno = rd1.GetString(5)

                        ' Closed before the next command runs on con1, which cannot hold two open
                        ' readers.
                        rd.Close()

                        'issue rate
                        sno = "select paymode from issueorder where id=@id and dat=@dat and osno=@osno and tno=@tno and slipno=@slipno"
                        cmd1 = New MySqlCommand(sno, con1)
                        cmd1.Parameters.AddWithValue("@id", ComboBox5.Text)
                        cmd1.Parameters.AddWithValue("@dat", dats(iss_indx))
                        cmd1.Parameters.AddWithValue("@osno", rd1.GetString(1))
                        cmd1.Parameters.AddWithValue("@tno", rd1.GetString(4))
                        cmd1.Parameters.AddWithValue("@slipno", rd1.GetString(5))
                        rd = cmd1.ExecuteReader
                        While (rd.Read())
                        End While

                        ListView3.Items(index).SubItems.Add(rd.GetString(0))
                        ListView3.Items(index).SubItems.Add(qbal)
                        iss_mtr = (rd.GetString(0))
                        pamnt = rd1.GetString(6)

                        If rd1.GetString(6) = "M" Then
                            calculateArea(rd.GetString(0), "Meter")
                            ListView3.Items(index).SubItems.Add((Format(cAREA, "0.00")) * qbal)
                        ElseIf rd1.GetString(6) = "F" Then
                            calculateArea(rd.GetString(0), "Feet")
                            ListView3.Items(index).SubItems.Add((Format(cAREA, "0.00")) * qbal)
                        ElseIf rd1.GetString(6) = "P" Then
                            calculateArea(rd.GetString(0), "Piece")
                            ListView3.Items(index).SubItems.Add((Format(cAREA, "0.00")) * qbal)
                        ElseIf rd1.GetString(6) = "I" Then
                            calculateArea(rd.GetString(0), "Inch")
                            ListView3.Items(index).SubItems.Add((Format(cAREA, "0.00")) * qbal)
                        Else
                            calculateArea(rd.GetString(0), "Yard")
                            ListView3.Items(index).SubItems.Add((Format(cAREA, "0.00")) * qbal)
                        End If


                        rd.Close()
                        con1.Close()
                    Catch ex As Exception
                        ' Dashes stand in for whichever of quality, design, colour and size are
                        ' missing, then the pending quantity and an area of 0 follow if not yet
                        ' added, so later columns keep their positions.
                        Do While ListView3.Items(index).SubItems.Count < 5
                            ListView3.Items(index).SubItems.Add("-")
                        Loop
                        If ListView3.Items(index).SubItems.Count = 5 Then ListView3.Items(index).SubItems.Add(qbal)
                        If ListView3.Items(index).SubItems.Count = 6 Then ListView3.Items(index).SubItems.Add("0")
                        rd.Close()
                        con1.Close()
                    End Try

                    'length and rate
                    con1.Open()
                    ' qlty and design are still empty when the sheetdetails step threw before
                    ' setting them, and the query then matches on those empty values.
                    If pamnt = "P" Then
                        sno = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and slipno=@slipno"
                    Else

                        sno = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and slipno=@slipno"
                    End If

                    cmd1 = New MySqlCommand(sno, con1)
                    cmd1.Parameters.AddWithValue("@osno", rd1.GetString(1))
                    cmd1.Parameters.AddWithValue("@qlty", qlty)
                    cmd1.Parameters.AddWithValue("@design", design)
                    cmd1.Parameters.AddWithValue("@slipno", slipno)
                    rd = cmd1.ExecuteReader
                    While (rd.Read())
                        k = True
                    End While
                    Try


                        ' Subitems 7 and 8 come from isumasterrate columns 3 and 5. If reading
                        ' them fails, both become "0".
                        ListView3.Items(index).SubItems.Add(rd.GetString(3))
                        ListView3.Items(index).SubItems.Add(rd.GetString(5))
                        rd.Close()
                    Catch ex As Exception
                        ListView3.Items(index).SubItems.Add("0")
                        ListView3.Items(index).SubItems.Add("0")
                        rd.Close()
                    End Try

                    'find quality and rate end
                    ListView3.Items(index).SubItems.Add(rd1.GetString(1))
                    ListView3.Items(index).SubItems.Add(rd1.GetString(5))

                    ListView3.Items(index).SubItems.Add(rd1.GetString(9))
                    Try
                        ListView3.Items(index).SubItems.Add(rd1.GetString(0))
                        ListView3.Items(index).SubItems.Add(rd1.GetString(8))

                    Catch ex As Exception
                        ListView3.Items(index).SubItems.Add("")
                        ListView3.Items(index).SubItems.Add("")
                    End Try

                    con1.Close()

                    ' items counts listed rows for the totals row. cmn sums subitem 6, which
                    ' always holds a number here: either area times qbal or the "0" the catch
                    ' adds.
                    items += 1


                    'Amount calculation
                    cmn += ListView3.Items(index).SubItems(6).Text
                    'code for qty
                    Try
                        ' A pending column that does not convert is skipped rather than stopping
                        ' the report.
                        bal_qty += (ListView3.Items(index).SubItems(5).Text)
                    Catch ex As Exception

                    End Try

                    index = index + 1

                End If

            End While
            rd1.Close()

        Next

        ' The totals row sits at index, just after the data rows. Its item count goes in column 1,
        ' the pending sum in column 5 and the amount sum in column 6, under the matching data
        ' columns.
        ListView3.Items.Add("Total.")
        ListView3.Items(index).BackColor = Color.LightSkyBlue
        ListView3.Items(index).SubItems.Add(items & "  " & "Items")
        ListView3.Items(index).SubItems.Add("")
        ListView3.Items(index).SubItems.Add("")
        ListView3.Items(index).SubItems.Add("")
        ListView3.Items(index).SubItems.Add(bal_qty)
        ListView3.Items(index).SubItems.Add(cmn)
        ListView3.Items(index).SubItems.Add("")
        ListView3.Items(index).SubItems.Add("")
        ListView3.Items(index).SubItems.Add("")
        ListView3.Items(index).SubItems.Add("")
        ListView3.Items(index).SubItems.Add("")

        ' Data rows never carry 0 in column 5, because qbal = 0 was skipped earlier. So only the
        ' totals row can be removed here, when the pending quantities sum to 0. Text that does not
        ' convert is ignored by the catch.
        For i = 0 To ListView3.Items.Count - 1
            Try
                If ListView3.Items(i).SubItems(5).Text = 0 Then
                    ListView3.Items.RemoveAt(i)
                End If
            Catch ex As Exception

            End Try
        Next

        ' Callers get nothing back; the output is only what ListView3 now shows.
        Return Nothing
    End Function

End Class
