Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refills listMainRec with every in-stock carpet of tableRec, as showrec_by_id does for one
    ''' finisher.
    ''' </summary>
    Public Function showrec() As Boolean
        showrec_by_id(False)
        con1.Close()
    End Function

    ''' <summary>
    ''' The "Qnty Wise" filter of the receive list: each non-blank box of quality, design, color,
    ''' size and order adds a condition on the carpet's rawstock row.
    ''' </summary>
    Function rec_filter(ByVal cmd As MySqlCommand) As String
        ' Each filled box adds one clause and one parameter, @f0 to @f4, by position. For example,
        ' a quality in ComboBox13 and a size in ComboBox15 give " and quality=@f0 and siz=@f3".
        ' When RadioButton3 is unchecked, the result is empty.
        Dim w As String = ""
        If RadioButton3.Checked Then
            Dim cols() As String = {"quality", "design", "color", "siz", "osno"}
            Dim boxes() As ComboBox = {ComboBox13, ComboBox17, ComboBox16, ComboBox15, ComboBox14}
            For k As Integer = 0 To 4
                If boxes(k).Text <> "" Then
                    w &= " and " & cols(k) & "=@f" & k
                    cmd.Parameters.AddWithValue("@f" & k, boxes(k).Text)
                End If
            Next
        End If
        ' The text starts with " and ", so the caller must put it after an existing condition.
        Return w
    End Function

    ''' <summary>
    ''' Sorts lishMain by the stock date that dat keeps for each row, in row order.
    ''' </summary>
    Function sort_data_listview() As Boolean
        ' Zip pairs each row with the dat entry at the same position and stops at the shorter of
        ' the two, so lishMain and dat must hold the same count. OrderBy is stable, so rows with
        ' equal dates keep their order. Both lists are then rebuilt together to keep them paired.
        Dim rows = lishMain.Items.Cast(Of ListViewItem).Zip(dat, Function(it, d) New With {it, d}).OrderBy(Function(r) fin_date(r.d)).ToList()
        lishMain.Items.Clear()
        dat.Clear()
        For Each r In rows
            lishMain.Items.Add(r.it)
            dat.Add(r.d)
        Next
    End Function
    Private Function fin_date(ByVal d As String) As Date
        Dim r As Date
        ' The date must be day first, then month, then a four-digit year, split by slashes or
        ' dashes. If TryParseExact fails, r keeps Date's default value, so rows with unreadable
        ' dates sort first.
        Date.TryParseExact(d, {"d/M/yyyy", "d-M-yyyy"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, r)
        Return r
    End Function

    Private Sub releaseObject(ByVal obj As Object)
        ' ReleaseComObject frees this wrapper's hold on the Excel object. The Finally block forces
        ' a collection after every call, including a failed one.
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
    ''' The finishing table of a finishing type: "finishing" and its tablename.
    ''' </summary>
    Function fin_table(ByVal name As String) As String
        ' The finishing type's display name is looked up in finishingtype. The table name found
        ' there is joined onto "finishing", so a tablename of X gives "finishingX".
        Dim cmd As New MySqlCommand("select tablename from finishingtype where finishingname=@name", con)
        cmd.Parameters.AddWithValue("@name", name)
        Return "finishing" & cmd.ExecuteScalar()
    End Function

    Private Sub listIssue_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles listIssue.MouseClick
        ' Every click recolours all rows: selected rows turn pink and all other rows return to
        ' white.
        For j As Integer = 0 To listIssue.Items.Count - 1
            If listIssue.Items.Item(j).Selected Then
                listIssue.Items.Item(j).BackColor = Color.Pink
            Else
                listIssue.Items.Item(j).BackColor = Color.White
            End If
        Next
    End Sub

    Private Sub listIssue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles listIssue.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtChallanNo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Picks the finishing type to issue for and shows its next challan number.
    ''' </summary>
    Private Sub listIssue_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listIssue.SelectedIndexChanged
        If listIssue.SelectedItems.Count = 0 Then Exit Sub
        fi_type = listIssue.SelectedItems(0).Text
        ' The length-type box is shown only for BINDING and KHATTI. Button12 insists on a length
        ' type only while the box is visible.
        cmblenopt.Visible = (fi_type = "BINDING" Or fi_type = "KHATTI")
        Try
            ' Adding 0 makes MySQL compare challan as a number, not as text. With a highest
            ' challan of 41, the box shows 42. Any failure, such as a missing table, falls back to
            ' 1.
            Dim cmd As New MySqlCommand("select max(challan+0) from " & fin_table(fi_type), con)
            txtChallanNo.Text = Val("" & cmd.ExecuteScalar()) + 1
        Catch ex As Exception
            txtChallanNo.Text = 1
        End Try
    End Sub

    ''' <summary>
    ''' Issues the carpets of ListView1 to the finisher: a row each in the type's finishing table, in
    ''' the column order Finishingtype creates, and the carpet out of the stock table it came from.
    ''' </summary>
    Private Sub btnIssue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIssue.Click
        ' Issuing needs at least one carpet, plus a type, a finisher and a challan number.
        If ListView1.Items.Count = 0 Then
            MsgBox("Please Select Carpet From Enter Carpet No. To Issue  ", MsgBoxStyle.Information, "Selection Error")
            Exit Sub
        ElseIf fi_type = "" Or cmbFinId.Text = "" Or txtChallanNo.Text = "" Then
            MsgBox("Please Select Finishing Type, Finisher Id and Challan No", MsgBoxStyle.Information, "Selection Error")
            Exit Sub
        End If
        Try
            Dim tbl As String = fin_table(fi_type)
            For Each it As ListViewItem In ListView1.Items
                ' The values are positional, so the table's columns must be in exactly this order.
                ' Each carpet is written as it is reached. If one fails, the carpets before it
                ' stay issued, the error message is shown, and ListView1 is kept.
                Dim cmd As New MySqlCommand("insert into " & tbl & " values(@osno,@id,@baleno,1,@len,@remarks,@issuedat,@challan,@lenoption,@suboption,@len1,@len2,@rate1,@rate2,'---',0,@dd)", con)
                cmd.Parameters.AddWithValue("@osno", it.SubItems(1).Text)
                cmd.Parameters.AddWithValue("@id", cmbFinId.Text)
                cmd.Parameters.AddWithValue("@baleno", it.Text)
                ' Column 10 holds the ratein value that Button12 wrote for this quality and type.
                cmd.Parameters.AddWithValue("@len", it.SubItems(10).Text)
                cmd.Parameters.AddWithValue("@remarks", it.SubItems(9).Text)
                cmd.Parameters.AddWithValue("@issuedat", dtp.Text)
                cmd.Parameters.AddWithValue("@challan", txtChallanNo.Text)
                cmd.Parameters.AddWithValue("@lenoption", it.SubItems(12).Text)
                cmd.Parameters.AddWithValue("@suboption", suboption)
                cmd.Parameters.AddWithValue("@len1", it.SubItems(6).Text)
                ' These four types keep the length or area (column 7) in len2, as the receive does; the others the size.
                cmd.Parameters.AddWithValue("@len2", If({"BINDING", "KHATTI", "THOKAI", "REPAIR"}.Contains(fi_type), it.SubItems(7).Text, it.SubItems(6).Text))
                ' Val reads the leading number of the rate text, so "12.5x" gives 12.5 and text
                ' that is not a number gives 0.
                cmd.Parameters.AddWithValue("@rate1", Val(it.SubItems(8).Text))
                cmd.Parameters.AddWithValue("@rate2", rate2)
                cmd.Parameters.AddWithValue("@dd", datDue.Text)
                cmd.ExecuteNonQuery()
                ' Column 11 names the stock table the carpet came from. The command is reused, so
                ' @baleno is still bound for this update.
                cmd.CommandText = "update " & it.SubItems(11).Text & " set instock=0 where baleno=@baleno"
                cmd.ExecuteNonQuery()
            Next
            MsgBox("Data Save SuccessFully", MsgBoxStyle.Information, "Data Saved")
            ' The list and both totals are cleared only after every carpet is saved.
            ListView1.Items.Clear()
            Label31.Text = "0"
            Label36.Text = "0"
            stockTables()
        Catch ex As Exception
            MsgBox("Error While Save Data", MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

    Private Sub btnSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSort.Click
        sortdata()
    End Sub

    ''' <summary>
    ''' Exports the stock list to Excel in the layout printRecieve uses.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If lishMain.Items.Count = 0 Then
            MsgBox("No Record To Print", MsgBoxStyle.Exclamation, "Selection Error")
            Exit Sub
        End If
        Try
            Dim app As New Excel.Application
            Dim workbook As Excel.Workbook = app.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\finishingRecieve.xls")
            Dim worksheet As Excel.Worksheet = workbook.Worksheets("sheet1")
            ' Excel is made visible before the cells are filled, and it is left open after the
            ' save.
            app.Application.Visible = True
            worksheet.Cells(1, 1) = CompanyNam
            worksheet.Cells(4, 1) = "Stock Report Of " & tablName
            For j As Integer = 0 To lishMain.Items.Count - 1
                ' Subitems 0 to 8 go to columns B to J, starting at row 7. Row j of the list lands
                ' on sheet row 7 + j.
                For c As Integer = 0 To 8
                    worksheet.Cells(7 + j, 2 + c) = lishMain.Items(j).SubItems(c).Text
                Next
            Next
            ' The total row comes two blank rows after the data. With 3 carpets, the data fills
            ' rows 7 to 9 and the total is in row 12, with the count in column F.
            worksheet.Cells(lishMain.Items.Count + 9, 2) = "Total"
            worksheet.Cells(lishMain.Items.Count + 9, 5) = "Quantity:"
            worksheet.Cells(lishMain.Items.Count + 9, 6) = lishMain.Items.Count
            ' The date and time in the file name keep each export from overwriting an earlier one.
            workbook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\Stock_" & tablName & "_" & Format(Date.Now, "d_M_yyyy_H_m_s"))
            releaseObject(app)
            releaseObject(workbook)
            releaseObject(worksheet)
        Catch ex As Exception
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try
    End Sub

    Private Sub btnSendToStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendToStock.Click
        ' The choice panel opens only when at least one carpet is selected.
        If lishMain.SelectedItems.Count = 0 Then
            MsgBox("No Data Selected. Please Select Data To Send.", MsgBoxStyle.Exclamation, "No Data Found")
            Exit Sub
        End If
        ' The carpets cannot be sent to the table they are in.
        rbRawStock.Enabled = (tablName <> "rawstock")
        rbFinishedStock.Enabled = (tablName <> "finishedstock")
        rbTempStock.Enabled = (tablName <> "tempstock")
        PanelSendTo.Visible = True
    End Sub

    Private Sub btnClose1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose1.Click
        PanelSendTo.Visible = False
    End Sub

    ''' <summary>
    ''' Sends the selected stock carpets to the chosen stock table (back into stock there if the
    ''' carpet has a row already) and takes them out of the table shown.
    ''' </summary>
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Dim dest As String = ""
        ' A checked button counts only while it is enabled. This keeps the table being shown from
        ' becoming the destination.
        If rbRawStock.Checked And rbRawStock.Enabled Then dest = "rawstock"
        If rbFinishedStock.Checked And rbFinishedStock.Enabled Then dest = "finishedstock"
        If rbTempStock.Checked And rbTempStock.Enabled Then dest = "tempstock"
        If dest = "" Then
            MsgBox("Please Select Stock To Send", MsgBoxStyle.Information, "Selection Error")
            Exit Sub
        End If
        Try
            For Each it As ListViewItem In lishMain.SelectedItems
                ' First the carpet is marked as in stock if it already has a row in the
                ' destination. @rdate is bound now so the insert below can reuse the command.
                Dim cmd As New MySqlCommand("update " & dest & " set instock='1' where baleno=@baleno", con)
                cmd.Parameters.AddWithValue("@baleno", it.Text)
                cmd.Parameters.AddWithValue("@rdate", recdate.Text)
                ' No affected row means the carpet is not in the destination yet. In that case its
                ' row is copied from the current table, with instock set to 1 and the receive date
                ' taken from recdate.
                If cmd.ExecuteNonQuery() = 0 Then
                    cmd.CommandText = "insert into " & dest & "(osno,baleno,quality,design,siz,color,shape,instock,len,rejected,remarks,recdat,tno) select osno,baleno,quality,design,siz,color,shape,1,len,rejected,remarks,@rdate,tno from " & tablName & " where baleno=@baleno"
                    cmd.ExecuteNonQuery()
                End If
                ' The carpet is then taken out of the table being shown, so it is in stock in only
                ' one of the two.
                cmd.CommandText = "update " & tablName & " set instock=0 where baleno=@baleno"
                cmd.ExecuteNonQuery()
            Next
            MsgBox("Data Send SuccessFully", MsgBoxStyle.Information, "Saved")
            PanelSendTo.Visible = False
            stockTables()
        Catch ex As Exception
            MsgBox("Error While Read Data", MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

    Private Sub btnCreateNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateNew.Click
        Dim fr As New Finishing_Rate
        ' ShowDialog keeps this form waiting until the rate window closes.
        fr.ShowDialog()
    End Sub

    Private Sub btnFinisherList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinisherList.Click
        Dim fl As New FinisherList
        fl.ShowDialog()
        ' loadfinisher runs only after the finisher list dialog has closed.
        loadfinisher()
    End Sub
End Class
