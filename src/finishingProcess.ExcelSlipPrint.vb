' Builds printable Excel reports from the finishing screen and wires up the form's buttons,
' filters and lookups. prnt_details copies the rows of ListView3 into the FinlDet.xls template.
' Button40 fills the Finishing.xls template with bales read from the per-type finishing table,
' joined to rawstock through a second connection. The finisher and challan drop-downs cascade
' through the finishingtype lookup: picking a type fills the finisher ids, and picking a finisher
' fills the challans. TextBox7 checks a quantity against lishMain before fill_list runs.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components

Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses on this form can bind their click and selection
    ''' events.
    ''' </summary>
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Returns no value; callers get only the side effect of an opened, filled and saved workbook.
    ''' </summary>
    Public Function prnt_details()
        If ListView3.Items.Count = 0 Then
            MsgBox("There are no data in list for print", MsgBoxStyle.Information, "Blank List")
        Else
            Try

                ' Starts a new Excel instance for each call; the later releaseObject calls free
                ' only the references held here.
                Dim xlApp As New Microsoft.Office.Interop.Excel.Application
                Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
                Dim xlWorkSheet1 As Microsoft.Office.Interop.Excel.Worksheet

                ' The template must exist under the application folder; if it is missing, Open
                ' throws and the outer Catch shows the generic message.
                xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\FinlDet.xls")
                xlWorkSheet1 = xlWorkBook.Worksheets("sheet1")
                ' Excel is made visible before filling, so the user sees the rows appear as they
                ' are written.
                xlApp.Visible = True

                xlWorkSheet1.Cells(5, 1) = "From" & Datfrom.Text
                xlWorkSheet1.Cells(6, 1) = "Reports Of " & ComboBox4.Text
                ' Data rows start at sheet row 9, below the header cells written in rows 5 and 6;
                ' list item s lands on row 9 + s, so the third item goes to row 11.
                Dim g As Integer = 9
                For s As Integer = 0 To ListView3.Items.Count - 1
                    ' Column 1 is a 1-based serial number, not a value from the list.
                    xlWorkSheet1.Cells(g, 1) = s + 1
                    xlWorkSheet1.Cells(g, 2) = ListView3.Items(s).SubItems(0).Text
                    ' The leading apostrophe makes Excel store the value as text, so values such
                    ' as "007" keep their zeros and are not turned into numbers or dates.
                    xlWorkSheet1.Cells(g, 3) = "'" & ListView3.Items(s).SubItems(1).Text
                    xlWorkSheet1.Cells(g, 4) = "'" & ListView3.Items(s).SubItems(2).Text
                    xlWorkSheet1.Cells(g, 5) = ListView3.Items(s).SubItems(3).Text
                    xlWorkSheet1.Cells(g, 6) = "'" & ListView3.Items(s).SubItems(4).Text
                    xlWorkSheet1.Cells(g, 7) = ListView3.Items(s).SubItems(5).Text
                    xlWorkSheet1.Cells(g, 8) = "'" & ListView3.Items(s).SubItems(6).Text
                    xlWorkSheet1.Cells(g, 9) = ListView3.Items(s).SubItems(7).Text
                    xlWorkSheet1.Cells(g, 10) = ListView3.Items(s).SubItems(8).Text
                    xlWorkSheet1.Cells(g, 11) = ListView3.Items(s).SubItems(9).Text
                    xlWorkSheet1.Cells(g, 12) = ListView3.Items(s).SubItems(10).Text
                    ' Each item must have at least 12 subitems (indexes 0 to 11); a shorter row
                    ' throws and ends the whole export in the outer Catch.
                    xlWorkSheet1.Cells(g, 13) = ListView3.Items(s).SubItems(11).Text

                    g = g + 1

                Next
                Try

                    ' The file name carries the time to the second so each export gets its own
                    ' file. H is the 24-hour hour, so a time of 15:05:09 gives "15_5_9".
                    xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\fin_details_" & Format(Date.Now, "d_M_yyyy H_m_s"))
                    ' Runs only after SaveAs succeeds; if the save throws, the empty Catch skips
                    ' these releases and shows no message.
                    releaseObject(xlApp)
                    releaseObject(xlWorkBook)
                    releaseObject(xlWorkSheet1)

                Catch ex As Exception

                End Try
            Catch ex As Exception
                ' Reached for any failure while opening or filling the workbook, not only for
                ' missing selections.
                MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")

            End Try

        End If

    End Function

    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        Panel17.Visible = False
    End Sub

    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        ' Because ShowDialog blocks, Focus runs only after the report dialog has closed.
        Dim rr As New OrderIssRecReport
        rr.ShowDialog()
        rr.Focus()
    End Sub
    Private Sub Panel13_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in TextBox2 moves focus to Button15 instead of inserting anything.
            Button15.Focus()
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    ''' <summary>
    ''' Copies the chosen value into subitem 10 of the last row of ListView1, the row most recently
    ''' added; ListView1 must hold a row with at least 11 subitems.
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged
        Dim h As Integer = 0
        h = ListView1.Items.Count - 1
        ListView1.Items(h).SubItems(10).Text = ComboBox6.Text
    End Sub

    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click
        Dim ss As New Finishingtype
        ss.Show()
    End Sub

    Private Sub grbSub_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grbSub.Enter

    End Sub

    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        Dim pk As New PakingList
        pk.Show()
    End Sub

    Private Sub Button18_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click
        Dim sd As New Finishing_Report_PO_Wise
        sd.ShowDialog()
        sd.Focus()
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            ' The caption alone signals the mode; the checkbox state is what other code must read
            ' to tell return from receive.
            Button17.Text = " Return "

        Else
            Button17.Text = " Recieve "

        End If
    End Sub

    Private Sub Button21_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        ' Closes this form and then opens a fresh modal instance, which shows the screen again
        ' with its fields in their initial state.
        Me.Close()
        Dim fiProse As New finishingProcess
        fiProse.ShowDialog()
        fiProse.Focus()

    End Sub

    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click
        ' Same reopen sequence as Button21.
        Me.Close()
        Dim fiProse As New finishingProcess
        fiProse.ShowDialog()
        fiProse.Focus()
    End Sub


    Private Sub Button18_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Dim sdd As New iss_rec_report
        sdd.ShowDialog()
        sdd.Focus()
    End Sub

    Private Sub TextBox5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        ' Only letters are blocked; digits, punctuation and control keys such as Backspace still
        ' get through.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        Panel18.Visible = False
    End Sub

    Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button41.Click
        ' Shows the slip-print panel and blanks the three filters, so a new slip starts with no
        ' finisher, challan or type.
        Panel18.Visible = True
        cbFinisherId.Text = ""
        cbChallanNo.Text = ""
        cbFinishgType.Text = ""
    End Sub

    Private Sub Button40_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button40.Click
        ' The finishing type selects the source table, so the export cannot go on without it.
        If cbFinishgType.Text = "" Then
            MsgBox("Please Select Finishing type")
            Exit Sub
        End If
        Dim xlApp As New Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWorkSheet1 As Microsoft.Office.Interop.Excel.Worksheet
        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Finishing.xls")
        xlWorkSheet1 = xlWorkBook.Worksheets("sheet1")
        xlApp.Visible = True
        ' Company name and address come from shared values set outside this form.
        xlWorkSheet1.Cells(1, 1) = CompanyNam
        xlWorkSheet1.Cells(2, 1) = CompanyAddress1
        Dim finishingtband As String = ""
        ' Maps the display name to the table suffix; the data table is named "finishing" followed
        ' by the stored tablename.
        Dim q As String = "select distinct(tablename) from finishingtype where finishingname=@finishingname"
        Dim cmd As New MySqlCommand(q, con)
        cmd.Parameters.AddWithValue("@finishingname", cbFinishgType.Text)
        Dim sdr As MySqlDataReader
        Try
            sdr = cmd.ExecuteReader
            ' If several rows match, the last one read sets the table name.
            While (sdr.Read())
                finishingtband = "finishing" & sdr.GetString(0)
            End While
            sdr.Close()
        Catch ex As Exception
            ' A failed lookup leaves finishingtband empty, so the queries below reference a table
            ' named only by the suffix-less text and fail into the outer Catch.
            If sdr IsNot Nothing Then sdr.Close()
        End Try
        Dim qr As String
        xlWorkSheet1.Cells(5, 1) = "Challan No.: " & cbChallanNo.Text
        xlWorkSheet1.Cells(6, 1) = "Issue To : " & cbFinisherId.Text
        xlWorkSheet1.Cells(7, 1) = "Finishing Type : " & cbFinishgType.Text
        Try
            ' The query is chosen by which filters are filled. For example, finisher "F1" with an
            ' empty challan filters by id only; both filled filters by challan and id; neither
            ' lists the whole table.
            If cbFinisherId.Text <> "" And cbChallanNo.Text = "" Then
                qr = "select baleno ,issuedat from " & finishingtband & " where id=@id"
            ElseIf cbFinisherId.Text <> "" And cbChallanNo.Text <> "" Then
                qr = "select baleno,issuedat from " & finishingtband & " where challan=@challan and  id=@id"
            ElseIf cbChallanNo.Text <> "" And cbFinisherId.Text = "" Then
                qr = "select baleno,issuedat from " & finishingtband & " where challan=@challan"
            Else
                qr = "select baleno,issuedat from " & finishingtband & " "
            End If
            Dim cmd1 As New MySqlCommand(qr, con)
            ' Both parameters are always added; a query that does not use one of them just ignores
            ' it.
            cmd1.Parameters.AddWithValue("@id", cbFinisherId.Text)
            cmd1.Parameters.AddWithValue("@challan", cbChallanNo.Text)
            Dim sdr1 As MySqlDataReader

            sdr1 = cmd1.ExecuteReader
            ' Detail rows start at sheet row 11, below the header block.
            Dim i As Integer = 11

            While (sdr1.Read())
                ' Rewritten for every issue row, so the date left in the cell is the one from the
                ' last row read.
                xlWorkSheet1.Cells(5, 6) = "Date :" & sdr1.GetString(1)
                Dim qr1 As String = "select quality, design, color, siz,len,remarks,recdat from rawstock where baleno=@baleno"
                Dim sdr2 As MySqlDataReader
                ' A second connection is needed because sdr1 still holds an open reader on con,
                ' and a MySQL connection allows only one open reader at a time. con1 is opened and
                ' closed once per bale.
                con1.Open()
                Dim cmd2 As New MySqlCommand(qr1, con1)
                cmd2.Parameters.AddWithValue("@baleno", sdr1.GetString(0))
                sdr2 = cmd2.ExecuteReader
                Try

                    While (sdr2.Read())
                        ' Every rawstock row for a bale goes on its own sheet row, repeating the
                        ' bale number in column 1.
                        xlWorkSheet1.Cells(i, 1) = sdr1.GetString(0)
                        xlWorkSheet1.Cells(i, 2) = " " & sdr2.GetString(0)
                        xlWorkSheet1.Cells(i, 3) = sdr2.GetString(1)
                        xlWorkSheet1.Cells(i, 4) = sdr2.GetString(2)
                        xlWorkSheet1.Cells(i, 5) = sdr2.GetString(3)
                        ' The unit code in len (M, F or Y) chooses the unit passed to
                        ' calculateArea along with the size; any other code skips the call.
                        If sdr2.GetValue(4) = "M" Then
                            calculateArea(sdr2.GetValue(3), "Meter")
                        ElseIf sdr2.GetValue(4) = "F" Then
                            calculateArea(sdr2.GetValue(3), "Feet")
                        ElseIf sdr2.GetValue(4) = "Y" Then
                            calculateArea(sdr2.GetValue(3), "Yard")
                        End If


                        i = i + 1
                    End While
                Catch ex As Exception
                    ' A failure here is reported per bale, and the outer loop goes on with the
                    ' next bale.
                    MsgBox("Error in Retriving data", MsgBoxStyle.Information, "Error")
                Finally
                    ' The Finally block closes the reader and con1 even after an error, so the
                    ' next bale can open con1 again.
                    sdr2.Close()
                    con1.Close()
                End Try


            End While
            sdr1.Close()
            ' The signature line sits three rows below the last detail row. With three detail rows
            ' (11 to 13), i ends at 14 and the signatures go on row 17.
            xlWorkSheet1.Cells(i + 3, 1) = "Issued by:"
            xlWorkSheet1.Cells(i + 3, 4) = "Received by:"
            xlWorkSheet1.Cells(i + 3, 7) = "Checked by:"

            Try
                Try
                    ' The name carries only the date, so a second export on the same day uses the
                    ' same name.
                    xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Print_Finiproses_" & Format(Now, "dd_MM_yyyy"))
                Catch ex As Exception
                    ' If the dated save throws, the workbook is saved under the fixed "_B" name
                    ' instead.
                    xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Print_Finiproses_B")
                End Try
                releaseObject(xlApp)
                releaseObject(xlWorkBook)
                releaseObject(xlWorkSheet1)
            Catch ex As Exception

            End Try
        Catch ex As Exception
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' Sets stndsiz on whenever CheckBox2 changes, whether it was checked or cleared.
        stndsiz.Checked = True

    End Sub
    Private Sub ComboBox1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.Leave
        Try
            ' Normalises the typed value to trimmed upper case when focus leaves the box.
            ComboBox1.Text = Trim(ComboBox1.Text).ToUpper
        Catch ex As Exception

        End Try

    End Sub
    Private Sub cbFinisherId_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFinisherId.SelectedIndexChanged
        ' This is the second step of the cascade: type, then finisher, then challan.
        loadChalan()
    End Sub
    ''' <summary>
    ''' Appends every finishing name to both the drop-down items and its autocomplete source;
    ''' entries already present stay, and read errors are swallowed.
    ''' </summary>
    Function loadFinishingType() As Boolean
        Dim Query As Object = "select finishingname from finishingtype"
        Dim cmd1 As MySqlCommand
        Dim sdr1 As MySqlDataReader

        Try
            cmd1 = New MySqlCommand(Query, con)

            sdr1 = cmd1.ExecuteReader
            While (sdr1.Read())
                cbFinishgType.Items.Add(sdr1.GetString(0))
                cbFinishgType.AutoCompleteCustomSource.Add(sdr1.GetString(0))
            End While
            sdr1.Close()

        Catch ex As Exception
        Finally
            ' The Finally block closes the reader whether or not the loop threw, so con is free
            ' for the next command.
            If sdr1 IsNot Nothing Then sdr1.Close()
        End Try

    End Function
    Private Sub cbFinishgType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFinishgType.SelectedIndexChanged
        ' Changing the type reloads the finisher ids from that type's table.
        load_fin_id()
    End Sub
    ''' <summary>
    ''' Fills cbChallanNo with the distinct challans for the selected finisher. It looks up the
    ''' table for the current type first, so cbFinishgType must already be set.
    ''' </summary>
    Function loadChalan() As Boolean
        ' Only the items are cleared; the autocomplete source keeps earlier entries.
        cbChallanNo.Items.Clear()
        Dim sdr As MySqlDataReader
        Dim Query As Object
        Dim FinishingTable As String

        Try
            Query = "select tablename from finishingtype where finishingname=@finishingname"
            Dim cmd As New MySqlCommand(Query, con)
            cmd.Parameters.AddWithValue("@finishingname", cbFinishgType.Text)
            sdr = cmd.ExecuteReader()
            While sdr.Read()
                FinishingTable = "finishing" & sdr.GetString(0)
            End While
            sdr.Close()
            ' The table name comes from the database and is joined into the SQL text; only the id
            ' is passed as a parameter.
            Dim cmd2 As New MySqlCommand("select distinct(challan) from " & FinishingTable & " where id=@id", con)
            cmd2.Parameters.AddWithValue("@id", cbFinisherId.Text)
            sdr = cmd2.ExecuteReader

            While sdr.Read
                cbChallanNo.Items.Add(sdr.GetString(0))
                cbChallanNo.AutoCompleteCustomSource.Add(sdr.GetString(0))
            End While
            sdr.Close()
        Catch ex As Exception

        Finally
            If sdr IsNot Nothing Then sdr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Fills cbFinisherId with every distinct id in the selected type's finishing table. It uses
    ''' the same tablename lookup as loadChalan.
    ''' </summary>
    Function load_fin_id() As Boolean
        cbFinisherId.Items.Clear()
        Dim Query As Object
        Dim sdr As MySqlDataReader
        Dim finishingtbl As String
        Try
            Query = "select tablename from finishingtype where finishingname=@finishingname"
            Dim cmd1 As New MySqlCommand(Query, con)
            cmd1.Parameters.AddWithValue("@finishingname", cbFinishgType.Text)
            sdr = cmd1.ExecuteReader
            While (sdr.Read())
                finishingtbl = "finishing" & sdr.GetString(0)
            End While
            sdr.Close()
            ' No filter is applied, so every finisher that has any row in the table is listed.
            Query = "select distinct(id) from " & finishingtbl & ""
            Dim cmd As New MySqlCommand(Query, con)
            sdr = cmd.ExecuteReader
            While (sdr.Read())
                cbFinisherId.Items.Add(sdr.GetString(0))
                cbFinisherId.AutoCompleteCustomSource.Add(sdr.GetString(0))
            End While
            sdr.Close()
        Catch ex As Exception

        Finally
            If sdr IsNot Nothing Then sdr.Close()
        End Try

    End Function
    ''' <summary>
    ''' Rebuilds ComboBox1's autocomplete list from the text of each lishMain row. The box stays
    ''' disabled during the rebuild, and its typed text is cleared.
    ''' </summary>
    Function loadCarpetNoFromList() As Boolean
        ComboBox1.Enabled = False
        ComboBox1.AutoCompleteCustomSource.Clear()
        ComboBox1.Text = ""
        If lishMain.Items.Count <> 0 Then
            For i As Integer = 0 To lishMain.Items.Count - 1
                ComboBox1.AutoCompleteCustomSource.Add(lishMain.Items(i).Text)
            Next
        End If
        ComboBox1.Enabled = True
    End Function

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub ComboBox9_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox9.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Each of the stock filter boxes runs stockTables when Enter is pressed, so any filter
            ' can trigger the search.
            stockTables()
        End If
    End Sub

    Private Sub ComboBox9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox9.SelectedIndexChanged

    End Sub

    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        ' RadioButton7 enables or disables the whole stock-filter group together, including the
        ' quantity box and Button42.
        If RadioButton7.Checked = True Then
            ComboBox9.Enabled = True
            ComboBox10.Enabled = True
            ComboBox11.Enabled = True
            ComboBox12.Enabled = True
            TextBox7.Enabled = True
            Button42.Enabled = True
            cmbOrderSheetNo.Enabled = True
        Else
            ComboBox9.Enabled = False
            ComboBox10.Enabled = False
            ComboBox11.Enabled = False
            ComboBox12.Enabled = False
            TextBox7.Enabled = False
            Button42.Enabled = False
            cmbOrderSheetNo.Enabled = False
        End If
    End Sub

    Private Sub ComboBox12_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox12.KeyDown
        If e.KeyCode = Keys.Enter Then
            stockTables()
        End If
    End Sub

    Private Sub ComboBox12_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox12.SelectedIndexChanged

    End Sub

    Private Sub ComboBox11_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox11.KeyDown
        If e.KeyCode = Keys.Enter Then
            stockTables()
        End If
    End Sub

    Private Sub ComboBox11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox11.SelectedIndexChanged

    End Sub

    Private Sub ComboBox10_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox10.KeyDown
        If e.KeyCode = Keys.Enter Then
            stockTables()
        End If
    End Sub

    Private Sub ComboBox10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox10.SelectedIndexChanged

    End Sub

    Private Sub cmbOrderSheetNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbOrderSheetNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            stockTables()
        End If
    End Sub

    Private Sub cmbOrderSheetNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrderSheetNo.SelectedIndexChanged

    End Sub

    Private Sub TextBox7_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' fill_rate and rate_found are shared state reset before each fill, so fill_list
            ' starts with no rate carried over from an earlier run.
            fill_rate = 0
            rate_found = False
            Dim tag_finish_qnty As Integer = 0
            ' KeyPress blocks only letters, so TryParse still has to reject input such as "3.5" or
            ' "-".
            If Not Integer.TryParse(TextBox7.Text, tag_finish_qnty) Then
                MsgBox("Check qnty")
                Exit Sub
            End If
            If tag_finish_qnty <= 0 Then
                MsgBox("Check qnty")
                Exit Sub
            End If
            Dim li_post_qnty As Integer = lishMain.Items.Count
            ' The quantity must be between 1 and the number of rows in lishMain. With 5 rows, 7 is
            ' rejected and 3 goes on to fill_list.
            If tag_finish_qnty > li_post_qnty Then
                MsgBox("Qnty is greater than the list qnty")
                Exit Sub
            Else
                fill_list()
            End If
        End If


    End Sub

    Private Sub TextBox7_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox7.KeyPress
        ' Same letter-only filter as TextBox5.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged

    End Sub

    Private Sub Label62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label62.Click

    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        ' RadioButton3 enables or disables its own group of combo boxes and TextBox8 together, the
        ' same way RadioButton7 does.
        If RadioButton3.Checked = True Then
            ComboBox14.Enabled = True
            ComboBox13.Enabled = True
            ComboBox15.Enabled = True
            ComboBox16.Enabled = True
            TextBox8.Enabled = True
            ComboBox17.Enabled = True
        Else
            ComboBox14.Enabled = False
            ComboBox13.Enabled = False
            ComboBox15.Enabled = False
            ComboBox16.Enabled = False
            TextBox8.Enabled = False
            ComboBox17.Enabled = False
        End If

    End Sub
End Class
