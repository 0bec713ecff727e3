' Lets the user pick a stock category (quality, design, size or colour), load that category's
' distinct in-stock values from finishedstock, optionally limited to one osno, and move the values
' they want into a selected list. Done fixes the category in finalSelect and fills the left list;
' after that, Finish counts the bales for each selected value into an Excel report, and Next or
' Button2 hand the selection to Wizard2 through the shared TORVAVIK.components fields. ras
' rebuilds the sortcarpetstring table from the selected rows and opens StockDetail. Queries run on
' the shared connection con, and ras also uses con1.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Public Class Wizard1
    ''' <summary>
    ''' Holds the category most recently chosen by a radio handler: the column name used in the Done
    ''' query.
    ''' </summary>
    Dim prSelect As String
    ''' <summary>
    ''' Copy of prSelect taken when Done is pressed, so changing the radio buttons afterwards does
    ''' not change what Next, Finish or ras work on until Done runs again.
    ''' </summary>
    Dim finalSelect As String
    ''' <summary>
    ''' Set only by orderSearch to the three category columns other than the selected one.
    ''' </summary>
    Dim var1, var2, var3 As String
    ''' <summary>
    ''' Class-level loop counter reused by the loops in several methods, so none of those loops may
    ''' call another while iterating.
    ''' </summary>
    Dim i As Integer


    ''' <summary>
    ''' Resets the form and the shared wizard state so nothing from an earlier run leaks into this
    ''' one. Finish stays disabled until Done has loaded values and set finalSelect.
    ''' </summary>
    Private Sub Wizard1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.btnFinish.Enabled = False
        Me.rbDesign.Checked = False
        Me.rbColor.Checked = False
        Me.rbSize.Checked = False
        Me.rbQuality.Checked = True
        RadioButton1.Checked = True
        RadioButton2.Checked = False
        ' Clears all four shared wizard lists and category flags, not just the first.
        TORVAVIK.components.listWIZARD1.Clear()
        TORVAVIK.components.listWIZARD2.Clear()
        TORVAVIK.components.listWIZARD3.Clear()
        TORVAVIK.components.listWIZARD4.Clear()
        TORVAVIK.components.boolQUALITY = False
        TORVAVIK.components.boolDESIGN = False
        TORVAVIK.components.boolSIZE = False
        TORVAVIK.components.boolCOLOR = False
        ' Reads from con before any other query runs, so the open connection must exist before the
        ' form loads.
        load_osno()
        wiz_osno = ""
    End Sub

    ''' <summary>
    ''' Fills the osno combo and its autocomplete source with the distinct osno values in
    ''' finishedstock. A read failure shows a message, and the reader is closed in Finally so con
    ''' stays usable.
    ''' </summary>
    Sub load_osno()
        ComboBox1.Items.Clear()
        Dim cmd As New MySqlCommand("select distinct(osno) from finishedstock order by osno", con)
        Dim reader As MySqlDataReader = cmd.ExecuteReader
        Try
            While reader.Read
                ComboBox1.Items.Add(reader.GetString(0))
                ComboBox1.AutoCompleteCustomSource.Add(reader.GetString(0))
            End While
        Catch ex As Exception
            MsgBox("Error in loading osno", MsgBoxStyle.Critical, "Error")
        Finally
            reader.Close()
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Also handles RadioButton1. The handler runs when either button is checked or unchecked, and
    ''' it always empties both lists, so values loaded for one category are never mixed with
    ''' another.
    ''' </summary>
    Private Sub rbQuality_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbQuality.CheckedChanged, RadioButton1.CheckedChanged
        prSelect = "Quality"
        lblAll.Text = "All Quality"
        lblSelected.Text = "Selected Quality"
        lbAll.Items.Clear()
        lbSelected.Items.Clear()
    End Sub

    Private Sub rbDesign_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDesign.CheckedChanged, RadioButton3.CheckedChanged
        prSelect = "Design"
        lblAll.Text = "All Design"
        lblSelected.Text = "Selected Design"
        lbAll.Items.Clear()
        lbSelected.Items.Clear()
    End Sub

    Private Sub rbSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSize.CheckedChanged, RadioButton4.CheckedChanged
        ' The size column is named siz, so this value goes straight into SQL as a column name.
        prSelect = "siz"
        lblAll.Text = "All Size"
        lblSelected.Text = "Selected Size"
        lbAll.Items.Clear()
        lbSelected.Items.Clear()
    End Sub

    Private Sub rbColor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbColor.CheckedChanged, RadioButton2.CheckedChanged
        prSelect = "Color"
        lblAll.Text = "All Color"
        lblSelected.Text = "Selected Color"
        lbAll.Items.Clear()
        lbSelected.Items.Clear()
    End Sub

    ''' <summary>
    ''' Also handles Button1. Lists every distinct value of the chosen column among in-stock rows,
    ''' sorted by that column. With CheckBox1 ticked, only rows whose osno equals the combo text are
    ''' listed.
    ''' </summary>
    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click, Button1.Click
        Dim command As MySqlCommand
        Dim commandString As String
        Dim reader As MySqlDataReader

        lbAll.Items.Clear()
        lbSelected.Items.Clear()
        btnFinish.Enabled = True
        finalSelect = prSelect

        ' The column name can't be a parameter, so prSelect is joined into the SQL text. Only the
        ' osno value is bound.
        If CheckBox1.Checked Then
            commandString = "select distinct(" & prSelect & ") from finishedstock where instock=1 and osno=@osno order by " & prSelect
        Else
            commandString = "select distinct(" & prSelect & ") from finishedstock where instock=1 order by " & prSelect
        End If
        command = New MySqlCommand(commandString, con)
        ' Added in both branches, and used only by the query built when CheckBox1 is ticked.
        command.Parameters.AddWithValue("@osno", ComboBox1.Text)
        reader = command.ExecuteReader
        Try
            While reader.Read
                lbAll.Items.Add(reader.GetString(0))
            End While
            reader.Close()
        Catch ex As Exception
            reader.Close()
            MsgBox("Error in loading data", MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Copies every item across in order, then empties the source, so moving all and back keeps the
    ''' original order.
    ''' </summary>
    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Try
            For i = 0 To lbAll.Items.Count - 1
                lbSelected.Items.Add(lbAll.Items.Item(i).ToString)
            Next
            lbAll.Items.Clear()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnDeSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeSelectAll.Click
        Try
            For i = 0 To lbSelected.Items.Count - 1
                lbAll.Items.Add(lbSelected.Items.Item(i).ToString)
            Next
            lbSelected.Items.Clear()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' With no selection SelectedIndex is -1, Item(-1) throws, and the fallback moves the first
    ''' item instead. If the list is empty, that second attempt also throws and is ignored, so
    ''' nothing happens.
    ''' </summary>
    Private Sub btnSelectOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectOne.Click
        Dim seld As Integer = lbAll.SelectedIndex
        Try
            lbSelected.Items.Add(lbAll.Items.Item(seld).ToString)
            lbAll.Items.RemoveAt(seld)

        Catch ex As Exception
            Try
                lbSelected.Items.Add(lbAll.Items.Item(0).ToString)
                lbAll.Items.RemoveAt(0)
            Catch ex1 As Exception

            End Try
        End Try
    End Sub

    Private Sub btnDeSelectOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeSelectOne.Click
        Dim seld As Integer = lbSelected.SelectedIndex
        Try
            lbAll.Items.Add(lbSelected.Items.Item(seld).ToString)
            lbSelected.Items.RemoveAt(seld)

        Catch ex As Exception
            Try
                lbAll.Items.Add(lbSelected.Items.Item(0).ToString)
                lbSelected.Items.RemoveAt(0)
            Catch ex1 As Exception

            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Requires at least one selected value. The selection goes into listWIZARD1, the category into
    ''' tabWIZARD1, and one boolean flag is set, all on TORVAVIK.components, before Wizard2 opens
    ''' modally.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If lbSelected.Items.Count = 0 Then
            MsgBox("Please Select Data, then press Next.", MsgBoxStyle.Exclamation, "No Data Found")
        Else
            TORVAVIK.components.listWIZARD1.Clear()
            TORVAVIK.components.tabWIZARD1 = finalSelect
            ' wiz_osno keeps the blank value set at Load unless the osno filter is on and the
            ' combo has text.
            If CheckBox1.Checked Then
                If ComboBox1.Text <> "" Then
                    wiz_osno = ComboBox1.Text
                End If
            End If
            Try
                ' These match the capitalised values the radio handlers set, including siz for
                ' size.
                If finalSelect = "Quality" Then
                    TORVAVIK.components.boolQUALITY = True
                ElseIf finalSelect = "Design" Then
                    TORVAVIK.components.boolDESIGN = True
                ElseIf finalSelect = "siz" Then
                    TORVAVIK.components.boolSIZE = True
                ElseIf finalSelect = "Color" Then
                    TORVAVIK.components.boolCOLOR = True
                End If
                For i = 0 To lbSelected.Items.Count - 1
                    TORVAVIK.components.listWIZARD1.Add(lbSelected.Items.Item(i).ToString)
                Next
                Me.Close()
                Dim w2 = New Wizard2
                Me.Hide()
                w2.ShowDialog()
                w2.Focus()

            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes the report first and closes the form afterwards, so the form stays open while Excel
    ''' is filled.
    ''' </summary>
    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        printToExcel()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Chooses the three columns other than finalSelect as var1 to var3. If no branch matches, the
    ''' vars keep their earlier values. It always returns False.
    ''' </summary>
    Public Function orderSearch() As Boolean
        If finalSelect = "quality" Then ' selected stock ;  searching matlab quality waise
            var1 = "design"
            var2 = "color"
            var3 = "siz"
        ElseIf finalSelect = "design" Then
            var1 = "quality"
            var2 = "color"
            var3 = "siz"
        ElseIf finalSelect = "siz" Then
            var1 = "quality"
            var2 = "design"
            var3 = "color"
        ElseIf finalSelect = "color" Then
            var1 = "quality"
            var2 = "design"
            var3 = "siz"
        End If
    End Function

    ''' <summary>
    ''' Opens the template workbook and shows Excel. It writes the company name and address at the
    ''' top and a header in row 5. Each selected value gets its own row from row 6, holding the
    ''' count of in-stock bales that match it (and the osno, when filtered).
    ''' </summary>
    Public Function printToExcel() As Boolean

        Dim date1, stocktype As String
        ' Row where the first data line goes. It moves down one row for each value.
        Dim cursor As Integer = 6
        Dim row, sum As Integer
        row = 0
        sum = 0
        Dim APP As New Excel.Application
        Dim WB As Excel.Workbook = APP.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\CarpetStockWizard1.xls")
        Dim WS As Excel.Worksheet = WB.Worksheets("sheet1")
        APP.Application.Visible = True
        WS.Cells(1, 1) = CompanyNam
        WS.Cells(2, 1) = CompanyAddress1

        ' The heading shows Size instead of the siz column name. Other categories appear as they
        ' are stored.
        If finalSelect = "siz" Then
            stocktype = "Size"
        Else
            stocktype = finalSelect
        End If
        WS.Cells(5, 2) = stocktype
        WS.Cells(5, 3) = "Quantity"
        Try
            For i = 0 To lbSelected.Items.Count - 1
                row = 0
                Dim command As MySqlCommand
                Dim commandString As String
                Dim reader As MySqlDataReader

                If CheckBox1.Checked Then
                    ' Only the bale numbers are fetched, and the loop below just counts rows. Each
                    ' selected value runs its own query.
                    commandString = "select baleNo from finishedstock where " & finalSelect & "=@value and osno = @osno and instock = 1 "
                Else
                    commandString = "select baleNo from finishedstock where " & finalSelect & "=@value and instock = 1"
                End If
                command = New MySqlCommand(commandString, con)
                command.Parameters.AddWithValue("@value", lbSelected.Items.Item(i).ToString)
                command.Parameters.AddWithValue("@osno", ComboBox1.Text)
                reader = command.ExecuteReader

                While reader.Read
                    row += 1
                End While
                reader.Close()
                ' The leading apostrophe makes Excel keep the value as text, so values such as
                ' sizes are not turned into numbers or dates.
                WS.Cells(cursor, 2) = "'" & lbSelected.Items.Item(i).ToString
                WS.Cells(cursor, 3) = row
                sum = sum + row
                cursor += 1

            Next
            ' Leaves a blank row before the total. For three values with 4, 0 and 2 bales, data
            ' fills rows 6 to 8, the total goes in row 10, and it equals 6.
            cursor += 1
            WS.Cells(cursor, 2) = "Total : "
            WS.Cells(cursor, 3) = sum
        Catch ex As Exception
            MsgBox("Error in transferring data to Excel Sheet.", MsgBoxStyle.Critical, "Error")
        End Try

        Try
            ' The timestamp in the file name uses underscores, so it has no slashes or colons,
            ' which are not allowed in file names.
            date1 = Format(DateTime.Now, "d_M_yyyy H_m")
            WB.SaveAs(Application.StartupPath & "\Common Files\XL_Report\Carpet_Stock_Wizard1_" & date1)
            releaseObject(APP)
            releaseObject(WB)
            releaseObject(WS)
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Empties sortcarpetstring, then inserts one row for each in-stock finishedstock row that
    ''' matches a selected value. The second column takes the ms value from sizesetting when one
    ''' exists for that row's column-4 value. Finally it opens a fresh StockDetail.
    ''' </summary>
    Public Function ras()
        Dim str As String
        Dim command As MySqlCommand
        Dim commandString As String
        Dim reader1 As MySqlDataReader = Nothing
        Dim readers As MySqlDataReader = Nothing
        ' Deletes every row in the table, so each run leaves only the current selection's rows.
        str = "delete from sortcarpetstring"
        command = New MySqlCommand(str, con)
        command.ExecuteNonQuery()
        Dim command3 As MySqlCommand
        Dim command4 As MySqlCommand
        Dim ms As String
        For index As Integer = 0 To lbSelected.Items.Count - 1
            If CheckBox1.Checked Then
                commandString = "select * from finishedstock where " & finalSelect & "=@value and osno = @osno and instock=1"
            Else
                commandString = "select * from finishedstock where " & finalSelect & "=@value and instock=1"
            End If
            command3 = New MySqlCommand(commandString, con)
            command3.Parameters.AddWithValue("@value", lbSelected.Items.Item(index).ToString)
            command3.Parameters.AddWithValue("@osno", ComboBox1.Text)
            reader1 = command3.ExecuteReader
            While reader1.Read
                ' The lookup and insert use con1 because reader1 still holds con open, and a MySQL
                ' connection allows only one open reader at a time.
                con1.Open()
                ms = Nothing
                Dim cmds As String = "Select ms from sizesetting where finishing=@finishing"
                Dim cmd = New MySqlCommand(cmds, con1)
                cmd.Parameters.AddWithValue("@finishing", reader1.GetString(4))
                readers = cmd.ExecuteReader
                Try
                    ' If several sizesetting rows share the same finishing, the last one read
                    ' wins.
                    While readers.Read
                        ms = readers.GetString(0)
                    End While
                    readers.Close()
                    con1.Close()
                Catch ex As Exception
                    ms = Nothing
                Finally
                    con1.Close()
                    readers.Close()
                End Try

                Try
                    con1.Open()
                    commandString = "insert into sortcarpetstring values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9)"
                    command4 = New MySqlCommand(commandString, con1)
                    command4.Parameters.AddWithValue("@p1", reader1.GetString(1))
                    ' When the lookup found no ms, the raw column-4 value from finishedstock is
                    ' stored instead.
                    If ms = Nothing Then
                        command4.Parameters.AddWithValue("@p2", reader1.GetString(4))
                    Else
                        command4.Parameters.AddWithValue("@p2", ms)
                    End If
                    command4.Parameters.AddWithValue("@p3", reader1.GetString(2))
                    command4.Parameters.AddWithValue("@p4", reader1.GetString(3))
                    command4.Parameters.AddWithValue("@p5", reader1.GetString(5))
                    ' Column 0 is stored in both p6 and p7, and columns 11 and 10 fill the last
                    ' two parameters in that order.
                    command4.Parameters.AddWithValue("@p6", reader1.GetString(0))
                    command4.Parameters.AddWithValue("@p7", reader1.GetString(0))
                    command4.Parameters.AddWithValue("@p8", reader1.GetString(11))
                    command4.Parameters.AddWithValue("@p9", reader1.GetString(10))
                    command4.ExecuteNonQuery()
                    con1.Close()
                Catch ex As Exception
                Finally
                    con1.Close()
                End Try
            End While
            reader1.Close()
        Next
        Try
            reader1.Close()
            readers.Close()
            con1.Close()
        Catch ex As Exception

        End Try

        ' Enables Button2 and relabels it before the form closes and StockDetail replaces it.
        Button2.Enabled = True
        Button2.Text = "Chart Print"

        Me.Hide()
        Me.Close()
        StockDetail.Close()
        Dim stockdet As StockDetail = New StockDetail
        StockDetail.Show()


    End Function


    ''' <summary>
    ''' Releases the Excel COM reference so the Excel process is not held open. GC.Collect sits in
    ''' Finally, so it runs even when the release throws.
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

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' Quality is only the default: a category the user has picked is kept.
        If Not (rbDesign.Checked Or rbSize.Checked Or rbColor.Checked) Then rbQuality.Checked = True
    End Sub

    ''' <summary>
    ''' Not connected to any event here (Button1 is handled by btnDone_Click). It runs ras when
    ''' called directly.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ras()
    End Sub

    ''' <summary>
    ''' Identical to btnNext_Click: it stores the same shared wizard state and opens Wizard2.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If lbSelected.Items.Count = 0 Then
            MsgBox("Please Select Data, then press Next.", MsgBoxStyle.Exclamation, "No Data Found")
        Else
            TORVAVIK.components.listWIZARD1.Clear()
            TORVAVIK.components.tabWIZARD1 = finalSelect
            If CheckBox1.Checked Then
                If ComboBox1.Text <> "" Then
                    wiz_osno = ComboBox1.Text
                End If
            End If
            Try
                If finalSelect = "Quality" Then
                    TORVAVIK.components.boolQUALITY = True
                ElseIf finalSelect = "Design" Then
                    TORVAVIK.components.boolDESIGN = True
                ElseIf finalSelect = "siz" Then
                    TORVAVIK.components.boolSIZE = True
                ElseIf finalSelect = "Color" Then
                    TORVAVIK.components.boolCOLOR = True
                End If
                For i = 0 To lbSelected.Items.Count - 1
                    TORVAVIK.components.listWIZARD1.Add(lbSelected.Items.Item(i).ToString)
                Next
                Me.Close()
                Dim w2 = New Wizard2
                Me.Hide()
                w2.ShowDialog()
                w2.Focus()

            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the osno picker and its label. Whether the checkbox is ticked also decides,
    ''' at query time, whether Done, Finish and ras filter by osno.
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
