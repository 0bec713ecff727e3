' Records payments from the form, shows them in a list view, and totals what is still owed on
' purchase bills. On Save, the form checks the inputs, inserts one row into payments, and then
' adds a matching row to listPayEntry. A second save copies every listed row into netbal inside
' one transaction and clears the list. Picking a name in cmbnam can rebuild a balance in lblamt
' from purchasematerial and payments. The fields i and process are shared between the save, list
' and remove steps.
Imports MySql.Data.MySqlClient
Partial Public Class Payment_summery2
    Inherits System.Windows.Forms.Form

    Friend WithEvents rbPayCash As System.Windows.Forms.RadioButton
    Friend WithEvents rbPayBank As System.Windows.Forms.RadioButton
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents txtBankName As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents listPayEntry As System.Windows.Forms.ListView

    ''' <summary>
    ''' Index of the next list row. showdata addresses the row it just added as Items(i), so i must
    ''' equal the list's item count before each add. Removing a row lowers it by one.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Process label. btnSave_Click sets it, save writes it to payments, and showdata may overwrite
    ''' it before listing it.
    ''' </summary>
    Dim process As String
    ''' <summary>
    ''' Adds one list row. The item text is the date, followed by subitems 1 bill, 2 name, 3 memo, 4
    ''' signed amount, 5 bank, 6 process, 7 date and 8 remarks. savenet reads the row back by these
    ''' positions. If no radio button matches, process keeps the value set in btnSave_Click.
    ''' </summary>
    Function showdata() As Boolean
        If RadioButton3.Checked = True Or RadioButton1.Checked = True Then
            process = "Purchase Carpet"

        ElseIf RadioButton2.Checked = True Then
            process = "Purchase Material"

        ElseIf RadioButton4.Checked = True Then
            process = "Weaving Carpet"
        End If
        listPayEntry.Items.Add(DateTimePicker2.Text)
        listPayEntry.Items(i).SubItems.Add(cmbbil2.Text)
        listPayEntry.Items(i).SubItems.Add(cmbnm2.Text)
        listPayEntry.Items(i).SubItems.Add(txtDdno.Text)
        ' Any value other than "Dr" is listed as negative. The unary minus converts the text to a
        ' number, so "250" is listed as -250.
        If cmbdrcr.Text = "Dr" Then
            listPayEntry.Items(i).SubItems.Add(txtAmt.Text)
        Else
            listPayEntry.Items(i).SubItems.Add(-txtAmt.Text)
        End If

        listPayEntry.Items(i).SubItems.Add(txtBankName.Text)
        listPayEntry.Items(i).SubItems.Add(process)
        listPayEntry.Items(i).SubItems.Add(DateTimePicker2.Text)
        ' Remarks is replaced by "Amount Return" only when CheckBox1 and CheckBox3 are both
        ' checked. Every other combination lists the typed remarks.
        If CheckBox1.Checked = False Then
            listPayEntry.Items(i).SubItems.Add(txtRemarks.Text)
        ElseIf CheckBox3.Checked = True Then
            listPayEntry.Items(i).SubItems.Add("Amount Return")
        Else
            listPayEntry.Items(i).SubItems.Add(txtRemarks.Text)
        End If

        i = i + 1
    End Function
    Private Sub btnremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnremove.Click
        ' With several rows selected, only the last selected index is removed.
        If listPayEntry.SelectedIndices.Count = 0 Then Exit Sub
        ind = listPayEntry.SelectedIndices(listPayEntry.SelectedIndices.Count - 1)
        listPayEntry.Items.RemoveAt(ind)
        i = i - 1
    End Sub

    Private Sub listPayEntry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listPayEntry.SelectedIndexChanged
        index = listPayEntry.SelectedIndices
        ' The loop only leaves ind at the last selected index. With nothing selected, ind keeps
        ' its previous value.
        For Each ind In index
        Next
    End Sub
    ''' <summary>
    ''' Enter moves focus from the amount box to the remarks box.
    ''' </summary>
    Private Sub txtAmt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAmt.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtRemarks.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only letters are blocked. Digits, signs, punctuation and symbols still reach the box, so the
    ''' Decimal conversion in save can still fail.
    ''' </summary>
    Private Sub txtAmt_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtAmt.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAmt.TextChanged

    End Sub
    ''' <summary>
    ''' Returns True only after the insert succeeds. On any exception it keeps the default False,
    ''' which stops btnSave_Click from listing the entry.
    ''' </summary>
    Function save() As Boolean
        Try

            ' Non-numeric text fails this conversion. The Catch then shows the error and nothing
            ' is saved or listed.
            Dim amt As Decimal = txtAmt.Text
            ' Prefixing "-" and converting back negates the value. For example, 250 with "Cr"
            ' becomes -250. Any other selection keeps the amount positive.
            If cmbdrcr.Text = "Cr" Then
                amt = "-" & amt
            Else
                amt = amt
            End If
            ' Values are positional, so their order must match the payments table's nine columns.
            ' The @dat parameter fills both the first and last positions.
            Dim sql As String = "insert into payments values(@dat,@ddno,@bank,@amt,@name,@billno,@remarks,@process,@dat )"
            Dim stm1 As New MySqlCommand(sql, con)
            stm1.Parameters.AddWithValue("@dat", DateTimePicker2.Text)
            stm1.Parameters.AddWithValue("@ddno", txtDdno.Text)
            stm1.Parameters.AddWithValue("@bank", txtBankName.Text)
            stm1.Parameters.AddWithValue("@amt", amt)
            stm1.Parameters.AddWithValue("@name", cmbnm2.Text)
            stm1.Parameters.AddWithValue("@billno", cmbbil2.Text)
            stm1.Parameters.AddWithValue("@remarks", txtRemarks.Text)
            stm1.Parameters.AddWithValue("@process", If(process, ""))
            stm1.ExecuteNonQuery()
            save = True
            MsgBox("Data Save Successfully", MsgBoxStyle.Information, "Data Saved")
            ' Runs only after a successful insert and the confirmation message.
            MaxChallan()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Copies every listed row into netbal as name, date, amount, memo and process. The result is
    ''' never set, so it always returns False.
    ''' </summary>
    Function savenet() As Boolean
        Dim tran As MySqlTransaction = Nothing
        Try
            ' This local i hides the form-level row counter, so the loop leaves that counter
            ' unchanged.
            Dim i As Integer = 0
            If listPayEntry.Items.Count = 0 Then
                MsgBox("No Record For Save", MsgBoxStyle.Information, "Empty Recordlist")
            Else
                ' Rows are inserted one at a time in one transaction. If an insert fails, all
                ' rows are rolled back, the error is shown and the list is not cleared.
                tran = con.BeginTransaction()
                For i = 0 To listPayEntry.Items.Count - 1
                    Dim sql As String = "insert into netbal values(@name,@dat,@amt,@ddno,@process)"
                    Dim stm1 As New MySqlCommand(sql, con)
                    stm1.Transaction = tran
                    stm1.Parameters.AddWithValue("@name", listPayEntry.Items(i).SubItems(2).Text)
                    stm1.Parameters.AddWithValue("@dat", listPayEntry.Items(i).Text)
                    stm1.Parameters.AddWithValue("@amt", listPayEntry.Items(i).SubItems(4).Text)
                    stm1.Parameters.AddWithValue("@ddno", listPayEntry.Items(i).SubItems(3).Text)
                    stm1.Parameters.AddWithValue("@process", listPayEntry.Items(i).SubItems(6).Text)
                    stm1.ExecuteNonQuery()
                Next
                tran.Commit()
                MsgBox("Data Save Successfully", MsgBoxStyle.Information, "Data Saved")
                listPayEntry.Items.Clear()
            End If
        Catch ex As Exception
            ' tran is still Nothing if BeginTransaction itself failed, so there is nothing to roll
            ' back.
            If tran IsNot Nothing Then tran.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Checks name, bill number, amount and memo in that order. Only the first empty field is
    ''' reported and focused, and nothing is saved. An empty Text compares equal to Nothing.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If cmbnm2.Text = Nothing Then
            MsgBox("Please Select Weaver Name", MsgBoxStyle.Information, "Selection Error")
            cmbnm2.Focus()
        ElseIf cmbbil2.Text = Nothing Then
            MsgBox("Please Select contractor Bill No", MsgBoxStyle.Information, "Selection Error")
            cmbbil2.Focus()
        ElseIf txtAmt.Text = Nothing Then
            MsgBox("Please Fill the Value in Amount Field", MsgBoxStyle.Information, "Selection Error")
            txtAmt.Focus()
        ElseIf txtDdno.Text = Nothing Then
            MsgBox("Please Fill the Value in Memo No Field", MsgBoxStyle.Information, "Selection Error")
            txtDdno.Focus()
        Else
            ' Along with process, radweavng's caption is relabelled to match the chosen payment
            ' kind.
            If RadioButton3.Checked = True Or RadioButton1.Checked = True Then
                process = "Sale Item"
                Me.radweavng.Text = "Sale Payment"
            ElseIf RadioButton2.Checked = True Then
                process = "Purchase Item"
                Me.radweavng.Text = "Supplier Payment"
            ElseIf RadioButton4.Checked = True Then
                process = "Weaving Carpet"
                Me.radweavng.Text = "Weaving Payment"
            End If
            ' save() must run before showdata(), which lists the entry only when it was saved.
            ' showdata() overwrites process with its own labels, so the payments row gets the
            ' label set above and the list row gets the other one.
            If save() Then
                showdata()
            End If

            ' Focus returns to the name box whether or not the save succeeded, ready for the next
            ' entry.
            Me.cmbnm2.Focus()
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Panel1.Visible = True

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Panel1.Visible = False
        PanelUpdat.Visible = False
    End Sub
    ''' <summary>
    ''' This runs on every change to the button's state, checked or unchecked, and writes the
    ''' button's own caption into the bank box either way.
    ''' </summary>
    Private Sub rbPayBank_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPayBank.CheckedChanged
        txtBankName.Text = rbPayBank.Text
    End Sub

    Private Sub rbPayCash_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPayCash.CheckedChanged
        txtBankName.Text = rbPayCash.Text
    End Sub

    Private Sub cmbnam_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbnam.KeyDown

    End Sub

    Private Sub cmbnam_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbnam.LostFocus

    End Sub

    ''' <summary>
    ''' Mirrors the chosen name into cmbnm2. Only while Panel1 is shown does it recompute a total:
    ''' RadioButton3 calls load_datapurtot and RadioButton2 calls load_datasaltot.
    ''' </summary>
    Private Sub cmbnam_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbnam.SelectedIndexChanged
        Try
            cmbnm2.Text = cmbnam.Text
        Catch ex As Exception
        End Try
        If Panel1.Visible = True Then
            If RadioButton3.Checked = True Then
                Call load_datapurtot()
            ElseIf RadioButton2.Checked = True Then
                Call load_datasaltot()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets lblamt to the outstanding amount summed over purchase bills. The first pass collects
    ''' bill numbers. The second pass values each bill's rows and subtracts the payments recorded
    ''' for it.
    ''' </summary>
    Sub load_datasaltot()
        Dim TOTnet1 As Decimal = 0
        Dim netbty As Decimal = 0
        Dim cslip As String = ""
        Dim dat1 As String = ""
        Dim dr2 As MySqlDataReader
        Dim t As Integer = 0
        Dim slny As New List(Of String)()
        Dim stm2 As MySqlCommand
        Dim sql2 As String
        ' The filter follows which of cmbnam and cmbbilno are filled. Both parameters are always
        ' bound, even when the query does not use one.
        If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
            ' DISTINCT applies to the (chno, dat) pair. A bill with rows on several dates comes
            ' back once per date; it is listed once below.
            sql2 = "select distinct(chno),dat from purchasematerial where name= @name and chno = @chno"
        ElseIf cmbnam.Text <> "" And cmbbilno.Text = "" Then
            sql2 = "select distinct(chno),dat from purchasematerial where name= @name"
        ElseIf cmbnam.Text = "" And cmbbilno.Text <> "" Then
            sql2 = "select distinct(chno),dat from purchasematerial where chno= @chno"
        Else
            sql2 = "select distinct(chno),dat from purchasematerial "
        End If
        stm2 = New MySqlCommand(sql2, con)
        stm2.Parameters.AddWithValue("@name", cmbnam.Text)
        stm2.Parameters.AddWithValue("@chno", cmbbilno.Text)
        dr2 = stm2.ExecuteReader
        Try
            While dr2.Read
                cslip = dr2.GetValue(0)
                ' A chosen bill number skips the date check. Otherwise a row is kept only when
                ' both CheckGreaterMonth calls hold, which places its date between Datfrom and
                ' Datto.
                If cmbbilno.Text <> "" Then
                    GoTo a
                Else
                    If CheckGreaterMonth(Datfrom.Text, dr2.GetValue(1)) And CheckGreaterMonth(dr2.GetValue(1), Datto.Text) Then
                    Else
                        GoTo b
                    End If
                End If
a:
                ' The Contains check lists each bill once, even when it appears on several dates.
                If Not slny.Contains(dr2.GetString(0)) Then slny.Add(dr2.GetString(0))
b:
            End While
            dr2.Close()
        Catch ex As Exception
            ' A read error ends the pass early. Bills collected before the error are still
            ' processed.
            dr2.Close()
        End Try
        Dim dr3 As MySqlDataReader
        Dim stm3 As MySqlCommand
        For t = 0 To slny.Count - 1
            Dim amount, total, total1, pack, prpack, widdiwt As Decimal
            Dim unit, fitno As String
            Dim dr1 As MySqlDataReader
            Dim stm As MySqlCommand
            Dim sql As String
            ' The per-bill accumulators widdiwt and prpack start at zero for each bill, so nothing
            ' carries over between bills.
            amount = 0
            prpack = 0
            pack = 0
            widdiwt = 0
            total = 0
            If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                sql = "select * from purchasematerial where chno =@slip and name= @name and chno = @chno"
            ElseIf cmbnam.Text <> "" And Me.cmbbilno.Text = "" Then
                sql = "select * from purchasematerial where chno =@slip and name= @name"
            ElseIf cmbnam.Text = "" And Me.cmbbilno.Text <> "" Then
                sql = "select * from purchasematerial where chno =@chno"
            Else
                sql = "select * from purchasematerial where chno =@slip"
            End If
            stm = New MySqlCommand(sql, con)
            stm.Parameters.AddWithValue("@slip", slny(t))
            stm.Parameters.AddWithValue("@name", cmbnam.Text)
            stm.Parameters.AddWithValue("@chno", cmbbilno.Text)
            dr1 = stm.ExecuteReader

            Try
                While dr1.Read
                    ' Same date window as the first pass, but here the date is taken from column 0
                    ' of the full row.
                    If cmbbilno.Text <> "" Then
                        GoTo c
                    Else
                        If CheckGreaterMonth(Datfrom.Text, dr1.GetValue(0)) And CheckGreaterMonth(dr1.GetValue(0), Datto.Text) Then
                        Else
                            GoTo d
                        End If
                    End If
c:
                    total1 = 0
                    unit = ""
                    dat1 = ""
                    total = 0
                    ' Column 6 is the quantity, 9 the unit and 2 the date. A failed read leaves
                    ' whatever was set before the failure.
                    Try
                        total += dr1.GetValue(6)
                        unit = dr1.GetString(9)
                        dat1 = dr1.GetString(2)
                    Catch ex As Exception
                    End Try
                    Try
                        ' Column 7 is the rate and column 11 a percentage. Either read failing
                        ' zeroes both.
                        amount = dr1.GetValue(7)
                        total1 = dr1.GetValue(11)
                    Catch ex As Exception
                        amount = 0
                        total1 = 0
                    End Try
                    Try
                        Dim tot2 As Integer = 0
                        Dim feetinch1 As String
                        Dim Area1 As Decimal
                        Dim totarea As Decimal
                        feetinch1 = dr1.GetString(10)
                        fitno = dr1.GetValue(15)
                        tot2 = dr1.GetValue(6)
                        ' A size in column 10 is turned into an area through calculateArea, in the
                        ' unit from column 15, with Feet as the default. With no size, the area is
                        ' 1 and the row is valued by quantity alone.
                        If feetinch1 <> "" Then
                            cAREA = 0.0
                            Dim area1n As String = ""
                            If fitno = "Feet" Then
                                area1n = "Feet"
                            ElseIf fitno = "Meter" Then
                                area1n = "Meter"
                            ElseIf fitno = "Yard" Then
                                area1n = "Yard"
                            ElseIf fitno = "Inch" Then
                                area1n = "Inch"
                            Else
                                area1n = "Feet"
                            End If

                            totarea = 0
                            Area1 = 0
                            Try
                                Call calculateArea(feetinch1, area1n)
                                ' If calculateArea throws, Area1 stays 0, so the row contributes
                                ' only minus its pack value.
                                Area1 = Format(cAREA, "0.0000")
                            Catch ex As Exception
                            End Try
                            totarea = Area1 * tot2
                        Else
                            cAREA = 1
                            Area1 = cAREA
                            totarea = 0
                        End If

                        Try
                            pack = dr1.GetValue(13)
                        Catch ex As Exception
                            pack = 0
                        End Try
                        ' Each term is rounded to a whole number before it is added. For example,
                        ' rate 50, quantity 10, area 1 and pack 20 add 480 here. With 5 percent in
                        ' column 11, the next line adds 24.
                        widdiwt += Format(((amount * total * Area1) - pack), "0")
                        prpack += Format((((amount * total * Area1) - pack) * total1) / 100, "0")
                        Tot_pcs += total
                        ' Rate and percentage are cleared so a failed read on the next row cannot
                        ' reuse them.
                        amount = "0"
                        total1 = "0"
                    Catch ex As Exception
                    End Try
d:
                End While

                ' Payments are read on the separate connection con3 while dr1, which holds con, is
                ' still open.
                con3.Open()
                Dim netbty2 As Decimal = 0
                If cmbbilno.Text <> "" And cmbnam.Text <> "" Then
                    ' Only payments marked 'Purchase Item' for this bill are summed. The last
                    ' branch matches id against dat1, the date taken from the last row read.
                    sql2 = "select amount from payments where slipno =@slip  and processof='Purchase Item' and id= @name and slipno = @chno"
                ElseIf cmbnam.Text <> "" And cmbbilno.Text = "" Then
                    sql2 = "select amount from payments where slipno =@slip  and processof='Purchase Item' and id= @name"
                ElseIf Me.cmbnam.Text = "" And Me.cmbbilno.Text <> "" Then
                    sql2 = "select amount from payments where slipno =@slip  and processof='Purchase Item' and id= @name"
                Else
                    sql2 = "select amount from payments where slipno =@slip  and processof='Purchase Item' and id= @dat"
                End If
                stm3 = New MySqlCommand(sql2, con3)
                stm3.Parameters.AddWithValue("@slip", slny(t))
                stm3.Parameters.AddWithValue("@name", cmbnam.Text)
                stm3.Parameters.AddWithValue("@chno", cmbbilno.Text)
                stm3.Parameters.AddWithValue("@dat", If(dat1, ""))
                dr3 = stm3.ExecuteReader
                Try
                    While dr3.Read
                        netbty2 += dr3.GetValue(0)
                    End While
                Catch ex As Exception
                Finally
                    dr3.Close()
                    con3.Close()
                End Try
                ' Continuing the example, a paid total of 300 gives (480 - 300) + 24 = 204 owed on
                ' this bill.
                netbty = (widdiwt - netbty2) + prpack

                TOTnet1 += netbty
                dr3.Close()
                con3.Close()
                dr1.Close()
            Catch ex As Exception
                con1.Close()
                dr1.Close()
            End Try
            ' Tot_pcs collects quantities for one bill only and is reset before the next bill.
            Tot_pcs = 0
        Next
        ' Shows the sum of all bills' balances, or 0 when no bill matched.
        lblamt.Text = TOTnet1
    End Sub
End Class
