' Builds a balance report in ListView3 for the order number in cmbodrno. For each issue row in the
' chosen date window, it subtracts the received quantity from the issued quantity and lists only
' rows with a nonzero balance, then appends a totals row. bal_by_osno keeps the outer issueorder
' reader open on con while con2 sums quantities and con1 fetches item details and rates, so each
' of those connections is opened and closed around its own query. CheckBox1 picks which issueorder
' date column the window filters on, and its handler shows or clears two radio buttons. The other
' handlers print, close the form or open Material_report.
Imports MySql.Data.MySqlClient

Partial Public Class OrderIssRecReport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Function bal_by_osno()

        ' Clearing first matters: the counter i below serves as the index of each newly added
        ' item, which holds only while the list starts empty and grows by one item per counted
        ' row.
        ListView3.Items.Clear()
        Dim checkrep As Boolean = False
        Dim cmd, cm1 As New MySqlCommand
        Dim str, itid, sno, tno, itmtyp, itmname, itmprize, slp, supprize As String
        Dim trc, sr, rdbal, issbal, ttlbal, amt, totamt As Decimal
        Dim prt, ttlrec As Integer
        Dim str1, qty As String
        Dim RDR1 As MySqlDataReader
        Dim cntr As Integer = 0
        totamt = 0
        amt = 0
        prt = 0
        sr = 0
        trc = 0
        ttlrec = 0
        str1 = ""
        'Fetch Different Challan No.
        Dim alChallanNo As New List(Of String)
        Dim RDR As MySqlDataReader
        Dim i, j As Integer
        Dim temp As String
        Dim ttlIssueAmount, ttlReAmount As Integer
        ttlIssueAmount = 0
        ttlReAmount = 0
        ' The distinct dat values for the order drive the outer loop; each is queried on its own,
        ' so rows come grouped by that value.
        str = "select distinct(dat) from issueorder where osno=@osno"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@osno", cmbodrno.Text)
        RDR = cmd.ExecuteReader
        Do While RDR.Read
            alChallanNo.Add(RDR.GetString(0))
        Loop
        RDR.Close()
        'Sorting
        For i = 1 To alChallanNo.Count - 1
            For j = 1 To alChallanNo.Count - i
                If CheckGreaterMonth(alChallanNo.Item(j - 1), alChallanNo.Item(j)) = True Then
                Else
                    temp = alChallanNo.Item(j)
                    alChallanNo.Item(j) = alChallanNo.Item(j - 1)
                    alChallanNo.Item(j - 1) = temp
                End If
            Next j
        Next i
        ' From here i counts the rows added to ListView3 and is the index of the next one, while j
        ' is reused as the index into the sorted values.
        i = 0
        j = 0
        For j = 0 To alChallanNo.Count - 1
            str = "select * from issueorder where osno=@osno and dat=@dat"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@osno", cmbodrno.Text)
            cmd.Parameters.AddWithValue("@dat", alChallanNo.Item(j))
            RDR = cmd.ExecuteReader
            Do While RDR.Read
                ' With the box unchecked the window applies to issue column 2, checked to column
                ' 9. A row passes only when CheckGreaterMonth is True for both (Datfrom, value)
                ' and (value, Datto); otherwise GoTo blnok goes on to the next Read without adding
                ' an item or advancing i.
                If CheckBox1.Checked = False Then
                    If CheckGreaterMonth(Datfrom.Text, RDR.GetValue(2)) = True And CheckGreaterMonth(RDR.GetValue(2), Datto.Text) = True Then

                    Else
                        GoTo blnok
                    End If
                Else
                    If CheckGreaterMonth(Datfrom.Text, RDR.GetValue(9)) = True And CheckGreaterMonth(RDR.GetValue(9), Datto.Text) = True Then

                    Else
                        GoTo blnok
                    End If
                End If
                supprize = ""
                Dim totReAmount As Integer = 0
                Dim totIssueAmount As Integer
                Try
                    ' Quantity sums use con2 because the outer reader RDR is still open on con,
                    ' and a MySqlConnection serves one open reader at a time; reopening con2 below
                    ' depends on the Close just before it.
                    con2.Open()
                    ' Received quantity for this issue line is matched on id (column 0), tno
                    ' (column 4), slipno (column 5) and the received ddat against issue column 9,
                    ' and every matching row is added in.
                    str = "select quantity from recieved where id=@id and tno=@tno and ddat=@ddat and osno=@osno and slipno=@slipno"
                    cm1 = New MySqlCommand(str, con2)
                    cm1.Parameters.AddWithValue("@id", RDR.GetString(0))
                    cm1.Parameters.AddWithValue("@tno", RDR.GetString(4))
                    cm1.Parameters.AddWithValue("@ddat", RDR.GetString(9))
                    cm1.Parameters.AddWithValue("@osno", cmbodrno.Text)
                    cm1.Parameters.AddWithValue("@slipno", RDR.GetString(5))
                    Dim RDR4 As MySqlDataReader
                    RDR4 = cm1.ExecuteReader
                    Do While RDR4.Read
                        totReAmount = totReAmount + RDR4.GetString(0)
                    Loop
                    RDR4.Close()
                    con2.Close()

                    con2.Open()
                    ' Issued quantity is summed again from issueorder for the same id, slip, tno
                    ' and current dat, so several issue rows sharing these keys add together.
                    totIssueAmount = 0
                    str = "select quantity from issueorder where id=@id and slipno=@slipno and  osno=@osno and tno=@tno and dat=@dat"
                    cm1 = New MySqlCommand(str, con2)
                    cm1.Parameters.AddWithValue("@id", RDR.GetString(0))
                    cm1.Parameters.AddWithValue("@slipno", RDR.GetString(5))
                    cm1.Parameters.AddWithValue("@osno", cmbodrno.Text)
                    cm1.Parameters.AddWithValue("@tno", RDR.GetString(4))
                    cm1.Parameters.AddWithValue("@dat", alChallanNo.Item(j))
                    Dim RDR8 As MySqlDataReader
                    RDR8 = cm1.ExecuteReader
                    Do While RDR8.Read
                        totIssueAmount = totIssueAmount + RDR8.GetString(0)
                    Loop
                    RDR8.Close()
                    con2.Close()
                Catch ex As Exception
                    ' con2 and the outer reader are closed and the error is passed on, so a
                    ' failed lookup stops the report instead of leaving a partial sum.
                    con2.Close()
                    RDR.Close()
                    Throw
                End Try
                ' Balance is issued minus received: 10 issued and 4 received gives 6, which
                ' becomes the row's balance column; equal amounts give 0 and the row is skipped.
                ttlReAmount = totIssueAmount - totReAmount
                If ttlReAmount = 0 Then
                    GoTo blnok
                End If
                ' The new item sits at index i, and each later SubItems.Add fills the next column,
                ' so the call order fixes the layout that the totals read by index (5 balance, 6
                ' amount).
                ListView3.Items.Add(RDR.GetString(2))
                supprize = RDR.GetString(7)
                ' Reset for each row so the rate lookup below never uses item keys left from an
                ' earlier row.
                itid = ""
                itmname = ""
                slp = ""
                ' con1 serves the detail lookups; it is closed in both branches of the Try and
                ' reopened for the rate lookup, since Open on an already open connection throws.
                con1.Open()
                temp = "select * from sheetdetails where osno=@osno and tno=@tno"
                cmd = New MySqlCommand(temp, con1)
                cmd.Parameters.AddWithValue("@osno", RDR.GetString(1))
                cmd.Parameters.AddWithValue("@tno", RDR.GetString(4))
                Dim rdr5 As MySqlDataReader
                rdr5 = cmd.ExecuteReader
                ' The loop only sets checkrep; the columns are read after it inside the Try, and
                ' any read that fails there lands in the Catch filler.
                Do While rdr5.Read
                    checkrep = True
                Loop
                Try
                    ' Columns 1 to 3 come from sheetdetails: item id (column 14), name (column 2)
                    ' and column 4; id and name are kept as keys for the rate lookup.
                    ListView3.Items(i).SubItems.Add(rdr5.GetString(14))
                    ListView3.Items(i).SubItems.Add(rdr5.GetString(2))
                    ListView3.Items(i).SubItems.Add(rdr5.GetString(4))
                    itid = rdr5.GetString(14)
                    itmname = rdr5.GetString(2)
                    slp = RDR.GetString(5)
                    rdr5.Close()
                    ' The paymode of this issue line becomes column 4 and is also the value passed
                    ' to calculateArea.
                    str = "select paymode from issueorder where id=@id and osno=@osno and tno=@tno and slipno=@slipno and dat=@dat"
                    cmd = New MySqlCommand(str, con1)
                    cmd.Parameters.AddWithValue("@id", RDR.GetString(0))
                    cmd.Parameters.AddWithValue("@osno", cmbodrno.Text)
                    cmd.Parameters.AddWithValue("@tno", RDR.GetString(4))
                    cmd.Parameters.AddWithValue("@slipno", RDR.GetString(5))
                    cmd.Parameters.AddWithValue("@dat", alChallanNo.Item(j))
                    rdr5 = cmd.ExecuteReader
                    Do While rdr5.Read
                    Loop
                    ListView3.Items(i).SubItems.Add(rdr5.GetString(0))
                    ListView3.Items(i).SubItems.Add(ttlReAmount)
                    itmtyp = RDR.GetString(6)
                    qty = rdr5.GetString(0)
                    ' The type code in issue column 6 picks the unit: M Meter, F Feet, P Piece, I
                    ' Inch, anything else Yard. cAREA, as left by calculateArea, is formatted to
                    ' two places and multiplied by the balance: cAREA 2.5 and balance 6 give
                    ' "2.50" * 6 = 15 in column 6.
                    If RDR.GetString(6) = "M" Then
                        Call calculateArea(rdr5.GetString(0), "Meter")
                        ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * ttlReAmount)
                    ElseIf RDR.GetString(6) = "F" Then
                        Call calculateArea(rdr5.GetString(0), "Feet")
                        ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * ttlReAmount)
                    ElseIf RDR.GetString(6) = "P" Then
                        Call calculateArea(rdr5.GetString(0), "Piece")
                        ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * ttlReAmount)
                    ElseIf RDR.GetString(6) = "I" Then
                        Call calculateArea(rdr5.GetString(0), "Inch")
                        ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * ttlReAmount)
                    Else
                        Call calculateArea(rdr5.GetString(0), "Yard")
                        ListView3.Items(i).SubItems.Add(Format(cAREA, "0.00") * ttlReAmount)
                    End If
                    rdr5.Close()
                    con1.Close()
                Catch
                    ' Dashes fill the row up to the area column, so later columns keep their
                    ' places; they fail to convert, so this row adds nothing to the totals below.
                    Do While ListView3.Items(i).SubItems.Count < 7
                        ListView3.Items(i).SubItems.Add("-")
                    Loop
                    rdr5.Close()
                    con1.Close()
                End Try
                con1.Open()
                If itmtyp = "P" Then
                    str = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
                Else
                    str = "select * from isumasterrate where osno=@osno and qlty=@qlty and design=@design and  slipno=@slipno"
                End If
                ' Rates are looked up by order, item id, name and slip; columns 3 and 5 of the
                ' rate row fill columns 7 and 8, and if that read fails both get "0".
                cmd = New MySqlCommand(str, con1)
                cmd.Parameters.AddWithValue("@osno", RDR.GetString(1))
                cmd.Parameters.AddWithValue("@qlty", itid)
                cmd.Parameters.AddWithValue("@design", itmname)
                cmd.Parameters.AddWithValue("@slipno", slp)
                rdr5 = cmd.ExecuteReader
                Do While rdr5.Read
                    checkrep = True
                Loop
                Try
                    ListView3.Items(i).SubItems.Add(rdr5.GetString(3))
                    ListView3.Items(i).SubItems.Add(rdr5.GetString(5))
                    rdr5.Close()
                Catch
                    ListView3.Items(i).SubItems.Add("0")
                    ListView3.Items(i).SubItems.Add("0")
                    rdr5.Close()
                End Try
                ' Columns 9 to 13 carry the order, slip, column 9 date, id and column 8 of the
                ' issue row.
                ListView3.Items(i).SubItems.Add(RDR.GetString(1))
                ListView3.Items(i).SubItems.Add(RDR.GetString(5))
                ListView3.Items(i).SubItems.Add(RDR.GetString(9))
                ListView3.Items(i).SubItems.Add(RDR.GetString(0))
                ListView3.Items(i).SubItems.Add(RDR.GetString(8))
                con1.Close()
                ' prt counts every listed row, dash-filled ones included, for the "Items" label of
                ' the totals row.
                prt = prt + 1
                Try
                    ' The amount (column 6) is added to amt and the balance (column 5) to ttlrec
                    ' through implicit conversion of the column text.
                    amt = amt + ListView3.Items(i).SubItems.Item(6).Text
                Catch

                End Try
                Try
                    ttlrec = ttlrec + ListView3.Items(i).SubItems.Item(5).Text
                Catch

                End Try
                ' Advanced only once a row is fully added, so it stays equal to the next item's
                ' index.
                i = i + 1
blnok:
            Loop
            RDR.Close()
        Next j
        ' After the loops i equals the number of data rows, which is this row's index. Its
        ' subitems place ttlrec at column 5 and amt at column 6, under the data rows' balance and
        ' amount; two rows with amounts 15 and 10 show 25.
        ListView3.Items.Add("Total.")
        ListView3.Items.Item(i).BackColor = Color.LightSkyBlue
        ListView3.Items(i).SubItems.Add(prt & "  Items")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add(ttlrec)
        ListView3.Items(i).SubItems.Add(amt)
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ListView3.Items(i).SubItems.Add("")
        ' The function yields Nothing; callers get no value and find the result in ListView3.
        Return Nothing
    End Function


    ''' <summary>
    ''' Printing is handed to prnt_orddtl.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Call prnt_orddtl()
    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Changing the selection does nothing here; cmbodrno.Text is read only when bal_by_osno runs.
    ''' </summary>
    Private Sub cmbodrno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbodrno.SelectedIndexChanged
    End Sub

    Private Sub Label42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label42.Click
    End Sub

    Private Sub ComboBox5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBox5.MouseDown
    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox5.SelectedIndexChanged
    End Sub

    Private Sub Label44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label44.Click
    End Sub

    Private Sub Datfrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Datfrom.ValueChanged
    End Sub

    Private Sub Datto_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Datto.ValueChanged
    End Sub

    Private Sub Label45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label45.Click
    End Sub

    Private Sub Label46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label46.Click
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Label47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label47.Click
    End Sub

    Private Sub ListView3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel13_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel13.Paint

    End Sub

    ''' <summary>
    ''' ShowDialog opens the report modally and returns only when it is closed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frr As Material_report
        frr = New Material_report
        frr.ShowDialog()
        frr.Focus()
    End Sub

    ''' <summary>
    ''' Checking CheckBox1 also switches bal_by_osno's date window to issue column 9. Unchecking
    ''' hides both radio buttons and clears them so no hidden choice stays selected.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            RadioButton1.Visible = True
            RadioButton2.Visible = True
        Else
            RadioButton1.Visible = False
            RadioButton2.Visible = False
            RadioButton1.Checked = False
            RadioButton2.Checked = False
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

    End Sub
End Class
