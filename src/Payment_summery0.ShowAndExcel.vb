' Code behind a payment summary form: it fills ListView1 with ledger rows read from MySQL over the
' shared connection con, copies those rows into an Excel template, and handles the radio buttons,
' checkboxes and buttons around them. showpaymnt clears ListView1, rebuilds its columns and picks
' a loader from RadioButton1 to RadioButton4, CheckBox4 and whether cmbnam and cmbbilno are empty;
' load_purmatall is the loader for all suppliers of purchase material. ReportToExcel reads
' ListView1 back by column position, so the loaders must write eight columns per row.
' SelectedIndexChanged stores the chosen row in ind, which the double-click handler later reads,
' and MaxChallan and check work on the memo number in txtDdno.
Imports MySql.Data.MySqlClient
Imports System.Text
Imports System.Data.OleDb
Partial Public Class Payment_summery0
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents txtAmt As System.Windows.Forms.TextBox
    Friend WithEvents txtDdno As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Last SelectedIndices collection seen by ListView1_SelectedIndexChanged.
    ''' </summary>
    Private index As System.Windows.Forms.ListView.SelectedIndexCollection
    ''' <summary>
    ''' Row index used by the double-click handler; it keeps its old value when the selection is
    ''' cleared, and holds the last index when several rows are selected.
    ''' </summary>
    Private ind As Integer


    ''' <summary>
    ''' Builds one row per distinct supplier name: material value and tax within the date range,
    ''' minus payments within the range, plus the opening balance from netbal, with a running total
    ''' in the last column. For example, material 1000, tax 50, payments 400 and opening balance 200
    ''' give a balance of 850; if earlier rows summed to 300, the total column shows 1150.
    ''' </summary>
    Sub load_purmatall()
        ListView1.Items.Clear()
        Dim cmd As MySqlCommand
        Dim i As Integer

        Dim al As New List(Of String)
        Dim item As String
        Dim item2 As String, openbal As Decimal
        item2 = ""
        openbal = 0
        Dim dr As MySqlDataReader

        Dim i2 As Integer
        Dim SqlSelect As String
        Dim sno As Integer = 0
        Dim tot As Decimal = 0
        Dim total As Decimal
        al = New List(Of String)
        Dim mat, bal, bal1 As Decimal
        bal1 = 0
        mat = 0
        item = "HEAD OFFICE-SRINAGAR"

        id2 = "HEAD OFFICE"
        id3 = "B.O. DELHI"
        id4 = "B.O.DELHI"

        SqlSelect = "select distinct(name) from purchasematerial order by name"
        cmd = New MySqlCommand(SqlSelect, con)
        ' The reader is opened outside the Try, so a failing query leaves the method at once. Each
        ' reader below is closed in both the success and error paths, because a MySQL connection
        ' allows only one open reader at a time and the next ExecuteReader on con would fail.
        dr = cmd.ExecuteReader


        Try
            While dr.Read

                al.Add(dr.GetString(0))


            End While

            dr.Close()
        Catch ex As Exception
            dr.Close()
        End Try

        i = 0
        i2 = 1

        For i = 0 To al.Count - 1

            ' The opening balance is column 2 of the netbal row whose id is the supplier name;
            ' with several rows the last one read wins, and with none it stays 0.
            SqlSelect = "select * from netbal where id= @id"
            cmd = New MySqlCommand(SqlSelect, con)
            cmd.Parameters.AddWithValue("@id", al.Item(i))
            dr = cmd.ExecuteReader
            openbal = 0
            Try

                While dr.Read
                    openbal = dr.GetValue(2)
                End While
                dr.Close()
            Catch ex As Exception
                dr.Close()
            End Try

            Dim dto, dfrom As String
            dfrom = Datfrom.Text
            Dim chkbr As Integer = 0
            bal = 0

            bal1 = 0
            Dim bm, SqlSelect1 As String

            bm = ""
            SqlSelect1 = "select * from purchasematerial where name= @name"

            Dim cmd5 As MySqlCommand
            cmd5 = New MySqlCommand(SqlSelect1, con)
            cmd5.Parameters.AddWithValue("@name", al.Item(i))

            Dim dr5 As MySqlDataReader
            dr5 = cmd5.ExecuteReader
            Dim tax As Decimal

            Try
                mat = 0
                total = 0
                While dr5.Read

                    tax = 0
                    bal = 0
                    bm = dr5.GetValue(9).ToString()
                    ' Rows with no value in column 0, 6 or 7 are skipped; column 0 is the date
                    ' tested below, and columns 6 and 7 are multiplied.
                    If dr5.IsDBNull(0) OrElse dr5.IsDBNull(6) OrElse dr5.IsDBNull(7) Then Continue While

                    ' A row counts only when its column 0 passes CheckGreaterMonth against both
                    ' Datfrom and Datto; And evaluates both calls even when the first is False.
                    If CheckGreaterMonth(Datfrom.Text, dr5.GetValue(0)) = True And CheckGreaterMonth(dr5.GetValue(0), Datto.Text) = True Then
                        ' Line value is column 6 times column 7, and tax is that value times the
                        ' percentage LineValue returns for column 11.
                        bal = (dr5.GetValue(6) * dr5.GetValue(7))
                        tax = bal * LineValue(dr5.GetValue(11)) / 100
                        ' Format with "0" rounds each line to whole units before it is added, with
                        ' halves rounding away from zero, so 6 × 12.75 = 76.5 adds 77 and a tax of
                        ' 3.825 adds 4.
                        mat = mat + Format(bal, "0")
                        total = total + Format(tax, "0")


                    End If


                End While
                dr5.Close()
            Catch ex As Exception
                dr5.Close()

            End Try

            Dim payamt, netamt As Decimal
            payamt = 0
            netamt = 0
            Dim SqlSelect4 As String
            ' Only payments marked 'Purchase Material' for this supplier are read; column 0 is the
            ' date and column 3 the amount.
            SqlSelect4 = "select * from payments where processof ='Purchase Material'and id= @id"
            Dim cmd4 As MySqlCommand
            cmd4 = New MySqlCommand(SqlSelect4, con)
            cmd4.Parameters.AddWithValue("@id", al.Item(i))
            Dim dr4 As MySqlDataReader
            dr4 = cmd4.ExecuteReader
            Try
                While dr4.Read


                    If CheckGreaterMonth(Datfrom.Text, dr4.GetValue(0)) = True And CheckGreaterMonth(dr4.GetValue(0), Datto.Text) = True Then

                        payamt = payamt + dr4.GetValue(3)
                    End If


                End While
                dr4.Close()
            Catch ex As Exception
                dr4.Close()
            End Try

            ' Balance is material plus tax plus opening balance, minus payments made in the
            ' period.
            netamt = mat - payamt + total + openbal



            ' tot carries across suppliers, so each row's last column is the running sum of all
            ' balances so far.
            tot = tot + netamt

            ' The first column, headed Date by showpaymnt, holds a serial number here. Items(sno)
            ' is valid only because the list was cleared at the start, so sno equals the index of
            ' the item just added.
            ListView1.Items.Add(i2)
            ListView1.Items(sno).SubItems.Add(al.Item(i))
            ListView1.Items(sno).SubItems.Add(" ")
            ListView1.Items(sno).SubItems.Add(mat)
            ListView1.Items(sno).SubItems.Add(payamt)
            ListView1.Items(sno).SubItems.Add(total)
            ListView1.Items(sno).SubItems.Add(netamt)
            ' These eight columns match the headers set in showpaymnt and the SubItems(1) to
            ' SubItems(7) read by ReportToExcel.
            ListView1.Items(sno).SubItems.Add(tot)
            sno = sno + 1
            i2 = i2 + 1



        Next
        sno = sno + 1
    End Sub
    ''' <summary>
    ''' Chooses and runs the loader for the current report. RadioButton1 picks the sales loaders,
    ''' RadioButton3 or RadioButton4 the purchase loaders, and RadioButton2 the material loaders;
    ''' CheckBox4 switches to the summary variants. The data flag becomes True when a name or bill
    ''' number filter is given and False for the all-parties listing, except in the RadioButton1
    ''' path and the non-summary material path, which leave it unchanged.
    ''' </summary>
    Function showpaymnt()



        Try

            ' Panel1 is hidden in its own Try, so an error there does not stop the report.
            Panel1.Visible = False

        Catch ex As Exception
        End Try

        ListView1.Items.Clear()
        ' Clear also removes the columns, which is why every header is added again after it.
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
            ' The material report discards the headers above and builds its own, whose third
            ' header depends on whether a party name is chosen.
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


    ''' <summary>
    ''' Export runs only when the list has rows, so an empty workbook is never opened.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ListView1.Items.Count = 0 Then
            MsgBox("There are no item in list for print report", MsgBoxStyle.Information, "Blank List")
        Else
            ReportToExcel()
        End If

    End Sub
    ''' <summary>
    ''' Opens the Print_Party_Ledger.xls template, writes the company name and address in rows 1 and
    ''' 2, the party name in row 3, a title naming the ledger type and date range in row 4, headers
    ''' in row 5, and one ListView1 row per sheet row from row 6. Both branches write the same
    ''' layout. A list row with fewer than eight columns throws inside the Try, which ends the
    ''' copying silently; the workbook is still shown and saved with the rows written so far.
    ''' </summary>
    Public Function ReportToExcel() As Boolean
        Dim exApp As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass
        Dim exBook As Microsoft.Office.Interop.Excel.Workbook = exApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Print_Party_Ledger.xls")

        Dim exSheets As Microsoft.Office.Interop.Excel.Worksheet = exBook.Worksheets("sheet1")
        Dim i As Integer
        If cmbnam.Text = "" Then
            Dim row As Integer
            Try
                row = 6

                exSheets.Cells(1, 1) = CompanyNam
                exSheets.Cells(2, 1) = CompanyAddress1

                ' In this branch cmbnam is empty, so row 3 is written blank.
                exSheets.Cells(3, 1) = cmbnam.Text
                If RadioButton1.Checked = True Then
                    exSheets.Cells(4, 1) = " Ledger of Weaving From Date: " & Datfrom.Text & " To " & Datto.Text
                ElseIf RadioButton2.Checked = True Then
                    exSheets.Cells(4, 1) = " Ledger of Purchase Material From Date: " & Datfrom.Text & " To " & Datto.Text
                Else
                    exSheets.Cells(4, 1) = " Ledger of Purchase Carpet From Date: " & Datfrom.Text & " To " & Datto.Text
                End If

                exSheets.Cells(5, 1) = "Date"
                exSheets.Cells(5, 2) = " Name"
                exSheets.Cells(5, 3) = "Ch.No."
                exSheets.Cells(5, 4) = "Tot. Amt."
                exSheets.Cells(5, 5) = "Pay.Amt."
                exSheets.Cells(5, 6) = "Tax.Amt."
                exSheets.Cells(5, 7) = "Balance"
                exSheets.Cells(5, 8) = "Tot.Bal"

                For i = 0 To ListView1.Items.Count - 1
                    exSheets.Cells(row, 1) = ListView1.Items(i).Text
                    exSheets.Cells(row, 2) = ListView1.Items(i).SubItems(1).Text
                    exSheets.Cells(row, 3) = ListView1.Items(i).SubItems(2).Text
                    exSheets.Cells(row, 4) = ListView1.Items(i).SubItems(3).Text
                    exSheets.Cells(row, 5) = ListView1.Items(i).SubItems(4).Text
                    exSheets.Cells(row, 6) = ListView1.Items(i).SubItems(5).Text
                    exSheets.Cells(row, 7) = ListView1.Items(i).SubItems(6).Text
                    exSheets.Cells(row, 8) = ListView1.Items(i).SubItems(7).Text
                    row = row + 1
                Next
            Catch ex As Exception

            End Try
        Else
            Dim row111 As Integer
            Try

                row111 = 6

                exSheets.Cells(1, 1) = CompanyNam
                exSheets.Cells(2, 1) = CompanyAddress1

                exSheets.Cells(3, 1) = cmbnam.Text
                If RadioButton1.Checked = True Then
                    exSheets.Cells(4, 1) = " Ledger of Weaving From Date: " & Datfrom.Text & " To " & Datto.Text
                ElseIf RadioButton2.Checked = True Then
                    exSheets.Cells(4, 1) = " Ledger of Purchase Material From Date: " & Datfrom.Text & " To " & Datto.Text
                Else
                    exSheets.Cells(4, 1) = " Ledger of Purchase Carpet From Date: " & Datfrom.Text & " To " & Datto.Text
                End If

                exSheets.Cells(5, 1) = "Date"
                exSheets.Cells(5, 2) = " Name"
                exSheets.Cells(5, 3) = "Ch.No."
                exSheets.Cells(5, 4) = "Tot. Amt."
                exSheets.Cells(5, 5) = "Pay.Amt."
                exSheets.Cells(5, 6) = "Tax.Amt."
                exSheets.Cells(5, 7) = "Balance"
                exSheets.Cells(5, 8) = "Tot.Bal"

                For i = 0 To ListView1.Items.Count - 1
                    exSheets.Cells(row111, 1) = ListView1.Items(i).Text
                    exSheets.Cells(row111, 2) = ListView1.Items(i).SubItems(1).Text
                    exSheets.Cells(row111, 3) = ListView1.Items(i).SubItems(2).Text
                    exSheets.Cells(row111, 4) = ListView1.Items(i).SubItems(3).Text
                    exSheets.Cells(row111, 5) = ListView1.Items(i).SubItems(4).Text
                    exSheets.Cells(row111, 6) = ListView1.Items(i).SubItems(5).Text
                    exSheets.Cells(row111, 7) = ListView1.Items(i).SubItems(6).Text
                    exSheets.Cells(row111, 8) = ListView1.Items(i).SubItems(7).Text
                    row111 = row111 + 1
                Next
            Catch ex As Exception

            End Try
        End If


        ' Excel is shown before saving, so the user sees the sheet even if the save fails.
        exApp.Application.Visible = True
        Try
            ' The workbook is saved under a new, time-stamped name, so the template file itself
            ' stays unchanged. The stamp is day, month, year, 24-hour hour, minute and second,
            ' without leading zeros.
            exBook.SaveAs(Application.StartupPath & _
                          "\Common Files\XL_report\Print_Party_Ledger" & _
                Format(Date.Now, "d_M_yyyy_H_m_s"))
            ' The Excel application, workbook and worksheet references are released only after a
            ' successful save; on error only the message is shown.
            releaseObject(exApp)
            releaseObject(exBook)
            releaseObject(exSheets)
        Catch ex As Exception
            MsgBox("Error in Transfarring data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try
    End Function

    ''' <summary>
    ''' ReleaseComObject drops this runtime wrapper's reference to the COM object. Setting obj to
    ''' Nothing clears only the local ByVal copy, and the forced GC.Collect in Finally runs whether
    ''' or not the release failed.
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
    ''' CheckedChanged fires both when a radio button becomes checked and when it becomes unchecked,
    ''' so switching buttons runs two handlers. Each handler reloads loadchno and loadPID and sets
    ''' the radweavng caption, testing RadioButton4 first, so its caption takes priority.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        loadchno()
        loadPID()
        If RadioButton4.Checked = True Then
            radweavng.Text = "Weaving Payment"
        ElseIf RadioButton1.Checked = True Then
            radweavng.Text = "Contractor Payment"
        ElseIf RadioButton2.Checked = True Then
            radweavng.Text = "Supplier Payment"
        ElseIf RadioButton3.Checked Then
            radweavng.Text = "Saller Payment"

        End If

        ' Nothing in this handler shows these controls again; RadioButton3's handler makes
        ' CheckBox5 and RadioButton3 visible again.
        If RadioButton1.Checked = True Then
            CheckBox5.Visible = False
            RadioButton2.Visible = False
            RadioButton3.Visible = False
        End If

    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        loadchno()
        loadPID()
        If RadioButton4.Checked = True Then
            radweavng.Text = "Weaving Payment"
        ElseIf RadioButton2.Checked = True Then
            radweavng.Text = "Supplier Payment"
        ElseIf RadioButton3.Checked Then
            radweavng.Text = "Saller Payment"

        End If
        If RadioButton2.Checked = True Then

            RadioButton2.Visible = True
            RadioButton3.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Closes this form and opens a new instance modally, which resets every control; Focus runs
    ''' only after that new dialog has closed.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
        Dim objresportrr As New Payment_summery0
        objresportrr.ShowDialog()
        objresportrr.Focus()

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged


    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        loadchno()
        loadPID()
        If RadioButton4.Checked = True Then
            radweavng.Text = "Weaving Payment"
        ElseIf RadioButton2.Checked = True Then
            radweavng.Text = "Supplier Payment"
        ElseIf RadioButton3.Checked Then
            radweavng.Text = "Saller Payment"

        End If
        ' Choosing RadioButton3 shows CheckBox5 and hides RadioButton2 and RadioButton4.
        If RadioButton3.Checked = True Then
            CheckBox5.Visible = True
            RadioButton2.Visible = False
            RadioButton4.Visible = False
            RadioButton3.Visible = True
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        Try


            ' Uses the index saved by the last SelectedIndexChanged. With nothing selected yet,
            ' the out-of-range error is swallowed by the Catch. The payment list (load_Paymnt)
            ' holds date, memo no and id; a ledger's green payment row holds date, particulars
            ' and memo no, and its party is the one already in cmbnam.
            If ListView1.Items(ind).BackColor = Color.LightGreen Then
                txtmemono.Text = ListView1.Items(ind).SubItems(2).Text
            Else
                txtmemono.Text = ListView1.Items(ind).SubItems(1).Text
                cmbnam.Text = ListView1.Items(ind).SubItems(2).Text
            End If


            ' SubItems(0) is the item's own text, the first column, which holds the date.
            txtdat.Text = ListView1.Items(ind).SubItems(0).Text
            PanelUpdat.Visible = True
            showpayment()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

        ' With several rows selected the loop leaves the last index in ind; with none, ind keeps
        ' its previous value.
        index = Me.ListView1.SelectedIndices
        For Each indx As Integer In index
            ind = indx
        Next
        ' The current party name is copied into purnam each time the selection changes.
        purnam = cmbnam.Text
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        loadchno()
        loadPID()
        If RadioButton4.Checked = True Then
            radweavng.Text = "Weaving Payment"
        ElseIf RadioButton1.Checked = True Then
            radweavng.Text = "Contractor Payment"
        ElseIf RadioButton2.Checked = True Then
            radweavng.Text = "Supplier Payment"
        ElseIf RadioButton3.Checked Then
            radweavng.Text = "Saller Payment"

        End If
        If RadioButton4.Checked = True Then
            CheckBox5.Visible = False
            RadioButton3.Visible = False
        End If
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' In opening-balance mode the memo field is set to "Opn.Balance", a value MaxChallan skips as
    ''' non-numeric. Leaving that mode clears the amount and memo fields and restores the panel
    ''' colour.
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
        Dim ua As Color
    End Sub


    ''' <summary>
    ''' Returns True and shows a message when the memo number in txtDdno already exists in payments.
    ''' Otherwise, or on any error, it ends without a Return and yields False.
    ''' </summary>
    Function check() As Boolean
        Try
            Dim re As String

            Dim str As String = "select ddno from  payments where  ddno =@ddno"
            Dim cmdhnost As New MySqlCommand(str, con)
            cmdhnost.Parameters.AddWithValue("@ddno", txtDdno.Text)
            re = cmdhnost.ExecuteScalar
            ' ExecuteScalar gives Nothing when no row matches. In VB a String equals Nothing also
            ' when it is empty, so a stored empty ddno is treated as not found.
            If re = Nothing Then

            Else
                MsgBox("This Memo no allready exist ", MsgBoxStyle.Information, "Selection Error")
                txtDdno.Focus()
                Return True
            End If

        Catch ex As Exception

        End Try
    End Function

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        showdata()

    End Sub
    ''' <summary>
    ''' Reads every ddno in payments and keeps the largest positive integer among them. With no
    ''' numeric value, lastId stays 0 and the next memo number becomes 1. ms keeps the text of the
    ''' largest value for the fallback below, and the Boolean result is never set, so it returns
    ''' False.
    ''' </summary>
    Function MaxChallan() As Boolean
        Dim lastId As Integer
        Dim ms As String
        Try
            lastId = 0
            Dim SqlSelect As String
            SqlSelect = "select ddno from payments"
            Dim cmd1 As MySqlCommand = New MySqlCommand(SqlSelect, con)
            Dim dr2 As MySqlDataReader = cmd1.ExecuteReader
            Try
                While dr2.Read

                    Dim v As Integer
                    If Integer.TryParse(dr2.GetValue(0).ToString(), v) AndAlso v > lastId Then
                        lastId = v
                        ms = dr2.GetValue(0).ToString()
                    End If
                End While
                dr2.Close()
                Try
                    ' The next memo number is the largest numeric ddno plus 1, so "105" gives 106. A
                    ' non-numeric value such as "Opn.Balance" is skipped.
                    txtDdno.Text = lastId + 1
                Catch ex As Exception

                    ' Used only if assigning the number to the text box fails; ms holds the text
                    ' of the largest ddno, or Nothing when none was numeric.
                    txtDdno.Text = ms
                End Try
            Catch ex As Exception
                dr2.Close()

            End Try


        Catch ex As Exception
            ' Any error while reading payments shows this message and leaves txtDdno unchanged.
            MsgBox("Error in memo no number", MsgBoxStyle.Critical, "Error")

        End Try

    End Function


End Class
