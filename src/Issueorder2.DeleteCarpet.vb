' Event handlers and helpers for a carpet issue-order form that reads and writes MySQL tables
' through the form's connection con, with con1 opened and closed around queries nested inside an
' open reader. The delete handler checks received quantity for the selected row of list (index
' ind), then runs steps on sheetdetails, issueorder, trackbale/carpetno, isudetails and ordersheet
' in order, each in its own Try, and finally removes the row. cm_feet clears and refills list from
' sheetdetails rows that still have an unissued quantity, adding rate, commission, collection
' number and an optional khap size to each row. Text boxes copy their text into a fixed subitem of
' every selected row, and navigation buttons open other forms modally after a Yes/No prompt.
' check_orderStatus scans the issue orders for the current id and asks the user whether to
' continue when no matching received row exists.
Partial Public Class Issueorder2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer


    Private Sub btnPdelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPdelete.Click
        ' reco is reused as a running total by several queries below and is reset to 0 before each
        ' use.
        Dim reco As Integer
        If MsgBox("Are you sure to Delete This Carpet?", MsgBoxStyle.YesNo, "Delete Data") = vbNo Then
            Exit Sub
        End If
        reco = 0
        Dim sql As String
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader
        ' The delete may go ahead only if nothing was received for this row. oj sums quantity over
        ' all matching received rows, so rows of 2 and 3 give 5 and lead to the "Already Received"
        ' branch.
        sql = "select quantity from recieved where tno=@tno and osno=@osno and id=@id and slipno=@slipno and ddat=@ddat"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@tno", list.Items(ind).SubItems(12).Text)
        cmd.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
        cmd.Parameters.AddWithValue("@id", Me.txtId.Text)
        cmd.Parameters.AddWithValue("@slipno", Me.txtSlipNo.Text)
        cmd.Parameters.AddWithValue("@ddat", list.Items(ind).SubItems(15).Text)
        reader = cmd.ExecuteReader
        Dim oj As Integer
        oj = 0
        Do While reader.Read
            oj = (oj + reader.GetValue(0))
        Loop
        reader.Close()
        ' A zero sum, which includes the case of no matching rows, goes on to delete. Any other
        ' total skips to the Else at the end.
        If oj = 0 Then
            reco = 0
            sql = "select quantity from issueorder where slipno=@slipno and tno=@tno and osno=@osno and id=@id and dd=@dd"
            cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@slipno", Me.txtSlipNo.Text)
            cmd.Parameters.AddWithValue("@tno", list.Items(ind).SubItems(12).Text)
            cmd.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
            cmd.Parameters.AddWithValue("@id", Me.txtId.Text)
            cmd.Parameters.AddWithValue("@dd", list.Items(ind).SubItems(15).Text)
            reader = cmd.ExecuteReader
            Do While reader.Read
                reco = reco + (reader.GetString(0))
            Loop
            reader.Close()
            reco = 0
            'try adjusting quant in sheet details
            Try
                reco = 0
                ' Sums isueqnty over all sheetdetails rows for this osno and tno, converting each
                ' string through late binding, so "4" and "6" give 10.
                sql = "select isueqnty from sheetdetails where osno=@osno and tno=@tno"
                cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
                cmd.Parameters.AddWithValue("@tno", list.Items(ind).SubItems(12).Text)
                reader = cmd.ExecuteReader
                Do While reader.Read
                    reco = reco + (reader.GetString(0))
                Loop
                reader.Close()

                sql = "update sheetdetails set isueqnty=@isueqnty where osno=@osno and tno=@tno"
                cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
                ' The new value is the sum minus the row's item text (subitem 0). For example, 10
                ' minus "2" writes "8", and that same value goes to every row matching osno and
                ' tno.
                cmd.Parameters.AddWithValue("@isueqnty", CStr(reco - list.Items(ind).Text))
                cmd.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
                cmd.Parameters.AddWithValue("@tno", list.Items(ind).SubItems(12).Text)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' The reader may still be open if the failure happened while reading. Closing it
                ' lets the connection run later commands, because a MySQL connection allows only
                ' one open reader.
                If Not reader.IsClosed Then reader.Close()
                MsgBox("unable to Delete data in sheetdetails", MsgBoxStyle.Information)
                ' Leaving here keeps the issueorder row, the bale records and the list item
                ' unchanged.
                Exit Sub
            End Try
            'try deleting from the order issue table
            Try
                ' Each step sits in its own Try and there is no transaction. A failure here shows
                ' a message and stops the handler before the later steps.
                sql = "delete from issueorder where slipno=@slipno and tno=@tno and osno=@osno and id=@id and dd=@dd"
                cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@slipno", Me.txtSlipNo.Text)
                cmd.Parameters.AddWithValue("@tno", list.Items(ind).SubItems(12).Text)
                cmd.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
                cmd.Parameters.AddWithValue("@id", Me.txtId.Text)
                cmd.Parameters.AddWithValue("@dd", list.Items(ind).SubItems(15).Text)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("unable to Delete data in issue order", MsgBoxStyle.Information)
                Exit Sub
            End Try


            'trak and adjust gajjjjjj
            Try
                Dim track As String
                track = txtpBale.Text
                Dim ab, x As Integer
                ' txtpBale is read as "changed-original" and split at the first hyphen, for
                ' example "12 - 345" gives 12 and 345. Non-numeric parts fail the Integer
                ' conversion, and a message says the bale and carpet records stay. With no
                ' hyphen at all, the bale and carpet deletes below are skipped.
                If InStr(track, "-") = 0 Then Exit Try
                ' Mid is 1-based. The loop stops at the first hyphen, so any later hyphens end up
                ' in the right-hand part.
                For i = 1 To track.Length
                    If (Mid(track, i, 1)) = "-" Then
                        ' Mid returns a String, which is converted on assignment to the Integer
                        ' variables. Trim then works on the converted numbers, so spaces around
                        ' the numbers do no harm.
                        ab = Mid(track, 1, i - 1)
                        x = Mid(track, i + 1)
                        ab = Trim(ab)
                        x = Trim(x)
                        Exit For
                    End If
                Next
                ' The column names are written as the schema spells them, including "orignial".
                sql = "delete from trackbale where changed=@changed and orignial=@orignial "
                cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@changed", CStr(ab))
                cmd.Parameters.AddWithValue("@orignial", CStr(x))
                cmd.ExecuteNonQuery()
                ' The carpetno row is removed by the right-hand (original) number x alone.
                sql = "delete from carpetno where carpetno=@carpetno "
                cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@carpetno", CStr(x))
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' This Catch does not exit, so the isudetails and ordersheet steps still run after
                ' a failure here.
                MsgBox("unable to Delete data in trackbale", MsgBoxStyle.Information)
            End Try

            'remove from the materialtable
            Try
                ' wf takes subitem 12, the same value used as tno in the other steps. There is no
                ' date filter here, so every isudetails row for this slip, wf, osno and id is
                ' removed.
                sql = "delete from isudetails where slipno=@slipno and wf=@wf and osno=@osno and id=@id"
                cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@slipno", Me.txtSlipNo.Text)
                cmd.Parameters.AddWithValue("@wf", list.Items(ind).SubItems(12).Text)
                cmd.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
                cmd.Parameters.AddWithValue("@id", Me.txtId.Text)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("unable to Delete data in isudetails", MsgBoxStyle.Information)
            End Try
            'try adjusting in ordersheeeeeet
            Dim osRead As Boolean = False
            ' osRead is set only after a full read. The update below runs only when it is True, so
            ' reco is never written back after a failed read.
            Try
                reco = 0
                sql = "select issueqnty from ordersheet where osno=@osno"
                cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
                reader = cmd.ExecuteReader
                Do While reader.Read
                    ' Each row overwrites reco instead of adding to it. If several ordersheet rows
                    ' share the osno, the last one read is used.
                    reco = (reader.GetString(0))
                Loop
                reader.Close()
                osRead = True
            Catch ex As Exception
                If Not reader.IsClosed Then reader.Close()
                MsgBox("unable to read data in ordersheet", MsgBoxStyle.Information)
            End Try
            Try
                sql = "update ordersheet set issueqnty=@issueqnty where osno=@osno "
                cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
                ' Subtracts txtPqnty, while the sheetdetails step subtracts the list item text.
                ' For example, issueqnty "20" and txtPqnty "3" give "17".
                cmd.Parameters.AddWithValue("@issueqnty", CStr(reco - Me.txtPqnty.Text))
                cmd.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
                ' The command is always built, but it runs only when the read above succeeded.
                If osRead Then cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("unable to Delete data in ordersheet", MsgBoxStyle.Information)
            End Try
            ' The row is removed and the success message shown even if one of the later steps that
            ' do not exit (bale, isudetails, ordersheet) reported a failure.
            list.Items.RemoveAt(ind)
            Panel19.Visible = False

            MsgBox("Data Deleted Successfully ", MsgBoxStyle.Information)
        Else
            MsgBox("Carpet Already Received", MsgBoxStyle.Information)
        End If

    End Sub

    ''' <summary>
    ''' Enter moves focus from dt to ddat, so the user can move through the date fields with the
    ''' keyboard.
    ''' </summary>
    Private Sub DateTimePicker1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dt.KeyDown
        If e.KeyCode = Keys.Enter Then
            ddat.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter on btnadd moves focus to list.
    ''' </summary>
    Private Sub btnadd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnadd.KeyDown
        If e.KeyCode = Keys.Enter Then
            list.Focus()
        End If
    End Sub

    Private Sub txtissuesize_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtissuesize.MouseDoubleClick
        ' ShowDialog blocks until Sizesetting closes, so the Focus call after it runs only once
        ' the dialog is gone.
        Dim sizeset As New Sizesetting
        sizeset.ShowDialog()
        sizeset.Focus()
    End Sub

    Private Sub txtissuesize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtissuesize.TextChanged
        ' Subitem 6 is the size column that cm_feet fills. Each selected row takes the new text as
        ' it is typed.
        Dim si As System.Windows.Forms.ListView.SelectedIndexCollection = list.SelectedIndices
        For Each ind As Integer In si
            list.Items(ind).SubItems(6).Text = txtissuesize.Text
        Next
    End Sub

    Private Sub RadioButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.Click
        If cbSubJobOrder.Checked = True Then Exit Sub
        If CheckBox3.Checked = True Then Exit Sub
    End Sub

    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        If cbSubJobOrder.Checked = True Then Exit Sub
        If CheckBox3.Checked = True Then Exit Sub
    End Sub

    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        If cbSubJobOrder.Checked = True Then Exit Sub
        If CheckBox3.Checked = True Then Exit Sub
    End Sub

    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim sizeset As New Sizesetting
        sizeset.ShowDialog()
        sizeset.Focus()
    End Sub

    ''' <summary>
    ''' Returns True when every issue order for txtId either has a received row or the user chooses
    ''' to continue. Returns False when the user answers No. After an exception it shows the message
    ''' and falls off the end, which gives the default False.
    ''' </summary>
    Function check_orderStatus() As Boolean
        Dim cmd_order_status As New MySql.Data.MySqlClient.MySqlCommand
        Dim drd_order_status As MySql.Data.MySqlClient.MySqlDataReader
        Dim cmd_check_amendment As New MySql.Data.MySqlClient.MySqlCommand
        Dim drd_check_amendment As MySql.Data.MySqlClient.MySqlDataReader
        Dim OldOSno As String
        Dim lCount As Integer = list.Items.Count
        If lCount < 0 Then lCount = 0

        Dim has_predostatus As Boolean = False

        Try
            Dim sql_as As String = "select * from  issueorder where id=@id"
            cmd_order_status = New MySql.Data.MySqlClient.MySqlCommand(sql_as, con)
            cmd_order_status.Parameters.AddWithValue("@id", Me.txtId.Text)
            ' This reader holds con open for the whole loop, so the nested received lookup runs on
            ' con1.
            drd_order_status = cmd_order_status.ExecuteReader
            While drd_order_status.Read
                ' Only rows whose column 9 value passes both CheckGreaterMonth calls are checked:
                ' one against a fixed date, one against today's date formatted dd/MM/yyyy.
                If (CheckGreaterMonth("01/04/2010", drd_order_status.GetValue(9)) = True And CheckGreaterMonth(drd_order_status.GetValue(9), Format(DateTime.Today, "dd/MM/yyyy")) = True) Then
                    OldOSno = drd_order_status.GetString(7) & "-" & drd_order_status.GetString(8)
                    has_predostatus = False
                    Try
                        con1.Open()
                        ' Any received row matching osno, tno and date (issueorder columns 1, 4
                        ' and 9) counts. The loop stops after the first one found.
                        Dim strsqlamendment As String = "select * from  recieved where osno=@osno and tno=@tno and ddat=@ddat "
                        cmd_check_amendment = New MySql.Data.MySqlClient.MySqlCommand(strsqlamendment, con1)
                        cmd_check_amendment.Parameters.AddWithValue("@osno", drd_order_status.GetString(1))
                        cmd_check_amendment.Parameters.AddWithValue("@tno", drd_order_status.GetString(4))
                        cmd_check_amendment.Parameters.AddWithValue("@ddat", drd_order_status.GetString(9))
                        drd_check_amendment = cmd_check_amendment.ExecuteReader
                        While drd_check_amendment.Read
                            has_predostatus = True
                            Exit While
                        End While
                        drd_check_amendment.Close()
                        con1.Close()
                    Catch ex As Exception
                        If drd_check_amendment IsNot Nothing Then drd_check_amendment.Close()
                        con1.Close()
                    End Try
                    If has_predostatus = False Then
                        ' Yes moves on to the next row, so the prompt can appear once for each
                        ' unmatched order. No closes the reader and returns False at once.
                        If MsgBox("Previous Order No. " & drd_order_status.GetString(1) & "  Is Not Deposit on Due Date do you want to Continue", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            drd_order_status.Close()
                            Return False
                        End If
                    End If
                End If
            End While
            drd_order_status.Close()
            Return True
        Catch ex As Exception
            If drd_order_status IsNot Nothing Then drd_order_status.Close()
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function
    ''' <summary>
    ''' Subitem 3 is the quality column filled by cm_feet.
    ''' </summary>
    Private Sub txtqltchng_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqltchng.TextChanged
        Dim si As System.Windows.Forms.ListView.SelectedIndexCollection = list.SelectedIndices
        For Each ind As Integer In si
            list.Items(ind).SubItems(3).Text = txtqltchng.Text
        Next
    End Sub

    ''' <summary>
    ''' Subitem 4 is the design column filled by cm_feet.
    ''' </summary>
    Private Sub txtdsgnchng_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdsgnchng.TextChanged

        Dim si As System.Windows.Forms.ListView.SelectedIndexCollection = list.SelectedIndices
        For Each ind As Integer In si
            list.Items(ind).SubItems(4).Text = txtdsgnchng.Text
        Next
    End Sub

    ''' <summary>
    ''' Closes this instance and opens a new Issueorder2 modally, which starts the form again with
    ''' empty fields.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
        Dim frm As New Issueorder2
        frm.ShowDialog()
        frm.Focus()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Buttons 6 to 10 share one pattern: a Yes/No confirmation, then another form opened
        ' modally.
        Dim box As DialogResult = MsgBox("Are you sure to Go?", vbYesNo, "Conformation")
        If box = Windows.Forms.DialogResult.Yes Then
            Dim ord As New ordersheet
            ord.ShowDialog()
            ord.Focus()
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim box As DialogResult = MsgBox("Are you sure to Go?", vbYesNo, "Conformation")
        If box = Windows.Forms.DialogResult.Yes Then
            Dim iss As New Issuematerial
            iss.ShowDialog()
            iss.Focus()
        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim box As DialogResult = MsgBox("Are you sure to Go?", vbYesNo, "Conformation")
        If box = Windows.Forms.DialogResult.Yes Then
            Dim rep As New ReportMode
            rep.ShowDialog()
            rep.Focus()
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim box As DialogResult = MsgBox("Are you sure to Go?", vbYesNo, "Conformation")
        If box = Windows.Forms.DialogResult.Yes Then
            Dim set1 As New setupmode
            set1.ShowDialog()
            set1.Focus()
        End If
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim box As DialogResult = MsgBox("Are you sure to Go?", vbYesNo, "Conformation")
        If box = Windows.Forms.DialogResult.Yes Then
            Dim daten As New dataentry
            daten.ShowDialog()
            daten.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Declared without a return type and returning nothing. Callers rely on what it fills: list,
    ''' the form-level sizeL, and cAREA through calculateArea.
    ''' </summary>
    Public Function cm_feet()
        list.Items.Clear()

        Dim quant As New List(Of String)
        Dim idlist As New List(Of String)
        Dim qlt As New List(Of String)
        Dim design As New List(Of String)
        Dim color As New List(Of String)

        ' sizeL is form-level and is cleared so that its index i lines up with the rows rebuilt in
        ' list below.
        sizeL.Clear()
        Dim osnoList As New List(Of String)
        Dim sizeList As New List(Of String)
        Dim rateL As New List(Of String)
        Dim commL As New List(Of String)
        Dim area As New List(Of String)
        Dim sql As String
        Dim msnoL As New List(Of String)
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        sql = "select * from sheetdetails where osno=@osno"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader
        reader = cmd.ExecuteReader
        Try
            Dim ourqnty, issuequnty As Integer
            Do While reader.Read
                ' GetInt16 throws above 32767. The Catch then shows the error and stops reading,
                ' and only the rows collected so far are shown.
                ourqnty = reader.GetInt16(5)
                issuequnty = reader.GetInt16(7)


                ' Rows where columns 5 and 7 are equal are skipped. For example, 10 and 10 is
                ' skipped, while 10 and 4 adds a row with quantity 6.
                If ourqnty <> issuequnty Then

                    quant.Add(reader.GetValue(5) - reader.GetValue(7))
                    ' + binds tighter than &, so columns 9 and 7 are added first and then joined
                    ' with a hyphen and column 10. For example, 100 and 4 with "B" give "104-B".
                    idlist.Add(reader.GetValue(9) + reader.GetValue(7) & "-" & reader.GetValue(10))
                    qlt.Add(reader.GetValue(14))
                    design.Add(reader.GetValue(2))
                    color.Add(reader.GetValue(4))
                    msnoL.Add(reader.GetString(8))
                    sizeL.Add(reader.GetValue(1))
                    Dim k As String = reader.GetValue(1)

                    sizeList.Add(reader.GetValue(3))
                    ' calculateArea is given the size and len, and the value it leaves in cAREA is
                    ' added right after. This relies on the call running before the Add.
                    calculateArea(reader.GetValue(1), len)
                    area.Add(cAREA)

                    Dim cmdrate As MySql.Data.MySqlClient.MySqlCommand
                    ' Uses con1 because the sheetdetails reader still holds con. The connection is
                    ' opened and closed for each kept row.
                    con1.Open()
                    sql = "select rate,comision from contractrate where cid=@cid and quality=@quality"
                    cmdrate = New MySql.Data.MySqlClient.MySqlCommand(sql, con1)
                    cmdrate.Parameters.AddWithValue("@cid", txtId.Text)
                    cmdrate.Parameters.AddWithValue("@quality", reader.GetValue(14).ToString())
                    Dim rtreader As MySql.Data.MySqlClient.MySqlDataReader
                    rtreader = cmdrate.ExecuteReader

                    ' When no contract rate exists, both rate and commission get "0.00". This
                    ' keeps rateL and commL the same length as the other lists.
                    If rtreader.Read Then
                        rateL.Add(rtreader.GetValue(0))
                        commL.Add(rtreader.GetValue(1))
                    Else
                        rateL.Add("0.00")
                        commL.Add("0.00")
                    End If
                    rtreader.Close()
                    con1.Close()

                End If

            Loop
            reader.Close()

        Catch ex As Exception
            ' Closes con1 if a failure happened partway through a row, so the next con1.Open
            ' elsewhere does not fail on an already open connection.
            If con1.State <> System.Data.ConnectionState.Closed Then con1.Close()
            MsgBox(ex.Message, MsgBoxStyle.Information)
        Finally
            ' Closes the reader on the error path too, so con is free for the collection and khap
            ' queries below.
            reader.Close()

        End Try


        ' Every list gets one entry for each kept row, so commL.Count equals the number of rows,
        ' and index i refers to the same row in all of them.
        For i As Integer = 0 To commL.Count - 1
            Dim cmcol As MySql.Data.MySqlClient.MySqlCommand
            Dim rcol As MySql.Data.MySqlClient.MySqlDataReader
            Dim colid As String
            cmcol = New MySql.Data.MySqlClient.MySqlCommand("select collectionno from collection where quality=@quality and design=@design and color=@color", con)
            cmcol.Parameters.AddWithValue("@quality", qlt(i))
            cmcol.Parameters.AddWithValue("@design", design(i))
            cmcol.Parameters.AddWithValue("@color", color(i))
            rcol = cmcol.ExecuteReader
            ' The result of Read is ignored. With no collection row, GetValue throws and colid
            ' becomes "".
            rcol.Read()
            Try
                colid = (rcol.GetValue(0))
            Catch ex As Exception
                colid = ""
            End Try

            rcol.Close()
            ' list was cleared at the start, so the new item's index equals i.
            list.Items.Add(quant(i))

            list.Items(i).SubItems.Add(idlist(i))
            list.Items(i).SubItems.Add(colid)


            list.Items(i).SubItems.Add(qlt(i))
            list.Items(i).SubItems.Add(design(i))
            list.Items(i).SubItems.Add(color(i))
            ' With SHOW_KHAP_SIZE set, the khap size from sizesetting is shown and the area is
            ' recalculated from it. If the lookup throws before the Add, the finishing size is
            ' shown and the area keeps its earlier value.
            If SHOW_KHAP_SIZE = False Then
                list.Items(i).SubItems.Add(sizeL(i))
            Else
                Dim sizquery As String
                sizquery = "select khap from sizesetting where finishing=@finishing"
                Dim khapCmd As New MySql.Data.MySqlClient.MySqlCommand(sizquery, con)
                khapCmd.Parameters.AddWithValue("@finishing", sizeL(i))
                Dim siz_reader As MySql.Data.MySqlClient.MySqlDataReader
                Try
                    siz_reader = khapCmd.ExecuteReader
                    siz_reader.Read()
                    list.Items(i).SubItems.Add(siz_reader.GetValue(0))
                    calculateArea(siz_reader.GetValue(0), len)
                    area(i) = cAREA
                    siz_reader.Close()
                Catch ex As Exception
                    list.Items(i).SubItems.Add(sizeL(i))
                Finally
                    If siz_reader IsNot Nothing Then siz_reader.Close()
                End Try
            End If
            list.Items(i).SubItems.Add(sizeList(i))
            ' From here the subitems are 8 area, 9 rate, 10 blank, 11 commission, 12 finishing
            ' size and 13 the value from column 8.
            list.Items(i).SubItems.Add(area(i))
            list.Items(i).SubItems.Add(rateL(i))
            list.Items(i).SubItems.Add("")
            list.Items(i).SubItems.Add(commL(i))
            list.Items(i).SubItems.Add(sizeL(i))
            list.Items(i).SubItems.Add(msnoL(i))
        Next
    End Function

    Private Sub txtPrate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrate.KeyPress
        ' Only letters are blocked. Digits, punctuation and control keys such as Backspace pass
        ' through.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Same filter as txtPrate, so remarks accept no letters.
    ''' </summary>
    Private Sub txtPremarks_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPremarks.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' Or evaluates both tests. Either field being empty stops the print and keeps panelprint
        ' visible.
        If cmbid.Text = "" Or cmbchallan.Text = "" Then
            MsgBox("Some Fields are Empty")
        Else
            ' Hides panelprint only after printfinIssueOrder returns.
            printfinIssueOrder()
            panelprint.Visible = False

        End If
    End Sub
End Class
