' Second step of a stock-report wizard over the finishedstock table. The user picks one attribute
' column (Quality, Design, siz or Color) and presses Done, which loads the distinct in-stock
' values of that column for the rows matching the previous step's values (listWIZARD1 on column
' tabWIZARD1), optionally narrowed by order number. Selected values are moved between two list
' boxes; then Next passes them on through shared state (listWIZARD2, tabWIZARD2, the bool flags),
' Finish writes bale counts per value pair to Excel, and Button2 fills sortcarpetstring and opens
' StockDetail. All queries run on the shared connection con, which must already be open, and
' finalSelect is set only by Done.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Public Class Wizard2
    ''' <summary>
    ''' Column name of the checked attribute, concatenated straight into SQL text; "siz" is the
    ''' column name for size, not label text.
    ''' </summary>
    Dim prSelect As String = ""
    ''' <summary>
    ''' Copied from prSelect only in btnDone_Click, so Next, Finish and chart printing use the
    ''' attribute whose values were actually loaded, even if a radio button changes afterwards.
    ''' </summary>
    Dim finalSelect As String
    ''' <summary>
    ''' Form-level counter reused by several loops; the single-item move handlers declare their own
    ''' local i instead.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Raw values from all of Done's queries, duplicates included; list2 receives the deduplicated
    ''' copy.
    ''' </summary>
    Dim list1 As New List(Of String)
    Dim list2 As New List(Of String)
    Private Sub Wizard2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Greys out attributes already used in earlier steps so the same column cannot be picked
        ' twice.
        disableRadioButton()
        btnFinish.Enabled = False

        Call load_osno()
        ' A non-empty wiz_osno pre-selects that order number and turns the osno filter on.
        If wiz_osno <> "" Then
            ComboBox1.Visible = True
            ComboBox1.Text = wiz_osno
            CheckBox1.Checked = True
        End If

    End Sub

    Public Sub load_osno()
        ComboBox1.Items.Clear()
        ' The reader is opened outside the Try, so a failing query is not caught here and reaches
        ' Wizard2_Load.
        Dim cmd As MySqlCommand = New MySqlCommand("select distinct(osno) from finishedstock order by osno", con)
        Dim rd As MySqlDataReader = cmd.ExecuteReader
        Try
            While rd.Read
                ComboBox1.Items.Add(rd.GetString(0))
                ComboBox1.AutoCompleteCustomSource.Add(rd.GetString(0))
            End While

        Catch ex As Exception
            MsgBox("Error in loading osno", MsgBoxStyle.Critical, "Error")
            ' Exit Sub inside Catch still runs the Finally block, so the reader is closed either
            ' way.
            Exit Sub
        Finally
            rd.Close()
        End Try
    End Sub
    Function uncheckRadio() As Boolean

    End Function
    ''' <summary>
    ''' Each flag is set by btnNext_Click on an earlier pass. When several flags are set, the last
    ''' matching block decides which button ends up checked, because each block overwrites the
    ''' previous Checked assignment.
    ''' </summary>
    Function disableRadioButton() As Boolean
        If boolQUALITY Then
            rbQuality.Enabled = False
            rbDesign.Checked = True
        End If
        If boolDESIGN Then
            rbDesign.Enabled = False
            rbColor.Checked = True
        End If
        If boolSIZE Then
            rbSize.Enabled = False
            rbColor.Checked = True
        End If
        If boolCOLOR Then
            rbColor.Enabled = False
            rbQuality.Checked = True
        End If

    End Function
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The handler does not test Checked, so it also runs when the button is unchecked; clearing
    ''' both lists forces Done to be pressed again for the new attribute.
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
    ''' Clearing both lists and both buffers first means pressing Done again replaces the loaded
    ''' values rather than appending to them.
    ''' </summary>
    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        lbAll.Items.Clear()
        lbSelected.Items.Clear()
        list1.Clear()
        list2.Clear()

        ' Finish becomes usable only here, after finalSelect has a value.
        btnFinish.Enabled = True
        finalSelect = prSelect
        Dim comStr As String
        Try
            For i = 0 To listWIZARD1.Count - 1
                If wiz_osno <> "" Then
                    ' Only the values are parameters; prSelect and tabWIZARD1 are column names
                    ' joined into the text. instock=1 keeps current stock, and the osno condition
                    ' is added only when wiz_osno is non-empty.
                    comStr = "select distinct(" & prSelect & ") from finishedstock where instock=1 and " & tabWIZARD1 & "=@val and osno=@osno order by " & prSelect & ""
                Else
                    comStr = "select distinct(" & prSelect & ") from finishedstock where instock=1 and " & tabWIZARD1 & "=@val order by " & prSelect & ""
                End If

                Dim cmd As MySqlCommand = New MySqlCommand(comStr, con)
                cmd.Parameters.AddWithValue("@val", listWIZARD1.Item(i))
                If wiz_osno <> "" Then cmd.Parameters.AddWithValue("@osno", wiz_osno)
                Dim rd As MySqlDataReader = cmd.ExecuteReader
                Try
                    While rd.Read
                        list1.Add(rd.GetString(0))
                    End While
                Finally
                    rd.Close()
                End Try
            Next

            ' Each query is sorted on its own, but the merged list is not. With two values
            ' returning {A, C} and {B, C}, list1 is {A, C, B, C} and lbAll shows A, C, B.
            Dim flag As Boolean = False
            ' The "" seed makes the inner loop always have something to compare; it also means an
            ' empty value from the database is treated as already present and dropped.
            list2.Add("")
            For i = 0 To list1.Count - 1
                flag = False
                For j = 0 To list2.Count - 1
                    If list2.Item(j) = list1.Item(i) Then flag = True
                Next
                If flag = False Then list2.Add(list1.Item(i))
            Next

            ' Starts at 1 to skip the "" seed.
            For i = 1 To list2.Count - 1
                lbAll.Items.Add(list2.Item(i))
            Next


        Catch ex As Exception
            MsgBox("Error in loading data", MsgBoxStyle.Critical, "Error")
        End Try

    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Try
            For i = 0 To lbAll.Items.Count - 1
                lbSelected.Items.Add(lbAll.Items(i).ToString)
            Next

            ' The source list is cleared only after every item is copied, so each value ends up in
            ' exactly one box.
            lbAll.Items.Clear()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnSelectOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectOne.Click
        ' SelectedIndex is -1 when nothing is selected; Items(-1) throws, and the Catch then moves
        ' the first item instead. On an empty list the inner Catch ignores the second failure.
        Dim i As Integer = lbAll.SelectedIndex

        Try
            lbSelected.Items.Add(lbAll.Items(i).ToString)
            lbAll.Items.RemoveAt(i)
        Catch ex As Exception
            Try
                lbSelected.Items.Add(lbAll.Items(0).ToString)
                lbAll.Items.RemoveAt(0)
            Catch ex1 As Exception
            End Try
        End Try
    End Sub

    Private Sub btnDeSelectOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeSelectOne.Click
        ' Same fallback as btnSelectOne_Click in the opposite direction: no selection moves the
        ' first selected item back.
        Dim i As Integer = lbSelected.SelectedIndex

        Try
            lbAll.Items.Add(lbSelected.Items(i).ToString)
            lbSelected.Items.RemoveAt(i)
        Catch ex As Exception
            Try
                lbAll.Items.Add(lbSelected.Items(0).ToString)
                lbSelected.Items.RemoveAt(0)
            Catch ex1 As Exception
            End Try
        End Try
    End Sub

    Private Sub btnDeSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeSelectAll.Click
        Try
            For i = 0 To lbSelected.Items.Count - 1
                lbAll.Items.Add(lbSelected.Items(i).ToString)
            Next

            lbSelected.Items.Clear()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click

        ' ShowDialog blocks until Wizard1 closes, and only then is this hidden form closed.
        Dim W1 As New Wizard1
        Me.Hide()
        W1.ShowDialog()
        W1.Focus()
        Me.Close()

    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        'to check whether lbselected has any items 
        If lbSelected.Items.Count = 0 Then
            MsgBox("Please Select Data, then press Next.", MsgBoxStyle.Exclamation, "No Data Found")
            Exit Sub
        End If


        ' listWIZARD2 and tabWIZARD2 become the input of the next step, as listWIZARD1 and
        ' tabWIZARD1 are for this one. The flag makes disableRadioButton grey this attribute out
        ' when this form loads again.
        listWIZARD2.Clear()
        tabWIZARD2 = finalSelect
        Try
            If (finalSelect = "Quality") Then
                boolQUALITY = True
            ElseIf (finalSelect = "Design") Then
                boolDESIGN = True
            ElseIf (finalSelect = "siz") Then
                boolSIZE = True
            ElseIf (finalSelect = "Color") Then
                boolCOLOR = True
            End If


            For i = 0 To lbSelected.Items.Count - 1
                listWIZARD2.Add(lbSelected.Items(i).ToString)
            Next
            Dim W3 As New Wizard3
            Me.Hide()
            W3.ShowDialog()
            W3.Focus()
            Me.Close()

        Catch ex As Exception
        End Try

    End Sub

    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        printToExcel()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Counts in-stock bales for every pair of a previous-step value and a selected value by
    ''' reading the matching baleno rows one by one. Only pairs with a non-zero count get a row,
    ''' from row 6 in columns B to D, and the total goes one blank row below. Example: counts 3, 0,
    ''' 2 fill rows 6 and 7, rowNumber ends at 8, and the total 5 lands in row 9.
    ''' </summary>
    Function printToExcel() As Boolean
        Dim tab1 As String = finalSelect
        Dim count As Integer = 0
        Dim j As Integer
        Dim tab2 As String
        Dim rowNumber As Integer
        Dim chk1 As Integer = 0

        Dim oXL As New Excel.Application
        ' Opens the template beside the executable, and the workbook stays visible while it fills.
        Dim oWb As Excel.Workbook = oXL.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\CarpetStockWizard2.xls")
        Dim oSheet As Excel.Worksheet = oWb.Worksheets("sheet1")
        oXL.Application.Visible = True

        oSheet.Cells(1, 1) = CompanyNam
        oSheet.Cells(2, 1) = CompanyAddress1
        ' Column names are mapped to header text only for "siz"; other column names are used as
        ' headers unchanged.
        If finalSelect = "siz" Then
            tab1 = "Size"
        Else
            tab1 = finalSelect
        End If
        If tabWIZARD1 = "siz" Then
            tab2 = "Size"
        Else
            tab2 = tabWIZARD1
        End If

        oSheet.Cells(5, 2) = tab2
        oSheet.Cells(5, 3) = tab1
        oSheet.Cells(5, 4) = "Quantity"

        rowNumber = 6
        Try

            For i = 0 To listWIZARD1.Count - 1
                For j = 0 To lbSelected.Items.Count - 1
                    count = 0
                    ' Here the osno filter follows CheckBox1 and the combo box text, not wiz_osno
                    ' as in btnDone_Click.
                    If CheckBox1.Checked Then
                        Dim cmd As MySqlCommand = New MySqlCommand("select baleno from finishedstock where " & tabWIZARD1 & "=@val1 and " & finalSelect & "=@val2 and osno = @osno and instock=1", con)
                        cmd.Parameters.AddWithValue("@val1", listWIZARD1.Item(i))
                        cmd.Parameters.AddWithValue("@val2", lbSelected.Items(j).ToString)
                        cmd.Parameters.AddWithValue("@osno", ComboBox1.Text)
                        Dim rd As MySqlDataReader = cmd.ExecuteReader
                        While rd.Read
                            count = count + 1
                        End While
                        rd.Close()
                    Else
                        Dim cmd As MySqlCommand = New MySqlCommand("select baleno from finishedstock where " & tabWIZARD1 & "=@val1 and " & finalSelect & "=@val2 and instock=1", con)
                        cmd.Parameters.AddWithValue("@val1", listWIZARD1.Item(i))
                        cmd.Parameters.AddWithValue("@val2", lbSelected.Items(j).ToString)
                        Dim rd As MySqlDataReader = cmd.ExecuteReader
                        While rd.Read
                            count = count + 1
                        End While
                        rd.Close()
                    End If


                    If count > 0 Then
                        ' The leading apostrophe makes Excel store the value as text, so codes
                        ' that look numeric keep their exact form, such as leading zeros.
                        oSheet.Cells(rowNumber, 2) = "'" & listWIZARD1.Item(i)
                        oSheet.Cells(rowNumber, 3) = "'" & lbSelected.Items(j).ToString
                        oSheet.Cells(rowNumber, 4) = count
                        chk1 = chk1 + count
                        rowNumber = rowNumber + 1
                    End If

                Next
            Next
            rowNumber = rowNumber + 1
            oSheet.Cells(rowNumber, 3) = "Total : "
            oSheet.Cells(rowNumber, 4) = chk1

        Catch ex As Exception
            MsgBox("Error in transferring data to Excel Sheet.", MsgBoxStyle.Critical, "Error")
        End Try

        Try
            ' A date-and-time stamp in the file name gives each report its own file; the Excel
            ' process itself is left open for the user.
            oWb.SaveAs(Application.StartupPath & "\Common Files\XL_Report\Carpet_Stock_Wizard2_" & Format(Date.Now, "d_M_yyyy H_m"))
            releaseObject(oXL)
            releaseObject(oWb)
            releaseObject(oSheet)

        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Releases the COM wrapper of an Excel object, and the Finally block forces a collection
    ''' whether or not the release succeeded.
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
    ''' Rebuilds sortcarpetstring from scratch: the table is emptied, then one row is inserted for
    ''' each in-stock record matching any value pair. Lookups and inserts use con1 because con is
    ''' still busy with the open reader rdstk, and MySQL allows only one open reader per connection.
    ''' </summary>
    Function chrtprnt()
        Dim cmdsortcarpet As MySqlCommand
        Dim ssdf As StockDetail
        Dim sort As String = "delete from sortcarpetstring"
        cmdsortcarpet = New MySqlCommand(sort, con)
        cmdsortcarpet.ExecuteNonQuery()

        For i As Integer = 0 To listWIZARD1.Count - 1
            For j = 0 To lbSelected.Items.Count - 1
                Dim stkStr As String
                If wiz_osno <> "" Then
                    stkStr = "select * from finishedstock where " & tabWIZARD1 & "=@val1 and " & finalSelect & "=@val2 and instock=1 and osno = @osno"
                Else
                    stkStr = "select * from finishedstock where " & tabWIZARD1 & "=@val1 and " & finalSelect & "=@val2 and instock=1"
                End If
                Dim cmdSortedQuality As MySqlCommand = New MySqlCommand(stkStr, con)
                cmdSortedQuality.Parameters.AddWithValue("@val1", listWIZARD1.Item(i))
                cmdSortedQuality.Parameters.AddWithValue("@val2", lbSelected.Items(j).ToString)
                If wiz_osno <> "" Then cmdSortedQuality.Parameters.AddWithValue("@osno", wiz_osno)
                Dim rdstk As MySqlDataReader = cmdSortedQuality.ExecuteReader
                Try
                While rdstk.Read
                    Dim qualRead As MySqlDataReader
                    con1.Open()
                    Dim sizeS As String = Nothing

                    ' Looks up the ms value for the record's column-4 value; with several matches
                    ' the last one read wins, and with none or an error sizeS stays Nothing.
                    Dim query1 As String = "Select ms from sizesetting where finishing=@finishing"
                    Dim command1 As MySqlCommand = New MySqlCommand(query1, con1)
                    command1.Parameters.AddWithValue("@finishing", rdstk.GetString(4))
                    qualRead = command1.ExecuteReader
                    Try
                        While qualRead.Read
                            sizeS = qualRead.GetString(0)

                        End While
                        qualRead.Close()
                    Catch ex As Exception
                        sizeS = Nothing
                    Finally
                        con1.Close()
                        qualRead.Close()
                    End Try

                    Dim insValues() As String
                    If sizeS = Nothing Then
                        ' Column 4 is used as-is when no ms value was found, and column 0 fills
                        ' two consecutive slots; the nine values must match the nine placeholders
                        ' in the insert.
                        insValues = New String() {rdstk.GetString(1), rdstk.GetString(4), rdstk.GetString(2), rdstk.GetString(3), rdstk.GetString(5), rdstk.GetString(0), rdstk.GetString(0), rdstk.GetString(11), rdstk.GetString(10)}
                    Else
                        insValues = New String() {rdstk.GetString(1), sizeS, rdstk.GetString(2), rdstk.GetString(3), rdstk.GetString(5), rdstk.GetString(0), rdstk.GetString(0), rdstk.GetString(11), rdstk.GetString(10)}
                    End If

                    ' An insert that fails is skipped without a message and the loop moves on to
                    ' the next record.
                    Try
                        con1.Open()
                        Dim cmdInsString As MySqlCommand = New MySqlCommand("insert into sortcarpetstring values(@v0,@v1,@v2,@v3,@v4,@v5,@v6,@v7,@v8)", con1)
                        For k As Integer = 0 To insValues.Length - 1
                            cmdInsString.Parameters.AddWithValue("@v" & k, insValues(k))
                        Next
                        cmdInsString.ExecuteNonQuery()
                    Catch ex As Exception

                    Finally
                        con1.Close()
                    End Try
                    con1.Close()

                End While
                Finally
                rdstk.Close()
                con1.Close()
                End Try
            Next
        Next
        ' The button is restored before this form closes, then StockDetail's default instance is
        ' closed and shown again so it reflects the rebuilt table.
        Me.Button2.Enabled = True
        Me.Button2.Text = "Chart Print"
        Me.Close()

        StockDetail.Close()
        ssdf = New StockDetail
        StockDetail.Show()

    End Function
    ''' <summary>
    ''' After chrtprnt returns, the remaining lines prepare StockDetail's default instance, which
    ''' chrtprnt has just shown, and start its background load.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If lbSelected.Items.Count = 0 Then
            MsgBox("Please Load Data, Then Choose or Add All ", MsgBoxStyle.Exclamation, "No Data Found")
            Exit Sub
        Else
            Button2.Text = "Wait"
            Button2.Enabled = False
            Try
                Call chrtprnt()
            Catch ex As Exception
                ' On failure the button is re-enabled with its "&Show" text, and StockDetail is
                ' not touched.
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                Button2.Text = "&Show"
                Button2.Enabled = True
                Exit Sub
            End Try
            StockDetail.lst.Items.Clear()
            StockDetail.ttl.Visible = False
            StockDetail.ProgressBar1.Visible = True
            StockDetail.lblLoad.Visible = True
            StockDetail.bgShowAll.RunWorkerAsync()
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Shows the order-number picker, and printToExcel uses this box's Checked state to decide
    ''' whether to filter by osno.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            ComboBox1.Visible = True
            Label1.Visible = True
        Else
            ComboBox1.Visible = False
            Label1.Visible = False
        End If

    End Sub


End Class
