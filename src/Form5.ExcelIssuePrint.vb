' Builds Excel issue reports from a template workbook, fills the dyer and challan lists from the
' dyngissuprog table, and switches labels, panels and input fields as the radio buttons and check
' boxes change. print copies ListView1 rows into the template. print_if_list_empty, run by
' Button7, queries the header and detail rows for the chosen dyer and challan, writes them, and
' then adds item-and-color subtotals and a grand total. Both save a timestamped copy under Common
' Files\XL_Report and release their COM objects through releaseObject. ListView2 double-click
' stores a row index in index_chg_qty, and Button12 later writes the edited quantity back to that
' row, so the double-click must come first.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class Form5
    Inherits System.Windows.Forms.Form

    Private dat As String
    ''' <summary>
    ''' Row index of the ListView2 item being edited in Panel7. It is set by
    ''' ListView2_MouseDoubleClick and read by Button12_Click_1, and keeps its old value if a
    ''' double-click happens with nothing selected.
    ''' </summary>
    Private index_chg_qty As Integer

    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbchallan As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Writes one worksheet row per ListView1 item, starting at row 10 in columns 2 to 5. For
    ''' example, three items fill rows 10, 11 and 12. No Return statement is reached, so the
    ''' function yields False.
    ''' </summary>
    Public Function print() As Boolean


        Dim xlapp As Excel.Application
        Dim xlworkbook As Excel.Workbook
        Dim xlworksheet As Excel.Worksheet


        Dim ttlnetpri As Double
        Dim da As Integer
        Dim co As Integer
        Try
            xlapp = New Excel.Application
            ' The template path is relative to StartupPath. If the file is missing, Open throws
            ' and the outer Catch shows the message box.
            xlworkbook = xlapp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Mat_twst_report.xls")
            xlworksheet = xlworkbook.Worksheets("sheet1")
            ' Excel is made visible before the rows are written, so the user watches the sheet
            ' fill.
            xlapp.Application.Visible = True

            da = 10
            co = 0
            ttlnetpri = 0

            For vv As Integer = 0 To ListView1.Items.Count - 1

                xlworksheet.Cells(da, 2) = " " & ListView1.Items(vv).Text
                xlworksheet.Cells(da, 3) = ListView1.Items(vv).SubItems(1).Text
                xlworksheet.Cells(da, 4) = ListView1.Items(vv).SubItems(2).Text
                xlworksheet.Cells(da, 5) = ListView1.Items(vv).SubItems(3).Text
                da = da + 1

            Next

            Try
                ' The format "d_M_yyyy H_m" gives day, month, year, hour and minute without
                ' leading zeros, using underscores because slashes and colons cannot appear in
                ' Windows file names. If the save fails, the empty Catch hides the error and the
                ' release calls below it are skipped.
                xlworkbook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\" & " Mat_Req_" & Microsoft.VisualBasic.Format(DateTime.Now, "d_M_yyyy H_m"))
                releaseObject(xlapp)
                releaseObject(xlworkbook)
                releaseObject(xlworksheet)
            Catch ex As Exception

            End Try
        Catch ex As Exception
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Calls Marshal.ReleaseComObject to drop the runtime wrapper's reference, and forces
    ''' GC.Collect in Finally whether or not the release throws. Because obj is passed ByVal,
    ''' setting it to Nothing clears only this local copy.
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
    ''' Picking a dyer reloads cmbchallan so it lists only that dyer's challan numbers.
    ''' </summary>
    Private Sub cmbid_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbid.SelectedIndexChanged
        loadChallan()
    End Sub

    Public Function loadChallan() As Boolean
        ' Items and AutoCompleteCustomSource are both cleared, so only this dyer's challan
        ' numbers are offered.
        cmbchallan.Items.Clear()
        cmbchallan.AutoCompleteCustomSource.Clear()

        ' distinct lists a gpno once even when the dyer has several rows under it. The dyer name
        ' goes in as a parameter, not as concatenated text.
        Dim sql As String = "select distinct(gpno) from dyngissuprog where dyrname=@dyrname"
        Dim cmd As MySqlCommand = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@dyrname", cmbid.Text)
        ' ExecuteReader sits outside the Try, so a query error reaches the caller. The reader is
        ' closed on both paths because the shared connection con allows only one open reader at a
        ' time.
        Dim reader As MySqlDataReader = cmd.ExecuteReader()
        Try
            While reader.Read()
                cmbchallan.Items.Add(reader.GetString(0))
                cmbchallan.AutoCompleteCustomSource.Add(reader.GetString(0))
            End While
            reader.Close()
        Catch ex As Exception
            reader.Close()
        End Try
    End Function

    ''' <summary>
    ''' Clears both combo boxes and hides the print panel.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        cmbid.Items.Clear()
        cmbchallan.Items.Clear()
        panelprint.Visible = False
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        print_if_list_empty()
    End Sub

    ''' <summary>
    ''' Lays out the sheet with the dyer and challan heading on row 3, dates on row 4, detail rows
    ''' from row 7, a Total row, a dashed separator, one subtotal row per item and color pair, and a
    ''' closing Grand Total.
    ''' </summary>
    Public Function print_if_list_empty() As Boolean
        Dim xlapp As Excel.Application = Nothing
        Dim xlworkbook As Excel.Workbook
        Dim xlworksheet As Excel.Worksheet

        Dim DelvDate As String
        Try
            xlapp = New Excel.Application
            xlworkbook = xlapp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Mat_twst_report.xls")
            xlworksheet = xlworkbook.Worksheets("sheet1")
            'heading
            xlworksheet.Cells(3, 1) = "Dyer Name: " & cmbid.Text
            xlworksheet.Cells(3, 4) = "Challan No: " & cmbchallan.Text

            ' Each row read overwrites DelvDate, so when a challan has several rows the heading
            ' shows the last row's dat and delvdat.
            Dim sql As String = "select dat,delvdat from dyngissuprog where dyrname=@dyrname and gpno=@gpno"
            Dim cmd As MySqlCommand = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@dyrname", cmbid.Text)
            cmd.Parameters.AddWithValue("@gpno", cmbchallan.Text)
            Dim reader As MySqlDataReader = cmd.ExecuteReader()
            Try
            While reader.Read
                DelvDate = reader.GetString(0) & " Delevery Date: " & reader.GetString(1)
            End While
            Finally
                ' Closing the reader in Finally frees the shared connection before the detail
                ' query below runs on it.
                reader.Close()
            End Try
            xlworksheet.Cells(4, 1) = "Date: " & DelvDate
            reader.Close()
            Dim i As Integer = 7
            ' Rows are sorted by address. Item, color, quantity, address and ply go to columns 2
            ' to 6.
            sql = "select item,color,quantity,address,ply from dyngissuprog where dyrname=@dyrname and gpno=@gpno Order by address "
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@dyrname", cmbid.Text)
            cmd.Parameters.AddWithValue("@gpno", cmbchallan.Text)
            reader = cmd.ExecuteReader()
            Dim itmlst = New List(Of String)
            Dim clrlst = New List(Of String)
            Dim qtylst = New List(Of Decimal)
            Dim GrandTtl As Decimal = 0.0
            Try
            While reader.Read()
                ' The leading apostrophe makes Excel keep the item and color as text, so values
                ' that look like numbers are not converted.
                xlworksheet.Cells(i, 2) = "'" & reader.GetString(0)
                itmlst.Add(reader.GetString(0))
                xlworksheet.Cells(i, 3) = "'" & reader.GetString(1)
                clrlst.Add(reader.GetString(1))
                xlworksheet.Cells(i, 4) = reader.GetString(2)
                ' Quantity is read as a string and converted to Decimal implicitly when added to
                ' qtylst and to GrandTtl.
                qtylst.Add(reader.GetString(2))
                xlworksheet.Cells(i, 5) = reader.GetString(3)
                xlworksheet.Cells(i, 6) = reader.GetString(4)
                GrandTtl = GrandTtl + reader.GetString(2)
                i = i + 1
            End While
            Finally
                reader.Close()
            End Try
            '------grand total
            xlworksheet.Cells(i, 3) = "Total:"
            ' "0.000" always shows three decimals, so 12.5 prints as 12.500.
            xlworksheet.Cells(i, 4) = Format(GrandTtl * 1.0, "0.000")
            i = i + 1
            reader.Close()

            'Find item and clr wise totals .........
            Dim itlst = New List(Of String)
            Dim cololst = New List(Of String)
            Dim totqty = New List(Of Decimal)
            Dim SngTtl As Decimal = 0.0
            Dim flg As Boolean = False
            ' For each detail row, this checks whether its item and color pair is already in itlst
            ' and cololst. If it is new, the quantities of every row with that pair are summed,
            ' and the pair and its sum are appended. Pairs keep the order of first appearance. For
            ' example, rows (A,Red,2), (B,Blue,3), (A,Red,5) give A Red 7 and B Blue 3.
            For xx As Integer = 0 To itmlst.Count - 1


                ' for first item add it 
                If xx = 0 Then
                    itlst.Add(itmlst(xx))
                    cololst.Add(clrlst(xx))
                    For yy As Integer = 0 To qtylst.Count - 1

                        If (itmlst(xx) = itmlst(yy) And clrlst(xx) = clrlst(yy)) Then
                            SngTtl = SngTtl + qtylst(yy)
                        End If
                    Next
                    totqty.Add(SngTtl)

                Else


                    'if item found already in glist no need to add and qty already added
                    'checking given it in list
                    For tt As Integer = 0 To itlst.Count - 1

                        ' A match needs both item and color to be equal, so the same item in
                        ' another color gets its own subtotal.
                        If (itlst(tt) = itmlst(xx) And cololst(tt) = clrlst(xx)) Then
                            flg = True
                        End If

                    Next
                    'if flag true means given it found in list, 
                    If Not (flg) Then
                        'this is list given item not found in list.
                        'int this case find qty and add
                        For yy As Integer = 0 To qtylst.Count - 1

                            If (itmlst(xx) = itmlst(yy)) And (clrlst(xx) = clrlst(yy)) Then
                                SngTtl = SngTtl + qtylst(yy)
                            End If
                        Next
                        'add item to itemlist and corresponding ttl and it . this step is imp do not avoid
                        itlst.Add(itmlst(xx))
                        cololst.Add(clrlst(xx))
                        totqty.Add(SngTtl)


                    End If

                End If
                ' Resetting the flag and the running sum here makes each new pair start from False
                ' and zero.
                flg = False
                SngTtl = 0.0
            Next

            xlworksheet.Cells(i, 1) = "-------------------------------------------------------------------------"
            i = i + 1
            ' Each detail row belongs to exactly one pair, so this total equals GrandTtl printed
            ' above.
            Dim ItemGrandTtl As Decimal = 0.0
            'lets print itemlist and itemtotqty
            For xx As Integer = 0 To itlst.Count - 1

                xlworksheet.Cells(i, 1) = "Total"
                xlworksheet.Cells(i, 2) = "'" & itlst(xx)
                xlworksheet.Cells(i, 3) = "'" & cololst(xx)
                xlworksheet.Cells(i, 4) = totqty(xx)
                ItemGrandTtl = ItemGrandTtl + totqty(xx)

                i = i + 1
            Next
            xlworksheet.Cells(i, 3) = "Grand Total:"
            xlworksheet.Cells(i, 4) = Format(ItemGrandTtl * 1.0, "0.000")
            ' Unlike print, Excel is shown only after the whole sheet is written.
            xlapp.Application.Visible = True

            Try
                xlworkbook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\" & " Mat_twst_report_" & Microsoft.VisualBasic.Format(DateTime.Now, "d_M_yyyy H_m"))
                releaseObject(xlapp)
                releaseObject(xlworkbook)
                releaseObject(xlworksheet)
            Catch ex As Exception

            End Try
        Catch ex As Exception
            ' On failure, Excel is quit with DisplayAlerts off so no save prompt appears, and its
            ' COM reference is released. Only xlapp starts as Nothing, which is what allows this
            ' check.
            If xlapp IsNot Nothing Then
                Try
                    xlapp.DisplayAlerts = False
                    xlapp.Quit()
                Catch
                End Try
                releaseObject(xlapp)
            End If
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try

    End Function


    ''' <summary>
    ''' When checked, the item, color and quantity inputs are locked. Unchecking unlocks them.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                         Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            ComboBox4.Enabled = False 'item
            ComboBox2.Enabled = False 'color
            TextBox4.Enabled = False 'quantity
        Else
            ComboBox4.Enabled = True 'item
            ComboBox2.Enabled = True 'color
            TextBox4.Enabled = True 'quantity
        End If
    End Sub

    ''' <summary>
    ''' When RadioButton1 is checked, the form relabels its fields, reloads its lists, shows
    ''' Button10, and turns on suggestion autocomplete for TextBox5 from the custom source that
    ''' load_submat fills.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                     Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked Then
            Label13.Text = "Make Color"
            Label5.Text = "Order No"
            Label10.Text = "Chal.No"
            load_osno()
            load_Chalan()
            challan()
            load_submat()
            Button10.Visible = True
            TextBox5.AutoCompleteMode = AutoCompleteMode.Suggest
            TextBox5.AutoCompleteSource = AutoCompleteSource.CustomSource
            TextBox5.Text = ""
        Else
            ' Unchecking only relabels Label5 and turns TextBox5 autocomplete off. The other
            ' labels keep whatever the other mode last set.
            Label5.Text = "Make Color" 'dyeing color
            TextBox5.AutoCompleteMode = AutoCompleteMode.None
            TextBox5.AutoCompleteSource = AutoCompleteSource.None
            TextBox5.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Adds each distinct submaterial name to TextBox5's autocomplete source, without clearing that
    ''' source first.
    ''' </summary>
    Function load_submat()
        TextBox5.Text = ""
        Dim sql As String = "select distinct (submaterial) from materials"
        Dim cmd1 As MySqlCommand = New MySqlCommand(sql, con)
        Dim reader1 As MySqlDataReader = cmd1.ExecuteReader()
        While reader1.Read
            TextBox5.AutoCompleteCustomSource.Add(reader1.GetString(0))
        End While
        reader1.Close()

    End Function
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Panel6.Visible = False
    End Sub

    ''' <summary>
    ''' Button10 is visible only while RadioButton1 is checked, and it opens Panel6.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Panel6.Visible = True
    End Sub


    ''' <summary>
    ''' Switches to G.P.No mode, hides Button10 and turns TextBox5 autocomplete off. Unchecking this
    ''' button does nothing here.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                             Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked Then
            Label13.Text = "Quantity"
            Label10.Text = "G.P.No"
            load_Cmbsubmat()
            lod_gpno()
            Button10.Visible = False
            TextBox5.AutoCompleteMode = AutoCompleteMode.None
            TextBox5.AutoCompleteSource = AutoCompleteSource.None

        End If
    End Sub

    ''' <summary>
    ''' Resets the form by closing this instance and showing a new Form5 modally. ShowDialog blocks,
    ''' so this handler does not return until the new form is closed.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Me.Close()
        Dim newForm As Form5 = New Form5
        newForm.ShowDialog()
        newForm.Focus()

    End Sub



    ''' <summary>
    ''' When checked, TextBox2 is fixed to "MasterSetting" and locked, the quantity label becomes
    ''' ply, and CheckBox1 is hidden. Unchecking sets TextBox2 to a single space.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked Then
            TextBox2.Text = "MasterSetting"
            TextBox2.Enabled = False
            Label13.Text = "No of Ply"
            CheckBox1.Visible = False
        Else
            Label13.Text = "Quantity"
            TextBox2.Text = " "
            TextBox2.Enabled = True
            CheckBox1.Visible = True

        End If


    End Sub

    Private Sub ListView2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseDoubleClick

        Dim i As System.Windows.Forms.ListView.SelectedIndexCollection
        i = ListView2.SelectedIndices
        Panel7.BringToFront()

        ' With several rows selected, the last selected index wins.
        For Each item As Integer In i
            index_chg_qty = item

        Next
        Panel7.Visible = True
        Panel7.Focus()
        TextBox6.Text = ListView2.Items(index_chg_qty).SubItems(3).Text
        TextBox7.Text = ListView2.Items(index_chg_qty).SubItems(1).Text
        ' The Try covers rows that have fewer than five subitems, in which case TextBox8 keeps its
        ' old text.
        Try
            TextBox8.Text = ListView2.Items(index_chg_qty).SubItems(4).Text
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        Dim i As System.Windows.Forms.ListView.SelectedIndexCollection
        i = ListView2.SelectedIndices
        Dim item_index As Integer
        ' If nothing is selected, the fields are left as they are.
        ' SelectedIndexChanged also fires when the selection is cleared.
        If i.Count = 0 Then Exit Sub
        ' As with the double-click handler, the last selected index is used.
        For Each item As Integer In i
            item_index = item

        Next

        ComboBox4.Text = ListView2.Items(item_index).SubItems(0).Text
        ComboBox2.Text = ListView2.Items(item_index).SubItems(1).Text
        TextBox4.Text = ListView2.Items(item_index).SubItems(3).Text
        Try

            ' Column 5 goes to TextBox5 in RadioButton1 mode and to ComboBox1 otherwise. Rows
            ' without that column raise an exception, which the empty Catch absorbs.
            If RadioButton1.Checked = True Then
                TextBox5.Text = ListView2.Items(item_index).SubItems(5).Text
            Else
                ComboBox1.Text = ListView2.Items(item_index).SubItems(5).Text
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' An empty quantity is rejected. Otherwise the value is written into subitem 3 of the row that
    ''' index_chg_qty marks, copied into TextBox4, and Panel7 is closed.
    ''' </summary>
    Private Sub Button12_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button12.Click
        If TextBox6.Text = "" Then
            MsgBox("Please Enetr The Required Quantity", MsgBoxStyle.Information, "Qty Required")
        Else
            ListView2.Items(index_chg_qty).SubItems(3).Text = TextBox6.Text
            TextBox4.Text = ListView2.Items(index_chg_qty).SubItems(3).Text
            Panel7.Visible = False
        End If

    End Sub

    Private Sub TextBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.SelectedIndexChanged

    End Sub
End Class
