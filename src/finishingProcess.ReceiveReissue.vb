' Bales listed in ListView2 are received, corrected and issued onward here. Each finishing type
' keeps its rows in a table named from finishingtype with "finishing" put in front. Picking a type
' in listFinRec or listIssuRec stores that name in tableRec or tableRecIsu, and later SQL is built
' on those shared fields, so the pick must come first. btnRecIssue fills listUpdate through
' showupdate, the date and text boxes edit its rows, and Button7 writes them back with updatedata.
' issuetorec inserts each bale into tableRecIsu inside one transaction, while sendtorec moves
' bales into a stock table and marks their rows in tableRec as received.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components
Imports Excel = Microsoft.Office.Interop.Excel
Imports Num2Alpha
Partial Public Class finishingProcess
    Inherits Form
#Region "recieve"
    ''' <summary>
    ''' Every row is recolored on each click, so a row that was selected earlier goes back to white
    ''' once it loses the selection.
    ''' </summary>
    Private Sub listFinRec_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles listFinRec.MouseClick
        For j As Integer = 0 To listFinRec.Items.Count - 1
            If listFinRec.Items.Item(j).Selected Then
                listFinRec.Items.Item(j).BackColor = Color.Pink
            Else
                listFinRec.Items.Item(j).BackColor = Color.White
            End If
        Next
    End Sub

    Private Sub listFinRec_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listFinRec.SelectedIndexChanged
        ' indrec is not declared in this method, so the empty loop leaves it holding the last
        ' selected index. With nothing selected the loop does not run and indrec keeps its
        ' previous value, which the lookups that follow then read.
        indexrec = listFinRec.SelectedIndices
        For Each indrec In indexrec
        Next
        ComboBox1.Text = ""
        fi_type = listFinRec.Items(indrec).Text
        ' tableNameFinishingRec runs first so that tableRec, the challan number and the finisher
        ' ids match the new type before showrec runs. show_rec_carpetno comes last and copies
        ' listMainRec as it stands after that.
        tableNameFinishingRec()
        showrec()
        show_rec_carpetno()
    End Sub
    ''' <summary>
    ''' Copies the first-column text of each listMainRec row into ComboBox2, both as a choice and as
    ''' an autocomplete entry.
    ''' </summary>
    Function show_rec_carpetno() As Boolean
        ComboBox2.Items.Clear()
        For i As Integer = 0 To listMainRec.Items.Count - 1
            ComboBox2.Items.Add(listMainRec.Items(i).Text)
            ComboBox2.AutoCompleteCustomSource.Add(listMainRec.Items(i).Text)
        Next
    End Function
    ''' <summary>
    ''' Three steps share one connection in order: resolve tableRec from the chosen type's
    ''' finishingtype row, set the next receive challan in txtchal, then list the finisher ids of
    ''' that table in cmbFinRec. Each reader is closed before the next command runs, because a
    ''' connection serves only one open reader at a time.
    ''' </summary>
    Function tableNameFinishingRec() As Boolean
        Dim selecti As String = "select tablename from finishingtype where finishingname=@name"
        Dim cmdi As New MySqlCommand(selecti, con)
        cmdi.Parameters.AddWithValue("@name", listFinRec.Items.Item(indrec).Text)
        Dim readi As MySqlDataReader
        Dim reader As MySqlDataReader
        Try
            readi = cmdi.ExecuteReader
            readi.Read()
            ' The table name is joined into the SQL text because parameters carry only values, not
            ' table names. For a tablename value X the queries below read finishingX. If the type
            ' has no finishingtype row, Read returns False and GetString throws, so control jumps
            ' to the Catch with tableRec unchanged.
            tableRec = "finishing" & readi.GetString(0)
            readi.Close()
            Dim challan1 As String = "Select max(rate2) from  " & tableRec & " where rdat<>'---'"
            Dim comm As New MySqlCommand(challan1, con)
            reader = comm.ExecuteReader
            ' A receive stores its challan in rate2 (Button17), and rdat stays '---' until then.
            ' The highest one is read as text and VB converts it to a number: "7" + 1 gives 8.
            ' With no received rows the maximum is null and the Catch below handles it.
            While reader.Read
                txtchal.Text = reader.GetString(0) + 1
            End While
            reader.Close()
        Catch ex As Exception
            ' Any failure, such as a null maximum, resets the counter to 1.
            txtchal.Text = 1
            If reader IsNot Nothing Then reader.Close()
        Finally
            readi.Close()
        End Try
        cmbFinRec.Text = ""
        cmbFinRec.Items.Clear()
        ' Any failure while listing ids shows one message, and the ids read before the failure
        ' stay in cmbFinRec.
        Dim sel As String = "select distinct(id) from " & tableRec & " "
        Dim read As MySqlDataReader
        Try
            Dim cmd As New MySqlCommand(sel, con)
            read = cmd.ExecuteReader
            While read.Read
                cmbFinRec.Items.Add(read.GetString(0))
                cmbFinRec.AutoCompleteCustomSource.Add(read.GetString(0))
            End While
            read.Close()
        Catch exp As Exception
            MsgBox("Error While Read Data", MsgBoxStyle.Exclamation, "Error")
        Finally
            If read IsNot Nothing Then read.Close()
        End Try
    End Function
#End Region
#Region "Update"
    ''' <summary>
    ''' Only letters are blocked; digits, the decimal point, Backspace and other symbols still reach
    ''' the box. The same filter repeats for the other length and rate boxes below.
    ''' </summary>
    Private Sub txtLen1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLen1.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtlen1Rec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlen1Rec.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtLen2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLen2.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtlen2Rec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlen2Rec.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter jumps to the length option box when it is shown and otherwise to TextBox1, so keyboard
    ''' entry skips a hidden field.
    ''' </summary>
    Private Sub txtRate1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRate1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If cmblenopt.Visible = True Then
                cmblenopt.Focus()
            Else
                TextBox1.Focus()
            End If
        End If
    End Sub
    Private Sub txtRate1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRate1.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtRate1Rec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRate1Rec.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtRate2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRate2.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtRate2Rec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRate2Rec.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub listUpdate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listUpdate.SelectedIndexChanged
        ' As with indrec, indupdate is not declared here and keeps the last selected index after
        ' the loop. datUpdate_ValueChanged and txtUpdate_TextChanged write into that row.
        indexupdate = listUpdate.SelectedIndices
        For Each indupdate In indexupdate
            ' Column 1 holds rdat, and "---" marks a bale not yet received, so the date box text
            ' is cleared instead of showing a date.
            If listUpdate.Items(indupdate).SubItems(1).Text = "---" Then
                datUpdate.Text = ""
            End If
            ' Setting txtUpdate fires txtUpdate_TextChanged, which writes the same penalty back
            ' into the row just chosen, since indupdate already points at it.
            txtUpdate.Text = listUpdate.Items(indupdate).SubItems(2).Text
        Next
    End Sub
    ''' <summary>
    ''' For each ListView2 bale, its finishing table is found from the type name in column 11. Every
    ''' row of that table with the bale's number then becomes one listUpdate row, laid out as
    ''' baleno, rdat and penalty, followed by osno and id copied from ListView2 columns 1 and 2.
    ''' updatedata and the listUpdate handlers rely on this column order.
    ''' </summary>
    Function showupdate() As Boolean
        listUpdate.Items.Clear()
        Panel12.Visible = True
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim txt As String = ""
        Dim Select1 As String
        Dim Cmd2 As MySqlCommand
        Dim reader2 As MySqlDataReader
        For i = 0 To ListView2.Items.Count - 1
            txt = ""
            Select1 = "select * from finishingtype where finishingname= @name"
            Cmd2 = New MySqlCommand(Select1, con)
            ' The type name is sent with one trailing space, the same way updatedata and
            ' issuetorec send it, so all three find the same finishingtype row.
            Cmd2.Parameters.AddWithValue("@name", ListView2.Items(i).SubItems(11).Text & " ")
            reader2 = Cmd2.ExecuteReader

            While reader2.Read()

                ' If several finishingtype rows match, the last one read sets txt. If none match,
                ' txt stays empty and the next query has no table name, so it throws to the
                ' caller, as nothing here catches it.
                txt = "FINISHING" & reader2.GetValue(1)

            End While
            reader2.Close()
            Select1 = "select rdat,penalty from " & txt & " where baleno=@baleno"
            Cmd2 = New MySqlCommand(Select1, con)
            Cmd2.Parameters.AddWithValue("@baleno", ListView2.Items(i).Text)
            reader2 = Cmd2.ExecuteReader

            While reader2.Read()
                ' j counts listUpdate rows across all bales rather than per bale, and the list was
                ' cleared above, so Items(j) is always the row just added. A bale found twice in
                ' its table yields two rows.
                listUpdate.Items.Add(ListView2.Items(i).Text)
                listUpdate.Items(j).SubItems.Add(reader2.GetValue(0))
                listUpdate.Items(j).SubItems.Add(reader2.GetValue(1))
                listUpdate.Items(j).SubItems.Add(ListView2.Items(i).SubItems(1).Text)
                listUpdate.Items(j).SubItems.Add(ListView2.Items(i).SubItems(2).Text)
                j = j + 1
            End While
            reader2.Close()
        Next
    End Function
    Function updatedata() As Boolean
        Dim i As Integer = 0
        Dim txt As String = ""
        Dim getreader As MySqlDataReader
        Dim Select1 As String
        Dim CMDI As MySqlCommand
        ' Each bale's table is looked up by ListView2's index i, then every listUpdate row
        ' that showupdate produced for that bale is written back.
        For i = 0 To ListView2.Items.Count - 1
            txt = ""
            Select1 = "select * from finishingtype where finishingname= @name"
            CMDI = New MySqlCommand(Select1, con)
            CMDI.Parameters.AddWithValue("@name", ListView2.Items(i).SubItems(11).Text & " ")
            getreader = CMDI.ExecuteReader
            While getreader.Read
                txt = "FINISHING" & getreader.GetValue(1)
            End While
            getreader.Close()
            ' osno and id in the WHERE clause come from listUpdate columns 3 and 4, which
            ' showupdate copied from ListView2. Only table rows carrying that ListView2 row's osno
            ' and id are changed, even though showupdate listed every row with the bale number.
            Dim updateval As String = "update " & txt & " set rdat=@rdat,penalty=@penalty where baleno=@baleno and osno =@osno and id=@id "
            For j As Integer = 0 To listUpdate.Items.Count - 1
                ' The test pairs each listUpdate row with ListView2 row i by bale number, osno and
                ' id. For example, ListView2 bale 101 with osno 7 and id 3 matches only listUpdate
                ' rows showing 101, 7 and 3.
                If listUpdate.Items(j).Text = ListView2.Items(i).Text And listUpdate.Items(j).SubItems(3).Text = ListView2.Items(i).SubItems(1).Text And listUpdate.Items(j).SubItems(4).Text = ListView2.Items(i).SubItems(2).Text Then
                    Dim cmd3 As New MySqlCommand(updateval, con)
                    cmd3.Parameters.AddWithValue("@rdat", listUpdate.Items(j).SubItems(1).Text)
                    cmd3.Parameters.AddWithValue("@penalty", listUpdate.Items(j).SubItems(2).Text)
                    cmd3.Parameters.AddWithValue("@baleno", listUpdate.Items(j).Text)
                    cmd3.Parameters.AddWithValue("@osno", listUpdate.Items(j).SubItems(3).Text)
                    cmd3.Parameters.AddWithValue("@id", listUpdate.Items(j).SubItems(4).Text)
                    cmd3.ExecuteNonQuery()
                End If
            Next
        Next
    End Function
    ''' <summary>
    ''' Checks run in order and stop at the first failure: a bale must be listed, a finisher id
    ''' chosen, and with Whole Area a rate entered. In VB, comparing a string to Nothing with =
    ''' treats Nothing as an empty string, so an empty box fails the check.
    ''' </summary>
    Private Sub btnRecIssue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecIssue.Click
        txtUpdate.Text = ""
        If ListView2.Items.Count = 0 Then
            MsgBox("Please Select Carpet From Enter Carpet No. To Issue  ", MsgBoxStyle.Information, "Selection Error")
        ElseIf cmbFinRec.Text = Nothing Then
            MsgBox("Please Select Finisher ID", MsgBoxStyle.Information, "Selection Error")
        ElseIf rbrecWhole.Checked = True And txtRate1Rec.Text = Nothing Then
            MsgBox("Please Select Finisher Rate", MsgBoxStyle.Information, "Selection Error")
        Else
            showupdate()
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        updatedata()
    End Sub

    ''' <summary>
    ''' Hiding the panel writes nothing, and listUpdate keeps its edits until showupdate clears it.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Panel12.Visible = False
    End Sub
    Private Sub datUpdate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles datUpdate.ValueChanged
        ' indupdate is the last index stored by listUpdate_SelectedIndexChanged. Errors are
        ' ignored when it does not point to a listUpdate row.
        Try
            listUpdate.Items(indupdate).SubItems(1).Text = datUpdate.Text
        Catch exp As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors datUpdate_ValueChanged for the penalty in column 2. It also fires when
    ''' listUpdate_SelectedIndexChanged loads txtUpdate, writing the loaded value back unchanged.
    ''' </summary>
    Private Sub txtUpdate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUpdate.TextChanged
        Try
            listUpdate.Items(indupdate).SubItems(2).Text = txtUpdate.Text
        Catch exp As Exception
        End Try
    End Sub
#End Region
#Region "IssueRec"
    ''' <summary>
    ''' Same pink-for-selected recoloring as listFinRec_MouseClick, applied to the issue list.
    ''' </summary>
    Private Sub listIssuRec_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles listIssuRec.MouseClick
        For j As Integer = 0 To listIssuRec.Items.Count - 1
            If listIssuRec.Items.Item(j).Selected Then
                listIssuRec.Items.Item(j).BackColor = Color.Pink
            Else
                listIssuRec.Items.Item(j).BackColor = Color.White
            End If
        Next
    End Sub
    Private Sub listIssuRec_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listIssuRec.SelectedIndexChanged
        ' The empty loop leaves indissurec at the last selected index, which
        ' tableNameFinishingissuRec reads.
        indexissurec = listIssuRec.SelectedIndices
        For Each indissurec In indexissurec
        Next
        tableNameFinishingissuRec()
        ' The next issue challan is shown only when the type lookup succeeded. After a failed
        ' lookup txtChallanRec keeps its earlier value.
        If Not tableRecIsu = Nothing Then
            show_max_rec_chno()
        End If
    End Sub
    ''' <summary>
    ''' Reads the highest challan in tableRecIsu. An empty table gives a null maximum and so 1;
    ''' otherwise the result is the maximum plus one, so a highest challan of 14 shows 15.
    ''' Multiplying by 1 makes VB treat the value as a number before adding. ExecuteReader runs
    ''' before the Try, so a failing query is not caught here.
    ''' </summary>
    Function show_max_rec_chno() As Boolean
        Dim challan As String = "select max(challan) from " + tableRecIsu + ""
        Dim cmd_cha As New MySqlCommand(challan, con)
        Dim read_cha As MySqlDataReader
        read_cha = cmd_cha.ExecuteReader()
        Try
            While read_cha.Read()
                If IsDBNull(read_cha.GetValue(0)) Then
                    txtChallanRec.Text = 1
                Else
                    txtChallanRec.Text = (read_cha.GetValue(0) * 1) + 1
                End If
            End While
            read_cha.Close()
        Catch ex As Exception
            read_cha.Close()
            MsgBox("Error While Read Data", MsgBoxStyle.Exclamation, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Any failure, including a type without a finishingtype row, sets tableRecIsu to Nothing.
    ''' listIssuRec_SelectedIndexChanged and issuetorec test for that before using it.
    ''' </summary>
    Function tableNameFinishingissuRec() As Boolean
        Dim selecti As String = "select tablename from finishingtype where finishingname=@name"
        Dim finname As String = listIssuRec.Items.Item(indissurec).Text
        Dim readi As MySqlDataReader
        Try
            Dim cmdi As New MySqlCommand(selecti, con)
            cmdi.Parameters.AddWithValue("@name", finname)
            readi = cmdi.ExecuteReader
            readi.Read()
            tableRecIsu = "finishing" & readi.GetString(0)
            readi.Close()
        Catch exp As Exception
            tableRecIsu = Nothing
        Finally
            If readi IsNot Nothing Then readi.Close()
        End Try

    End Function
    Function issuetorec() As Boolean
        Dim trans As MySqlTransaction = Nothing
        Try
            ' tableRecIsu is Nothing until a type is picked in listIssuRec, or when its lookup fails.
            If tableRecIsu = Nothing Then
                MsgBox("Please Select Type From List To Issue  ", MsgBoxStyle.Information, "Selection Error")
            Else
                ' check assigns only the fields for the chosen rate option, and Whole Area resets
                ' the others to their starting values. With the other options, the remaining
                ' raterec, lenrec and option fields keep whatever they held from earlier issues and
                ' go into the insert as they are.
                check()
                ' Every update and insert below passes trans, so all bales are handled together.
                ' Either each bale leaves its current table and enters tableRecIsu, or after any
                ' error the rollback in the Catch undoes all of them.
                trans = con.BeginTransaction()
                Dim sstock1 As String = ""
                Dim updatestock As String
                Dim type As String
                Dim Select1 As String
                Dim Cmd2 As MySqlCommand
                Dim reader2 As MySqlDataReader
                For i As Integer = 0 To ListView2.Items.Count - 1
                    sstock1 = ""
                    Select1 = "select * from finishingtype where finishingname= @name"
                    Cmd2 = New MySqlCommand(Select1, con, trans)
                    ' Same lookup as showupdate: the bale's current finishing table comes from its
                    ' type in column 11. That table, not tableRecIsu, is where the bale is taken
                    ' out of stock.
                    Cmd2.Parameters.AddWithValue("@name", ListView2.Items(i).SubItems(11).Text & " ")
                    reader2 = Cmd2.ExecuteReader
                    While reader2.Read()
                        sstock1 = "FINISHING" & reader2.GetValue(1)
                    End While
                    reader2.Close()
                    ' The WHERE clause uses only baleno, so every row for the bale in that table
                    ' gets instock 0.
                    updatestock = "update " & sstock1 & " set instock=0 where baleno=@baleno"
                    Dim cmd_instock As New MySqlCommand(updatestock, con, trans)
                    cmd_instock.Parameters.AddWithValue("@baleno", ListView2.Items(i).Text)
                    cmd_instock.ExecuteNonQuery()

                    ' type is declared outside the loop, so a unit other than these three keeps
                    ' the letter from the previous bale. On the first bale it stays Nothing, which
                    ' the insert sends as an empty string.
                    If ListView2.Items(i).SubItems(9).Text = "Meter" Then
                        type = "M"
                    ElseIf ListView2.Items(i).SubItems(9).Text = "Feet" Then
                        type = "F"
                    ElseIf ListView2.Items(i).SubItems(9).Text = "Yard" Then
                        type = "Y"
                    End If


                    ' The insert names no columns, so each finishing table must have these 17
                    ' columns in this order. The new row starts with instock 1 and rdat '---', the
                    ' not-received mark that the challan query and listUpdate_SelectedIndexChanged
                    ' test for.
                    Dim selectappend As String = "insert into " & tableRecIsu & " values(@osno, @id, @baleno, 1, @type, @size, @issuedate, @challan,@lenoption,@suboption,@len1, @len2,@rate1, @rate2,'---', 0.0,@duedate )"
                    Dim cmdtoproc As New MySqlCommand(selectappend, con, trans)
                    cmdtoproc.Parameters.AddWithValue("@osno", ListView2.Items(i).SubItems(1).Text)
                    cmdtoproc.Parameters.AddWithValue("@id", cmbFinRec.Text)
                    cmdtoproc.Parameters.AddWithValue("@baleno", ListView2.Items(i).Text)
                    cmdtoproc.Parameters.AddWithValue("@type", If(type, ""))
                    cmdtoproc.Parameters.AddWithValue("@size", ListView2.Items(i).SubItems(8).Text)
                    cmdtoproc.Parameters.AddWithValue("@issuedate", datIssuRec.Text)
                    ' Every bale in one issue shares the challan shown in txtChallanRec, so one
                    ' issue yields one challan number.
                    cmdtoproc.Parameters.AddWithValue("@challan", txtChallanRec.Text)
                    cmdtoproc.Parameters.AddWithValue("@lenoption", If(lenoptionRec, ""))
                    cmdtoproc.Parameters.AddWithValue("@suboption", If(suboptionrec, ""))
                    cmdtoproc.Parameters.AddWithValue("@len1", If(lenrec1, ""))
                    cmdtoproc.Parameters.AddWithValue("@len2", If(lenrec2, ""))
                    cmdtoproc.Parameters.AddWithValue("@rate1", raterec1)
                    cmdtoproc.Parameters.AddWithValue("@rate2", raterec2)
                    cmdtoproc.Parameters.AddWithValue("@duedate", datRecDue.Text)
                    cmdtoproc.ExecuteNonQuery()
                Next
                trans.Commit()
                MsgBox("Data Save SuccessFully", MsgBoxStyle.Information, "Data Saved")
                Panel12.Visible = False
            End If

        Catch ex As Exception
            If trans IsNot Nothing Then
                ' The rollback is itself guarded, so a second failure there cannot hide the error
                ' message below.
                Try
                    trans.Rollback()
                Catch
                End Try
            End If
            MsgBox("Error While Read Data", MsgBoxStyle.Exclamation, "Error")
        End Try

    End Function
    ''' <summary>
    ''' Branches are tried in order: Whole Area first, then the two checkboxes, and rbrecSquire only
    ''' when neither checkbox is ticked. With both boxes ticked and rates 12 and 8 in txtRate1Rec
    ''' and txtRate2Rec, the result is raterec1 12, raterec2 8, "Running Length" and "Both". The
    ''' shared fields it sets are read by issuetorec's insert.
    ''' </summary>
    Function check() As Boolean
        If rbrecWhole.Checked = True Then
            raterec1 = txtRate1Rec.Text
            lenoptionRec = "Whole Area"
            raterec2 = 0
            lenrec1 = "---"
            lenrec2 = "---"
            suboptionrec = "---"

        ElseIf chkLengthRec.Checked = True And chkHeightRec.Checked = True Then
            raterec2 = txtRate2Rec.Text
            lenrec2 = txtlen2Rec.Text
            raterec1 = txtRate1Rec.Text
            lenrec1 = txtlen1Rec.Text
            lenoptionRec = "Running Length"
            suboptionrec = "Both"
        ElseIf chkHeightRec.Checked = True And chkLengthRec.Checked = False Then
            raterec2 = txtRate2Rec.Text
            lenrec2 = txtlen2Rec.Text
            lenoptionRec = "Running Length"
            suboptionrec = "Height"
        ElseIf chkLengthRec.Checked = True And chkHeightRec.Checked = False Then
            raterec1 = txtRate1Rec.Text
            lenrec1 = txtlen1Rec.Text
            lenoptionRec = "Running Length"
            suboptionrec = "Length"
        ElseIf rbrecSquire.Checked = True Then
            raterec1 = txtRate1Rec.Text
            lenrec1 = txtlen1Rec.Text
            lenoptionRec = "Squire"
        End If

    End Function

    ''' <summary>
    ''' Whole Area shows only the first rate box, the single input the Whole Area branch of check
    ''' reads.
    ''' </summary>
    Private Sub rbrecWhole_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbrecWhole.CheckedChanged
        grbSub.Visible = True
        txtRate1Rec.Visible = True
        txtlen1Rec.Visible = False
        chkHeightRec.Visible = False
        chkLengthRec.Visible = False
        txtlen2Rec.Visible = False
        txtRate2Rec.Visible = False
        lblenRec.Visible = False
        lbRateRec.Visible = True
    End Sub

    ''' <summary>
    ''' Running length shows only the two checkboxes. check takes rates and lengths from the boxes
    ''' that match the ticked ones.
    ''' </summary>
    Private Sub rbrecRunning_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbrecRunning.CheckedChanged
        grbSub.Visible = True
        txtRate1Rec.Visible = False
        txtlen1Rec.Visible = False
        chkHeightRec.Visible = True
        chkLengthRec.Visible = True
        txtlen2Rec.Visible = False
        txtRate2Rec.Visible = False
        lblenRec.Visible = False
        lbRateRec.Visible = False

    End Sub

    ''' <summary>
    ''' rbrecSquire shows the first rate and length boxes with their labels, which are exactly what
    ''' check reads for that option.
    ''' </summary>
    Private Sub rbrecSquire_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbrecSquire.CheckedChanged
        grbSub.Visible = True
        txtRate1Rec.Visible = True
        txtlen1Rec.Visible = True
        chkHeightRec.Visible = False
        chkLengthRec.Visible = False
        txtlen2Rec.Visible = False
        txtRate2Rec.Visible = False
        lblenRec.Visible = True
        lbRateRec.Visible = True

    End Sub

    ''' <summary>
    ''' Closing the send panel saves nothing.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        panelSendToRec.Visible = False
    End Sub
    ''' <summary>
    ''' For each ListView2 bale, the stock table chosen by the radio buttons either gets a new row
    ''' copied from rawstock or, when a row already exists, has instock set back to 1. The bale's
    ''' row in tableRec then gets instock 0 and the receive date. With neither radio checked, stock
    ''' is Nothing, the first query fails and only the error message shows. No transaction wraps the
    ''' loop, so bales handled before a failure stay written.
    ''' </summary>
    Function sendtorec() As Boolean
        Dim stock As String
        If rbFinRec.Checked = True Then
            stock = "finishedstock"
        ElseIf rbTempRec.Checked = True Then
            stock = "tempstock"
        End If
        Dim i As Integer = 0
        Dim updatestocko As String
        Dim sstock2 As String
        Dim count As Integer
        Try
            For i = 0 To ListView2.Items.Count - 1
                count = 0
                ' count records whether the bale already has a row in the stock table, which
                ' decides between the insert and the update below.
                sstock2 = "select * from " & stock & " where baleno=@baleno "
                Dim cmd_sstock2 As New MySqlCommand(sstock2, con)
                cmd_sstock2.Parameters.AddWithValue("@baleno", ListView2.Items(i).Text)
                Dim read_sstock2 As MySqlDataReader
                read_sstock2 = cmd_sstock2.ExecuteReader

                While read_sstock2.Read
                    count = count + 1
                End While
                read_sstock2.Close()
                con1.Close()
                con1.Open()
                ' rawstock is read on con1 because its reader stays open while the insert runs on
                ' con, and one connection allows just one open reader. Closing and reopening con1
                ' first gives each bale a fresh connection.
                sstock2 = "select * from rawstock where baleno=@baleno "
                Dim cmd_sstock3 As New MySqlCommand(sstock2, con1)
                cmd_sstock3.Parameters.AddWithValue("@baleno", ListView2.Items(i).Text)
                Dim read_sstock3 As MySqlDataReader
                read_sstock3 = cmd_sstock3.ExecuteReader

                ' If rawstock has no row for the bale, Read returns False and the first GetValue
                ' throws. The inner Catch rethrows it to the outer handler, which stops the loop
                ' with the error message.
                read_sstock3.Read()
                Try
                    If count = 0 Then
                        ' rawstock columns are copied by position, so rawstock must match this
                        ' column order. Positions 7 and 11 are not copied, because instock is set
                        ' to 1 and recdat takes rdate. Joining "" with each value turns a database
                        ' null into an empty string.
                        updatestocko = "insert into " & stock & "(osno,baleno,quality,design,siz,color,shape,instock,len,rejected,remarks,recdat,tno) values(@v0, @v1, @v2, @v3, @v4, @v5, @v6, 1 ,@v8,@v9,@v10,@rdate,@v12 )"
                        Dim cmd_sstocks8 As New MySqlCommand(updatestocko, con)
                        cmd_sstocks8.Parameters.AddWithValue("@v0", "" & read_sstock3.GetValue(0))
                        cmd_sstocks8.Parameters.AddWithValue("@v1", "" & read_sstock3.GetValue(1))
                        cmd_sstocks8.Parameters.AddWithValue("@v2", "" & read_sstock3.GetValue(2))
                        cmd_sstocks8.Parameters.AddWithValue("@v3", "" & read_sstock3.GetValue(3))
                        cmd_sstocks8.Parameters.AddWithValue("@v4", "" & read_sstock3.GetValue(4))
                        cmd_sstocks8.Parameters.AddWithValue("@v5", "" & read_sstock3.GetValue(5))
                        cmd_sstocks8.Parameters.AddWithValue("@v6", "" & read_sstock3.GetValue(6))
                        cmd_sstocks8.Parameters.AddWithValue("@v8", "" & read_sstock3.GetValue(8))
                        cmd_sstocks8.Parameters.AddWithValue("@v9", "" & read_sstock3.GetValue(9))
                        cmd_sstocks8.Parameters.AddWithValue("@v10", "" & read_sstock3.GetValue(10))
                        cmd_sstocks8.Parameters.AddWithValue("@rdate", rdate.Text)
                        cmd_sstocks8.Parameters.AddWithValue("@v12", "" & read_sstock3.GetValue(12))
                        cmd_sstocks8.ExecuteNonQuery()
                        read_sstock3.Close()
                    Else
                        updatestocko = "update " & stock & " set instock='1' where baleno=@baleno"
                        Dim cmd_sstocks As New MySqlCommand(updatestocko, con)
                        cmd_sstocks.Parameters.AddWithValue("@baleno", ListView2.Items(i).Text)
                        cmd_sstocks.ExecuteNonQuery()

                    End If
                Catch exp As Exception
                    Throw
                Finally
                    read_sstock3.Close()
                End Try

                ' This is the receive itself: rdat changes from '---' to the received date. That
                ' takes the row out of the not-received case and lets the max(rate2) query in
                ' tableNameFinishingRec count it.
                Dim updaterec As String = "update " & tableRec & " set instock=0, rdat=@rdate where baleno=@baleno and osno =@osno and id=@id"
                Dim cmdrec As New MySqlCommand(updaterec, con)
                cmdrec.Parameters.AddWithValue("@rdate", rdate.Text)
                cmdrec.Parameters.AddWithValue("@baleno", ListView2.Items(i).Text)
                cmdrec.Parameters.AddWithValue("@osno", ListView2.Items(i).SubItems(1).Text)
                cmdrec.Parameters.AddWithValue("@id", ListView2.Items(i).SubItems(2).Text)
                cmdrec.ExecuteNonQuery()
            Next
            MsgBox("Data Send SuccessFully", MsgBoxStyle.Information, "Saved")
            panelSendToRec.Visible = False
        Catch exp As Exception
            MsgBox("Error While Read Data", MsgBoxStyle.Exclamation, "Error")
        End Try

    End Function
#End Region
End Class
