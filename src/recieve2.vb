' Loads the pieces issued on one slip, chosen by id, order sheet and slip number, into ListView1.
' It then fills in sheet, size and collection details from further queries, subtracts what has
' already been received and, unless CheckBox2 is ticked, drops rows with nothing left. Later loops
' in loadData write into rows by index, so they depend on the order in which rows were added. The
' text boxes form an Enter-key chain that stamps quantity, weight, penalty and remarks onto the
' selected rows. The handlers share the class fields i and indexes and the connection con, and the
' bale helpers leave their results in firstBal/secondBal and the char_/int_ fields.
Imports MySql.Data.MySqlClient

Partial Public Class recieve2
    Inherits Form

    ''' <summary>
    ''' Rebuilds ListView1 from scratch for the slip in txtId, txtOrderSheet and txtSlipNo; subitems
    ''' 2 to 6 and 13 start as placeholders that later passes overwrite, so the SubItems.Add order
    ''' below fixes the column indexes used everywhere else in the form.
    ''' </summary>
    Public Function loadData() As Boolean
        ' i is the class field, not a local; every For loop here and in updateQnty reuses it.
        i = 0
        ListView1.Items.Clear()
        Dim no As New List(Of Integer)
        Dim no2 As New List(Of Integer)
        Dim str As String
        Dim set_chk As Boolean = False
        Dim collectionQuery As String
        Dim rCounter As Integer = 0
        Label11.Visible = True
        Label3.Visible = True
        Label16.Visible = False
        ' strsz gets one size string per sheetdetails row and is read back by index in the
        ' size-setting loop, so it must be emptied on each reload.
        strsz.Clear()
        Try
            ' Closing first lets Open succeed whether or not an earlier call left con open; an
            ' error from Close is ignored.
            con.Close()
        Catch ex As Exception

        End Try
        con.Open()
        Dim mycmd11 As New MySqlCommand("select len from issueorder where osno=@osno and id=@id and slipno=@slipno", con)
        mycmd11.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
        mycmd11.Parameters.AddWithValue("@id", txtId.Text)
        mycmd11.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        Dim reader11 As MySqlDataReader = mycmd11.ExecuteReader
        Try
            ' Only the first row's len code picks the unit radio button; an unknown code changes
            ' nothing, and a missing row makes GetValue throw inside the Try, leaving the buttons
            ' as they were.
            reader11.Read()
            If reader11.GetValue(0) = "M" Then
                RadioButton4.Checked = True
            ElseIf reader11.GetValue(0) = "F" Then
                RadioButton3.Checked = True
            ElseIf reader11.GetValue(0) = "Y" Then
                RadioButton5.Checked = True
            ElseIf reader11.GetValue(0) = "I" Then
                RadioButton6.Checked = True
            ElseIf reader11.GetValue(0) = "P" Then
                rbPcs.Checked = True
            End If

            reader11.Close()
        Catch ex As Exception

        Finally
            reader11.Close()
        End Try

        ' no and no2 are parallel lists: entry k holds the tno and startbale of the k-th matching
        ' issueorder row, and later loops use k to index both.
        Dim cmd As New MySqlCommand("select tno,startbale from issueorder where id=@id and osno=@osno and slipno=@slipno ", con)
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
        cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        Dim reader As MySqlDataReader = cmd.ExecuteReader
        While reader.Read
            no.Add(reader.GetValue(0))
            no2.Add(reader.GetValue(1))
        End While
        reader.Close()
        For i = 0 To no.Count - 1
            rCounter = 0

            set_chk = False
            Dim cmd1 As New MySqlCommand("select * from issueorder where id=@id and osno=@osno and slipno=@slipno and tno=@tno and startbale=@startbale", con)
            cmd1.Parameters.AddWithValue("@id", txtId.Text)
            cmd1.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmd1.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmd1.Parameters.AddWithValue("@tno", CStr(no.Item(i)))
            cmd1.Parameters.AddWithValue("@startbale", CStr(no2.Item(i)))
            Dim reader1 As MySqlDataReader = cmd1.ExecuteReader
            While reader1.Read
                rCounter = rCounter + 1
                If Not set_chk Then
                    ' str keeps column 7 of the pair's first row, so every row of the pair shows
                    ' that same prefix in subitem 12, joined to its own column 8.
                    str = reader1.GetValue(7)
                    set_chk = True
                End If
                Dim str1 As String = reader1.GetValue(8)
                Dim lvItem As ListViewItem = ListView1.Items.Add(reader1.GetString(3))
                ' Subitem 1 holds the bale range as start-end, e.g. startbale 101 and column 8
                ' value 110 give "101-110"; updateQnty splits it on the hyphen.
                lvItem.SubItems.Add(no2.Item(i) & "-" & reader1.GetString(8))
                lvItem.SubItems.Add(" ")
                lvItem.SubItems.Add(" ")
                lvItem.SubItems.Add(" ")
                lvItem.SubItems.Add(" ")
                lvItem.SubItems.Add(" ")
                lvItem.SubItems.Add(reader1.GetValue(6))
                lvItem.SubItems.Add("0.00")
                lvItem.SubItems.Add("0.00")
                lvItem.SubItems.Add("---")
                ' Subitems 11, 15 and 17 (tno, order sheet, column 9) are the keys updateQnty uses
                ' to look up received quantities.
                lvItem.SubItems.Add(no.Item(i))
                lvItem.SubItems.Add(str & "-" & str1)
                lvItem.SubItems.Add(" ")
                lvItem.SubItems.Add(" ")
                lvItem.SubItems.Add(txtOrderSheet.Text)
                lvItem.SubItems.Add(reader1.GetValue(2))
                lvItem.SubItems.Add(reader1.GetValue(9))
            End While
            dtpDD.Text = reader1.GetValue(9)
            lblIssueDate.Text = reader1.GetValue(2)
            reader1.Close()

        Next

        ' j runs across all tno values, so the n-th sheetdetails row returned overall fills the
        ' n-th list row; this lines up only while each tno yields as many sheetdetails rows as
        ' list rows, in the same order.
        Dim j As Integer = 0
        For i = 0 To no.Count - 1
            Dim cmd3 As New MySqlCommand("select quality, design, color, siz, shape from sheetdetails where osno=@osno and tno=@tno", con)
            cmd3.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmd3.Parameters.AddWithValue("@tno", CStr(no.Item(i)))
            Dim reader3 As MySqlDataReader = cmd3.ExecuteReader
            While reader3.Read
                ' Sizes enter strsz in the same order rows are filled, so strsz(k) belongs to row
                ' k.
                strsz.Add(reader3.GetString(3))
                ListView1.Items(j).SubItems(2).Text = reader3.GetValue(0)
                ListView1.Items(j).SubItems(3).Text = reader3.GetValue(1)
                ListView1.Items(j).SubItems(4).Text = reader3.GetString(2)
                ListView1.Items(j).SubItems(6).Text = reader3.GetString(4)
                j = j + 1
            End While
            reader3.Close()
        Next

        For i = 0 To no.Count - 1
            Dim sizeMs As String
            Try
                ' When strsz has fewer entries than no, reading past its end throws and that row
                ' keeps its blank khap cell.
                sizeMs = strsz.Item(i)
                collectionQuery = "select  distinct(khap) from sizesetting where ms=@ms"
            Catch ex As Exception
                Continue For
            End Try

            Dim sizecmd As New MySqlCommand(collectionQuery, con)
            sizecmd.Parameters.AddWithValue("@ms", sizeMs)
            Dim sizereader As MySqlDataReader = sizecmd.ExecuteReader
            While sizereader.Read
                ' If several distinct khap values match, each overwrites the last, so the cell
                ' shows the final one read.
                ListView1.Items(i).SubItems(5).Text = sizereader.GetString(0)

            End While
            sizereader.Close()
        Next

        For i = 0 To no.Count - 1
            Dim mycmd2 As New MySqlCommand("select collectionno from collection where quality=@quality and design=@design and color=@color", con)
            ' Me.i is the same field as the loop variable i, so this reads row i's quality, design
            ' and color.
            mycmd2.Parameters.AddWithValue("@quality", ListView1.Items(Me.i).SubItems(2).Text)
            mycmd2.Parameters.AddWithValue("@design", ListView1.Items(Me.i).SubItems(3).Text)
            mycmd2.Parameters.AddWithValue("@color", ListView1.Items(Me.i).SubItems(4).Text)
            Dim reader2 As MySqlDataReader = mycmd2.ExecuteReader
            reader2.Read()
            Try
                ' With no matching collection, GetValue throws after the failed Read and the cell
                ' is set to an empty string instead.
                ListView1.Items(i).SubItems(13).Text = reader2.GetValue(0)

            Catch ex As Exception
                ListView1.Items(i).SubItems(13).Text = ""
            End Try
            reader2.Close()
        Next
        ' Runs only once all rows exist, since it rewrites their quantities and may remove rows.
        updateQnty()
    End Function

    ''' <summary>
    ''' For each list row, sums the quantities in recieved for its id, order sheet, slip, tno and
    ''' column-17 value, then shows the remainder and moves the start of the bale range forward by
    ''' the received amount.
    ''' </summary>
    Public Function updateQnty() As Boolean
        Dim n As Integer = ListView1.Items.Count - 1
        ' The For bound is fixed at entry, so removing rows does not shorten the loop; decreasing
        ' n and the check below stop it early instead.
        For i = 0 To n
            If i > n Then
                Exit For
            End If
            ' This local strsz hides the class field of the same name that loadData fills.
            Dim revisedTno, strsz As String
            revisedTno = ListView1.Items(i).SubItems(11).Text
            Dim item As String = ListView1.Items(i).Text
            strsz = ListView1.Items(i).SubItems(1).Text
            ' Subitem 1 must hold two integers joined by a hyphen; anything else throws here,
            ' outside the Try.
            Dim m As String() = strsz.Split("-")
            Dim split_first As Integer = m(0)
            Dim split_sec As Integer = m(1)

            Dim qnty_rec As String = ""
            qnty_rec = "select quantity from recieved where id=@id and osno=@osno and slipno=@slipno and tno=@tno and ddat=@ddat"
            Dim rec_osno As String = ListView1.Items(i).SubItems(15).Text
            Dim rec_ddat As String = ListView1.Items(i).SubItems(17).Text
            Dim q As Integer
            ' A failing query is treated as nothing received, q = 0.
            Try
                q = 0
                Dim mycmd4 As New MySqlCommand(qnty_rec, con)
                mycmd4.Parameters.AddWithValue("@id", txtId.Text)
                mycmd4.Parameters.AddWithValue("@osno", rec_osno)
                mycmd4.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                mycmd4.Parameters.AddWithValue("@tno", revisedTno)
                mycmd4.Parameters.AddWithValue("@ddat", rec_ddat)
                Dim reader4 As MySqlDataReader = mycmd4.ExecuteReader
                While (reader4.Read())
                    q = q + reader4.GetInt32(0)
                End While
                reader4.Close()
            Catch ex As Exception
                q = 0
            End Try


            ' Example: row quantity 10 and q = 4 give qntyrem 6, and "101-110" becomes "105-110",
            ' because item - qntyrem equals q.
            Dim qntyrem As Integer = item - q
            split_first = split_first + (item - qntyrem) 'scanned qnty - remqnty

            ListView1.Items(i).Text = qntyrem
            ListView1.Items(i).SubItems(1).Text = split_first & "-" & split_sec

            ' With CheckBox2 ticked, rows with zero or negative remainder stay visible; otherwise
            ' they are removed.
            If Not CheckBox2.Checked Then
                If qntyrem = 0 Or qntyrem < 0 Then
                    ListView1.Items.RemoveAt(i)
                    n = n - 1
                    ' Stepping i back makes the next pass look at the row that moved into the
                    ' removed row's index.
                    i = i - 1
                End If
            End If
        Next
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        FadeClose(Me)
    End Sub

    Private Sub txtPenalty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPenalty.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRemarks.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Letters are dropped; digits, punctuation and control keys such as Backspace still pass.
    ''' </summary>
    Private Sub txtPenalty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPenalty.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Copies the penalty text into subitem 9 of every selected row, using the shared fields
    ''' indexes and i.
    ''' </summary>
    Private Sub txtPenalty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPenalty.TextChanged
        Try
            indexes = ListView1.SelectedIndices
            i = 0
            For Each i In indexes
                ListView1.Items(i).SubItems(9).Text = txtPenalty.Text
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtRemarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRemarks.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSize.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Remarks go into subitem 10 of each selected row.
    ''' </summary>
    Private Sub txtRemarks_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemarks.TextChanged
        Try
            indexes = ListView1.SelectedIndices
            i = 0
            For Each i In indexes
                ListView1.Items(i).SubItems(10).Text = txtRemarks.Text
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtRecievedWt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRecievedWt.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPenalty.Focus()
        End If
    End Sub


    Private Sub txtRecievedWt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRecievedWt.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Writes the received weight into subitem 8 of the selected rows; with neither RadioButton1
    ''' nor RadioButton2 checked nothing changes.
    ''' </summary>
    Private Sub txtRecievedWt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRecievedWt.TextChanged
        indexes = ListView1.SelectedIndices
        i = 0
        Try
            If RadioButton1.Checked Then
                For Each i In indexes
                    ListView1.Items(i).SubItems(8).Text = txtRecievedWt.Text
                Next
            ElseIf RadioButton2.Checked Then
                ' The typed weight is divided evenly among the selected rows.
                Dim porWt As Decimal = txtRecievedWt.Text / indexes.Count
                ' For example, 12 typed with three rows selected gives 4 in each row; non-numeric
                ' text throws and the empty Catch leaves the cells unchanged.
                For Each i In indexes
                    ListView1.Items(i).SubItems(8).Text = porWt
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Enter confirms the chosen id and moves on to the order-sheet picker; Escape only hides the
    ''' id panel.
    ''' </summary>
    Private Sub listID_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles listID.KeyDown
        If e.KeyCode = Keys.Enter Then
            panelID.Visible = False
            panelID.Enabled = False
            loadOrdersheet()
            panelOrdersheet.Visible = True
        ElseIf e.KeyCode = Keys.Escape Then
            panelID.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' With several items selected, txtId ends up with the last one iterated.
    ''' </summary>
    Private Sub listID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listID.SelectedIndexChanged
        Try
            indexes = listID.SelectedIndices
            i = 0
            For Each i In indexes
                txtId.Text = listID.Items(i).Text
            Next
        Catch ex As Exception

        End Try

    End Sub
    Private Sub listOrdersheet_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles listOrdersheet.KeyDown
        ' Either key closes the picker and switches to receive mode, enabling btnRecieve and
        ' disabling btnUpdate.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Then
            panelOrdersheet.Visible = False
            btnRecieve.Enabled = True
            btnUpdate.Enabled = False
        End If
    End Sub

    Private Sub listOrdersheet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listOrdersheet.SelectedIndexChanged
        Try
            indexes = listOrdersheet.SelectedIndices
            i = 0
            For Each i In indexes
                txtOrderSheet.Text = listOrdersheet.Items(i).Text
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Focusing the id box opens the id picker and hides the order-sheet picker, so only one picker
    ''' shows at a time.
    ''' </summary>
    Private Sub txtId_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtId.GotFocus
        panelID.Visible = True
        panelID.Enabled = True
        panelOrdersheet.Visible = False

    End Sub


    Private Sub txtSlipNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSlipNo.Enter
        loadOrdersheet()
    End Sub

    ''' <summary>
    ''' Closes this instance and opens a fresh recieve2 modally; ShowDialog blocks, so Focus runs
    ''' only after the new form is closed.
    ''' </summary>
    Private Sub btnShowData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowData.Click
        Me.Close()
        Dim receiveForm As New recieve2
        receiveForm.ShowDialog()
        receiveForm.Focus()
    End Sub

    Private Sub txtQnty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQnty.Click
        Button1.Enabled = True
    End Sub

    ''' <summary>
    ''' Enter moves focus to the weight box, writes the quantity into the main text of each selected
    ''' row, enables Button1 and ticks those rows.
    ''' </summary>
    Private Sub txtQnty_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQnty.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRecievedWt.Focus()
            Try
                indexes = ListView1.SelectedIndices
                i = 0
                For Each i In indexes
                    ListView1.Items(i).Text = txtQnty.Text
                Next
            Catch ex As Exception

            End Try
            Button1.Enabled = True
            indexes = ListView1.SelectedIndices
            i = 0
            For Each i In indexes
                ListView1.Items(i).Checked = True
            Next
        End If
    End Sub
    Private Sub txtQnty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQnty.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A mouse click copies the current quantity into the selected rows as Enter does, but without
    ''' ticking them.
    ''' </summary>
    Private Sub txtQnty_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtQnty.MouseClick
        Try
            indexes = ListView1.SelectedIndices
            i = 0
            For Each i In indexes
                ListView1.Items(i).Text = txtQnty.Text
            Next
        Catch ex As Exception

        End Try
        Button1.Enabled = True
    End Sub

    ''' <summary>
    ''' The quantity arithmetic runs before seprateBale, so a non-numeric quantity throws before
    ''' txtBaleNo is re-split, and the Catch ignores it.
    ''' </summary>
    Private Sub txtQnty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQnty.TextChanged
        Try
            indexes = ListView1.SelectedIndices
            i = 0
            For Each i In indexes
            Next
            Dim bal As Integer = int_firstBal
            bal = bal + txtQnty.Text - 1
            seprateBale(txtBaleNo.Text)
            bal = int_firstBal + 1
            bal = bal + txtQnty.Text - 1
            Dim str As String

            If Not char_firstBal = "" Then
                str = char_firstBal & " " & int_firstBal
            Else
                str = int_firstBal
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stores the text before the first hyphen in firstBal and char_firstBal and the text after it,
    ''' up to any second hyphen, in secondBal and int_firstBal; e.g. "A-12" gives "A" and "12".
    ''' </summary>
    Function seprateBale(ByVal bal As String) As Boolean
        Dim s As String = bal

        Dim m As String() = s.Split("-")
        Try
            ' Without a hyphen, m(1) throws after firstBal is set, and secondBal, and so
            ' int_firstBal, keep whatever an earlier call stored.
            firstBal = m(0)
            secondBal = m(1)
        Catch ex As Exception

        End Try

        char_firstBal = firstBal
        int_firstBal = secondBal

    End Function
    ''' <summary>
    ''' Splits "first-second", then splits each half into a text prefix and a number: an all-digit
    ''' half gets an empty prefix, e.g. "AB 5-AB 9" gives prefixes "AB" with 5 and 9, while "5-9"
    ''' gives empty prefixes.
    ''' </summary>
    Function seprateBale2(ByVal bal As String) As Boolean
        Dim s As String = bal

        Dim m As String() = s.Split("-")
        Try
            firstBal = m(0)
            secondBal = m(1)
        Catch ex As Exception

        End Try

        Dim chk1, chk2 As Boolean
        Dim i As Integer
        chk1 = False
        chk2 = False
        'check string in first bale
        For i = 1 To firstBal.Length
            If Not IsNumeric(Mid(firstBal, i, 1)) Then
                chk1 = True
                Exit For
            End If
        Next
        If Not chk1 Then
            char_firstBal = ""
            int_firstBal = firstBal
        Else
            ' A half that holds a non-digit must be "prefix number" separated by a space; without
            ' the space nn(1) does not exist and throws, and nothing here catches it.
            Dim nn As String() = firstBal.Split(" ")
            char_firstBal = nn(0)
            int_firstBal = nn(1)

        End If

        'check string in second bale
        For i = 1 To secondBal.Length
            If Not IsNumeric(Mid(secondBal, i, 1)) Then
                chk2 = True
            End If
        Next
        If Not chk2 Then
            char_secondBal = ""
            int_secondBal = secondBal
        Else
            Dim nn2 As String() = secondBal.Split(" ")
            char_secondBal = nn2(0)
            int_secondBal = nn2(1)
        End If

    End Function

    ''' <summary>
    ''' Last step of the Enter chain: quantity, weight, penalty, remarks, size, then Button1.
    ''' </summary>
    Private Sub txtSize_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSize.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1.Focus()
        End If
    End Sub


End Class
