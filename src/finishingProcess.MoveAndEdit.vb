' Moves and edits the received finishing records that are checked in listMainRec. For a move,
' btnMoveTo fills cmbMoveTo through loadmove. Choosing a name there makes checkmove store its
' table in tablemove, and btnMove then runs moveto, which copies each checked row from tableRec
' into tablemove and deletes it from tableRec. For an edit, Button11 opens panelEdit and showedit
' loads the checked rows into listEdit; clicking a row copies it into the edit controls and keeps
' its index in indedit, and btnUpdate writes the controls back through updateEdit. While a reader
' is open on con, the nested lookup or insert runs on con1, which is closed and reopened before
' that use.
Imports MySql.Data.MySqlClient
Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    Dim lenoption As String

    ''' <summary>
    ''' Index in listFinRec of the finishing whose records are shown; loadmove compares names
    ''' against the entry at this index to leave the current finishing out of the move targets.
    ''' </summary>
    Dim indrec As Integer

 
    ''' <summary>
    ''' Destination table name, built by checkmove as "finishing" plus the looked-up tablename, and
    ''' reset to Nothing when that lookup throws.
    ''' </summary>
    Dim tablemove As String
    ''' <summary>
    ''' Serves as the loop variable in listEdit_SelectedIndexChanged, so it keeps the last selected
    ''' index; updateEdit reads baleno and challan from the listEdit row at this index.
    ''' </summary>
    Dim indedit As Integer
    Dim indexedit As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Length option text chosen by checkedit from the radio buttons and check boxes, and saved by
    ''' updateEdit.
    ''' </summary>
    Dim lenoptionec As String

    Friend WithEvents rbRunningEdit As System.Windows.Forms.RadioButton
    Friend WithEvents rbSquireEdit As System.Windows.Forms.RadioButton
    Friend WithEvents rbWholeEdit As System.Windows.Forms.RadioButton
    Friend WithEvents lbName2Edit As System.Windows.Forms.Label
    Friend WithEvents lbName1Edit As System.Windows.Forms.Label
    Friend WithEvents lbNameEdit As System.Windows.Forms.Label
    Friend WithEvents datIsuEdit As System.Windows.Forms.DateTimePicker
    Friend WithEvents datdueEdit As System.Windows.Forms.DateTimePicker
    Friend WithEvents ListView2 As System.Windows.Forms.ListView

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' The send panel opens only when ListView2 holds at least one carpet.
        If ListView2.Items.Count = 0 Then
            MsgBox("Please Select Carpet From Enter Carpet No. To Issue  ", MsgBoxStyle.Information, "Selection Error")
        Else
            panelSendToRec.Visible = True
        End If

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Reloads the received list right after sending, so the sent records show their new state.
        sendtorec()
        showrec()

    End Sub

    Private Sub btnClose2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose2.Click
        PanelMoveTo.Visible = False
    End Sub
    ''' <summary>
    ''' Offers as move targets only the finishings whose table already holds at least one checked
    ''' bale. For each finishing name in listFinRec it looks up the table name, then queries that
    ''' table for every checked bale on con1, because r1 is still open on con.
    ''' </summary>
    Function loadmove() As Boolean
        cmbMoveTo.Items.Clear()
        Dim i, j As Integer
        Dim tempqry As String
        Dim zxc As MySqlCommand
        Dim r1, r2 As MySqlDataReader
        Dim bol As Boolean
        Dim ch As Integer = 0
        i = 0
        j = 0
        Dim k As Integer = 0
        Dim sub1 As Integer = 0

        For i = sub1 To listFinRec.Items.Count - 1
            tempqry = ("select tablename from finishingtype where finishingname= @finname ")
            zxc = New MySqlCommand(tempqry, con)
            zxc.Parameters.AddWithValue("@finname", listFinRec.Items(i).Text)
            r1 = zxc.ExecuteReader
            Do While r1.Read
                bol = False
                ' con1 is closed and reopened for each table-name row, so each round of bale
                ' queries starts on a freshly opened connection.
                con1.Close()
                con1.Open()
                For j = 0 To listMainRec.Items.Count - 1
                    If listMainRec.Items(j).Checked = True Then

                        tempqry = ("select * from finishing" & r1.GetValue(0) & " where baleno=@baleno ")
                        zxc = New MySqlCommand(tempqry, con1)
                        zxc.Parameters.AddWithValue("@baleno", listMainRec.Items(j).Text)
                        r2 = zxc.ExecuteReader
                        While r2.Read
                            ' bol keeps a finishing from being added twice when several checked
                            ' bales, or several rows of one bale, match its table.
                            If bol = False Then
                                ' The skip compares names, not indexes. With listFinRec
                                ' "A","B","C" and indrec 0, a match in A's table is skipped, so a
                                ' match only in B's table leaves cmbMoveTo holding just "B".
                                If listFinRec.Items(i).Text = listFinRec.Items(indrec).Text Then
                                Else
                                    cmbMoveTo.Items.Add(listFinRec.Items(i).Text)
                                    bol = True
                                End If
                            End If

                        End While
                        r2.Close()
                    End If
                Next

            Loop
            r1.Close()
        Next

    End Function

    Private Sub btnMoveTo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveTo.Click
        Dim count As Integer
        Dim i As Integer = 0
        Dim sub2 As Integer = 0
        For i = sub2 To listMainRec.Items.Count - 1
            If listMainRec.Items(i).Checked = True Then
                count += 1
            End If
        Next
        ' loadmove and the move panel run only when at least one row is checked.
        If count = 0 Then
            MsgBox("Please Select Records From List To Send  ", MsgBoxStyle.Information, "Selection Error")

        Else
            loadmove()
            PanelMoveTo.Visible = True

        End If
    End Sub

    Private Sub btnMove_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMove.Click
        moveto()
    End Sub
    ''' <summary>
    ''' Runs whenever the cmbMoveTo selection changes, so tablemove always follows the current
    ''' choice. If no finishingtype row matches, the Read returns False, GetString throws, and
    ''' tablemove becomes Nothing.
    ''' </summary>
    Function checkmove() As Boolean
        Dim r1 As MySqlDataReader = Nothing
        Dim tempqry As Object = "select tablename from finishingtype where finishingname=@finname"
        Try

            Dim zx As MySqlCommand = New MySqlCommand(tempqry, con)
            zx.Parameters.AddWithValue("@finname", cmbMoveTo.Text)
            r1 = zx.ExecuteReader
            r1.Read()
            tablemove = "finishing" & r1.GetString(0)
            r1.Close()
        Catch ex As Exception
            tablemove = Nothing
        Finally
            If r1 IsNot Nothing Then r1.Close()
        End Try

    End Function
    ''' <summary>
    ''' For each checked row, copies it from tableRec into tablemove and then deletes it from
    ''' tableRec, and finally reloads the list through showrec. There is no transaction, so rows
    ''' handled before an exception stay moved.
    ''' </summary>
    Function moveto() As Boolean
        Dim i As Integer = 0
        Dim tempqry As String
        Dim zx As MySqlCommand
        Dim r1 As MySqlDataReader = Nothing
        Try
            Dim sub3 As Integer = 0
            For i = sub3 To listMainRec.Items.Count - 1
                If listMainRec.Items(i).Checked = True Then

                    tempqry = "select * from " & tableRec & " where baleno=@baleno and osno=@osno and id= @id "
                    zx = New MySqlCommand(tempqry, con)
                    zx.Parameters.AddWithValue("@baleno", listMainRec.Items(i).Text)
                    zx.Parameters.AddWithValue("@osno", listMainRec.Items(i).SubItems(1).Text)
                    zx.Parameters.AddWithValue("@id", listMainRec.Items(i).SubItems(2).Text)
                    r1 = zx.ExecuteReader
                    ' If no row matches, GetValue throws and the catch shows the read error before
                    ' anything is inserted for that row.
                    r1.Read()
                    con1.Close()
                    con1.Open()
                    ' The insert is positional, so tablemove must have the same 17 columns in the
                    ' same order as tableRec. Columns 0 through 16 of the read row fill @v0
                    ' through @v16.
                    tempqry = "insert into " & tablemove & " values (@v0,@v1,@v2,@v3,@v4,@v5,@v6,@v7,@v8,@v9,@v10,@v11,@v12,@v13,@v14,@v15,@v16) "
                    zx = New MySqlCommand(tempqry, con1)
                    For col As Integer = 0 To 16
                        zx.Parameters.AddWithValue("@v" & col, r1.GetValue(col))
                    Next
                    zx.ExecuteNonQuery()
                    ' The delete runs only after the insert succeeds, so a failed insert leaves
                    ' the row in tableRec.
                    r1.Close()
                    tempqry = "delete from " & tableRec & " where baleno=@baleno and osno=@osno and id= @id "
                    zx = New MySqlCommand(tempqry, con1)
                    zx.Parameters.AddWithValue("@baleno", listMainRec.Items(i).Text)
                    zx.Parameters.AddWithValue("@osno", listMainRec.Items(i).SubItems(1).Text)
                    zx.Parameters.AddWithValue("@id", listMainRec.Items(i).SubItems(2).Text)
                    zx.ExecuteNonQuery()

                End If
            Next
            MsgBox("Move Record Successfully", MsgBoxStyle.Information, "Moved")
            con1.Close()
            PanelMoveTo.Visible = False
            showrec()
        Catch ex As Exception
            If r1 IsNot Nothing AndAlso Not r1.IsClosed Then r1.Close()
            MsgBox("Error While Read Data", MsgBoxStyle.Exclamation, "Error")

        End Try


    End Function
    Private Sub cmbMoveTo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMoveTo.SelectedIndexChanged
        checkmove()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' ShowDialog blocks until the Finisher window closes, so Focus runs only afterwards.
        Dim f82 As New Finisher
        f82.ShowDialog()
        f82.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim fl12 As New FinisherList
        fl12.ShowDialog()
        fl12.Focus()
    End Sub

    ''' <summary>
    ''' Looks up the typed finisher id and shows columns 1, 2 and 9 of the matching row as name,
    ''' branch and contact. A missing row or a failed read clears the labels back to their captions.
    ''' </summary>
    Private Sub cmbFinEdit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFinEdit.SelectedIndexChanged
        Dim r1 As MySqlDataReader = Nothing
        Dim tempqry As Object = "select * from finisher where fid=@fid"
        Try

            Dim zx As MySqlCommand = New MySqlCommand(tempqry, con)
            zx.Parameters.AddWithValue("@fid", cmbFinEdit.Text)
            r1 = zx.ExecuteReader
            r1.Read()
            lbNameEdit.Text = "Name : " & r1.GetString(1)
            lbName1Edit.Text = "Branch : " & r1.GetString(2)
            lbName2Edit.Text = "Contact : " & r1.GetString(9)
            r1.Close()
        Catch ex As Exception
            lbNameEdit.Text = "Name : "
            lbName1Edit.Text = "Branch : "
            lbName2Edit.Text = "Contact : "
        Finally
            If r1 IsNot Nothing Then r1.Close()
        End Try
        ' The length group opens whether or not the finisher lookup succeeded.
        grbLengthRec.Visible = True
    End Sub

    Private Sub rbWholeEdit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWholeEdit.CheckedChanged
        ' Whole Area uses a single rate, so only the first rate box stays visible.
        If rbWholeEdit.Checked = True Then
            lbrateEdit.Visible = True
            txtRate1Edit.Visible = True
            lblenEdit.Visible = False
            chkHeightEdit.Visible = False
            chklenEdit.Visible = False
            txtlen2Edit.Visible = False
            txtlen1Edit.Visible = False
            txtRate2Edit.Visible = False
        End If
    End Sub

    Private Sub rbRunningEdit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbRunningEdit.CheckedChanged
        ' Running Length can price length and height separately, so both length boxes, both rate
        ' boxes and both check boxes are shown.
        If rbRunningEdit.Checked = True Then
            lbrateEdit.Visible = True
            txtRate1Edit.Visible = True
            lblenEdit.Visible = True
            chkHeightEdit.Visible = True
            chklenEdit.Visible = True
            txtlen2Edit.Visible = True
            txtlen1Edit.Visible = True
            txtRate2Edit.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Squire shows only the first length box and the first rate box, which checkedit saves.
    ''' </summary>
    Private Sub rbSquireEdit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSquireEdit.CheckedChanged
        If rbSquireEdit.Checked = True Then
            lbrateEdit.Visible = True
            txtRate1Edit.Visible = True
            lblenEdit.Visible = True
            chkHeightEdit.Visible = False
            chklenEdit.Visible = False
            txtlen2Edit.Visible = False
            txtlen1Edit.Visible = True
            txtRate2Edit.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Each connection is closed in its own Try, so a failure on con1 still lets con2 close and the
    ''' form close.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            con1.Close()
        Catch ex As Exception

        End Try
        Try
            con2.Close()
        Catch ex As Exception

        End Try
        Me.Close()
    End Sub

    Private Sub btncloseEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncloseEdit.Click
        panelEdit.Visible = False
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim count As Integer
        Dim i As Integer = 0
        Dim sub4 As Integer = 0
        For i = sub4 To listMainRec.Items.Count - 1
            If listMainRec.Items(i).Checked = True Then
                count += 1
            End If
        Next
        ' The edit panel opens only when at least one row is checked.
        If count = 0 Then
            MsgBox("Please Select Records From List To Send  ", MsgBoxStyle.Information, "Selection Error")

        Else
            panelEdit.Visible = True
            showedit()

        End If

    End Sub
    ''' <summary>
    ''' Reloads listEdit from tableRec, one query per checked listMainRec row on baleno, osno and
    ''' id. j counts the items added so far, so each new row's subitems go onto the item just added.
    ''' </summary>
    Function showedit() As Boolean
        listEdit.Items.Clear()
        Dim tempqry As String
        Dim zxc As MySqlCommand
        Dim r2 As MySqlDataReader
        Dim j As Integer
        Dim i As Integer = 0
        j = 0
        Dim sub5 As Integer = 0
        For i = sub5 To listMainRec.Items.Count - 1
            If listMainRec.Items(i).Checked = True Then
                tempqry = ("select * from " & tableRec & " where baleno=@baleno and osno=@osno and id= @id")
                zxc = New MySqlCommand(tempqry, con)
                zxc.Parameters.AddWithValue("@baleno", listMainRec.Items(i).Text)
                zxc.Parameters.AddWithValue("@osno", listMainRec.Items(i).SubItems(1).Text)
                zxc.Parameters.AddWithValue("@id", listMainRec.Items(i).SubItems(2).Text)
                r2 = zxc.ExecuteReader
                While r2.Read
                    ' The item text is reader column 2. Subitem indexes start at 1 because
                    ' SubItems(0) is the item text, so reader columns 0, 1, 6, 7, 8, 9, 10, 11,
                    ' 12, 13, 16 and 5 land at SubItems 1 to 12. For example, column 16 becomes
                    ' SubItems(11), which the selection handler reads as the due date.
                    listEdit.Items.Add(r2.GetValue(2))


                    listEdit.Items(j).SubItems.Add(r2.GetValue(0))
                    listEdit.Items(j).SubItems.Add(r2.GetValue(1))
                    listEdit.Items(j).SubItems.Add(r2.GetValue(6))
                    MsgBox(r2.GetValue(7))
                    listEdit.Items(j).SubItems.Add(r2.GetValue(7))
                    listEdit.Items(j).SubItems.Add(r2.GetValue(8))
                    listEdit.Items(j).SubItems.Add(r2.GetValue(9))
                    listEdit.Items(j).SubItems.Add(r2.GetValue(10))
                    listEdit.Items(j).SubItems.Add(r2.GetValue(11))
                    listEdit.Items(j).SubItems.Add(r2.GetValue(12))
                    listEdit.Items(j).SubItems.Add(r2.GetValue(13))
                    listEdit.Items(j).SubItems.Add(r2.GetValue(16))
                    listEdit.Items(j).SubItems.Add(r2.GetValue(5))


                    j += 1

                End While
                r2.Close()

            End If
        Next

    End Function

    
    
    Private Sub listEdit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listEdit.SelectedIndexChanged
        ' Fills the edit controls from the selected listEdit row. With nothing selected the loop
        ' does not run, and indedit keeps its previous value.
        indexedit = listEdit.SelectedIndices

        For Each indedit In indexedit
            cmbFinEdit.Text = listEdit.Items(indedit).SubItems(2).Text
            ' sendDateToDTP is called just before strYEAR, strMONTH and strDATE are read, once for
            ' the issue date and again for the due date, so each call must stay ahead of its New
            ' Date.
            sendDateToDTP(listEdit.Items(indedit).SubItems(3).Text)
            datIsuEdit.Value = New Date(strYEAR, strMONTH, strDATE)
            ' Setting a radio button fires its CheckedChanged handler, which shows the boxes that
            ' option uses.
            If listEdit.Items(indedit).SubItems(5).Text = "Whole Area" Then
                rbWholeEdit.Checked = True
            ElseIf listEdit.Items(indedit).SubItems(5).Text = "Running Length" Then
                rbRunningEdit.Checked = True
            ElseIf listEdit.Items(indedit).SubItems(5).Text = "Squire" Then
                rbSquireEdit.Checked = True
            End If
            If listEdit.Items(indedit).SubItems(6).Text = "both" Then
                chkHeightEdit.Checked = True
                chklenEdit.Checked = True
            ElseIf listEdit.Items(indedit).SubItems(6).Text = "Length" Then
                chklenEdit.Checked = True
                chkHeightEdit.Checked = False
            ElseIf listEdit.Items(indedit).SubItems(6).Text = "Height" Then
                chklenEdit.Checked = False
                chkHeightEdit.Checked = True
            End If
            txtlen1Edit.Text = listEdit.Items(indedit).SubItems(7).Text
            txtlen2Edit.Text = listEdit.Items(indedit).SubItems(8).Text
            txtRate1Edit.Text = listEdit.Items(indedit).SubItems(9).Text
            txtRate2Edit.Text = listEdit.Items(indedit).SubItems(10).Text
            txtremarksEdit.Text = listEdit.Items(indedit).SubItems(12).Text

            sendDateToDTP(listEdit.Items(indedit).SubItems(11).Text)
            datdueEdit.Value = New Date(strYEAR, strMONTH, strDATE)
        Next
    End Sub

    ''' <summary>
    ''' Copies the edit boxes into the shared rate, length and option values that updateEdit saves.
    ''' Whole Area is tested first, then the three check box combinations, and Squire is reached
    ''' only when neither length nor height is checked.
    ''' </summary>
    Function checkedit() As Boolean

        If rbWholeEdit.Checked = True Then
            rateec1 = txtRate1Edit.Text
            lenoptionec = "Whole Area"
        ElseIf chklenEdit.Checked = True And chkHeightEdit.Checked = True Then
            rateec2 = txtRate2Edit.Text
            lenec2 = txtlen2Edit.Text
            rateec1 = txtRate1Edit.Text
            lenec1 = txtlen1Edit.Text
            lenoptionec = "Running Length"
            suboptionec = "Both"
        ElseIf chkHeightEdit.Checked = True And chklenEdit.Checked = False Then
            rateec2 = txtRate2Edit.Text
            lenec2 = txtlen2Edit.Text
            lenoptionec = "Running Length"
            suboptionec = "Height"
        ElseIf chklenEdit.Checked = True And chkHeightEdit.Checked = False Then
            rateec1 = txtRate1Edit.Text
            lenec1 = txtlen1Edit.Text
            lenoptionec = "Running Length"
            suboptionec = "Length"
        ElseIf rbSquireEdit.Checked = True Then
            rateec1 = txtRate1Edit.Text
            lenec1 = txtlen1Edit.Text
            lenoptionec = "Squire"
        End If


    End Function
    ''' <summary>
    ''' Runs checkedit first so the option, length and rate values match the controls. It then
    ''' updates the tableRec row keyed by baleno and challan from listEdit row indedit, and reloads
    ''' listEdit.
    ''' </summary>
    Function updateEdit() As Boolean
        checkedit()

        Dim tempqry As Object = "update " & tableRec & " set id=@id,issuedat=@issuedat, lenoption=@lenoption, suboption=@suboption,len1=@len1,len2=@len2,rate1=@rate1,rate2=@rate2,dd=@dd,remarks=@remarks where baleno=@baleno and challan=@challan "

        Dim zx As MySqlCommand = New MySqlCommand(tempqry, con)
        zx.Parameters.AddWithValue("@id", cmbFinEdit.Text)
        ' The DateTimePicker text is saved, so the stored date follows the picker's display
        ' format.
        zx.Parameters.AddWithValue("@issuedat", datIsuEdit.Text)
        ' If(x, "") sends an empty string instead of Nothing for values that checkedit did not
        ' set.
        zx.Parameters.AddWithValue("@lenoption", If(lenoptionec, ""))
        zx.Parameters.AddWithValue("@suboption", If(suboptionec, ""))
        zx.Parameters.AddWithValue("@len1", If(lenec1, ""))
        zx.Parameters.AddWithValue("@len2", If(lenec2, ""))
        zx.Parameters.AddWithValue("@rate1", CStr(rateec1))
        zx.Parameters.AddWithValue("@rate2", CStr(rateec2))
        zx.Parameters.AddWithValue("@dd", datdueEdit.Text)
        zx.Parameters.AddWithValue("@remarks", txtremarksEdit.Text)
        zx.Parameters.AddWithValue("@baleno", listEdit.Items(indedit).Text)
        zx.Parameters.AddWithValue("@challan", listEdit.Items(indedit).SubItems(4).Text)
        zx.ExecuteNonQuery()

        MsgBox(" Record Edit successFully", MsgBoxStyle.Information, "Updated")
        showedit()
    End Function

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        updateEdit()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' printRecieve is called only when listMainRec has rows.
        If listMainRec.Items.Count = 0 Then
            MsgBox("No Record To Print", MsgBoxStyle.Exclamation, "Selection Error")
        Else
            printRecieve()

        End If
    End Sub

End Class
