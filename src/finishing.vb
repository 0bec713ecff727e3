' Lists carpet bales kept in three fixed stock tables (rawstock, tempstock, finishedstock) or in
' per-process tables whose names come from the finishingtype table. It moves bales between these
' tables by setting instock to '0' at the source and inserting or updating a row with instock '1'
' at the destination. On load the form fills its pickers and runs bgFinishing, which reads every
' table while the buttons are disabled and a blinking wait panel shows. Show, issue, send and move
' all end by running bgLoadData, which rebuilds ListView2 through showDataBy. The fields tableName
' and tablNamFinishing are set by tablNam and tableNameFinishing from the combo text, so each
' action calls those before building SQL. Later code reads ListView2 subitems by position, so
' those indexes depend on which layout was last loaded.
Imports MySql.Data.MySqlClient

Public Class finishing
    ''' <summary>
    ''' Class-level counter. transferFromMySql and the For loops in the issue, send and move
    ''' handlers use this field, because they write "For i =" without a local declaration; add_data
    ''' and stockTables declare their own local i instead.
    ''' </summary>
    Dim i As Integer = 0
    ''' <summary>
    ''' Load sets this to True just before starting bgFinishing. DoWork runs the table scan only
    ''' while it is True and then clears it, so the scan runs once per load.
    ''' </summary>
    Dim transferFromMySqlB As Boolean = False
    ''' <summary>
    ''' Source table of the rows now shown in ListView2, as set by tablNam: one of the three stock
    ''' tables, or "finishing" plus a finishingtype tablename. Every update that marks a bale as out
    ''' of stock targets this name.
    ''' </summary>
    Dim tableName As String
    ''' <summary>
    ''' Mirrors cbRemarks. While it is True, selecting a row copies that row's remarks into
    ''' txtRemarks.
    ''' </summary>
    Dim boolRmrks As Boolean = False
    ''' <summary>
    ''' Index of the most recently selected row. The For Each loop in ListView2_SelectedIndexChanged
    ''' writes it, and txtRemarks_TextChanged reads it to know which row's remarks to overwrite.
    ''' </summary>
    Dim index As Integer
    ''' <summary>
    ''' Order matters here. add_table must run before add_comb so the three fixed stock names come
    ''' first in the combo. transferFromMySqlB must be True before RunWorkerAsync, because DoWork
    ''' tests it. Timer1 and PanelFirst stay active until bgFinishing_RunWorkerCompleted turns them
    ''' off.
    ''' </summary>
    Private Sub finishing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.DoubleBuffered = True
        cmbFinishingType.Items.Clear()
        add_table()
        add_comb()
        loadFinisher()
        loadWork()
        PanelMoveTo.Visible = False
        PanelSendTo.Visible = False
        PanelRmrks.Visible = False
        transferFromMySqlB = True
        Timer1.Enabled = True
        PanelFirst.Visible = True
        bgFinishing.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Adds the first column of every finishingtype row to lbWork. The issue methods later look up
    ''' the selected lbWork text as a finishingname, so this column must hold the same values that
    ''' add_comb reads. The function never assigns a result, so it returns False.
    ''' </summary>
    Public Function loadWork() As Boolean
        Dim str As String = "select * from finishingtype"
        Dim re As MySqlDataReader
        Try
            ' The command is built inside the Try, so a failure to create or run it shows the
            ' error box instead of escaping to Load.
            Dim cmd As MySqlCommand = New MySqlCommand(str, con)
            re = cmd.ExecuteReader()
            While re.Read()
                lbWork.Items.Add(re.GetString(0))
            End While
            re.Close()
        Catch ex As Exception
            MsgBox("Error in Loading Work.", MsgBoxStyle.Critical, "Error")
        Finally
            ' The reader is closed again here even after a normal close. A reader left open on con
            ' would block the next ExecuteReader on that connection.
            If re IsNot Nothing Then re.Close()
        End Try
    End Function
    ''' <summary>
    ''' Reads the highest challan number in finishing1 and puts that value plus one into
    ''' txtChallanNo. For example, a maximum of 41 gives "42". The aggregate query returns a single
    ''' row, so the loop assigns chal once.
    ''' </summary>
    Public Function Chln()
        Dim str As String = "select max(challan) from finishing1"
        Dim cmd As MySqlCommand = New MySqlCommand(str, con)
        Dim re As MySqlDataReader
        Dim chal As Integer
        Try
            re = cmd.ExecuteReader()
            While re.Read()
                chal = re.GetValue(0)
            End While
            re.Close()
            ' The Integer sum is converted to text on assignment. If max returns NULL, as it does
            ' for an empty table, the assignment above raises and this line is skipped, so the
            ' error box appears.
            txtChallanNo.Text = chal + 1
        Catch ex As Exception
            MsgBox("Error in loading challan no.", MsgBoxStyle.Critical, "Error")
        Finally
            re.Close()
        End Try
    End Function
    ''' <summary>
    ''' Adds every finisher fid to cmbFinisherId. Errors are ignored, so a failed query leaves the
    ''' combo with whatever was read before the failure.
    ''' </summary>
    Public Function loadFinisher() As Boolean
        Dim str As String = "select fid from finisher"
        Dim re As MySqlDataReader
        Try
            Dim cmd As MySqlCommand = New MySqlCommand(str, con)
            re = cmd.ExecuteReader()
            While re.Read()
                cmbFinisherId.Items.Add(re.GetString(0))
            End While
            re.Close()
        Catch ex As Exception

        Finally
            If re IsNot Nothing Then re.Close()
        End Try

    End Function
    ''' <summary>
    ''' Runs on bgFinishing's worker thread, so the controls are disabled through Invoke on the UI
    ''' thread. It counts the finishingtype rows, builds an array with the three stock tables
    ''' followed by one "finishing" table per type, then reads each of those tables from start to
    ''' end. bgFinishing_RunWorkerCompleted re-enables the controls when this returns.
    ''' </summary>
    Public Function transferFromMySql() As Boolean
        Dim cm As OleDb.OleDbCommand
        Dim cmd As New MySqlCommand, re As MySqlDataReader
        Me.Invoke(New MethodInvoker(Sub()
                                        btnIssue.Enabled = False
                                        btnPrintChallan.Enabled = False
                                        btnSendToStock.Enabled = False
                                        btnShowData.Enabled = False
                                        btnClose.Enabled = False
                                        btnPrint.Enabled = False
                                        btnMoveTo.Enabled = False
                                        btnFinisherList.Enabled = False
                                        btnCreateNew.Enabled = False
                                        btnFinishingDetails.Enabled = False
                                        cmbFinishingType.Enabled = False
                                    End Sub))
        Try
            Dim str As String = "select tablename from finishingtype"
            Dim cmd1 As MySqlCommand = New MySqlCommand(str, con)
            re = cmd1.ExecuteReader
            ' The first pass only counts the rows, which sets the size of the table array declared
            ' below.
            i = 0
            Try
                While re.Read
                    i += 1
                End While
                re.Close()
                ' In VB, Dim table(i) declares indexes 0 through i. Adding 2 to the row count n
                ' therefore gives n + 3 slots: three fixed stock tables and n type tables. For
                ' example, 4 types give i = 6 and indexes 0 to 6.
                i = i + 2
            Catch ex As Exception
            Finally
                re.Close()
            End Try
            ' Indexes 0 to 2 hold fixed stock table names that are queried as they are. Indexes 3
            ' and up are filled from the second pass over finishingtype.
            Dim table(i) As String
            table(0) = "finishedstock"
            table(1) = "rawstock"
            table(2) = "tempstock"
            str = "select tablename from finishingtype"
            cmd = New MySqlCommand(str, con)
            re = cmd.ExecuteReader
            ' Filling starts at 3 so the type tables come after the three fixed names. The query
            ' runs again, so its rows must still match the count taken above, or the index runs
            ' past the array and the outer Catch fires.
            i = 3
            Try
                While re.Read
                    table(i) = re.GetString(0)
                    i += 1
                End While
                re.Close()
            Catch ex As Exception

            Finally
                re.Close()
            End Try
            ' Uses the class field i as the loop variable. Each reader is read to its end and
            ' closed before the next table is opened, because con allows one open reader at a
            ' time.
            For i = 0 To 2
                str = "select * from " & table(i)
                cmd = New MySqlCommand(str, con)
                Dim rr As MySqlDataReader = cmd.ExecuteReader()
                Try
                    While rr.Read()
                    End While
                    rr.Close()
                Catch ex As Exception

                Finally
                    rr.Close()
                End Try
            Next
            ' Type tables are queried with a "finishing" prefix. A tablename value T is read from
            ' the table "finishingT", the same naming tablNam and the issue methods use.
            For i = 3 To table.Length - 1
                str = "select * from finishing" & table(i)
                cmd = New MySqlCommand(str, con)
                Dim rk As MySqlDataReader = cmd.ExecuteReader()
                Try
                    While rk.Read()
                    End While
                    rk.Close()
                Catch ex As Exception
                Finally
                    rk.Close()
                End Try
            Next
        Catch ex As Exception
            ' Any failure outside the inner Try blocks ends the scan with this message.
            ' RunWorkerCompleted still fires afterwards, so the controls are re-enabled anyway.
            MsgBox("Error in analyzing data.", MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click
        FadeClose(Me)
    End Sub
    ''' <summary>
    ''' These three exact strings are compared throughout the form (showDataBy, tablNam,
    ''' btnIssue_Click, sendToStock, btnMove_Click and the remarks handlers). They decide between
    ''' the ten-column stock layout and the six-column finishing layout, so changing the text here
    ''' changes that branching.
    ''' </summary>
    Public Function add_table() As Boolean
        cmbFinishingType.Items.Add("Raw Stock")
        cmbFinishingType.Items.Add("Finished Stock")
        cmbFinishingType.Items.Add("Temp Stock")
    End Function
    ''' <summary>
    ''' Appends each finishingname after the three stock names. ExecuteReader runs before the Try,
    ''' so a failing query raises into finishing_Load instead of showing the message box.
    ''' </summary>
    Public Function add_comb() As Boolean
        Dim add As String = "select finishingname from finishingtype"
        Dim com As MySqlCommand = New MySqlCommand(add, con)
        Dim dr As MySqlDataReader = com.ExecuteReader()
        Try
            While (dr.Read())
                cmbFinishingType.Items.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox("Error in Loading data.", MsgBoxStyle.Critical, "Error")
        Finally
            dr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds ListView2 for a process type. It looks up the type's tablename from the combo text
    ''' and lists the rows of "Finishing" plus that name whose instock is '1'. The resulting layout
    ''' has bale no. at subitem 1, id at 2, length at 4 and remarks at 5. issueCarpetFinishing,
    ''' sendToStock and btnMove_Click depend on those positions.
    ''' </summary>
    Public Function add_data() As Boolean
        Dim dr, dr1 As MySqlDataReader
        ListView2.Clear()
        ListView2.Columns.Add("Order Sheet no.", 100)
        ListView2.Columns.Add("Bale No.", 100)
        ListView2.Columns.Add("ID", 100)
        ListView2.Columns.Add("In Stock", 100)
        ListView2.Columns.Add("Length", 100)
        ListView2.Columns.Add("Remarks", 100)
        Try
            Dim tblQuery As String = "select tablename from finishingtype where finishingname=@name"
            Dim tblCmd As MySqlCommand = New MySqlCommand(tblQuery, con)
            tblCmd.Parameters.AddWithValue("@name", cmbFinishingType.Text)
            dr = tblCmd.ExecuteReader()
            ' If no finishingtype row matches the combo text, Read returns False and GetString
            ' throws. The Catch then shows the message and the list keeps only its column headers.
            dr.Read()
            Dim tblName As String = dr.GetString(0)
            dr.Close()
            Dim dataQuery As String = "select * from Finishing" & tblName & " where instock='1'"
            Dim dataCmd As MySqlCommand = New MySqlCommand(dataQuery, con)
            dr1 = dataCmd.ExecuteReader()
            ' This local i starts at 0 because ListView2.Clear removed all items. It keeps
            ' Items(i) pointing at the item just added.
            Dim i As Integer
            While (dr1.Read())
                ListView2.Items.Add(dr1.GetString(0))
                ' Source column 2 goes under "Bale No." and column 1 under "ID", so the order of
                ' subitems differs from the table's column order.
                ListView2.Items(i).SubItems.Add(dr1.GetString(2))
                ListView2.Items(i).SubItems.Add(dr1.GetString(1))
                ListView2.Items(i).SubItems.Add(dr1.GetString(3))
                ListView2.Items(i).SubItems.Add(dr1.GetString(4))
                ListView2.Items(i).SubItems.Add(dr1.GetString(5))
                i += 1
            End While
            dr1.Close()
        Catch ex As Exception
            MsgBox("Error in Loading Data.", MsgBoxStyle.Critical, "Error")
        Finally
            dr.Close()
            If dr1 IsNot Nothing Then dr1.Close()
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds ListView2 for one of the three stock tables, showing rows whose instock is '1'.
    ''' Subitems are: 1 bale no., 2 to 6 quality, design, size, color and shape, 7 instock, 8
    ''' length, and 9 a "---" placeholder for remarks. issueCarpet and the stock branch of
    ''' sendToStock read these positions.
    ''' </summary>
    Public Function stockTables() As Boolean
        Dim dr As MySqlDataReader
        ListView2.Clear()
        ListView2.Columns.Add("Order Sheet no.", 100)
        ListView2.Columns.Add("Bale No.", 100)
        ListView2.Columns.Add("Quality.", 100)
        ListView2.Columns.Add("Design", 100)
        ListView2.Columns.Add("Size", 100)
        ListView2.Columns.Add("Color", 100)
        ListView2.Columns.Add("Shape", 100)
        ListView2.Columns.Add("In Stock", 100)
        ListView2.Columns.Add("Length", 100)
        ListView2.Columns.Add("Remarks", 100)
        Dim table As String
        ' The table is chosen only for the three stock names; showDataBy sends every other combo
        ' value to add_data instead.
        If cmbFinishingType.Text = "Raw Stock" Then
            table = "rawstock"
        ElseIf cmbFinishingType.Text = "Temp Stock" Then
            table = "tempstock"
        ElseIf cmbFinishingType.Text = "Finished Stock" Then
            table = "finishedstock"
        End If
        ' Closing and reopening con before the query means the read starts on a freshly opened
        ' connection, with no reader left over from an earlier call.
        con.Close()
        con.Open()
        Try
            Dim a As String = "select * from " + table + " where instock='1'"
            Dim co As MySqlCommand = New MySqlCommand(a, con)
            dr = co.ExecuteReader()
            Dim i As Integer
            While (dr.Read())
                ListView2.Items.Add(dr.GetString(0))
                ListView2.Items(i).SubItems.Add(dr.GetString(1))
                ListView2.Items(i).SubItems.Add(dr.GetString(2))
                ListView2.Items(i).SubItems.Add(dr.GetString(3))
                ListView2.Items(i).SubItems.Add(dr.GetString(4))
                ListView2.Items(i).SubItems.Add(dr.GetString(5))
                ListView2.Items(i).SubItems.Add(dr.GetString(6))
                ListView2.Items(i).SubItems.Add(dr.GetString(7))
                ListView2.Items(i).SubItems.Add(dr.GetString(8))
                ' The stock row's own remarks are not loaded. Every row starts with "---" in
                ' subitem 9 until it is edited through txtRemarks.
                ListView2.Items(i).SubItems.Add("---")
                i += 1
            End While
            dr.Close()
        Catch ex As Exception

        Finally
            dr.Close()

        End Try
    End Function
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        FadeClose(Me)
    End Sub
    ''' <summary>
    ''' Starts the reload only when bgLoadData is idle, but always shows the button as busy.
    ''' bgLoadData_RunWorkerCompleted restores the button. Unchecking cbRemarks hides the remarks
    ''' panel before the list changes.
    ''' </summary>
    Private Sub btnShowData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowData.Click
        If Not bgLoadData.IsBusy Then bgLoadData.RunWorkerAsync()
        btnShowData.Enabled = False
        btnShowData.Text = "Wait..."
        cbRemarks.Checked = False
    End Sub
    ''' <summary>
    ''' Chooses the loader by combo text. The three stock names use stockTables, and any other text
    ''' is treated as a finishingname and passed to add_data.
    ''' </summary>
    Public Function showDataBy() As Boolean
        If cmbFinishingType.Text = "Raw Stock" Then
            stockTables()
        ElseIf cmbFinishingType.Text = "Finished Stock" Then
            stockTables()
        ElseIf cmbFinishingType.Text = "Temp Stock" Then
            stockTables()
        Else
            add_data()
        End If
    End Function
    ''' <summary>
    ''' Runs on a worker thread. Clearing the flag after the scan keeps a later run of bgFinishing
    ''' from repeating the scan.
    ''' </summary>
    Private Sub bgFinishing_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgFinishing.DoWork
        If transferFromMySqlB = True Then
            transferFromMySql()
            transferFromMySqlB = False
        End If
    End Sub
    ''' <summary>
    ''' Each tick flips the visibility of both labels, so they blink out of step with each other
    ''' until the completion handler stops the timer.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If lblAnalyze.Visible = True Then
            lblAnalyze.Visible = False
        Else
            lblAnalyze.Visible = True
        End If
        If lblWait.Visible = True Then
            lblWait.Visible = False
        Else
            lblWait.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' RunWorkerCompleted is raised on the UI thread, so the controls are touched directly here.
    ''' This reverses the disabling done at the start of transferFromMySql.
    ''' </summary>
    Private Sub bgFinishing_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgFinishing.RunWorkerCompleted
        Timer1.Enabled = False
        Me.PanelFirst.Visible = False
        Me.btnIssue.Enabled = True
        Me.btnPrintChallan.Enabled = True
        Me.btnSendToStock.Enabled = True
        Me.btnShowData.Enabled = True
        Me.btnClose.Enabled = True
        Me.btnPrint.Enabled = True
        Me.btnMoveTo.Enabled = True
        Me.btnFinisherList.Enabled = True
        Me.btnCreateNew.Enabled = True
        Me.btnFinishingDetails.Enabled = True
        Me.cmbFinishingType.Enabled = True
    End Sub
    ''' <summary>
    ''' Loads the finisher row for the chosen fid and shows its columns 1, 2 and 9 as name, branch
    ''' and contact. If no row matches or a column is NULL, GetString throws and the labels fall
    ''' back to their bare prefixes.
    ''' </summary>
    Private Sub cmbFinisherId_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFinisherId.SelectedIndexChanged
        Dim fstr As String = "select * from finisher where fid=@fid"
        Dim re As MySqlDataReader
        Try
            Dim cmd As MySqlCommand = New MySqlCommand(fstr, con)
            cmd.Parameters.AddWithValue("@fid", cmbFinisherId.Text)
            re = cmd.ExecuteReader()
            re.Read()
            lblName.Text = "Name : " & re.GetString(1)
            lblBranch.Text = "Branch : " & re.GetString(2)
            lblContact.Text = "Contact : " & re.GetString(9)
            re.Close()
        Catch ex As Exception
            lblName.Text = "Name : "
            lblBranch.Text = "Branch : "
            lblContact.Text = "Contact : "
        Finally
            If re IsNot Nothing Then re.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Destination table for btnMove_Click, set by tableNameFinishing from cmbMoveTo as "finishing"
    ''' plus the type's tablename.
    ''' </summary>
    Dim tablNamFinishing As String
    ''' <summary>
    ''' Maps the combo text to the source table in tableName. For example, "Temp Stock" gives
    ''' "tempstock", and a type whose tablename is T gives "finishingT". If the lookup fails, the
    ''' error is ignored and tableName keeps its previous value.
    ''' </summary>
    Public Function tablNam() As Boolean
        If cmbFinishingType.Text = "Raw Stock" Then
            tableName = "rawstock"
        ElseIf cmbFinishingType.Text = "Temp Stock" Then
            tableName = "tempstock"
        ElseIf cmbFinishingType.Text = "Finished Stock" Then
            tableName = "finishedstock"
        Else
            Dim str As String = "select tablename from finishingtype where finishingname=@name"
            Dim re As MySqlDataReader
            Try
                Dim cmd As MySqlCommand = New MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@name", cmbFinishingType.Text)
                re = cmd.ExecuteReader()
                re.Read()
                tableName = "finishing" + re.GetString(0)
                re.Close()
            Catch ex As Exception

            Finally
                re.Close()
            End Try
        End If
    End Function
    ''' <summary>
    ''' Like the lookup branch of tablNam, but keyed on cmbMoveTo. A failed lookup leaves
    ''' tablNamFinishing unchanged.
    ''' </summary>
    Public Function tableNameFinishing() As Boolean
        Dim str As String = "select tablename from finishingtype where finishingname=@name"
        Dim re As MySqlDataReader
        Try
            Dim cmd As MySqlCommand = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@name", cmbMoveTo.Text)
            re = cmd.ExecuteReader()
            re.Read()
            tablNamFinishing = "finishing" + re.GetString(0)
            re.Close()
        Catch ex As Exception

        Finally
            re.Close()
        End Try
    End Function
    ''' <summary>
    ''' Sends stock-table rows to issueCarpet and process-table rows to issueCarpetFinishing,
    ''' because the two layouts keep length and remarks at different subitems. Afterwards it reloads
    ''' the list and clears the finisher, challan and rate inputs, even when the issue stopped at a
    ''' validation message.
    ''' </summary>
    Private Sub btnIssue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIssue.Click
        If cmbFinishingType.Text = "Raw Stock" Then
            issueCarpet()
        ElseIf cmbFinishingType.Text = "Finished Stock" Then
            issueCarpet()
        ElseIf cmbFinishingType.Text = "Temp Stock" Then
            issueCarpet()
        Else
            issueCarpetFinishing()
        End If
        If Not bgLoadData.IsBusy Then bgLoadData.RunWorkerAsync()
        cmbFinisherId.Text = ""
        txtChallanNo.Text = ""
        rates.Text = ""
        lbWork.SelectedValue = False
    End Sub
    ''' <summary>
    ''' Transaction of the row being issued. It holds Nothing between rows, so the Catch in the
    ''' issue methods rolls back only a row whose commit has not happened yet.
    ''' </summary>
    Dim trans As MySql.Data.MySqlClient.MySqlTransaction
    ''' <summary>
    ''' Issues checked stock rows to the process picked in lbWork. The destination is "finishing"
    ''' plus that process's tablename, and the source is tableName from tablNam. Inputs are checked
    ''' in this order: work, finisher, challan, rate. Each checked row gets its own transaction:
    ''' mark the source row out of stock, insert the destination row with instock '1', then commit.
    ''' An error rolls back only the current row; earlier rows stay issued and the loop stops.
    ''' </summary>
    Public Function issueCarpet() As Boolean
        Dim wrk As String
        Try
            ' With no lbWork selection, SelectedItem is Nothing and ToString throws, which shows
            ' the selection prompt.
            wrk = lbWork.SelectedItem.ToString()
        Catch ex As Exception
            MsgBox("Please select Finishing Type to be issued", MsgBoxStyle.Exclamation, "Select Issued Type")
            Exit Function
        End Try
        Dim wrkQuery As String = "select tablename from finishingtype where finishingname=@name"
        Dim tableNam As String
        Dim re As MySqlDataReader
        Try
            Dim cmd As MySqlCommand = New MySqlCommand(wrkQuery, con)
            cmd.Parameters.AddWithValue("@name", wrk)
            re = cmd.ExecuteReader()
            ' If the selected name has no finishingtype row, tableNam stays Nothing. The insert
            ' below then fails and the current row's transaction is rolled back.
            re.Read()
            tableNam = "finishing" + re.GetString(0)
            re.Close()
        Catch ex As Exception

        Finally
            re.Close()
        End Try
        If cmbFinisherId.Text = "" Then
            MsgBox("Please Select Finisher Id", MsgBoxStyle.Exclamation, "Select Id")
            Exit Function
        End If
        If txtChallanNo.Text = "" Then
            MsgBox("Please Enter Challan No.", MsgBoxStyle.Exclamation, "Enter Challan")
            Exit Function
        End If
        If rates.Text = "" Then
            MsgBox("Please Enter Rate.", MsgBoxStyle.Information, "No Rate")
            Exit Function
        End If
        ' tableName must be set before the loop because every update below targets it.
        tablNam()
        trans = Nothing
        Try
            For i = 0 To ListView2.Items.Count - 1
                If ListView2.Items(i).Checked = True Then
                    trans = con.BeginTransaction()
                    Dim str As String = "update " + tableName + " set instock='0' where baleno=@baleno"
                    Dim updCmd As MySqlCommand = New MySqlCommand(str, con, trans)
                    ' Bale no. is subitem 1 in the stockTables layout. Length and remarks come
                    ' from subitems 8 and 9 of the same layout.
                    updCmd.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                    updCmd.ExecuteNonQuery()
                    Dim fstr As String = "insert into " & tableNam & "(osno,id,baleno,instock,len,remarks,issuedat,rate1,challan) values(@osno, @fid, @baleno, '1', @len, @remarks, @dat, @rate,@challan)"
                    Dim cmd As MySqlCommand = New MySqlCommand(fstr, con, trans)
                    cmd.Parameters.AddWithValue("@osno", ListView2.Items(i).Text)
                    cmd.Parameters.AddWithValue("@fid", cmbFinisherId.Text)
                    cmd.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                    cmd.Parameters.AddWithValue("@len", ListView2.Items(i).SubItems(8).Text)
                    cmd.Parameters.AddWithValue("@remarks", ListView2.Items(i).SubItems(9).Text)
                    ' The issue date is stored as the picker's displayed text, and the rate and
                    ' challan as the typed text.
                    cmd.Parameters.AddWithValue("@dat", dtp.Text)
                    cmd.Parameters.AddWithValue("@rate", rates.Text)
                    cmd.Parameters.AddWithValue("@challan", txtChallanNo.Text)
                    cmd.ExecuteNonQuery()
                    trans.Commit()
                    trans = Nothing
                End If
            Next
            MsgBox("Stock(s) issued to " + wrk + " Successfully.", MsgBoxStyle.Information, "Stock(s) Issued")
        Catch ex As Exception
            If trans IsNot Nothing Then
                trans.Rollback()
                trans = Nothing
            End If
            MsgBox("Error in Issue Carpet.", MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Works like issueCarpet, but for rows listed by add_data, so length and remarks are read from
    ''' subitems 4 and 5. The insert names no columns and passes eight values with no challan. The
    ''' destination table's column order must therefore be osno, id, baleno, instock, length,
    ''' remarks, date, rate.
    ''' </summary>
    Public Function issueCarpetFinishing() As Boolean
        Dim wrk As String
        Try
            wrk = lbWork.SelectedItem.ToString()
        Catch ex As Exception
            MsgBox("Please select Finishing Type to be issued", MsgBoxStyle.Exclamation, "Select Issued Type")
            Exit Function
        End Try
        Dim wrkQuery As String = "select tablename from finishingtype where finishingname=@name"
        Dim tableNam As String
        Dim re As MySqlDataReader
        Try
            Dim cmd As MySqlCommand = New MySqlCommand(wrkQuery, con)
            cmd.Parameters.AddWithValue("@name", wrk)
            re = cmd.ExecuteReader()
            re.Read()
            tableNam = "finishing" + re.GetString(0)
            re.Close()
        Catch ex As Exception
        Finally
            re.Close()
        End Try
        If cmbFinisherId.Text = "" Then
            MsgBox("Please Select Finisher Id", MsgBoxStyle.Exclamation, "Select Id")
            Exit Function
        End If
        If txtChallanNo.Text = "" Then
            MsgBox("Please Enter Challan No.", MsgBoxStyle.Exclamation, "Enter Challan")
            Exit Function
        End If
        If rates.Text = "" Then
            MsgBox("Please Enter Rate.", MsgBoxStyle.Information, "No Rate")
            Exit Function
        End If
        tablNam()
        trans = Nothing
        Try
            For i = 0 To ListView2.Items.Count - 1
                If ListView2.Items(i).Checked = True Then
                    trans = con.BeginTransaction()
                    Dim str As String = "update " + tableName + " set instock='0' where baleno=@baleno"
                    Dim updCmd As MySqlCommand = New MySqlCommand(str, con, trans)
                    updCmd.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                    updCmd.ExecuteNonQuery()
                    Dim fstr As String = "insert into " & tableNam & " values(@osno, @fid, @baleno, 1, @len, @remarks, @dat, @rate)"
                    Dim cmd As MySqlCommand = New MySqlCommand(fstr, con, trans)
                    cmd.Parameters.AddWithValue("@osno", ListView2.Items(i).Text)
                    cmd.Parameters.AddWithValue("@fid", cmbFinisherId.Text)
                    cmd.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                    cmd.Parameters.AddWithValue("@len", ListView2.Items(i).SubItems(4).Text)
                    cmd.Parameters.AddWithValue("@remarks", ListView2.Items(i).SubItems(5).Text)
                    cmd.Parameters.AddWithValue("@dat", dtp.Text)
                    cmd.Parameters.AddWithValue("@rate", rates.Text)
                    cmd.ExecuteNonQuery()
                    trans.Commit()
                    trans = Nothing
                End If
            Next
            MsgBox("Stock(s) issued to " + wrk + " Successfully.", MsgBoxStyle.Information, "Stock(s) Issued")
        Catch ex As Exception
            If trans IsNot Nothing Then
                trans.Rollback()
                trans = Nothing
            End If
            MsgBox("Error in Issue Carpet.", MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Shows or hides the remarks panel and keeps boolRmrks in step, so row selection only fills
    ''' txtRemarks while the panel is open.
    ''' </summary>
    Private Sub cbRemarks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cbRemarks.Checked = True Then
            PanelRmrks.Visible = True
            boolRmrks = True
        Else
            PanelRmrks.Visible = False
            boolRmrks = False
        End If
    End Sub
    ''' <summary>
    ''' Copies the remarks of the selected row into txtRemarks. Remarks sit at subitem 9 for a stock
    ''' layout and 5 for a process layout. After the loop, index holds the last selected row, which
    ''' txtRemarks_TextChanged then edits.
    ''' </summary>
    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        If boolRmrks = True Then
            txtRemarks.Text = ""
            Dim selected As ListView.SelectedIndexCollection = ListView2.SelectedIndices
            If (cmbFinishingType.Text = "Raw Stock") Or (cmbFinishingType.Text = "Temp Stock") Or (cmbFinishingType.Text = "Finished Stock") Then
                For Each index In selected
                    txtRemarks.Text = ListView2.Items(index).SubItems(9).Text
                Next
            Else
                For Each index In selected
                    txtRemarks.Text = ListView2.Items(index).SubItems(5).Text
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes the edited text back into the remarks subitem of the row at index. That is the value
    ''' the issue, send and move methods later store. An index past the current rows, as after a
    ''' reload, raises and is ignored.
    ''' </summary>
    Private Sub txtRemarks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If (cmbFinishingType.Text = "Raw Stock") Or (cmbFinishingType.Text = "Temp Stock") Or (cmbFinishingType.Text = "Finished Stock") Then
                ListView2.Items(index).SubItems(9).Text = txtRemarks.Text
            Else
                ListView2.Items(index).SubItems(5).Text = txtRemarks.Text
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Requires a non-empty list and at least one checked row. It enables all three destination
    ''' options, then disables and unchecks the one matching the current stock source, so a bale
    ''' cannot be sent to the table it is in. Process sources keep all three options.
    ''' </summary>
    Private Sub btnSendToStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendToStock.Click
        Dim i1 As Integer = 0
        If ListView2.Items.Count = 0 Then
            MsgBox("No data to transfer. Please Select Data.", MsgBoxStyle.Exclamation, "No Data Found")
            Exit Sub
        End If
        ' Uses the class field i. Only the count of checked rows matters here.
        For i = 0 To ListView2.Items.Count - 1
            If ListView2.Items(i).Checked = True Then
                i1 += 1
            End If
        Next
        If i1 = 0 Then
            MsgBox("No Data Selected. Please Select Data To Send.", MsgBoxStyle.Exclamation, "No Data Found")
            Exit Sub
        End If
        rbRawStock.Enabled = True
        rbFinishedStock.Enabled = True
        rbTempStock.Enabled = True
        If cmbFinishingType.Text = "Raw Stock" Then
            rbRawStock.Enabled = False
            rbRawStock.Checked = False
        ElseIf cmbFinishingType.Text = "Finished Stock" Then
            rbFinishedStock.Enabled = False
            rbFinishedStock.Checked = False
        ElseIf cmbFinishingType.Text = "Temp Stock" Then
            rbTempStock.Enabled = False
            rbTempStock.Checked = False
        End If
        PanelSendTo.Visible = True
    End Sub
    Private Sub btnClose1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose1.Click
        PanelSendTo.Visible = False
    End Sub
    ''' <summary>
    ''' After sending, the list is reloaded so the rows that are now out of stock disappear.
    ''' </summary>
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        sendToStock()
        If Not bgLoadData.IsBusy Then bgLoadData.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Moves checked rows into the stock table picked by radio button (getPlace). tablNam sets the
    ''' source first. With no option checked, getPlace stays Nothing and the statements built from
    ''' it fail into the error box.
    ''' </summary>
    Public Function sendToStock() As Boolean
        Dim getPlace As String
        tablNam()
        If rbRawStock.Checked = True Then
            getPlace = "rawstock"
        ElseIf rbTempStock.Checked = True Then
            getPlace = "tempstock"
        ElseIf rbFinishedStock.Checked = True Then
            getPlace = "finishedstock"
        End If
        Dim str As String
        Dim cmd As MySqlCommand
        Dim tableNamFinishing As String
        ' Stock-to-stock branch: every column needed for the copy is already in the ten-column
        ' list.
        If cmbFinishingType.Text = "Raw Stock" Or cmbFinishingType.Text = "Temp Stock" Or cmbFinishingType.Text = "Finished Stock" Then
            Try
                For i = 0 To ListView2.Items.Count - 1
                    If ListView2.Items(i).Checked = True Then
                        Try
                            ' The copy is inserted with instock '1' and rejected 'NO'. Any
                            ' MySqlException from this insert is treated as the bale already
                            ' having a row in the destination, so that row's instock is set back
                            ' to '1' instead.
                            Dim ss As String = "insert into " & getPlace & "(osno,baleno,quality,design,siz,color,shape,instock,len,rejected,remarks) values(@osno, @baleno, @quality, @design, @siz, @color, @shape, '1', @len,'NO', @remarks)"
                            Dim mmcd As MySqlCommand = New MySqlCommand(ss, con)
                            mmcd.Parameters.AddWithValue("@osno", ListView2.Items(i).Text)
                            mmcd.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                            mmcd.Parameters.AddWithValue("@quality", ListView2.Items(i).SubItems(2).Text)
                            mmcd.Parameters.AddWithValue("@design", ListView2.Items(i).SubItems(3).Text)
                            mmcd.Parameters.AddWithValue("@siz", ListView2.Items(i).SubItems(4).Text)
                            mmcd.Parameters.AddWithValue("@color", ListView2.Items(i).SubItems(5).Text)
                            mmcd.Parameters.AddWithValue("@shape", ListView2.Items(i).SubItems(6).Text)
                            mmcd.Parameters.AddWithValue("@len", ListView2.Items(i).SubItems(8).Text)
                            mmcd.Parameters.AddWithValue("@remarks", ListView2.Items(i).SubItems(9).Text)
                            mmcd.ExecuteNonQuery()
                        Catch ex As MySqlException
                            str = "update " & getPlace & " set instock='1' where baleno=@baleno"
                            Dim mmcd1 As MySqlCommand = New MySqlCommand(str, con)
                            mmcd1.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                            mmcd1.ExecuteNonQuery()
                        End Try
                        ' The source row is marked out of stock only after the destination holds
                        ' the bale. A failure in between leaves the bale still in stock at its
                        ' source.
                        str = "update " & tableName & " set instock='0' where baleno=@baleno"
                        cmd = New MySqlCommand(str, con)
                        cmd.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                        cmd.ExecuteNonQuery()
                    End If
                Next
                MsgBox("Selected Material Send to " + getPlace + " Successfully.", MsgBoxStyle.Information, "Stock Updated")
                PanelSendTo.Visible = False
            Catch ex As Exception
                MsgBox("Error in Transfarring Stock to " + getPlace + ".", MsgBoxStyle.Critical, "Error")
            End Try
        Else
            ' Process-to-stock branch: process rows do not carry quality, design, size, color or
            ' shape. The code therefore finds the bale's stock record by trying finishedstock,
            ' then rawstock, then tempstock. The first table that returns a row sets
            ' tableNamFinishing and idolscontains.
            Dim idolscontains As Boolean = False
            Try
                For i = 0 To ListView2.Items.Count - 1
                    If ListView2.Items(i).Checked = True Then
                        idolscontains = False
                        str = "select osno from finishedstock where baleno=@baleno"
                        Dim re As MySqlDataReader
                        Try
                            Dim rr As MySqlCommand = New MySqlCommand(str, con)
                            rr.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                            re = rr.ExecuteReader()
                            re.Read()
                            ' When Read found no row, GetValue throws, so idolscontains stays
                            ' False and the next stock table is tried.
                            Dim osNo As Object = re.GetValue(0)
                            tableNamFinishing = "finishedstock"
                            idolscontains = True
                            re.Close()
                        Catch ex As Exception

                        Finally
                            re.Close()
                        End Try
                        If Not idolscontains = True Then
                            str = "select osno from rawstock where baleno=@baleno"
                            Dim re2 As MySqlDataReader
                            Try
                                Dim rr As MySqlCommand = New MySqlCommand(str, con)
                                rr.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                                re2 = rr.ExecuteReader()
                                re2.Read()
                                Try
                                    Dim osNo As Object = re2.GetValue(0)
                                    tableNamFinishing = "rawstock"
                                    idolscontains = True
                                Catch ex As Exception
                                End Try
                                re2.Close()
                            Catch ex As Exception

                            Finally
                                re2.Close()
                            End Try
                        End If
                        ' If none of the three tables has the bale, tableNamFinishing keeps the
                        ' value from an earlier row, or Nothing for the first row.
                        If Not idolscontains = True Then
                            str = "select osno from tempstock where baleno=@baleno"
                            Dim re3 As MySqlDataReader
                            Try
                                Dim rr As MySqlCommand = New MySqlCommand(str, con)
                                rr.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                                re3 = rr.ExecuteReader()
                                re3.Read()
                                Try
                                    Dim osNo As Object = re3.GetValue(0)
                                    tableNamFinishing = "tempstock"
                                    idolscontains = True
                                Catch ex As Exception
                                End Try
                                re3.Close()
                            Catch ex As Exception

                            Finally
                                re3.Close()
                            End Try
                        End If
                        ' Recomputed for each row so the out-of-stock update below targets the
                        ' table the list was loaded from.
                        tablNam()
                        ' If the bale's stock record is already in the chosen destination, no copy
                        ' is made: that row is set back in stock and the process row is marked
                        ' out.
                        If tableNamFinishing = getPlace Then
                            Dim strr As String = "update " & tableNamFinishing & " set instock='1' where baleno=@baleno"
                            Dim cmdd As MySqlCommand = New MySqlCommand(strr, con)
                            cmdd.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                            cmdd.ExecuteNonQuery()

                            strr = "update " & tableName & " set instock='0' where baleno=@baleno"
                            Dim cmdd1 As MySqlCommand = New MySqlCommand(strr, con)
                            cmdd1.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                            cmdd1.ExecuteNonQuery()
                        Else
                            Dim strr As String = "select quality, design, siz, color, shape from " & tableNamFinishing & " where baleno=@baleno"
                            Dim que As String
                            Dim dsn As String
                            Dim siz As String
                            Dim clr As String
                            Dim shp As String
                            Dim ree As MySqlDataReader
                            Try
                                Dim cmdd As MySqlCommand = New MySqlCommand(strr, con)
                                cmdd.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                                ree = cmdd.ExecuteReader()
                                ree.Read()
                                que = ree.GetString(0)
                                dsn = ree.GetString(1)
                                siz = ree.GetString(2)
                                clr = ree.GetString(3)
                                shp = ree.GetString(4)
                                ree.Close()
                            Catch ex As Exception

                            Finally
                                ree.Close()
                            End Try
                            Try
                                Dim strr2 As String = "insert into " & getPlace & "(osno,baleno,quality,design,siz,color,shape,instock,len,rejected,remarks) values (@osno, @baleno, @quality, @design, @siz, @color, @shape, '1', @len, 'No', @remarks)"
                                Dim cmd2 As MySqlCommand = New MySqlCommand(strr2, con)
                                cmd2.Parameters.AddWithValue("@osno", ListView2.Items(i).Text)
                                cmd2.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                                cmd2.Parameters.AddWithValue("@quality", que)
                                cmd2.Parameters.AddWithValue("@design", dsn)
                                cmd2.Parameters.AddWithValue("@siz", siz)
                                cmd2.Parameters.AddWithValue("@color", clr)
                                cmd2.Parameters.AddWithValue("@shape", shp)
                                cmd2.Parameters.AddWithValue("@len", ListView2.Items(i).SubItems(4).Text)
                                cmd2.Parameters.AddWithValue("@remarks", ListView2.Items(i).SubItems(5).Text)
                                cmd2.ExecuteNonQuery()
                            Catch ex As MySqlException
                                strr = "update " & getPlace & " set instock='1' where baleno=@baleno"
                                Dim cmd2 As MySqlCommand = New MySqlCommand(strr, con)
                                cmd2.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                                cmd2.ExecuteNonQuery()
                            End Try
                            strr = "update " & tableName & " set instock='0' where baleno=@baleno"
                            Dim cmd1 As MySqlCommand = New MySqlCommand(strr, con)
                            cmd1.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                            cmd1.ExecuteNonQuery()
                        End If
                    End If
                Next
                MsgBox("Selected Material Send to " + getPlace + " Successfully.", MsgBoxStyle.Information, "Stock Updated")
                PanelSendTo.Visible = False
            Catch ex As Exception
                MsgBox("Error in Transfarring Stock.", MsgBoxStyle.Critical, "Error")
            End Try
        End If
    End Function
    ''' <summary>
    ''' Fills cmbMoveTo with process names only, so a move always targets a process table and never
    ''' a stock table. The list is cleared first so repeated opens do not duplicate entries.
    ''' </summary>
    Private Sub btnMoveTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveTo.Click
        cmbMoveTo.Items.Clear()
        Dim add As String = "select finishingname from finishingtype"
        Dim dr As MySqlDataReader
        Try
            Dim com As MySqlCommand = New MySqlCommand(add, con)
            dr = com.ExecuteReader()
            While (dr.Read())
                cmbMoveTo.Items.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
        Finally
            dr.Close()
        End Try
        PanelMoveTo.Visible = True
    End Sub
    Private Sub btnClose2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose2.Click
        PanelMoveTo.Visible = False
    End Sub
    ''' <summary>
    ''' Moves checked rows from one process table to another. The source must be a process table, at
    ''' least one row must be checked and a destination must be picked. tablNam and then
    ''' tableNameFinishing set the source and destination names.
    ''' </summary>
    Private Sub btnMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMove.Click
        Dim co As Integer = 0
        If cmbFinishingType.Text = "Raw Stock" Or cmbFinishingType.Text = "Finished Stock" Or cmbFinishingType.Text = "Temp Stock" Then
            MsgBox("Please Select Finishing Table in 'Finishing Type' to Move Stock", MsgBoxStyle.Exclamation, "Table Not Selected")
            Exit Sub
        End If
        For i = 0 To ListView2.Items.Count - 1
            If ListView2.Items(i).Checked = True Then
                co += 1
            End If
        Next
        If co = 0 Then
            MsgBox("Please Select any Carpet to Move", MsgBoxStyle.Exclamation, "Carpet Not Selected")
            Exit Sub
        End If
        If cmbMoveTo.Text = "" Then
            MsgBox("Please Select Table to Move Carpet", MsgBoxStyle.Exclamation, "Move Table Not Selected")
            Exit Sub
        End If
        tablNam()
        tableNameFinishing()
        Dim d As DialogResult
        Try
            For i = 0 To ListView2.Items.Count - 1
                If ListView2.Items(i).Checked = True Then
                    ' Reset for each row. None means the bale has no row in the destination yet.
                    d = DialogResult.None
                    Dim chkQuery As String = "select * from " & tablNamFinishing & " where baleno=@baleno"
                    Dim chkReader As MySqlDataReader
                    Try
                        Dim chkCmd As MySqlCommand = New MySqlCommand(chkQuery, con)
                        chkCmd.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                        chkReader = chkCmd.ExecuteReader()
                        chkReader.Read()
                        Try
                            ' GetValue throws when the destination has no row for the bale, so no
                            ' question is asked and d stays None.
                            Dim chkValue As String = chkReader.GetValue(0)
                            d = MsgBox("Carpet No. '" & ListView2.Items(i).SubItems(1).Text & "' had already issued to " & cmbMoveTo.Text & "." & vbCr & "Do you want reissue this carpet to " & cmbMoveTo.Text & ".", MsgBoxStyle.YesNo, "Reissue Carpet")
                        Catch ex As Exception
                        End Try
                        chkReader.Close()
                    Catch ex As Exception
                    Finally
                        chkReader.Close()
                    End Try
                    ' Yes means reissue: the source row goes out of stock and the existing
                    ' destination row is overwritten with this row's osno, id, length and remarks
                    ' and the picker's date.
                    If d = DialogResult.Yes Then
                        Dim str As String = "update " & tableName & " set instock='0' where baleno=@baleno"
                        Dim cmd As MySqlCommand = New MySqlCommand(str, con)
                        cmd.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                        cmd.ExecuteNonQuery()
                        Dim str1 As String = "update " & tablNamFinishing & " set osno=@osno, id=@id, instock='1', len=@len, remarks=@remarks , dat=@dat where baleno=@baleno"
                        Dim cmd1 As MySqlCommand = New MySqlCommand(str1, con)
                        cmd1.Parameters.AddWithValue("@osno", ListView2.Items(i).Text)
                        cmd1.Parameters.AddWithValue("@id", ListView2.Items(i).SubItems(2).Text)
                        cmd1.Parameters.AddWithValue("@len", ListView2.Items(i).SubItems(4).Text)
                        cmd1.Parameters.AddWithValue("@remarks", ListView2.Items(i).SubItems(5).Text)
                        cmd1.Parameters.AddWithValue("@dat", dtp.Text)
                        cmd1.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                        cmd1.ExecuteNonQuery()
                    ElseIf d = DialogResult.No Then
                        MsgBox("Please Select another process to move this carpet.", MsgBoxStyle.Information, "Select Process")
                        PanelMoveTo.Visible = True
                        Exit Sub
                    Else
                        ' New destination row: the source row is marked out of stock first. Its
                        ' date and rate are then read back from the same row, since the update
                        ' changed only instock.
                        Dim str As String = "update " & tableName & " set instock='0' where baleno=@baleno"
                        Dim cmd As MySqlCommand = New MySqlCommand(str, con)
                        cmd.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                        cmd.ExecuteNonQuery()
                        Dim dss As String = "select dat, rate from " & tableName & " where baleno=@baleno"
                        Dim prevDate As String
                        Dim prevRate As Decimal
                        Dim rateReader As MySqlDataReader
                        Try
                            Dim rateCmd As MySqlCommand = New MySqlCommand(dss, con)
                            rateCmd.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                            rateReader = rateCmd.ExecuteReader()
                            rateReader.Read()
                            prevDate = rateReader.GetString(0)
                            ' GetFloat reads the rate as a Single, which widens to Decimal here.
                            ' If the read fails, prevDate and prevRate keep their defaults and are
                            ' inserted as they are.
                            prevRate = rateReader.GetFloat(1)
                            rateReader.Close()
                        Catch ex As Exception
                        Finally
                            rateReader.Close()
                        End Try
                        ' Positional insert of eight values, so the destination's column order
                        ' must match: osno, id, baleno, instock, length, remarks, date, rate. The
                        ' earlier date and rate are carried over instead of the picker's date.
                        Dim str1 As String = "insert into " & tablNamFinishing & " values(@osno, @id, @baleno, '1', @len, @remarks, @dat, @rate)"
                        Dim cmd1 As MySqlCommand = New MySqlCommand(str1, con)
                        cmd1.Parameters.AddWithValue("@osno", ListView2.Items(i).Text)
                        cmd1.Parameters.AddWithValue("@id", ListView2.Items(i).SubItems(2).Text)
                        cmd1.Parameters.AddWithValue("@baleno", ListView2.Items(i).SubItems(1).Text)
                        cmd1.Parameters.AddWithValue("@len", ListView2.Items(i).SubItems(4).Text)
                        cmd1.Parameters.AddWithValue("@remarks", ListView2.Items(i).SubItems(5).Text)
                        cmd1.Parameters.AddWithValue("@dat", prevDate)
                        cmd1.Parameters.AddWithValue("@rate", prevRate)
                        cmd1.ExecuteNonQuery()
                    End If
                End If
            Next
            If Not bgLoadData.IsBusy Then bgLoadData.RunWorkerAsync()
            MsgBox("Select Carpet(s) Have Been Transferred Successfully.", MsgBoxStyle.Information, "Carpet(s) Transferred")
        Catch ex As Exception
            MsgBox("Error in Transfarring Stock", MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' The whole reload is marshalled back to the UI thread because it rebuilds ListView2, so the
    ''' worker thread only waits for it. Hiding the list during the rebuild avoids redrawing each
    ''' added row; the completion handler shows it again.
    ''' </summary>
    Private Sub bgLoadData_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgLoadData.DoWork
        Me.Invoke(New MethodInvoker(Sub()
                                        ListView2.Visible = False
                                        showDataBy()
                                    End Sub))
    End Sub
    ''' <summary>
    ''' Runs on the UI thread after the reload. It shows the list and returns the Show Data button
    ''' to its normal state.
    ''' </summary>
    Private Sub bgLoadData_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgLoadData.RunWorkerCompleted
        ListView2.Visible = True
        btnShowData.Enabled = True
        btnShowData.Text = "Show Data"
    End Sub
    Private Sub txtChallanNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtChallanNo.Enter

    End Sub
    Private Sub txtChallanNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtChallanNo.GotFocus

    End Sub
    Private Sub txtChallanNo_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtChallanNo.MouseClick

    End Sub
    Private Sub txtChallanNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtChallanNo.TextChanged

    End Sub
    Private Sub lbWork_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbWork.MouseClick

    End Sub
    Private Sub lbWork_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbWork.SelectedIndexChanged

    End Sub
    Private Sub rates_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rates.TextChanged

    End Sub
    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub PanelRmrks_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelRmrks.Paint

    End Sub
    Private Sub btnSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSort.Click

    End Sub
    Private Sub sb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sb.SelectedIndexChanged

    End Sub


End Class
