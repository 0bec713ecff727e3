' Exports the rows of the list view lst to an Excel stock template, and loads a filtered copy of
' the stock tables into a sort table on a background worker. Button5 reads the filter radio
' buttons, sets the report title in Label9, and then either starts transferTotemp or calls
' show_buyerdata directly. DoWork fills sortcarpetstring from finishedstock, and also from
' finishingstock when CheckBox4 is ticked. RunWorkerCompleted then calls showchart. Both print
' functions open Stock.xls, write header cells and one sheet row per list item from row 9, add a
' total line, show Excel and save a timestamped copy.
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class StockDetail
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbname As System.Windows.Forms.RadioButton
    Friend WithEvents radiodate As System.Windows.Forms.RadioButton
    Friend WithEvents rbdate As System.Windows.Forms.RadioButton
    Friend WithEvents rball As System.Windows.Forms.RadioButton
    Friend WithEvents cmbosno As System.Windows.Forms.ComboBox
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents transferTotemp As System.ComponentModel.BackgroundWorker
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Writes sheet columns 2 to 11 for each item. Column 7 takes subitem 9 when it exists, and
    ''' subitems 5 to 8 go to columns 8 to 11.
    ''' </summary>
    Public Function print_std_n_actsiz()
        lblLoad.Text = "Starting Data Transfer..."
        Dim X As Integer
        Dim R As String
        Dim Total As Decimal
        Dim Mter As Decimal
        Dim Tpcs As Integer
        Dim Msg As String

        R = "B9"
        Dim ExcelObj As New Excel.Application
        Dim rng As Excel.Range
        ' Only SaveAs to a new name is called later, so the template file is never written back.
        Dim exlw As Excel.Workbook = ExcelObj.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Stock.xls")
        Dim exlS1 As Excel.Worksheet = CType(exlw.Worksheets("sheet1"), Excel.Worksheet)

        exlS1.Cells(1, 1) = TORVAVIK.components.CompanyNam
        Try
            ' If reading Label1 fails, the title cell keeps whatever the template holds.
            exlS1.Cells(4, 1) = Label1.Text
        Catch ex As Exception

        End Try
        exlS1.Cells(6, 1) = "Print Date : " & Format(Date.Today, "dd/M/yyyy")

        exlS1.Cells(8, 9) = "Remarks"

        exlS1.Cells(8, 10) = "Date/Name"
        Dim rowvar As Integer
        rowvar = 9
        Try
        For X = 0 To lst.Items.Count - 1  'MUST KEEP BECAUSE GRID STARTS AT 0
            exlS1.Cells(rowvar, 2) = lst.Items(X).Text
            ' The leading apostrophe makes Excel store the value as literal text instead of
            ' converting it to a number or date.
            exlS1.Cells(rowvar, 3) = "'" & lst.Items(X).SubItems(1).Text

            'WORK ORDER NO
            exlS1.Cells(rowvar, 4) = lst.Items(X).SubItems(2).Text
            exlS1.Cells(rowvar, 5) = lst.Items(X).SubItems(3).Text
            exlS1.Cells(rowvar, 6) = lst.Items(X).SubItems(4).Text
            ' An item with fewer than ten subitems gets an empty cell here instead of an index
            ' error.
            exlS1.Cells(rowvar, 7) = If(lst.Items(X).SubItems.Count > 9, lst.Items(X).SubItems(9).Text, "")

            exlS1.Cells(rowvar, 8) = lst.Items(X).SubItems(5).Text
            ' The subitem text is converted implicitly to Decimal, so 2.5 and 3.75 sum to 6.25 and
            ' print as "6.25 Meter". Non-numeric text throws and reaches the Catch below.
            Mter = Mter + lst.Items(X).SubItems(5).Text
            exlS1.Cells(rowvar, 9) = lst.Items(X).SubItems(6).Text
            Try
                ' An item without subitem 7 gets a single space in this column.
                exlS1.Cells(rowvar, 10) = lst.Items(X).SubItems(7).Text
            Catch ex As Exception
                exlS1.Cells(rowvar, 10) = " "
            End Try
            exlS1.Cells(rowvar, 11) = lst.Items(X).SubItems(8).Text

            rowvar = rowvar + 1
            Tpcs = Tpcs + 1
            ' X is read before the row is counted, so four items show 0, 25, 50 and 75 percent,
            ' followed by "Done." at the end.
            Me.lblLoad.Text = "Data Transfer... " & Format(((X / lst.Items.Count) * 100), "0") & "%"

        Next
        Catch
            ' On any failure the workbook is closed unsaved and Excel is quit before the error is
            ' rethrown to the caller.
            exlw.Close(False)
            ExcelObj.Quit()
            releaseObject(exlS1)
            releaseObject(exlw)
            releaseObject(ExcelObj)
            Throw
        End Try

        ' Tpcs is set again from the list count, which equals the number of loop passes.
        Tpcs = lst.Items.Count
        ' One blank row is left before the total. With three items the data fills rows 9 to 11,
        ' rowvar ends at 12, and the total goes on row 13.
        exlS1.Cells(rowvar + 1, 1) = "TOTAL"
        exlS1.Cells(rowvar + 1, 2) = Tpcs & " Pcs."
        exlS1.Cells(rowvar + 1, 5) = Format(Mter, "0.00") & " Meter"
        Msg = "G" & rowvar - 1
        ' Excel is left running and visible for the user. On this path only releaseObject follows,
        ' with no Quit.
        ExcelObj.Application.Visible = True
        Me.lblLoad.Text = "Done."
        ' The name uses day_month_year hour_minute_second without leading zeros, so exports made
        ' in different seconds get different files.
        exlw.SaveAs(Application.StartupPath & "\Common Files\XL_Report\Stock_Report_" & Format(Date.Now, "d_M_yyyy H_m_s"))
        releaseObject(ExcelObj)
        releaseObject(exlw)
        releaseObject(exlS1)

    End Function

    ''' <summary>
    ''' Matches print_std_n_actsiz, except that the meter value in subitem 5 goes to column 7, and
    ''' subitems 6 to 8 move one column left along with their headers.
    ''' </summary>
    Public Function prntcno_Mtr()
        lblLoad.Text = "Starting Data Transfer..."
        Dim X As Integer
        Dim R As String
        Dim Total As Decimal
        Dim Mter As Decimal
        Dim Tpcs As Integer
        Dim Msg As String

        R = "B9"
        Dim ExcelObj As New Excel.Application
        Dim rng As Excel.Range
        Dim exlw As Excel.Workbook = ExcelObj.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Stock.xls")
        Dim exlS1 As Excel.Worksheet = CType(exlw.Worksheets("sheet1"), Excel.Worksheet)

        exlS1.Cells(1, 1) = TORVAVIK.components.CompanyNam
        Try
            exlS1.Cells(4, 1) = Label1.Text
        Catch ex As Exception

        End Try
        exlS1.Cells(6, 1) = "Print Date : " & Format(Date.Today, "dd/M/yyyy")

        exlS1.Cells(8, 8) = "Remarks"

        exlS1.Cells(8, 9) = "Date/Name"
        Dim rowvar As Integer
        rowvar = 9
        Try
        For X = 0 To lst.Items.Count - 1  'MUST KEEP BECAUSE GRID STARTS AT 0
            exlS1.Cells(rowvar, 2) = lst.Items(X).Text
            exlS1.Cells(rowvar, 3) = "'" & lst.Items(X).SubItems(1).Text
            'WORK ORDER NO
            exlS1.Cells(rowvar, 4) = lst.Items(X).SubItems(2).Text
            exlS1.Cells(rowvar, 5) = lst.Items(X).SubItems(3).Text
            exlS1.Cells(rowvar, 6) = lst.Items(X).SubItems(4).Text
            exlS1.Cells(rowvar, 7) = lst.Items(X).SubItems(5).Text
            Mter = Mter + lst.Items(X).SubItems(5).Text
            exlS1.Cells(rowvar, 8) = lst.Items(X).SubItems(6).Text
            Try
                exlS1.Cells(rowvar, 9) = lst.Items(X).SubItems(7).Text
            Catch ex As Exception
                exlS1.Cells(rowvar, 9) = " "
            End Try
            exlS1.Cells(rowvar, 10) = lst.Items(X).SubItems(8).Text

            rowvar = rowvar + 1
            Tpcs = Tpcs + 1
            Me.lblLoad.Text = "Data Transfer... " & Format(((X / lst.Items.Count) * 100), "0") & "%"

        Next
        Catch
            exlw.Close(False)
            ExcelObj.Quit()
            releaseObject(exlS1)
            releaseObject(exlw)
            releaseObject(ExcelObj)
            Throw
        End Try

        Tpcs = lst.Items.Count
        exlS1.Cells(rowvar + 1, 1) = "TOTAL"
        exlS1.Cells(rowvar + 1, 2) = Tpcs & " Pcs."
        exlS1.Cells(rowvar + 1, 5) = Format(Mter, "0.00") & " Meter"
        Msg = "G" & rowvar - 1
        ExcelObj.Application.Visible = True
        Me.lblLoad.Text = "Done."
        exlw.SaveAs(Application.StartupPath & "\Common Files\XL_Report\Stock_Report_" & Format(Date.Now, "d_M_yyyy H_m_s"))
        releaseObject(ExcelObj)
        releaseObject(exlw)
        releaseObject(exlS1)

    End Function

    ''' <summary>
    ''' Opens the filter panel. Button5 hides it again once a report starts.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Panel8.Visible = True
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If transferTotemp.IsBusy Then Exit Sub
        ' The list is emptied before every load, so the chosen report starts from no rows.
        lst.Items.Clear()
        If rball.Checked = True Then
            Label9.Text = "Stock Report All (In Standerd Size)"
            ' RunWorkerAsync throws if the worker is still busy, so a second click during a load
            ' is ignored above.
            transferTotemp.RunWorkerAsync()
            Panel8.Visible = False
            Panel8.Visible = False

        ElseIf RadioButton2.Checked = True Then
            ' This path runs synchronously through show_buyerdata rather than the worker. The
            ' title uses the buyer code if one is entered, otherwise the order number.
            If cmbbyrcod.Text <> "" Then
                Label9.Text = "Stock Report :  BuyerCode No (" & cmbbyrcod.Text & ")"
            Else
                Label9.Text = "Stock Report :  Order No (" & cmbosno.Text & ")"
            End If

            Panel8.Visible = False
            show_buyerdata()

        ElseIf rbname.Checked = True Then
            Label9.Text = "Stock Report All Order No  (" & cmbosno.Text & ")"

            transferTotemp.RunWorkerAsync()
            Panel8.Visible = False
        ElseIf rbdate.Checked = True Or RadioButton1.Checked = True Then

            ' rbdate and RadioButton1 share this title. The actual row filters for these options
            ' are chosen in DoWork.
            Label9.Text = "Stock Report All (From" & DateTimePicker1.Text & " To " & DateTimePicker2.Text & ")"

            transferTotemp.RunWorkerAsync()
            Panel8.Visible = False

        ElseIf radiodate.Checked = True Then
            Label9.Text = "Stock Report All (From" & DateTimePicker1.Text & " To " & DateTimePicker2.Text & ")"

            transferTotemp.RunWorkerAsync()
            Panel8.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the stock rows of the chosen filter into sortcarpetstring (both sort tables emptied
    ''' first), as show_buyerdata does; RunWorkerCompleted then lists them as Show All does.
    ''' </summary>
    Private Sub transferTotemp_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles transferTotemp.DoWork
        Dim cmd As New MySqlCommand("delete from sortcarpetstring", con)
        cmd.ExecuteNonQuery()
        cmd = New MySqlCommand("delete from sortcarpetint", con)
        cmd.ExecuteNonQuery()
        ' Rows from both tables are appended into the same sort table, finishedstock first.
        For Each tbl As String In If(CheckBox4.Checked, {"finishedstock", "finishingstock"}, {"finishedstock"})
            Dim str As String = "select baleno,siz,quality,design,color,osno,recdat from " & tbl & " where 1=1"
            ' rball keeps in-stock rows only. RadioButton1 keeps in-stock rows for one order.
            ' radiodate keeps in-stock rows within the dates. rbname keeps one order whatever its
            ' stock flag. rbdate keeps the date range whatever the stock flag.
            If rball.Checked Or RadioButton1.Checked Or radiodate.Checked Then str = str & " and instock='1'"
            If rbname.Checked Or RadioButton1.Checked Then str = str & " and osno=@osno"
            cmd = New MySqlCommand(str, con)
            ' The parameter is added every time, even when the query has no osno clause.
            cmd.Parameters.AddWithValue("@osno", cmbosno.Text)
            Dim rows As New DataTable
            rows.Load(cmd.ExecuteReader)
            For Each r As DataRow In rows.Rows
                ' By date: only rows received from DateTimePicker1 to DateTimePicker2
                If (rbdate.Checked Or radiodate.Checked) AndAlso Not (CheckGreaterMonth(DateTimePicker1.Text, "" & r(6)) And CheckGreaterMonth("" & r(6), DateTimePicker2.Text)) Then Continue For
                cmd = New MySqlCommand("insert into sortcarpetstring values(@v0,@v1,@v2,@v3,@v4,@v5,@v6,@v7,@v8)", con)
                ' The nine values are baleno, siz, quality, design, color, osno, a fixed "-",
                ' recdat, and siz a second time.
                AddValueParams(cmd, r(0), r(1), r(2), r(3), r(4), r(5), "-", r(6), r(1))
                cmd.ExecuteNonQuery()
            Next
        Next
    End Sub

    Private Sub transferTotemp_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles transferTotemp.RunWorkerCompleted
        ' RunWorkerCompleted is raised on the UI thread after DoWork ends, so showchart runs where
        ' the form's controls can be used.
        showchart()
    End Sub
End Class
