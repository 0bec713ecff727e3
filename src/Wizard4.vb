' This is the final step of a stock-report wizard. The user picks one more grouping column
' (Quality, Design, siz or Color) that earlier steps did not use, loads its distinct in-stock
' values from finishedstock, and moves the wanted values into lbSelected. Values are loaded for
' every combination of the three column/value lists kept in TORVAVIK.components (tabWIZARD1..3 and
' listWIZARD1..3). Finish writes per-combination row counts into an Excel template. Button1
' instead fills the sortcarpetstring table and reopens StockDetail. A radio button must set
' prSelect and Done must copy it to finalSelect before either output runs, because both read
' finalSelect and lbSelected.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports excel = Microsoft.Office.Interop.Excel  ' add .net (Microsoft Excel 14.0 Object Library) reference under Project menu 
Public Class Wizard4
    ''' <summary>
    ''' Holds the finishedstock column name for the checked radio button. It is joined into SQL
    ''' text, so it must be a real column name, which is why Size is stored as "siz" rather than its
    ''' label.
    ''' </summary>
    Dim prSelect As String
    ''' <summary>
    ''' Copy of prSelect taken when Done is clicked. Changing the radio button afterwards does not
    ''' change the column used for output until Done is pressed again.
    ''' </summary>
    Dim finalSelect As String
    ''' <summary>
    ''' Class-level counter that several methods reuse for their outer For loops. The inner loops
    ''' use their own j, k and l.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' list1 collects raw values from every combination query, duplicates included. list2 holds the
    ''' deduplicated values behind a leading empty-string sentinel.
    ''' </summary>
    Dim list1, list2 As New List(Of String)

    Private Sub Wizard4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Disables the radio buttons whose flags in TORVAVIK.components are set, so the final
        ' column cannot repeat a column chosen earlier.
        Call disableRadioButton()
        ' Finish stays disabled until Done has run, which guarantees finalSelect is set before
        ' printToExcel reads it.
        btnFinish.Enabled = False
        Call load_osno()
        ' When an earlier step set wiz_osno, the osno filter starts visible and filled. Checking
        ' CheckBox1 also fires CheckBox1_CheckedChanged, which shows Label1.
        If (TORVAVIK.components.wiz_osno <> "") Then
            ComboBox1.Visible = True
            ComboBox1.Text = TORVAVIK.components.wiz_osno
            CheckBox1.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Fills ComboBox1 and its autocomplete list with the sorted distinct osno values. It expects
    ''' TORVAVIK.components.con to be open already, because the command uses it directly. A failure
    ''' while reading shows a message, and the reader is still closed.
    ''' </summary>
    Public Sub load_osno()
        Dim cmd As MySqlCommand
        Dim readdata As MySqlDataReader
        ComboBox1.Items.Clear()
        cmd = New MySqlCommand("select distinct(osno) from finishedstock order by osno", TORVAVIK.components.con)
        readdata = cmd.ExecuteReader
        Try
            While readdata.Read
                ComboBox1.Items.Add(readdata.GetString(0))
                ComboBox1.AutoCompleteCustomSource.Add(readdata.GetString(0))
            End While
        Catch ex As Exception
            MsgBox("Error in loading osno", MsgBoxStyle.Critical, "Error")
        Finally
            ' Closing the reader frees con for its next command, since a MySQL connection serves
            ' only one open reader at a time.
            readdata.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The return value is set to False and never changed; callers rely only on the buttons it
    ''' disables.
    ''' </summary>
    Public Function disableRadioButton() As Boolean
        disableRadioButton = False
        If (TORVAVIK.components.boolQUALITY = True) Then
            rbQuality.Enabled = False
        End If
        If (TORVAVIK.components.boolDESIGN = True) Then
            rbDesign.Enabled = False
        End If
        If (TORVAVIK.components.boolSIZE = True) Then
            rbSize.Enabled = False
        End If
        If (TORVAVIK.components.boolCOLOR = True) Then
            rbColor.Enabled = False
        End If
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each radio handler sets prSelect and clears both list boxes, so values loaded for one column
    ''' never mix with values for another.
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
        ' The label says Size but the column is "siz"; printToExcel maps it back to "Size" for the
        ' sheet headers.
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
    ''' Runs one query per combination of the three value lists. For example, lists of 2, 3 and 1
    ''' items give 6 queries. The results are then merged without duplicates into lbAll.
    ''' </summary>
    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        lbAll.Items.Clear()
        lbSelected.Items.Clear()
        list1.Clear()
        list2.Clear()
        btnFinish.Enabled = True
        finalSelect = prSelect
        Try
            For i = 0 To TORVAVIK.components.listWIZARD1.Count - 1
                For j = 0 To TORVAVIK.components.listWIZARD2.Count - 1
                    For k = 0 To TORVAVIK.components.listWIZARD3.Count - 1
                        Dim sql As String
                        ' The osno condition is included only when wiz_osno is non-empty. The
                        ' @osno parameter is added in both cases, but only the first SQL form uses
                        ' it.
                        If TORVAVIK.components.wiz_osno <> "" Then
                            ' Column names come from tabWIZARD1..3 and prSelect and are
                            ' concatenated into the text, because parameters can carry only
                            ' values. The compared values go in as parameters.
                            sql = "select distinct(" & prSelect & ") from finishedstock where instock=1 and " & TORVAVIK.components.tabWIZARD1 & "=@val1 and " & TORVAVIK.components.tabWIZARD2 & "=@val2 and " & TORVAVIK.components.tabWIZARD3 & "=@val3 and osno=@osno"
                        Else
                            sql = "select distinct(" & prSelect & ") from finishedstock where instock=1 and " & TORVAVIK.components.tabWIZARD1 & "=@val1 and " & TORVAVIK.components.tabWIZARD2 & "=@val2 and " & TORVAVIK.components.tabWIZARD3 & "=@val3"
                        End If
                        Dim cmd As New MySqlCommand(sql, TORVAVIK.components.con)
                        cmd.Parameters.AddWithValue("@val1", TORVAVIK.components.listWIZARD1(i))
                        cmd.Parameters.AddWithValue("@val2", TORVAVIK.components.listWIZARD2(j))
                        cmd.Parameters.AddWithValue("@val3", TORVAVIK.components.listWIZARD3(k))
                        cmd.Parameters.AddWithValue("@osno", TORVAVIK.components.wiz_osno)
                        Dim dr As MySqlDataReader = cmd.ExecuteReader
                        Try
                            While dr.Read
                                ' A NULL in the column makes GetString throw. The outer Catch then
                                ' shows a message, and lbAll stays empty because it is filled only
                                ' after every query has finished.
                                list1.Add(dr.GetString(0))
                            End While
                        Finally
                            dr.Close()
                        End Try
                    Next
                Next
            Next
            Dim flag As Boolean = False
            ' The "" sentinel gives the first comparison something to match, and it means an empty
            ' value from the database counts as already present. Example: list1 = {"A","B","A",""}
            ' gives list2 = {"","A","B"}, so lbAll shows A and B.
            list2.Add("")
            For i = 0 To list1.Count - 1
                flag = False
                For j = 0 To list2.Count - 1
                    If list2(j) = list1(i) Then
                        flag = True
                    End If
                Next
                If (flag = False) Then
                    list2.Add(list1(i))
                End If
            Next
            ' Starts at 1 to skip the sentinel at index 0.
            For i = 1 To list2.Count - 1
                lbAll.Items.Add(list2(i))
            Next
        Catch ex As Exception
            MsgBox("Error in loading data", MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Copies every lbAll item to lbSelected in order, then clears lbAll. Errors are ignored.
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
    ''' With nothing highlighted, SelectedIndex is -1, so Items(-1) throws and the fallback moves
    ''' the first item instead. If lbAll is empty, the fallback throws too and nothing happens.
    ''' </summary>
    Private Sub btnSelectOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectOne.Click
        Dim a As Integer
        a = lbAll.SelectedIndex
        Try
            lbSelected.Items.Add(lbAll.Items(a).ToString)
            lbAll.Items.RemoveAt(a)
        Catch ex As Exception
            Try
                lbSelected.Items.Add(lbAll.Items(0).ToString)
                lbAll.Items.RemoveAt(0)
            Catch ex1 As Exception
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Same as btnSelectOne but in the other direction. With no selection, the first item of
    ''' lbSelected goes back to lbAll.
    ''' </summary>
    Private Sub btnDeSelectOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeSelectOne.Click
        Dim a As Integer
        a = lbSelected.SelectedIndex
        Try
            lbAll.Items.Add(lbSelected.Items(a).ToString)
            lbSelected.Items.RemoveAt(a)
        Catch ex As Exception
            Try
                lbAll.Items.Add(lbSelected.Items(0).ToString)
                lbSelected.Items.RemoveAt(0)
            Catch ex1 As Exception
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Returned items are appended to the end of lbAll, so the order lbAll had when it was loaded
    ''' is not restored.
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
    ''' Hides this form and shows Wizard3 modally. This form closes only after Wizard3 is dismissed.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Dim frm3 As New Wizard3
        Me.Hide()
        frm3.ShowDialog()
        frm3.Focus()
        Me.Close()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

    End Sub

    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        Call printToExcel()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the template from StartupPath and writes the company name and address into rows 1 and
    ''' 2, the headers into row 5 (columns B to F), and one row per combination that has stock,
    ''' starting at row 6. It ends with a blank row and a total, then saves a timestamped copy. The
    ''' return value is set to False and never changed.
    ''' </summary>
    Public Function printToExcel() As Boolean
        printToExcel = False
        Dim finalSelect1, tabWIZARD1A, tabWIZARD2A, tabWIZARD3A As String
        Dim total As Integer = 0
        ' Start EXCEL and get Application object
        Dim oExcel As New excel.Application
        ' open a workbook
        Dim oBook As excel.Workbook = oExcel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\CarpetStockWizard4.xls")
        ' Expects the template to contain a worksheet named "sheet1".
        Dim oSheet As excel.Worksheet = oBook.Worksheets("sheet1")
        ' Excel is shown at once, so the user watches the sheet being filled.
        oExcel.Application.Visible = True

        'company name and address
        oSheet.Cells(1, 1) = TORVAVIK.components.CompanyNam
        oSheet.Cells(2, 1) = TORVAVIK.components.Ad
        ' The "siz" to "Size" mapping affects only the header text; the SQL still uses the raw
        ' column names.
        If finalSelect = "siz" Then
            finalSelect1 = "Size"
        Else
            finalSelect1 = finalSelect
        End If
        If TORVAVIK.components.tabWIZARD1 = "siz" Then
            tabWIZARD1A = "Size"
        Else : tabWIZARD1A = TORVAVIK.components.tabWIZARD1
        End If
        If TORVAVIK.components.tabWIZARD2 = "siz" Then
            tabWIZARD2A = "Size"
        Else : tabWIZARD2A = TORVAVIK.components.tabWIZARD2
        End If
        If TORVAVIK.components.tabWIZARD3 = "siz" Then
            tabWIZARD3A = "Size"
        Else : tabWIZARD3A = TORVAVIK.components.tabWIZARD3
        End If

        oSheet.Cells(5, 2) = tabWIZARD1A
        oSheet.Cells(5, 3) = tabWIZARD2A
        oSheet.Cells(5, 4) = tabWIZARD3A
        oSheet.Cells(5, 5) = finalSelect1
        oSheet.Cells(5, 6) = "Quantity"
        ' Next output row; data starts at row 6, just below the header row 5.
        Dim i1 As Integer = 6
        Try
            For i = 0 To TORVAVIK.components.listWIZARD1.Count - 1
                For j = 0 To TORVAVIK.components.listWIZARD2.Count - 1
                    For k = 0 To TORVAVIK.components.listWIZARD3.Count - 1
                        For l = 0 To lbSelected.Items.Count - 1
                            Dim ii As Integer = 0
                            Dim sql As String
                            ' The osno filter here follows CheckBox1 and ComboBox1.Text, not
                            ' wiz_osno as in btnDone.
                            If CheckBox1.Checked = True Then
                                sql = "select baleno from finishedstock where " & TORVAVIK.components.tabWIZARD1 & "=@val1 and " & TORVAVIK.components.tabWIZARD2 & "=@val2 and " & TORVAVIK.components.tabWIZARD3 & "=@val3 and " & finalSelect & "=@sel and osno = @osno and instock=1"
                            Else
                                sql = "select baleno from finishedstock where " & TORVAVIK.components.tabWIZARD1 & "=@val1 and " & TORVAVIK.components.tabWIZARD2 & "=@val2 and " & TORVAVIK.components.tabWIZARD3 & "=@val3 and " & finalSelect & "=@sel and instock=1"
                            End If
                            Dim cmd As New MySqlCommand(sql, TORVAVIK.components.con)
                            cmd.Parameters.AddWithValue("@val1", TORVAVIK.components.listWIZARD1(i))
                            cmd.Parameters.AddWithValue("@val2", TORVAVIK.components.listWIZARD2(j))
                            cmd.Parameters.AddWithValue("@val3", TORVAVIK.components.listWIZARD3(k))
                            cmd.Parameters.AddWithValue("@sel", lbSelected.Items(l).ToString)
                            cmd.Parameters.AddWithValue("@osno", ComboBox1.Text)
                            ' Counts the matching in-stock rows by reading them one by one, so ii
                            ' is the number of baleno rows for this combination.
                            Dim dr As MySqlDataReader = cmd.ExecuteReader
                            While dr.Read
                                ii += 1
                            End While
                            dr.Close()
                            ' Combinations with no rows are skipped. For example, counts of 3, 0
                            ' and 2 give two sheet rows and a total of 5.
                            If ii > 0 Then
                                ' The leading apostrophe makes Excel keep each value as text, so
                                ' values such as "5x8" or ones with leading zeros are not turned
                                ' into dates or numbers.
                                oSheet.Cells(i1, 2) = "'" & TORVAVIK.components.listWIZARD1(i)
                                oSheet.Cells(i1, 3) = "'" & TORVAVIK.components.listWIZARD2(j)
                                oSheet.Cells(i1, 4) = "'" & TORVAVIK.components.listWIZARD3(k)
                                oSheet.Cells(i1, 5) = "'" & lbSelected.Items(l).ToString
                                oSheet.Cells(i1, 6) = ii
                                total += ii
                                i1 += 1
                            End If
                        Next
                    Next
                Next
            Next
            ' Leaves one blank row before the total. With data at rows 6 and 7, i1 is 8 after the
            ' loop and the total goes on row 9.
            i1 += 1
            oSheet.Cells(i1, 5) = "Total : "
            oSheet.Cells(i1, 6) = total
        Catch ex As Exception
            ' On error, the rows already written stay, no total is written, and saving still
            ' follows.
            MsgBox("Error in transferring data to Excel Sheet.", MsgBoxStyle.Critical, "Error")
        End Try
        ' save changes
        Try
            ' The file name has minute resolution on a 24-hour clock, so saves in the same minute
            ' produce the same name.
            oBook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\Carpet_Stock_Wizard4_" & Format(DateTime.Now, "d_M_yyyy H_m"), Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, excel.XlSaveAsAccessMode.xlNoChange, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing)
            ' release references
            releaseObject(oExcel)
            ' Excel is never quit, so the workbook stays open in the visible window; these calls
            ' only drop the interop references.
            releaseObject(oBook)
            releaseObject(oSheet)
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' ReleaseComObject lowers the COM reference count. Setting obj to Nothing clears only this
    ''' ByVal copy. GC.Collect forces the released wrappers to be collected.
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
    ''' Rebuilds sortcarpetstring with one row per matching in-stock finishedstock row, for every
    ''' combination and every selected value. Column 4 is passed through sizesetting.ms when a
    ''' mapping exists. Reading uses con, while lookups and inserts use con1 because con holds the
    ''' open reader. Afterwards the method closes this form and shows StockDetail.
    ''' </summary>
    Public Function chrtprnt()
        Dim cmd1 As MySqlCommand
        Dim sql1 As String
        sql1 = "delete from sortcarpetstring"
        cmd1 = New MySqlCommand(sql1, TORVAVIK.components.con)
        ' The table is emptied before the loops, so it holds only this run's rows. An exception
        ' later leaves it partly filled.
        cmd1.ExecuteNonQuery()

        For i2 = 0 To TORVAVIK.components.listWIZARD1.Count - 1
            For j = 0 To TORVAVIK.components.listWIZARD2.Count - 1
                For k = 0 To TORVAVIK.components.listWIZARD3.Count - 1
                    For l = 0 To lbSelected.Items.Count - 1
                        Dim sql, sql2, sql3 As String
                        Dim siz As String
                        If TORVAVIK.components.wiz_osno <> "" Then
                            sql = "select * from finishedstock where " & TORVAVIK.components.tabWIZARD1 & "=@val1 and " & TORVAVIK.components.tabWIZARD2 & "=@val2 and " & TORVAVIK.components.tabWIZARD3 & "=@val3 and " & finalSelect & "=@sel and instock=1 and osno = @osno"
                        Else
                            sql = "select * from finishedstock where " & TORVAVIK.components.tabWIZARD1 & "=@val1 and " & TORVAVIK.components.tabWIZARD2 & "=@val2 and " & TORVAVIK.components.tabWIZARD3 & "=@val3 and " & finalSelect & "=@sel and instock=1"
                        End If
                        Dim cmd As New MySqlCommand(sql, TORVAVIK.components.con)
                        cmd.Parameters.AddWithValue("@val1", TORVAVIK.components.listWIZARD1(i2))
                        cmd.Parameters.AddWithValue("@val2", TORVAVIK.components.listWIZARD2(j))
                        cmd.Parameters.AddWithValue("@val3", TORVAVIK.components.listWIZARD3(k))
                        cmd.Parameters.AddWithValue("@sel", lbSelected.Items(l).ToString)
                        cmd.Parameters.AddWithValue("@osno", TORVAVIK.components.wiz_osno)
                        Dim dr As MySqlDataReader = cmd.ExecuteReader

                        Try
                        While dr.Read
                            siz = Nothing
                            ' con1 is opened and closed around each lookup and each insert. It
                            ' must be closed on entry, because Open on an already open connection
                            ' throws.
                            TORVAVIK.components.con1.Open()
                            sql2 = "Select ms from sizesetting where finishing=@finishing"
                            Dim cmd2 As New MySqlCommand(sql2, TORVAVIK.components.con1)
                            cmd2.Parameters.AddWithValue("@finishing", dr.GetString(4))
                            Dim dr1 As MySqlDataReader = cmd2.ExecuteReader
                            Try
                                ' If several ms rows match, the last one read is kept.
                                While dr1.Read
                                    siz = dr1.GetString(0)
                                End While
                            Catch ex As Exception
                                siz = Nothing
                            Finally
                                TORVAVIK.components.con1.Close()
                                dr1.Close()
                            End Try
                            Dim sizVal As String
                            ' For a String, VB treats Nothing and "" as equal, so both a missing
                            ' mapping and an empty ms fall back to the raw column 4 value.
                            If siz = Nothing Then
                                sizVal = dr.GetString(4)
                            Else : sizVal = siz
                            End If
                            sql3 = "insert into sortcarpetstring values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9)"
                            Dim cmd3 As New MySqlCommand(sql3, TORVAVIK.components.con1)
                            cmd3.Parameters.AddWithValue("@p1", dr.GetString(1))
                            cmd3.Parameters.AddWithValue("@p2", sizVal)
                            cmd3.Parameters.AddWithValue("@p3", dr.GetString(2))
                            cmd3.Parameters.AddWithValue("@p4", dr.GetString(3))
                            cmd3.Parameters.AddWithValue("@p5", dr.GetString(5))
                            cmd3.Parameters.AddWithValue("@p6", dr.GetString(0))
                            cmd3.Parameters.AddWithValue("@p7", dr.GetString(0))
                            cmd3.Parameters.AddWithValue("@p8", dr.GetString(11))
                            cmd3.Parameters.AddWithValue("@p9", dr.GetString(10))
                            ' A failed insert is ignored, and the loop goes on with the next stock
                            ' row.
                            Try
                                TORVAVIK.components.con1.Open()
                                cmd3.ExecuteNonQuery()
                            Catch ex As Exception
                            Finally
                                TORVAVIK.components.con1.Close()
                            End Try
                        End While
                        Finally
                        dr.Close()
                        End Try
                    Next
                Next
            Next
        Next
        MsgBox("For Chart Print or Details Print first click on View All Button then Print Button", MsgBoxStyle.Information, "Click on View All Button")
        Button1.Enabled = True
        Button1.Text = "Chart Print"
        Me.Close()
        ' Closing the default StockDetail instance disposes it, so StockDetail.Show() below brings
        ' up a fresh default instance.
        StockDetail.Close() 'close stockdetail form
        Dim stck As New TORVAVIK.StockDetail
        StockDetail.Show()
    End Function

    ''' <summary>
    ''' Shows "Wait" and disables the button while chrtprnt runs. On failure it shows the error,
    ''' restores "&amp;Show" and returns without touching StockDetail.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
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

        ' Runs after chrtprnt has reopened StockDetail, so these calls act on the new default
        ' instance and start its bgShowAll worker.
        StockDetail.lst.Items.Clear()
        StockDetail.ttl.Visible = False
        StockDetail.ProgressBar1.Visible = True
        StockDetail.lblLoad.Visible = True
        StockDetail.bgShowAll.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' ComboBox1 and Label1 follow the checkbox. The combo text is kept while hidden, and
    ''' printToExcel checks CheckBox1.Checked, not visibility.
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
