' Builds payment ledgers in ListView1 from MySQL tables over the shared connection con, and
' exports the shown rows to an Excel workbook. showpaymnt rebuilds the list columns and then picks
' one loader from the checked radio buttons, CheckBox4 and whether cmbnam and cmbbilno are empty.
' load_purmatall writes one row per supplier name: in-range bill amounts plus a percentage charge,
' minus in-range payments, plus an opening balance. ReportToExcel copies those rows into a
' template sheet and saves a timestamped copy. Selecting a row stores its index in ind, and the
' double-click handler reads that index to open the update panel.
Partial Public Class Payment_summery2
    Inherits System.Windows.Forms.Form

    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents txtAmt As System.Windows.Forms.TextBox
    Friend WithEvents txtDdno As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Runs three queries for each distinct name and closes each reader before the next command
    ''' runs on con. The opening balance, the bills and the payments are read in turn, and one row
    ''' is appended per name. The eight subitems match the columns that showpaymnt adds before
    ''' calling this.
    ''' </summary>
    Sub load_purmatall()
        ListView1.Items.Clear()
        Dim i As Integer
        Dim cmd, cmd1, cmd2, cmd3 As MySql.Data.MySqlClient.MySqlCommand
        Dim idd As Integer = 0
        Dim opbal, totpayamt, balance As Decimal
        Dim nam As String = ""
        Dim list As New List(Of String)
        Dim date1 As Decimal
        Dim AMT_per_pc, totpay_amt, total, RATe, taxamt, ofamt, TOTAMT As Decimal
        Dim amt_pc As Integer
        Dim RDR2 As MySql.Data.MySqlClient.MySqlDataReader
        rdr2 = Nothing
        opbal = 0
        Dim res As String
        Dim rdr As MySql.Data.MySqlClient.MySqlDataReader
        Dim item As String
        rdr = Nothing
        Dim id As Integer = 0
        totpayamt = 0
        Dim ss As String
        taxamt = 0
        date1 = 0.0
        Dim count As Integer
        list = New List(Of String)
        Dim FREE_Bal As Decimal = 0
        Dim amt As Decimal = 0
        TOTAMT = 0
        Dim TOTAMT1 As Decimal = 0
        Dim len As Decimal = 0.0

        item = ""
        ' All names are collected first, so this reader is closed before the per-name readers open
        ' on the same connection.
        nam = "select distinct(name) from purchasematerial order by name"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(nam, con)
        rdr = cmd.ExecuteReader
        Try
            While rdr.Read
                list.Add(rdr.GetString(0))
            End While
            rdr.Close()
        Catch ex As Exception
            rdr.Close()
        End Try
        i = 0
        count = 1
        For i = 0 To (list.Count) - 1
            ' The opening balance is the third column of netbal for this name. If several rows
            ' match, the last one read wins, and if none match, opbal stays 0.
            nam = "select * from netbal where id= @id"
            cmd = New MySql.Data.MySqlClient.MySqlCommand(nam, con)
            cmd.Parameters.AddWithValue("@id", list.Item(i))
            rdr = cmd.ExecuteReader

            opbal = 0
            Try
                While rdr.Read
                    opbal = rdr.GetValue(2)
                End While
                rdr.Close()
            Catch ex As Exception
                rdr.Close()
            End Try

            nam = Datfrom.Text

            RDR2 = Nothing
            date1 = 0
            TOTAMT = 0
            taxamt = 0
            ss = ""
            ' TOTAMT and totpay_amt are reset for each name, so each name's row sums only its own
            ' bills.
            item = "select * from purchasematerial where name= @name"
            cmd1 = New MySql.Data.MySqlClient.MySqlCommand(item, con)
            cmd1.Parameters.AddWithValue("@name", list.Item(i))
            RDR2 = cmd1.ExecuteReader
            Try
                TOTAMT = 0
                totpay_amt = 0
                While RDR2.Read

                    ofamt = 0
                    taxamt = 0
                    ' A NULL column 9 reads as an empty string.
                    ss = Convert.ToString(RDR2.GetValue(9))
                    ' Rows with no date (column 0), no quantity (column 6) or no rate (column 7)
                    ' are skipped before any arithmetic.
                    If RDR2.IsDBNull(0) OrElse RDR2.IsDBNull(6) OrElse RDR2.IsDBNull(7) Then Continue While
                    ' A row counts only when both CheckGreaterMonth calls return True, which
                    ' bounds its date between Datfrom and Datto. And evaluates both calls even
                    ' when the first is False.
                    If CheckGreaterMonth(Datfrom.Text, RDR2.GetValue(0)) And CheckGreaterMonth(RDR2.GetValue(0), Datto.Text) Then
                        RATe = 0
                        amt_pc = 0
                        Dim tx As String = Convert.ToString(RDR2.GetValue(10))
                        Dim remark As String = Convert.ToString(RDR2.GetValue(15))
                        amt_pc = CInt(RDR2.GetValue(6))
                        cAREA = 0
                        Dim [rem] As String = ""
                        cAREA = 1
                        ' cAREA ends at 1, so len multiplies by 1 and leaves the amount unchanged.
                        len = cAREA
                        FREE_Bal = 0
                        ' Column 13 is the free amount. If it cannot be read as a number (for
                        ' example, when it is NULL), it counts as 0.
                        Try
                            FREE_Bal = RDR2.GetString(13)
                        Catch ex As Exception
                            FREE_Bal = 0
                        End Try
                        ' Amount is quantity × rate × len minus the free amount. For example, 10 ×
                        ' 25 × 1 − 30 = 220. Format "0" then rounds it to a whole number.
                        taxamt = (RDR2.GetValue(6) * RDR2.GetValue(7) * len) - FREE_Bal
                        taxamt = Format(taxamt, "0")

                        ' LineValue of column 11 is applied as a percentage of the rounded amount.
                        ' If it returns 5, then 220 × 5 / 100 = 11.
                        ofamt = (taxamt * LineValue(RDR2.GetValue(11))) / 100
                        ofamt = Format(ofamt, "0")
                        ' The rounded amount and the rounded percentage charge accumulate
                        ' separately, for the amount and charge columns.
                        TOTAMT = TOTAMT + Format(taxamt, "0")
                        totpay_amt = (totpay_amt + Format(ofamt, "0"))

                    End If

                End While
                RDR2.Close()
            Catch ex As Exception
                RDR2.Close()
            End Try
            Dim paid As Decimal = 0.0
            balance = 0.0
            ' Payments are matched by the same name in the id column and limited to the "Purchase
            ' Item" process. Only payments dated inside the range add their column 3 to paid.
            item = "select * from payments where processof ='" & "Purchase Item" & "'and id= @id"
            cmd2 = New MySql.Data.MySqlClient.MySqlCommand(item, con)
            cmd2.Parameters.AddWithValue("@id", list.Item(i))
            RDR2 = cmd2.ExecuteReader
            Try
                While RDR2.Read
                    If CheckGreaterMonth(Datfrom.Text, RDR2.GetValue(0)) And CheckGreaterMonth(RDR2.GetValue(0), Datto.Text) Then
                        paid = paid + RDR2.GetValue(3)
                    End If
                End While
                RDR2.Close()
            Catch ex As Exception
                RDR2.Close()
            End Try
            ' For example, 220 − 100 paid + 11 charge + 50 opening gives 181. totpayamt keeps
            ' adding each name's balance, so the last column is a running total down the list (an
            ' earlier total of 300 makes it 481).
            balance = TOTAMT - paid + totpay_amt + opbal
            totpayamt = totpayamt + balance
            ' The row text is a 1-based serial number. id is the 0-based index of the row just
            ' added, because the list was cleared at the start. The middle subitem is a blank bill
            ' number.
            ListView1.Items.Add(count)
            ListView1.Items(id).SubItems.Add(list.Item(i))
            ListView1.Items(id).SubItems.Add(" ")
            ListView1.Items(id).SubItems.Add(TOTAMT)
            ListView1.Items(id).SubItems.Add(totpay_amt)
            ListView1.Items(id).SubItems.Add(TOTAMT + totpay_amt)
            ListView1.Items(id).SubItems.Add(paid)
            ListView1.Items(id).SubItems.Add(totpayamt)
            id = id + 1
            count = count + 1
        Next
        id = id + 1
    End Sub

    ''' <summary>
    ''' ind holds the row index from the latest selection. SelectedIndexChanged sets it and the
    ''' double-click handler reads it.
    ''' </summary>
    Dim index As ListView.SelectedIndexCollection
    Dim ind As Integer
    ''' <summary>
    ''' ListView1.Clear removes the columns as well as the items, so the columns are re-added on
    ''' every call before a loader fills rows. RadioButton1 selects sales, RadioButton3 or
    ''' RadioButton4 select the datapur loaders, and RadioButton2 selects purchase items. In each
    ''' branch an empty cmbnam (and cmbbilno) chooses the all-records loader.
    ''' </summary>
    Public Function showpaymnt()
        Try
            ' Hiding Panel1 is attempted, and any failure is ignored.
            Panel1.Visible = False
        Catch ex As Exception

        End Try
        ListView1.Items.Clear()
        ListView1.Clear()
        ListView1.Columns.Add("Date", 70)
        ListView1.Columns.Add("Partiqulars", 300)
        ListView1.Columns.Add("Bill/Cheq No", 100)
        ListView1.Columns.Add("Tot.Amt", 100)
        ListView1.Columns.Add("Pay/Pen Amt.", 100)
        ListView1.Columns.Add("Inc./Tax", 100)
        ListView1.Columns.Add("Balance Rs", 100)
        ListView1.Columns.Add("Tot.Balance Rs", 120)


        If RadioButton1.Checked = True Then


            If cmbnam.Text = "" Then
                load_saldatall()
            Else
                load_saldata()
            End If

        ElseIf RadioButton3.Checked = True Or RadioButton4.Checked = True Then
            ' CheckBox4 chooses the summary loaders. data becomes True when a name or bill number
            ' narrows the load and False for the all-records loaders.
            If CheckBox4.Checked = False Then
                If cmbnam.Text = "" And cmbbilno.Text = "" Then
                    load_datallpur()
                    data = False
                Else
                    load_datapur()
                    data = True
                End If
            Else
                If cmbnam.Text = "" And cmbbilno.Text = "" Then
                    load_datallpursum()
                    data = False
                Else
                    load_datapursum()
                    data = True
                End If
            End If
        ElseIf RadioButton2.Checked = True Then
            ' The purchase-item view replaces the shared columns. The third header reads "Bill
            ' No." when no name is chosen.
            ListView1.Items.Clear()
            ListView1.Clear()
            ListView1.Columns.Add("Date", 70)
            ListView1.Columns.Add("Partiqulars", 300)
            If cmbnam.Text = "" Then
                ListView1.Columns.Add("Bill No.", 100)
            Else
                ListView1.Columns.Add("Bill/Cheq No.", 100)
            End If

            ListView1.Columns.Add("Tot.Amt", 80)
            ListView1.Columns.Add("Pay.Amt", 100)
            ListView1.Columns.Add("Tax Amt.", 100)
            ListView1.Columns.Add("Balance Rs", 100)
            ListView1.Columns.Add("Tot.Balance Rs", 120)

            If CheckBox4.Checked = False Then
                If cmbnam.Text = "" And cmbbilno.Text = "" Then
                    ' These two loaders leave data unchanged, unlike the summary loaders below.
                    load_purmatall()
                Else
                    load_purmat()
                End If
            Else
                If cmbnam.Text = "" And cmbbilno.Text = "" Then
                    load_datallpursummat()
                    data = False
                Else
                    load_datapursummat()
                    data = True
                End If
            End If
        End If
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Exporting needs at least one row, so an empty list stops here with a message.
        If ListView1.Items.Count = 0 Then
            MsgBox("There are no item in list for print report", MsgBoxStyle.Information, "Blank List")
            Exit Sub
        End If
        ReportToExcel()
    End Sub
    ''' <summary>
    ''' Starts Excel through interop and opens the template under the startup folder. It writes the
    ''' company, name and report title into rows 1–4, headings into row 5, and list rows from row 6.
    ''' Each row needs subitems up to index 7. A shorter row throws, and the empty catch stops
    ''' copying the remaining rows. Both branches write the same cells apart from one heading's
    ''' spacing.
    ''' </summary>
    Function ReportToExcel() As Boolean
        Dim appXL As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass
        Dim wbXL As Microsoft.Office.Interop.Excel.Workbook
        Dim shXL As Microsoft.Office.Interop.Excel.Worksheet
        Dim xlr As Integer
        Dim y As Integer
        wbXL = appXL.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Print_Party_Ledger.xls")
        shXL = wbXL.Worksheets("sheet1")

        If cmbnam.Text = "" Then
            Try
                Dim xr As Integer = 6
                shXL.Cells(1, 1) = CompanyNam
                shXL.Cells(2, 1) = CompanyAddress1
                shXL.Cells(3, 1) = cmbnam.Text
                If RadioButton1.Checked Then

                    ' The title follows the radio buttons: RadioButton1 gives weaving,
                    ' RadioButton2 gives purchase items, and anything else gives sale items.
                    shXL.Cells(4, 1) = " Ledger of Weaving From Date: " & Datfrom.Text & " To " & Datto.Text
                Else
                    If RadioButton2.Checked Then
                        shXL.Cells(4, 1) = " Ledger of Purchase Item From Date: " & Datfrom.Text & " To " & Datto.Text

                    Else
                        shXL.Cells(4, 1) = " Ledger of Sale Item From Date: " & Datfrom.Text & " To " & Datto.Text
                    End If
                End If

                shXL.Cells(5, 1) = "Date"
                shXL.Cells(5, 2) = " Partiqulars"
                shXL.Cells(5, 3) = "Bill/Ch.No."
                shXL.Cells(5, 4) = "Amount."
                shXL.Cells(5, 5) = "GST.Amt."
                shXL.Cells(5, 6) = "Tot Amt."
                shXL.Cells(5, 7) = "Pay.Amt."
                shXL.Cells(5, 8) = "Tot.Bal"


                For xlr = 0 To ListView1.Items.Count - 1
                    shXL.Cells(xr, 1) = ListView1.Items(xlr).Text
                    shXL.Cells(xr, 2) = ListView1.Items(xlr).SubItems(1).Text
                    shXL.Cells(xr, 3) = ListView1.Items(xlr).SubItems(2).Text
                    shXL.Cells(xr, 4) = ListView1.Items(xlr).SubItems(3).Text
                    shXL.Cells(xr, 5) = ListView1.Items(xlr).SubItems(4).Text
                    shXL.Cells(xr, 6) = ListView1.Items(xlr).SubItems(5).Text
                    shXL.Cells(xr, 7) = ListView1.Items(xlr).SubItems(6).Text
                    shXL.Cells(xr, 8) = ListView1.Items(xlr).SubItems(7).Text

                    xr = xr + 1
                Next
            Catch ex As Exception

            End Try
        Else
            Try
                Dim xr As Integer = 6
                shXL.Cells(1, 1) = CompanyNam
                shXL.Cells(2, 1) = CompanyAddress1
                shXL.Cells(3, 1) = cmbnam.Text
                If RadioButton1.Checked Then
                    shXL.Cells(4, 1) = " Ledger of Weaving From Date: " & Datfrom.Text & " To " & Datto.Text

                Else
                    If RadioButton2.Checked Then
                        shXL.Cells(4, 1) = " Ledger of Purchase Item From Date: " & Datfrom.Text & " To " & Datto.Text

                    Else
                        shXL.Cells(4, 1) = " Ledger of Sale Item From Date: " & Datfrom.Text & " To " & Datto.Text
                    End If
                End If
                shXL.Cells(5, 1) = "Date"
                shXL.Cells(5, 2) = " Partiqulars"
                shXL.Cells(5, 3) = "Bill/Ch.No."
                shXL.Cells(5, 4) = "Amount."
                shXL.Cells(5, 5) = "GST.Amt."
                shXL.Cells(5, 6) = "Tot. Amt."
                shXL.Cells(5, 7) = "Pay.Amt."
                shXL.Cells(5, 8) = "Tot.Bal"
                For y = 0 To ListView1.Items.Count - 1
                    shXL.Cells(xr, 1) = ListView1.Items(y).Text
                    shXL.Cells(xr, 2) = ListView1.Items(y).SubItems(1).Text
                    shXL.Cells(xr, 3) = ListView1.Items(y).SubItems(2).Text
                    shXL.Cells(xr, 4) = ListView1.Items(y).SubItems(3).Text
                    shXL.Cells(xr, 5) = ListView1.Items(y).SubItems(4).Text
                    shXL.Cells(xr, 6) = ListView1.Items(y).SubItems(5).Text
                    shXL.Cells(xr, 7) = ListView1.Items(y).SubItems(6).Text
                    shXL.Cells(xr, 8) = ListView1.Items(y).SubItems(7).Text

                    xr = xr + 1
                Next
            Catch ex As Exception

            End Try
        End If

        ' Excel is made visible before saving, so the filled sheet stays on screen even when
        ' saving fails.
        appXL.Application.Visible = True

        Try
            ' The "d_M_yyyy_H_m_s" stamp gives each second's export its own file name. The COM
            ' references are released only after SaveAs succeeds. On failure a message is shown
            ' instead.
            wbXL.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & "Print_Party_Ledger" & Format(DateTime.Now, "d_M_yyyy_H_m_s"))

            releaseObject(appXL)
            releaseObject(wbXL)
            releaseObject(shXL)
        Catch ex As Exception
            MsgBox("Error in Transfarring data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
            Exit Function
        End Try


    End Function
    ''' <summary>
    ''' ReleaseComObject drops the runtime wrapper's hold on the Excel object. Setting obj to
    ''' Nothing clears only this ByVal copy. GC.Collect runs in every case through Finally.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Switching the ledger type reloads loadchno and loadPID, so the pickers match the new type.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        loadchno()
        loadPID()

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when a button becomes checked and when it becomes unchecked. The
    ''' caption is therefore chosen from the current checked states, not from the sender.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        loadchno()
        loadPID()
        If RadioButton4.Checked = True Then
            radweavng.Text = "Item Payment"
        ElseIf RadioButton2.Checked = True Then

            radweavng.Text = "Supplier Payment"

        ElseIf RadioButton3.Checked = True Then

            radweavng.Text = "Saller Payment"
        End If
    End Sub

    ''' <summary>
    ''' Closes this form and opens a new instance as a dialog, which resets every control.
    ''' ShowDialog blocks, so Focus runs only after the new form is closed.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
        Dim m1 As Payment_summery2
        m1 = New Payment_summery2
        m1.ShowDialog()
        m1.Focus()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

    End Sub


    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        loadchno()
        loadPID()
        If RadioButton4.Checked = True Then
            radweavng.Text = "Item Payment"
        ElseIf RadioButton2.Checked = True Then

            radweavng.Text = "Supplier Payment"

        ElseIf RadioButton3.Checked = True Then

            radweavng.Text = "Saller Payment"
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Acts only on rows coloured LightGreen, using the index saved in ind. SubItems(0) is the
    ''' row's own text, so txtdat gets the first column and txtmemono gets the bill or cheque
    ''' number. PanelUpdat is then shown and showpayment is called. Any error is ignored.
    ''' </summary>
    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick

        If ListView1.Items(ind).BackColor = Color.LightGreen Then
            Try
                txtmemono.Text = ListView1.Items(ind).SubItems(2).Text
                txtdat.Text = ListView1.Items(ind).SubItems(0).Text

                PanelUpdat.Visible = True

                showpayment()
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' ind ends at the last selected index. When the selection empties, the loop does nothing
        ' and ind keeps its previous value. purnam takes the current name from cmbnam.
        index = ListView1.SelectedIndices
        For Each ind1 As Integer In index
            ind = ind1
        Next
        purnam = cmbnam.Text
    End Sub

    ''' <summary>
    ''' Here a checked RadioButton4 sets the caption to "Weaving Payment". The sibling handlers set
    ''' "Item Payment" for the same state.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        loadchno()
        loadPID()
        If RadioButton4.Checked = True Then
            radweavng.Text = "Weaving Payment"
        ElseIf RadioButton2.Checked = True Then

            radweavng.Text = "Supplier Payment"

        ElseIf RadioButton3.Checked = True Then

            radweavng.Text = "Saller Payment"
        End If
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Checking marks the entry as an opening balance through txtDdno and recolours Panel1.
    ''' Unchecking restores the colour and clears both text boxes.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        If RadioButton6.Checked = True Then
            txtDdno.Text = "Opn.Balance"
            Panel1.BackColor = Color.LightSteelBlue
        Else
            Panel1.BackColor = Color.MediumAquamarine
            txtAmt.Text = ""
            txtDdno.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when payments already holds txtDdno's number, after warning the user and
    ''' focusing the box. When no row matches, ExecuteScalar gives Nothing and the function returns
    ''' its default False. A query error also yields False.
    ''' </summary>
    Function check() As Boolean
        Try
            Dim abc As String = Nothing
            Dim nam As String = "select ddno from  payments where  ddno = @ddno"
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(nam, con)
            cmd.Parameters.AddWithValue("@ddno", txtDdno.Text)
            abc = (cmd.ExecuteScalar)
            If abc = Nothing Then
            Else
                MsgBox("This Memo no allready exist ", MsgBoxStyle.Information, "Selection Error")
                txtDdno.Focus()
                check = True
            End If
        Catch ex As Exception

        End Try
    End Function

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        showdata()
    End Sub

    ''' <summary>
    ''' Suggests the next memo number by scanning every ddno in payments. The result goes into
    ''' txtDdno, and the Boolean result is never set.
    ''' </summary>
    Function MaxChallan() As Boolean
        Try
            ' Closing and reopening makes sure con is open whatever its earlier state. Errors here
            ' are ignored.
            con.Close()
            con.Open()
        Catch ex As Exception

        End Try
        Dim max As String
        Try
            Dim i As Integer = 0
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            Dim nam As String = "select ddno from payments"
            cmd = New MySql.Data.MySqlClient.MySqlCommand(nam, con)
            Dim rdr As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
            ' lastId starts at 0, so a table with no numeric ddno yields 1.
            Dim lastId As Integer = 0
            Try
                While rdr.Read
                    ' max ends as the largest numeric ddno, whatever order the server sends them in.
                    Dim v As Integer
                    If Integer.TryParse(rdr.GetValue(0).ToString(), v) AndAlso v > lastId Then
                        lastId = v
                        max = rdr.GetValue(0).ToString()
                    End If
                End While
                rdr.Close()
                Try
                    ' The largest numeric ddno is incremented, e.g. "41" becomes 42. Text such as
                    ' "Opn.Balance" is skipped.
                    txtDdno.Text = lastId + 1
                Catch ex As Exception
                    txtDdno.Text = max
                End Try

            Catch ex As Exception
                rdr.Close()
            End Try
        Catch ex As Exception
            MsgBox("Error in memo no number", MsgBoxStyle.Critical, "Error")
        End Try
    End Function


End Class
