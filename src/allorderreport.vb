''' <summary>
''' Lists order-sheet rows for one buyer code in a ListView, with a per-row balance, and can export
''' that list to Excel. Checking radid sets up the columns and fills ComboBox1 with the distinct
''' buyer codes. Picking a code then queries ordersheet and adds one row per order, then a blank row
''' and a totals row. Double-clicking a row copies its cells into the variables bCode, allOsno and
''' the rest, then opens Allorderdetailreport. The export copies every ListView row, including the
''' blank and totals rows, into a workbook opened from a template, starting at sheet row 9, and
''' saves it under a timestamped name.
''' </summary>
Public Class allorderreport
    Dim index As ListView.SelectedIndexCollection
    Dim indx As Integer

    ''' <summary>
    ''' Runs only while radid is checked, so the nine columns built in radid_CheckedChanged exist.
    ''' Reader ordinals map to columns: 0 is the OSNO, 1 the date, 3 the total, 4 the issued amount,
    ''' 5 the length, 7 and 8 form the bale number, and 9 the delivery date.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If radid.Checked = True Then
            ListView1.Items.Clear()
            Dim rd As MySql.Data.MySqlClient.MySqlDataReader
            Dim total, totalissued, totalbalance As Double
            Dim query1 As String
            total = 0
            totalissued = 0
            totalbalance = 0
            query1 = "select * from ordersheet where buyercode=@buyercode"
            Dim cmd1 As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(query1, con)
            cmd1.Parameters.AddWithValue("@buyercode", ComboBox1.Text)
            rd = cmd1.ExecuteReader
            ' i starts at 0, the Integer default, and the list was just cleared, so Items(i) is
            ' always the row added by the current pass.
            Dim i As Integer
            Try
                Do While rd.Read()
                    ListView1.Items.Add(ComboBox1.Text)
                    ListView1.Items(i).SubItems.Add(rd.GetString(0))
                    ListView1.Items(i).SubItems.Add(rd.GetString(1))
                    ListView1.Items(i).SubItems.Add(rd.GetValue(3))
                    total = total + rd.GetValue(3)
                    ' If column 4 cannot be read, an empty cell is added so the later cells stay
                    ' in their columns, and that row adds nothing to totalissued.
                    Try
                        ListView1.Items(i).SubItems.Add(rd.GetValue(4))
                        totalissued = totalissued + rd.GetValue(4)
                    Catch ex As Exception
                        ListView1.Items(i).SubItems.Add("")
                    End Try
                    ' A NULL issued value counts as 0, so the balance is the full quantity. For
                    ' example, a total of 100 with 40 issued gives 60, and with NULL issued it
                    ' gives 100.
                    Dim issued As Object = 0
                    If Not rd.IsDBNull(4) Then issued = rd.GetValue(4)
                    totalbalance = totalbalance + (rd.GetValue(3) - issued)
                    ListView1.Items(i).SubItems.Add(rd.GetValue(3) - issued)
                    ListView1.Items(i).SubItems.Add(rd.GetString(5))
                    ListView1.Items(i).SubItems.Add(rd.GetString(7) & "-" & rd.GetString(8))
                    ListView1.Items(i).SubItems.Add(rd.GetString(9))
                    i = i + 1
                Loop
                rd.Close()
                ' This spacer row has eight empty subitems after its text, which fills all nine
                ' columns, so it exports as an empty line.
                ListView1.Items.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                i = i + 1
                ' The totals row puts "Total" in the Date column and the three sums under their
                ' quantity columns.
                ListView1.Items.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("Total")
                ListView1.Items(i).SubItems.Add(total)
                ListView1.Items(i).SubItems.Add(totalissued)
                ListView1.Items(i).SubItems.Add(totalbalance)
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
            Catch ex As Exception
                ' Rows already added stay in the list when reading fails partway.
                rd.Close()
                MsgBox("Error while reading data", MsgBoxStyle.Critical, "Error")
            End Try
        End If
    End Sub

    Private Sub allorderreport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        FadeClose(Me)
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck. The label changes either way, but the list
    ''' is rebuilt only when radid becomes checked. ListView1.Clear removes the columns as well as
    ''' the items, so they are added again here.
    ''' </summary>
    Private Sub radid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radid.CheckedChanged
        Label2.Text = "Select Buyer Code"
        If radid.Checked = True Then
            ComboBox1.Text = ""
            ListView1.Clear()
            ListView1.Columns.Add("Buyer Code", 100)
            ListView1.Columns.Add("OSNO.", 100)
            ListView1.Columns.Add("Date", 100)
            ListView1.Columns.Add("Total Quantity", 100)
            ListView1.Columns.Add("Issued Quantity", 100)
            ListView1.Columns.Add("Balance Quantity", 100)
            ListView1.Columns.Add("Length", 100)
            ListView1.Columns.Add("Bale No.", 100)
            ListView1.Columns.Add("Delevery Date", 100)
            ComboBox1.Items.Clear()
            Dim rd As MySql.Data.MySqlClient.MySqlDataReader
            Dim query1 As String
            Try
                query1 = "select distinct (buyercode) from ordersheet"
                Dim cmd1 As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(query1, con)
                rd = cmd1.ExecuteReader
                Do While rd.Read()
                    ComboBox1.Items.Add(rd.GetString(0))
                Loop
                rd.Close()
            Catch ex As Exception
                ' rd is still Nothing if ExecuteReader itself threw.
                If rd IsNot Nothing AndAlso Not rd.IsClosed Then rd.Close()
                MsgBox("Error while loading buyer codes", MsgBoxStyle.Critical, "Error")
            End Try

        End If
    End Sub

    ''' <summary>
    ''' With several rows selected, each pass overwrites the same variables, so the values of the
    ''' last index win. Subitem 5, the balance, is not copied.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        index = ListView1.SelectedIndices
        For Each indx In index
            bCode = ListView1.Items(indx).Text
            allOsno = ListView1.Items(indx).SubItems(1).Text
            allDate = ListView1.Items(indx).SubItems(2).Text
            allTqnt = ListView1.Items(indx).SubItems(3).Text
            allIsuqnt = ListView1.Items(indx).SubItems(4).Text
            allLen = ListView1.Items(indx).SubItems(6).Text
            allBale = ListView1.Items(indx).SubItems(7).Text
            allDd = ListView1.Items(indx).SubItems(8).Text
        Next
        Dim details As New Allorderdetailreport
        details.Show()
        details.Focus()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        print_to_excel()
    End Sub

    ''' <summary>
    ''' obj is passed ByVal, so setting it to Nothing clears only this local copy. GC.Collect runs
    ''' in Finally, whether or not the release succeeds.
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

    Function print_to_excel() As Boolean
        Dim arow As String
        Dim k, totalrows As Integer
        Dim xlapp As Microsoft.Office.Interop.Excel.Application
        Dim xlwb As Microsoft.Office.Interop.Excel.Workbook
        Dim xlws As Microsoft.Office.Interop.Excel.Worksheet
        Try

            k = 0
            totalrows = 1
            xlapp = New Microsoft.Office.Interop.Excel.Application
            ' The template path depends on Application.StartupPath. Excel is made visible so the
            ' user sees the sheet fill.
            xlwb = xlapp.Workbooks.Open(Application.StartupPath() + "\Common Files\ReportToExcel\allorderreportbybuyercode.xls")
            xlws = xlwb.Worksheets("sheet1")

            xlapp.Application.Visible = True
            xlws.Cells(2, 1) = ""
            xlws.Cells(3, 1) = ""
            xlws.Cells(4, 1) = ""
            xlws.Cells(5, 1) = "All Order Report By Id"
            xlws.Cells(6, 1) = ""
            xlws.Cells(7, 1) = "Print Date: " & Format(Date.Now(), "dd/M/yyyy")
            ' arow is a String holding the row number, and it is converted implicitly when used as
            ' a cell index and when incremented. Data starts at row 9, below the title in row 5
            ' and the print date in row 7.
            arow = 9

            For i = 0 To ListView1.Items.Count - 1
                xlws.Cells(arow, 1) = ListView1.Items(i).SubItems(0).Text
                xlws.Cells(arow, 2) = ListView1.Items(i).SubItems(1).Text
                xlws.Cells(arow, 3) = ListView1.Items(i).SubItems(2).Text
                xlws.Cells(arow, 4) = ListView1.Items(i).SubItems(3).Text
                xlws.Cells(arow, 5) = ListView1.Items(i).SubItems(4).Text
                xlws.Cells(arow, 6) = ListView1.Items(i).SubItems(5).Text
                xlws.Cells(arow, 7) = ListView1.Items(i).SubItems(6).Text
                ' The leading apostrophe makes Excel keep the bale number as text, so a value such
                ' as "3-7" is not parsed as a date or a number.
                xlws.Cells(arow, 8) = "'" & ListView1.Items(i).SubItems(7).Text
                xlws.Cells(arow, 9) = ListView1.Items(i).SubItems(8).Text
                arow = arow + 1
            Next


            Try
                ' The name carries a timestamp down to the second, so repeated exports do not
                ' overwrite each other. The COM objects are released on success and on a save
                ' failure.
                xlwb.SaveAs(Application.StartupPath() & "\Common Files\XL_report\allorderreportbybuyercode__" & Format(Date.Now, "d_M_yyyy_H_m_s"))
                releaseObject(xlapp)
                releaseObject(xlwb)
                releaseObject(xlws)
            Catch ex As Exception
                MsgBox("Error while saving report", MsgBoxStyle.Critical, "Error")
                releaseObject(xlws)
                releaseObject(xlwb)
                releaseObject(xlapp)
            End Try
        Catch ex As Exception
            ' This catch covers starting Excel, opening the template and writing cells. Variables
            ' not yet assigned are passed to releaseObject, whose own Try absorbs the failed
            ' release.
            MsgBox(ex.ToString & "Error in Transfarring data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
            releaseObject(xlws)
            releaseObject(xlwb)
            releaseObject(xlapp)
        End Try
    End Function


End Class
