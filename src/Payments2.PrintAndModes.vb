' Exports a payments form's due and paid lists into an Excel template and saves a copy, and
' switches the form between modes that reload the id and slip combo boxes from MySQL tables.
' printPayment reads listDue, listDone and the total labels, writes them to sheet1 under a header
' block, then shows Excel and saves the workbook under a name built from the current day. The mode
' handlers clear both lists and refill cmbId and cmbSlip, either through set_mode or, for
' RadioButton5, with inline readers. Every query runs on the shared connection con, which must
' already be open.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Partial Public Class Payments2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Function printPayment() As Boolean
        ' The book and sheet start as Nothing so the Catch below can hand all three objects to
        ' quitExcel even when Open fails.
        Dim XcelApp = New Excel.Application
        Dim XcelBook As Excel.Workbook = Nothing
        Dim XcelSheet As Excel.Worksheet = Nothing
        Try
        ' The template is found relative to StartupPath; if it is missing, the outer Catch quits
        ' Excel and rethrows, so the caller gets the exception.
        XcelBook = XcelApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel" & "\Print_Payment.xls")
        XcelSheet = XcelBook.Worksheets("sheet1")
        ' Rows 1 to 4 hold the header, and due rows start at row 6.
        XcelSheet.Cells(1, 1) = CompanyNam
        XcelSheet.Cells(3, 1) = "Date: from " + Datfrom.Text + " to " + Datto.Text
        XcelSheet.Cells(4, 1) = "Name: " + cmbId.Text
        XcelSheet.Cells(4, 4) = "SlipNo " + cmbSlip.Text
        ' With 3 due items the rows go to 6, 7 and 8, and y ends at 9.
        Dim z = listDue.Items.Count
        Dim y = 6
        For s = 0 To z - 1
            XcelSheet.Cells(y, 1) = listDue.Items.Item(s).Text
            XcelSheet.Cells(y, 2) = listDue.Items.Item(s).SubItems(1).Text
            XcelSheet.Cells(y, 3) = listDue.Items.Item(s).SubItems(2).Text
            XcelSheet.Cells(y, 4) = listDue.Items.Item(s).SubItems(3).Text
            XcelSheet.Cells(y, 5) = listDue.Items.Item(s).SubItems(4).Text
            ' The leading apostrophe makes Excel store the slip value as text instead of
            ' converting it to a number.
            XcelSheet.Cells(y, 6) = "'" + listDue.Items.Item(s).SubItems(5).Text
            XcelSheet.Cells(y, 7) = listDue.Items.Item(s).SubItems(6).Text
            XcelSheet.Cells(y, 8) = listDue.Items.Item(s).SubItems(7).Text
            XcelSheet.Cells(y, 9) = listDue.Items.Item(s).SubItems(8).Text
            XcelSheet.Cells(y, 10) = listDue.Items.Item(s).SubItems(9).Text
            ' The eleventh column is optional; a row with fewer subitems throws on SubItems(10),
            ' the error is swallowed and the cell stays empty.
            Try
                XcelSheet.Cells(y, 11) = listDue.Items.Item(s).SubItems(10).Text
            Catch ex As Exception
            End Try
            y = y + 1
        Next
        ' One blank row separates the sections; with y at 9 after the due loop, the headings go on
        ' row 10 and the first paid row on 11.
        y = y + 1
        XcelSheet.Cells(y, 1) = "Date"
        XcelSheet.Cells(y, 2) = "Pay Amt"
        XcelSheet.Cells(y, 3) = "Credit Amt"
        XcelSheet.Cells(y, 4) = "Bank Name"
        XcelSheet.Cells(y, 5) = "Process Of"
        XcelSheet.Cells(y, 6) = "Slip No/ID"
        XcelSheet.Cells(y, 7) = "Remarks"
        y = y + 1
        For s = 0 To listDone.Items.Count - 1
            XcelSheet.Cells(y, 1) = listDone.Items.Item(s).Text
            XcelSheet.Cells(y, 2) = listDone.Items.Item(s).SubItems(1).Text
            XcelSheet.Cells(y, 3) = listDone.Items.Item(s).SubItems(2).Text
            XcelSheet.Cells(y, 4) = listDone.Items.Item(s).SubItems(3).Text
            XcelSheet.Cells(y, 5) = listDone.Items.Item(s).SubItems(4).Text
            XcelSheet.Cells(y, 6) = listDone.Items.Item(s).SubItems(5).Text
            y = y + 1
        Next
        ' Totals go in column 4 of three rows starting right after the last paid row; two paid
        ' rows at 11 and 12 put them on rows 13 to 15.
        XcelSheet.Cells(y, 4) = "Total Amount: " + lbdue.Text
        XcelSheet.Cells(y + 1, 4) = "Total Pay Amt: " + lbDone.Text
        XcelSheet.Cells(y + 2, 4) = "Balance: " + lbBal.Text
        Catch exWrite As Exception
            quitExcel(XcelApp, XcelBook, XcelSheet)
            Throw
        End Try
        ' Excel is made visible before saving and is never quit on this path, so the user is left
        ' with the open workbook.
        XcelApp.Application.Visible = True
        Try
            ' The name joins day, month and year with underscores, so every print on the same day
            ' targets the same file.
            XcelBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & "Payment_" & Format(Date.Now, "dd_MM_yyyy"))
            ' The function returns True only when one of the SaveAs calls succeeds, and otherwise
            ' keeps its default False.
            printPayment = True
            releaseObject(XcelApp)
            releaseObject(XcelBook)
            releaseObject(XcelSheet)
        Catch ex As Exception
            Try
                ' The fallback uses a fixed name, and its failure is ignored.
                XcelBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & "Payment_B")
                printPayment = True
            Catch exFallback As Exception
            End Try
            releaseObject(XcelApp)
            releaseObject(XcelBook)
            releaseObject(XcelSheet)
        End Try
    End Function

    ''' <summary>
    ''' ReleaseComObject lets go of the runtime wrapper's hold on the Excel object. Because obj is
    ''' ByVal, setting it to Nothing affects only this local copy. GC.Collect in Finally runs
    ''' whether or not the release threw.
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
    ''' This handler fires on both check and uncheck, so it also reloads the purchase sid and
    ''' challan lists when the mode is left. It turns off both process options.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        listDue.Items.Clear()
        listDone.Items.Clear()
        Label9.Text = "Name/ID"
        Label3.Text = "Challan"

        cmbSlip.Text = ""
        cmbId.Text = ""
        cmbId.Visible = True
        cmbSlip.Visible = True

        rbProcessW.Checked = False
        rbProcessf.Checked = False
        rbProcessf.Enabled = False
        rbProcessW.Enabled = False


        Dim sql = "select distinct(sid) from purchase "
        Dim cmd As MySqlCommand = New MySqlCommand(sql, con)
        Dim readser As MySqlDataReader = cmd.ExecuteReader
        Try
            cmbId.Items.Clear()
            While readser.Read()
                ' Null values are skipped because the CType to String below would fail on them.
                If readser.IsDBNull(0) Then Continue While
                cmbId.Items.Add(readser.GetValue(0))
                cmbId.AutoCompleteCustomSource.Add(CType(readser.GetValue(0), String))
            End While
            ' Finally closes the reader again even when reading throws, since the connection can
            ' run no other command while a reader is open.
            readser.Close()
        Catch exp As System.Exception
            MsgBox(exp.Message)
        Finally
            readser.Close()
        End Try

        cmbSlip.Items.Clear()
        Dim sql4 = "select distinct(challan) from purchase "

        Dim cmd4 As MySqlCommand = New MySqlCommand(sql4, con)
        Dim readser4 As MySqlDataReader = cmd4.ExecuteReader
        Try
            While readser4.Read
                If readser4.IsDBNull(0) Then Continue While
                cmbSlip.Items.Add(readser4.GetValue(0))
                cmbSlip.AutoCompleteCustomSource.Add(CType(readser4.GetValue(0), String))
            End While
            readser4.Close()
        Catch exp As System.Exception
            MsgBox(exp.Message)
        Finally
            readser4.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Each click opens a new, non-modal report window.
    ''' </summary>
    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        Dim fm As New Payment_Report2

        fm.Show()
        fm.Focus()

    End Sub

    ''' <summary>
    ''' Checking this uses the remaining balance as the amount and marks the DD number as an opening
    ''' balance; unchecking clears both fields.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        If (RadioButton6.Checked) Then
            txtAmt.Text = lbBal.Text
            txtDdno.Text = "Opn.Balance"
        Else
            txtAmt.Text = ""
            txtDdno.Text = ""

        End If
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the summary window is closed.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim fm As New Payment_summery2
        With fm
            .ShowDialog()
            .Focus()
        End With
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Only listDue is tested, so an empty paid list still prints.
        If listDue.Items.Count = 0 Then
            MsgBox("No Record For Print", MsgBoxStyle.Information, "Empty Recordlist")
        Else
            printPayment()
        End If
    End Sub

    ' All Details: every slip of the party in cmbId, as Show does without a slip.
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        cmbSlip.Text = ""
        Button3_Click(sender, e)
    End Sub

    ' The modes: clear the lists and fill cmbId and cmbSlip, as RadioButton5_CheckedChanged does.
    Private Sub set_mode(ByVal idcap As String, ByVal slipcap As String, ByVal sqlid As String, ByVal sqlslip As String)
        listDue.Items.Clear()
        listDone.Items.Clear()
        Label9.Text = idcap
        Label3.Text = slipcap
        cmbSlip.Text = ""
        cmbId.Text = ""
        ' One loop runs both queries, and IIf picks sqlid for cmbId and sqlslip for cmbSlip.
        ' Unlike RadioButton5, nulls are not skipped: a DBNull's ToString gives an empty string,
        ' which is added as an item.
        For Each cmb As ComboBox In New ComboBox() {cmbId, cmbSlip}
            cmb.Items.Clear()
            Dim rd As MySqlDataReader = New MySqlCommand(IIf(cmb Is cmbId, sqlid, sqlslip), con).ExecuteReader
            Try
                While rd.Read
                    cmb.Items.Add(rd(0).ToString)
                    cmb.AutoCompleteCustomSource.Add(rd(0).ToString)
                End While
            Finally
                ' Each reader is closed before the next query, because the connection allows one
                ' open reader at a time.
                rd.Close()
            End Try
        Next
        ' The process options are enabled and checked only in weaving (RadioButton1) or finishing
        ' (RadioButton2) mode; the other modes clear and disable both.
        rbProcessW.Enabled = RadioButton1.Checked
        rbProcessf.Enabled = RadioButton2.Checked
        rbProcessW.Checked = RadioButton1.Checked
        rbProcessf.Checked = RadioButton2.Checked
    End Sub

    ' On opening, Payments_Load fills the weaving lists.
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' The Visible test skips set_mode while the form is not yet shown.
        If RadioButton1.Checked And Visible Then set_mode("Name/Id", "Slip No.", "select distinct(id) from recieved", "select distinct(slipno) from recieved")
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        ' In finishing mode, cmbId lists finishing type names and cmbSlip lists finisher ids.
        If RadioButton2.Checked Then set_mode("Finishing", "Finisher Id", "select finishingname from finishingtype", "select distinct(fid) from finisher")
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        ' This handler and the one below react only to being checked, not unchecked; they fill
        ' from the material purchase table and the invoice table.
        If RadioButton3.Checked Then set_mode("Name", "Invoice", "select distinct(name) from purchasematerial", "select distinct(invoice) from purchasematerial")
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked Then set_mode("Name", "Invoice No.", "select distinct(name) from invoice", "select distinct(invoiceno) from invoice")
    End Sub
End Class
