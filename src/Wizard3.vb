' Third wizard step: the user picks one stock attribute column (quality, design, size or color)
' not already used in earlier steps, loads that column's distinct in-stock values for every pair
' of values chosen in the first two steps, and moves the wanted ones into lbSelected. Done fills
' lbAll from the database and captures the chosen column in finalSelect. Next, Finish and Button1
' read finalSelect and the shared globals (tabWIZARD1/2, listWIZARD1/2, wiz_osno). Next publishes
' the selection to Wizard4, Finish writes per-combination bale counts to an Excel template, and
' Button1 fills the sortcarpetstring table for StockDetail.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop.Excel
Public Class Wizard3
    ''' <summary>
    ''' Column name set by the radio handlers and placed directly into SQL; size uses the column
    ''' name "siz".
    ''' </summary>
    Dim prSelect As String
    ''' <summary>
    ''' Copy of prSelect taken when Done is pressed; Next, Finish and the chart export use this
    ''' value.
    ''' </summary>
    Dim finalSelect As String
    ''' <summary>
    ''' Class-level loop counter shared by the For loops of several methods, including
    ''' btnDone_Click, printToExcel and the list-box buttons.
    ''' </summary>
    Dim i As Integer

    'list1 will store all record retrived from the datbase table after applying where condition where list2 will store all selected data 
    'from lbAll(listbox) that is displayed to user for selection. It is optional.
    Dim list1 As List(Of String) = New List(Of String)
    Dim list2 As List(Of String) = New List(Of String)


    ''' <summary>
    ''' Radios already used by earlier steps are locked first, and Finish stays disabled until Done
    ''' has set finalSelect. A non-empty wiz_osno from earlier steps pre-fills the order combo and
    ''' ticks CheckBox1, whose handler then shows the combo and its label.
    ''' </summary>
    Private Sub Wizard3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        disableRadioButton()
        btnFinish.Enabled = False

        load_osno()
        If wiz_osno <> "" Then
            ComboBox1.Visible = True
            ComboBox1.Text = wiz_osno
            CheckBox1.Checked = True
        End If
        
    End Sub

    ''' <summary>
    ''' Fills the combo items and its autocomplete source with each distinct order number; the
    ''' shared connection con must already be open for ExecuteReader to work.
    ''' </summary>
    Sub load_osno()
        '=> Called From 'load' Event of this form
        '   To Load Order No..

        ComboBox1.Items.Clear()

        'here i also write the logic for not going to be duplicating the data on  combo
        Dim cbd As String = "select distinct(osno) from finishedstock order by osno"
        Dim da = New MySqlCommand(cbd, con)
        Dim dr As MySqlDataReader = da.ExecuteReader
        Try
            While dr.Read
                ComboBox1.Items.Add(dr.GetString(0))
                ComboBox1.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
        Catch ex As Exception
            MsgBox("Error in loading osno", MsgBoxStyle.Critical, "Error")
        Finally
            ' Closing the reader in Finally frees con for the next command, since a MySQL
            ' connection can serve only one open reader at a time.
            dr.Close()

        End Try
        

    End Sub

    ''' <summary>
    ''' The flags are set by the Next buttons of the wizard steps, and this method checks them, so a
    ''' column used for filtering earlier cannot be chosen again here; the function returns its
    ''' default value.
    ''' </summary>
    Function disableRadioButton() As Boolean
        '=> Called From 'Load' Event of this form
        '   To Disable radiobutton that are already selected in Wizard1 and Wizard2 form

        If boolQUALITY = True Then
            rbQuality.Enabled = False
        End If

        If boolDESIGN = True Then
            rbDesign.Enabled = False
        End If

        If boolSIZE = True Then
            rbSize.Enabled = False
        End If

        If boolCOLOR = True Then
            rbColor.Enabled = False
        End If

    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any checked-state change resets both list boxes, so values loaded or chosen for a different
    ''' column are not carried over.
    ''' </summary>
    Private Sub rbQuality_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbQuality.CheckedChanged
        prSelect = "Quality"
        lblAll.Text = "All Quality"
        lblSelected.Text = "Selected Quality"
        lbAll.Items.Clear()
        lbSelected.Items.Clear()

    End Sub

    Private Sub rbDesign_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDesign.CheckedChanged
        prSelect = "Design"
        lblAll.Text = "All Design"
        lblSelected.Text = "Selected Design"
        lbAll.Items.Clear()
        lbSelected.Items.Clear()
    End Sub

    Private Sub rbSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSize.CheckedChanged
        ' "siz" is the real column name in finishedstock; printToExcel turns it into "Size" for
        ' headings.
        prSelect = "siz"
        lblAll.Text = "All Size"
        lblSelected.Text = "Selected Size"
        lbAll.Items.Clear()
        lbSelected.Items.Clear()
    End Sub

    Private Sub rbColor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbColor.CheckedChanged
        prSelect = "Color"
        lblAll.Text = "All Color"
        lblSelected.Text = "Selected Color"
        lbAll.Items.Clear()
        lbSelected.Items.Clear()

    End Sub

    ''' <summary>
    ''' Everything is cleared first, so pressing Done again rebuilds the list from scratch; enabling
    ''' Finish here ensures finalSelect is set before the export runs.
    ''' </summary>
    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        lbAll.Items.Clear()
        lbSelected.Items.Clear()
        list1.Clear()
        list2.Clear()

        btnFinish.Enabled = True

        finalSelect = prSelect

        Try

            Dim j As Integer
            ' One query runs per pair of earlier-step values, for example 2 qualities × 3 designs
            ' = 6 queries. The column names come from the globals, while the values are passed as
            ' parameters.
            For i = 0 To listWIZARD1.Count - 1
                For j = 0 To listWIZARD2.Count - 1
                    Dim sql As String
                    ' Only when an order number came from the earlier steps is the extra osno
                    ' filter added, with its parameter bound below.
                    If wiz_osno <> "" Then
                        sql = "select distinct(" & prSelect & ") from finishedstock where instock=1 and " _
                        & tabWIZARD1 & "=@w1 and " _
                        & tabWIZARD2 & "=@w2 and osno=@osno"
                    Else
                        sql = "select distinct(" & prSelect & ") from finishedstock where instock=1 and " _
                        & tabWIZARD1 & "=@w1 and " _
                        & tabWIZARD2 & "=@w2"
                    End If
                    
                    Dim cmd As New MySqlCommand(sql, con)
                    cmd.Parameters.AddWithValue("@w1", listWIZARD1(i))
                    cmd.Parameters.AddWithValue("@w2", listWIZARD2(j))
                    If wiz_osno <> "" Then
                        cmd.Parameters.AddWithValue("@osno", wiz_osno)
                    End If
                    Dim dr As MySqlDataReader = cmd.ExecuteReader
                    Try
                        While dr.Read
                            list1.Add(dr.GetString(0))
                        End While
                    Finally
                        dr.Close()
                    End Try
                Next

            Next

            '=> It is used to remove the redudant record from the datbase


            Dim duplicate As Boolean = False
            ' An empty-string sentinel seeds list2, so blank values from the database count as
            ' duplicates and are dropped. For example, list1 {"A","B","A",""} gives list2
            ' {"","A","B"}.
            list2.Add("")

            ' Each value is compared against everything kept so far, and only first occurrences
            ' are appended, preserving query order.
            For i = 0 To list1.Count - 1
                duplicate = False

                For j = 0 To list2.Count - 1

                    If list2(j) = list1(i) Then
                        duplicate = True

                    End If

                Next
                If duplicate = False Then
                    list2.Add(list1(i))

                End If
            Next

            ' Starting at 1 skips the sentinel, so lbAll shows only real values.
            For i = 1 To list2.Count - 1
                lbAll.Items.Add(list2(i))

            Next

        Catch ex As Exception
            ' If any query fails, lbAll stays empty while Finish remains enabled.
            MsgBox("Error in loading data", MsgBoxStyle.Critical, "Error")

        End Try



    End Sub

    ''' <summary>
    ''' All items are copied in order and then lbAll is cleared, so together these moves keep the
    ''' union of both boxes unchanged.
    ''' </summary>
    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Try

            For i = 0 To lbAll.Items.Count - 1
                lbSelected.Items.Add(lbAll.Items(i).ToString)
            Next
            lbAll.Items.Clear()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' With nothing selected, SelectedIndex is -1 and Items(-1) throws, so the catch moves the
    ''' first item instead. If lbAll is empty, the inner catch does nothing.
    ''' </summary>
    Private Sub btnSelectOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectOne.Click
        Dim pos As Integer

        pos = lbAll.SelectedIndex
        Try

            lbSelected.Items.Add(lbAll.Items(pos).ToString)
            lbAll.Items.RemoveAt(pos)

        Catch ex As Exception

            Try
                lbSelected.Items.Add(lbAll.Items(0).ToString)
                lbAll.Items.RemoveAt(0)

            Catch ex1 As Exception

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Mirror of btnSelectOne_Click: the selected item, or the first one when none is selected,
    ''' goes back to lbAll.
    ''' </summary>
    Private Sub btnDeSelectOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeSelectOne.Click
        Dim pos As Integer

        pos = lbSelected.SelectedIndex
        Try

            lbAll.Items.Add(lbSelected.Items(pos).ToString)
            lbSelected.Items.RemoveAt(pos)

        Catch ex As Exception

            Try
                lbAll.Items.Add(lbSelected.Items(0).ToString)
                lbSelected.Items.RemoveAt(0)

            Catch ex1 As Exception

            End Try

        End Try


    End Sub

    ''' <summary>
    ''' Moves every chosen value back to lbAll, appending after what is already there.
    ''' </summary>
    Private Sub btnDeSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeSelectAll.Click
        Try

            For i = 0 To lbSelected.Items.Count - 1
                lbAll.Items.Add(lbSelected.Items(i).ToString)
            Next
            lbSelected.Items.Clear()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Wizard2 runs modally, so this form stays hidden until it closes and is then closed itself;
    ''' Focus runs only after the dialog has returned.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Dim wiz2 As New Wizard2
        Me.Hide()
        wiz2.ShowDialog()
        wiz2.Focus()
        Me.Close()
    End Sub

    ''' <summary>
    ''' An empty selection is refused. Otherwise the chosen column and values are published to the
    ''' globals read by Wizard4, and the column's flag is set so disableRadioButton locks it.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        If lbSelected.Items.Count = 0 Then
            MsgBox("Please Select Data, then press Next.", MsgBoxStyle.Exclamation, "No Data Found")
        Else

            ' Cleared first, so going back and forward again does not append to an older
            ' selection.
            listWIZARD3.Clear()
            tabWIZARD3 = finalSelect

            If finalSelect = "Quality" Then
                boolQUALITY = True
            ElseIf finalSelect = "Design" Then
                boolDESIGN = True
            ElseIf finalSelect = "siz" Then
                boolSIZE = True
            ElseIf finalSelect = "Color" Then
                boolCOLOR = True
            End If
            '-------------------------------------------------------------------------

            For i = 0 To lbSelected.Items.Count - 1
                listWIZARD3.Add(lbSelected.Items(i).ToString)
            Next
            Dim wiz4 As New Wizard4
            Me.Hide()
            wiz4.ShowDialog()
            wiz4.Focus()
            Me.Close()

        End If
    End Sub

    ''' <summary>
    ''' Finish exports the current selection without going through Wizard4.
    ''' </summary>
    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        printToExcel()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the template, writes company name and address in rows 1–2 and column headings in row
    ''' 5, then one row per combination from row 6 onward. Only combinations with a nonzero bale
    ''' count get a row. The order filter follows CheckBox1 and ComboBox1.Text rather than wiz_osno.
    ''' </summary>
    Function printToExcel() As Boolean

        Dim totalSum As Integer = 0
        Dim appXL As Microsoft.Office.Interop.Excel.Application
        Dim wbXl As Microsoft.Office.Interop.Excel.Workbook
        Dim shXL As Microsoft.Office.Interop.Excel.Worksheet


        appXL = New Microsoft.Office.Interop.Excel.Application
        ' The template is opened from the Common Files folder under the application's startup
        ' path.
        wbXl = appXL.Workbooks.Open(System.Windows.Forms.Application.StartupPath & "\Common Files\ReportToExcel\CarpetStockWizard3.xls")
        shXL = wbXl.Worksheets("sheet1")

        ' Showing Excel lets the user watch the sheet fill and keep it open after the objects are
        ' released.
        appXL.Application.Visible = True

        shXL.Cells(1, 1) = (CompanyNam)
        shXL.Cells(2, 1) = (CompanyAddress1)

        '************************************************************************************************************************************
        Dim qualityname, Wizard1Name, Wizard2Name As String

        ' Headings show "Size" instead of the raw column name "siz"; the same mapping is applied
        ' to both earlier-step columns.
        If finalSelect = "siz" Then
            qualityname = "Size"
        Else
            qualityname = finalSelect
        End If


        If tabWIZARD1 = "siz" Then
            Wizard1Name = "Size"
        Else
            Wizard1Name = tabWIZARD1
        End If


        If tabWIZARD2 = "siz" Then
            Wizard2Name = "Size"
        Else
            Wizard2Name = tabWIZARD2
        End If
        '=> The above code is important because in the table there is field named as siz but in the table sizesetting  there is no 
        '   field which is named as siz, so to insert string first we have to apply this logic.

        shXL.Cells(5, 2) = Wizard1Name
        shXL.Cells(5, 3) = Wizard2Name
        shXL.Cells(5, 4) = qualityname

        shXL.Cells(5, 5) = "Quantity"
        '****************************************************************************************************************************************************
        Dim rp As Integer
        ' The row pointer starts under the heading row and moves down only when a row is written.
        rp = 6
        Dim baleno As Integer

        Try
            For i = 0 To listWIZARD1.Count - 1
                For j = 0 To listWIZARD2.Count - 1

                    ' One count query runs per combination, so the total is listWIZARD1.Count ×
                    ' listWIZARD2.Count × lbSelected.Items.Count.
                    For z = 0 To lbSelected.Items.Count - 1
                        baleno = 0
                        Dim st As String

                        If CheckBox1.Checked = True Then
                            st = "select baleno from finishedstock where " & tabWIZARD1 & "=@w1" & _
                            " and " & tabWIZARD2 & "=@w2 and " & finalSelect & "=@sel" & _
                            " and osno = @osno and instock=1"
                        Else
                            st = "select baleno from finishedstock where " & tabWIZARD1 & "=@w1" & _
                            " and " & tabWIZARD2 & "=@w2 and " & finalSelect & "=@sel" & _
                            " and instock=1"
                        End If
                        Dim cmd As New MySqlCommand(st, con)
                        cmd.Parameters.AddWithValue("@w1", listWIZARD1(i))
                        cmd.Parameters.AddWithValue("@w2", listWIZARD2(j))
                        cmd.Parameters.AddWithValue("@sel", lbSelected.Items(z).ToString)
                        If CheckBox1.Checked = True Then
                            cmd.Parameters.AddWithValue("@osno", ComboBox1.Text)
                        End If
                        Dim dr As MySqlDataReader = cmd.ExecuteReader

                        'it is to count the number of rows that is fetched to get no of baleno
                        While dr.Read
                            ' The rows are counted rather than summed, so each in-stock bale
                            ' matching the combination adds one.
                            baleno = baleno + 1
                        End While
                        dr.Close()


                        ' If rows were written at 6 and 7, rp ends at 8. The total then lands on
                        ' row 9 after one blank row.
                        If baleno > 0 Then

                            ' The leading apostrophe makes Excel keep the value as text instead of
                            ' converting numeric-looking codes.
                            shXL.Cells(rp, 2) = "'" & listWIZARD1(i)
                            shXL.Cells(rp, 3) = "'" & listWIZARD2(j)
                            shXL.Cells(rp, 4) = "'" & lbSelected.Items(z).ToString

                            shXL.Cells(rp, 5) = baleno
                            totalSum = totalSum + baleno

                            rp = rp + 1

                        End If

                    Next z


                Next j

            Next i

            rp = rp + 1
            shXL.Cells(rp, 4) = "Total : "
            shXL.Cells(rp, 5) = totalSum

        Catch ex As Exception
            ' On failure the rows written so far stay on the sheet, and the save below is still
            ' attempted.
            MsgBox("Error in transferring data to Excel Sheet.", MsgBoxStyle.Critical, "Error")
        End Try

        Try

            'Enter File name and Path to save
            wbXl.SaveAs(System.Windows.Forms.Application.StartupPath & "\Common Files\XL_Report\Carpet_Stock_Wizard3_" & Format(DateTime.Now, "d_M_yyyy H_m"))
            ' The saved name is built from day, month, four-digit year, hour and minute without
            ' padding, so two exports within the same minute get the same name. Releasing the COM
            ' references leaves the visible Excel window with the user.
            releaseObject(appXL)
            releaseObject(wbXl)
            releaseObject(shXL)

        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Lowers the COM wrapper's reference count and forces a garbage collection so the released
    ''' wrapper can be finalized. Errors are ignored so cleanup continues for the remaining objects.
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
    ''' Empties sortcarpetstring, then reads every matching in-stock finishedstock row for each
    ''' combination and inserts one row per stock row. The fields are read by fixed column position,
    ''' so the insert depends on finishedstock's column order. The order filter here uses wiz_osno.
    ''' </summary>
    Function chrtprnt()

        Dim salest As String = "delete from sortcarpetstring"
        Dim cmm = New MySqlCommand(salest, con)

        cmm.ExecuteNonQuery()
        ''al all quality fetch kelli ahe 
        Dim i, j, z As Integer
        For i = 0 To listWIZARD1.Count - 1
            For j = 0 To listWIZARD2.Count - 1
                For z = 0 To lbSelected.Items.Count - 1
                    Dim salest1 As String

                    If wiz_osno <> "" Then
                        salest1 = "select * from finishedstock where " & tabWIZARD1 & "=@w1" & _
                        " and " & tabWIZARD2 & "=@w2 and " & finalSelect & "=@sel" & _
                            " and instock=1 and osno = @osno"
                    Else
                        salest1 = "select * from finishedstock where " & tabWIZARD1 & "=@w1" & _
                        " and " & tabWIZARD2 & "=@w2 and " & finalSelect & "=@sel" & _
                            " and instock=1"
                    End If

                    Dim cmd1 As New MySqlCommand(salest1, con)
                    cmd1.Parameters.AddWithValue("@w1", listWIZARD1(i))
                    cmd1.Parameters.AddWithValue("@w2", listWIZARD2(j))
                    cmd1.Parameters.AddWithValue("@sel", lbSelected.Items(z).ToString)
                    If wiz_osno <> "" Then
                        cmd1.Parameters.AddWithValue("@osno", wiz_osno)
                    End If
                    Dim dr = cmd1.ExecuteReader
                    Try
                    While dr.Read

                        Dim ms As String = Nothing
                        ' A second connection, con1, is needed because con still has dr open. It
                        ' is opened per stock row and closed again before the insert reopens it.
                        con1.Open()
                        Dim str1 As String = "Select ms from sizesetting where finishing=@fin"
                        Dim cmd2 As New MySqlCommand(str1, con1)
                        cmd2.Parameters.AddWithValue("@fin", dr.GetString(4))
                        Dim dr1 As MySqlDataReader = cmd2.ExecuteReader
                        Try
                            While dr1.Read
                                ' If sizesetting has several rows for the finishing value, the
                                ' last one read wins.
                                ms = dr1.GetString(0)
                            End While

                        Catch ex As Exception
                            ms = Nothing
                        Finally
                            con1.Close()
                            dr1.Close()
                        End Try

                        Dim verify1 As String = "insert into sortcarpetstring values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9)"
                        Dim valid As New MySqlCommand(verify1, con1)
                        valid.Parameters.AddWithValue("@p1", dr.GetString(1))
                        ' In VB a string compared with = Nothing is also true for an empty string,
                        ' so both a missing and an empty ms fall back to the raw column 4 value.
                        If ms = Nothing Then
                            valid.Parameters.AddWithValue("@p2", dr.GetString(4))
                        Else
                            valid.Parameters.AddWithValue("@p2", ms)
                        End If
                        valid.Parameters.AddWithValue("@p3", dr.GetString(2))
                        valid.Parameters.AddWithValue("@p4", dr.GetString(3))
                        valid.Parameters.AddWithValue("@p5", dr.GetString(5))
                        valid.Parameters.AddWithValue("@p6", dr.GetString(0))
                        valid.Parameters.AddWithValue("@p7", dr.GetString(0))
                        valid.Parameters.AddWithValue("@p8", dr.GetString(11))
                        valid.Parameters.AddWithValue("@p9", dr.GetString(10))

                        ' A failed insert is ignored, so that stock row is left out of the table
                        ' without notice.
                        Try
                            con1.Open()
                            valid.ExecuteNonQuery()
                        Catch ex As Exception
                        Finally
                            con1.Close()
                        End Try

                    End While
                    Finally
                    dr.Close()
                    con1.Close()
                    End Try

                Next
            Next
        Next

        ' The button is reset before the form closes, because Button1_Click only restores it on
        ' failure.
        Button1.Enabled = True
        Button1.Text = "Chart Print"
        Me.Close()
        ' The default StockDetail instance is closed and shown again, so it reopens with the
        ' freshly filled table; Button1_Click then works on that same default instance.
        StockDetail.Close()

        Dim st As New StockDetail
        StockDetail.Show()

    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' "Wait" with the button disabled blocks a second run while the table is rebuilt. The
        ' catch restores the "&Show" label so the user can retry.
        Button1.Text = "Wait"
        Button1.Enabled = False
        Try
            chrtprnt()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            Button1.Text = "&Show"
            Button1.Enabled = True
            Exit Sub
        End Try

        StockDetail.lst.Items.Clear()
        StockDetail.ttl.Visible = False
        StockDetail.ProgressBar1.Visible = True
        StockDetail.lblLoad.Visible = True
        ' After the table is filled, StockDetail is cleared, switched to its loading display, and
        ' its background worker is started to load the data.
        StockDetail.bgShowAll.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Ticking the box shows the order picker; its checked state also decides whether printToExcel
    ''' filters by ComboBox1.Text.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            ComboBox1.Visible = True
            Label1.Visible = True
        Else
            ComboBox1.Visible = False
            Label1.Visible = False
        End If


    End Sub
End Class
