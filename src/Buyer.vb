' Keeps a buyer record in the MySQL table buyer, together with its rate rows in buyerrate, which
' are keyed by the buyer code, through one form that adds, shows, edits and deletes them. On Load,
' the flags Buyer_update and Buyer_bool pick edit mode (loaded by Buyer_Id), read-only view
' (loaded by Buyer_Code) or plain entry, and btnsave later chooses add_data or update_Data by its
' caption. Rate rows are first gathered in ListView1 and then written one insert per row after the
' buyer row. The counters i and s track the next ListView row index, and inx holds the row being
' edited so the rate boxes can write through to it.
Imports MySql.Data.MySqlClient
Public Class Buyer
    ''' <summary>
    ''' Index of the row add_list will create next, used as Items(i) to reach that row; it must
    ''' equal ListView1.Items.Count, so code that clears or removes rows resets or decrements it.
    ''' </summary>
    Dim i As Integer = 0
    Function add_data() As Boolean
        ' Only code, name and street are required; a String compared with Nothing in VB is True
        ' for empty text, so an empty box counts as blank.
        If txtbcode.Text = Nothing Or txtname.Text = Nothing Or txtstreet.Text = Nothing Then
            MsgBox("There are blank some fields,Please fill tehse fields!", MsgBoxStyle.Exclamation, "Blank fields")
            Exit Function
        End If
        Dim str As String
        If MsgBox("Are you sure to save this data?", MsgBoxStyle.YesNo, "Confirmation") = vbNo Then
            Exit Function
        End If
        Try
            ' No column list is given, so the ten values fill the buyer columns in table order;
            ' show_buyerdata and load_Buyerlist read columns 0 to 8 by position in that same
            ' order.
            str = "insert into buyer values(@bcode,@bname,@street,@city,@state,@country,@workphone,@homephone,@mobile,@imgloc)"
            Dim cmd As New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@bcode", txtbcode.Text)
            cmd.Parameters.AddWithValue("@bname", txtname.Text)
            cmd.Parameters.AddWithValue("@street", txtstreet.Text)
            cmd.Parameters.AddWithValue("@city", txtcity.Text)
            cmd.Parameters.AddWithValue("@state", txtstate.Text)
            cmd.Parameters.AddWithValue("@country", txtcountry.Text)
            cmd.Parameters.AddWithValue("@workphone", txtwork.Text)
            cmd.Parameters.AddWithValue("@homephone", txthomeph.Text)
            cmd.Parameters.AddWithValue("@mobile", txtmobile.Text)
            cmd.Parameters.AddWithValue("@imgloc", txtimgloc.Text)
            ' The buyer row goes in before its rate rows, each statement on its own with no
            ' transaction here, so rows written before an exception stay stored while the Catch
            ' shows its message.
            cmd.ExecuteNonQuery()
            ' One insert per list row: the item text is quality, and subitems 1 to 3 are design,
            ' rate and length, all sent as text; the rate is the "0.00" string from add_list. An
            ' empty list writes only the buyer row.
            For j As Integer = 0 To ListView1.Items.Count - 1 Step 1
                str = "insert into buyerrate values(@bcode,@quality,@design,@rate,@length)"
                Dim cmd2 As New MySqlCommand(str, con)
                cmd2.Parameters.AddWithValue("@bcode", txtbcode.Text)
                cmd2.Parameters.AddWithValue("@quality", ListView1.Items(j).Text)
                cmd2.Parameters.AddWithValue("@design", ListView1.Items(j).SubItems(1).Text)
                cmd2.Parameters.AddWithValue("@rate", ListView1.Items(j).SubItems(2).Text)
                cmd2.Parameters.AddWithValue("@length", ListView1.Items(j).SubItems(3).Text)
                cmd2.ExecuteNonQuery()
            Next
            MsgBox("Record saved sucessfully", MsgBoxStyle.Information, "Saved")
            ' The list and i are reset together so the next buyer's first rate row is index 0
            ' again.
            ListView1.Items.Clear()
            i = 0
            clear()
            btnattechimages.Focus()
        Catch ex As Exception
            MsgBox("Error while insert record", MsgBoxStyle.Information, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Empties the address fields and txtdesign only; txtbcod2, txtimgloc, txtquality, txtrate,
    ''' txtlen and the picture keep their values.
    ''' </summary>
    Function clear() As Boolean
        txtbcode.Text = ""
        txtname.Text = ""
        txtstreet.Text = ""
        txtcity.Text = ""
        txtstate.Text = ""
        txtcountry.Text = ""
        txthomeph.Text = ""
        txtwork.Text = ""
        txtmobile.Text = ""
        txtdesign.Text = ""
    End Function
    ''' <summary>
    ''' Appends one rate row from the four rate boxes; subitems must be added in column order so
    ''' that SubItems(1), (2) and (3) mean design, rate and length wherever the list is read.
    ''' </summary>
    Function add_list() As Boolean
        If txtrate.Text = Nothing Or txtlen.Text = Nothing Or txtquality.Text = Nothing Or txtdesign.Text = Nothing Then
            MsgBox("Blank some fileds!", MsgBoxStyle.Exclamation, "Blank fields")
            Exit Function
        End If
        Try
            ' Items.Add creates the row, and Items(i) reaches it only while i equals the old
            ' count: with two rows and i = 2, the new row is index 2.
            ListView1.Items.Add(txtquality.Text)
            ListView1.Items(i).SubItems.Add(txtdesign.Text)
            ' Rates are stored as text with two decimals, for example "12.5" becomes "12.50".
            ' Convert.ToDecimal uses the current culture, and text it cannot parse ends in the
            ' Catch, which takes the half-built row out again, with no message.
            ListView1.Items(i).SubItems.Add(Format(Convert.ToDecimal(txtrate.Text), "0.00"))
            ListView1.Items(i).SubItems.Add(txtlen.Text)
            ' i advances only once all three subitems are in; on failure the row is removed and i
            ' stays put.
            i = i + 1
        Catch ex As Exception
            ListView1.Items.RemoveAt(ListView1.Items.Count - 1)
        End Try
    End Function

    Private Sub btnAddToList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddToList.Click
        add_list()
    End Sub

    ''' <summary>
    ''' Clearing both flags makes the next Load take neither branch, so the form opens in entry
    ''' mode.
    ''' </summary>
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Buyer_update = False
        Buyer_bool = False
        btnsave.Text = "Update"
        btndelete.Visible = False
        FadeClose(Me)
    End Sub
    ''' <summary>
    ''' The caption picks the action: "&amp;Save" (the ampersand gives the S mnemonic) adds,
    ''' "Update" updates, and any other caption does nothing.
    ''' </summary>
    Private Sub btnsave_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If btnsave.Text = "&Save" Then
            add_data()
            Exit Sub
        End If
        If btnsave.Text = "Update" Then
            update_Data()
        End If
    End Sub

    ''' <summary>
    ''' The dropdowns are filled in every mode; when both flags are set, Buyer_update wins.
    ''' </summary>
    Private Sub Buyer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtbcode.Focus()
        loadQualityDesign()
        If Buyer_update = True Then
            ' Edit mode: load_Buyerlist fills the fields and txtbcod2, then Data_listRate fills
            ' the list and sets i to the loaded row count.
            load_Buyerlist()
            Data_listRate()
            btnsave.Text = "Update"
            btndelete.Visible = True
        ElseIf Buyer_bool = True Then
            ' View mode reads by Buyer_Code and disables every button that changes the list or the
            ' tables; txtbcod2 stays unset and i stays 0.
            txtbcode.Text = Buyer_Code
            btnsave.Enabled = False
            btnAddToList.Enabled = False
            btndelete.Enabled = False
            btnremove.Enabled = False
            btnremoveall.Enabled = False
            btnattechimages.Enabled = False
            show_buyerdata()
        End If
    End Sub
    ''' <summary>
    ''' Fills the quality and design combo boxes and their autocomplete lists from two tables; each
    ''' reader is closed before the next command runs, because a MySqlConnection allows only one
    ''' open reader at a time.
    ''' </summary>
    Function loadQualityDesign() As Boolean
        Dim str As String = "select quality from quality"
        Dim cmd As New MySqlCommand(str, con)
        ' ExecuteReader sits outside the Try, so a failing query is not caught here and reaches
        ' Buyer_Load.
        Dim rs As MySqlDataReader = cmd.ExecuteReader
        Try
            While rs.Read
                ' A value GetString cannot read ends the loop in the empty Catch, and the entries
                ' added so far are kept.
                txtquality.Items.Add(rs.GetString(0))
                txtquality.AutoCompleteCustomSource.Add(rs.GetString(0))
            End While
            rs.Close()
        Catch ex As Exception

        Finally
            rs.Close()
        End Try

        str = "select design from design"
        Dim cmd1 As New MySqlCommand(str, con)
        Dim rs1 As MySqlDataReader = cmd1.ExecuteReader
        Try
            While rs1.Read
                txtdesign.Items.Add(rs1.GetString(0))
                txtdesign.AutoCompleteCustomSource.Add(rs1.GetString(0))
            End While
            rs1.Close()
        Catch ex As Exception

        Finally
            rs1.Close()
        End Try

    End Function
    ''' <summary>
    ''' Fills the read-only view by Buyer_Code, reading columns 1 to 8 (name to mobile) by position;
    ''' with no matching row, Read returns False, GetString throws and the empty Catch leaves the
    ''' fields unchanged.
    ''' </summary>
    Function show_buyerdata() As Boolean
        Dim str As String
        Dim cmd As MySqlCommand
        Dim rs As MySqlDataReader
        Try
            str = "select * from buyer where bcode=@bcode"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@bcode", Buyer_Code)
            rs = cmd.ExecuteReader
            rs.Read()
            txtname.Text = rs.GetString(1)
            txtstreet.Text = rs.GetString(2)
            txtcity.Text = rs.GetString(3)
            txtstate.Text = rs.GetString(4)
            txtcountry.Text = rs.GetString(5)
            txtwork.Text = rs.GetString(6)
            txthomeph.Text = rs.GetString(7)
            txtmobile.Text = rs.GetString(8)
            rs.Close()

            ' Column 0 of buyerrate is the code, so columns 1 to 4 are quality, design, rate and
            ' length, matching the insert order.
            str = "select * from buyerrate where bcode=@bcode"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@bcode", Buyer_Code)
            rs = cmd.ExecuteReader
            ' A local index from 0 reaches the row just added only if the list starts empty, as it
            ' does when Load takes the view branch.
            Dim it As Integer = 0
            While rs.Read
                ListView1.Items.Add(rs.GetString(1))
                ListView1.Items(it).SubItems.Add(rs.GetString(2))
                ListView1.Items(it).SubItems.Add(rs.GetValue(3))
                ListView1.Items(it).SubItems.Add(rs.GetString(4))
                it += 1
            End While
            rs.Close()
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Loads the buyer by Buyer_Id into the fields, copying the code into both the editable
    ''' txtbcode and txtbcod2; txtbcod2 keeps the code as loaded, so update and delete still find
    ''' the row after txtbcode is edited.
    ''' </summary>
    Public Function load_Buyerlist() As Boolean
        Dim str As String = "select * from buyer where bcode=@bcode"
        Dim cmd As New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@bcode", Buyer_Id)
        Dim rs As MySqlDataReader = cmd.ExecuteReader
        Try
            rs.Read()
            txtbcod2.Text = rs.GetString(0)
            txtbcode.Text = rs.GetString(0)
            txtname.Text = rs.GetString(1)
            txtstreet.Text = rs.GetString(2)
            txtcity.Text = rs.GetString(3)
            txtstate.Text = rs.GetString(4)
            txtcountry.Text = rs.GetString(5)
            txtwork.Text = rs.GetString(6)
            txthomeph.Text = rs.GetString(7)
            txtmobile.Text = rs.GetString(8)
            rs.Close()
        Catch ex As Exception
        Finally
            rs.Close()
        End Try

    End Function

    ''' <summary>
    ''' Enter moves focus in a fixed chain: code, name, street, country, work, mobile, home phone,
    ''' city, state, rate, length, quality, design, Add to list, then back to rate for the next row.
    ''' </summary>
    Private Sub txtbcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbcode.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtname.Focus()
        End If
    End Sub

    Private Sub txtname_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtname.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtstreet.Focus()
        End If
    End Sub

    Private Sub txtstreet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtstreet.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtcountry.Focus()
        End If
    End Sub

    Private Sub txtcity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcity.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtstate.Focus()
        End If
    End Sub

    Private Sub txtstate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtstate.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtrate.Focus()
        End If
    End Sub

    Private Sub txtcountry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcountry.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtwork.Focus()
        End If
    End Sub

    Private Sub txthomeph_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txthomeph.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtcity.Focus()
        End If
    End Sub

    Private Sub txtwork_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtwork.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtmobile.Focus()
        End If
    End Sub

    Private Sub txtmobile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtmobile.KeyDown
        If e.KeyCode = Keys.Enter Then
            txthomeph.Focus()
        End If
    End Sub

    ''' <summary>
    ''' From Save, Enter goes to the image button, and from there to rate.
    ''' </summary>
    Private Sub btnsave_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnsave.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnattechimages.Focus()
        End If
    End Sub

    Private Sub btnattechimages_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnattechimages.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtrate.Focus()
        End If
    End Sub

    Private Sub txtrate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtrate.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtlen.Focus()
        End If
    End Sub

    Private Sub txtlen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtlen.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtquality.Focus()
        End If
    End Sub

    Private Sub txtquality_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            txtdesign.Focus()
        End If
    End Sub

    Private Sub txtdesign_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            btnAddToList.Focus()
        End If
    End Sub

    Private Sub btnAddToList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnAddToList.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtrate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' s is reset too, because Data_listRate counts from s without resetting it.
    ''' </summary>
    Private Sub btnremoveall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnremoveall.Click
        If ListView1.Items.Count = 0 Then
            MsgBox("There are no Data in list for delete", MsgBoxStyle.Information, "Blank List")
            Exit Sub
        End If
        ListView1.Items.Clear()
        i = 0
        s = 0
    End Sub
    ''' <summary>
    ''' Row index for Data_listRate, which never resets it, so it must be 0 before each call;
    ''' btnremoveall and update_Data set it back.
    ''' </summary>
    Dim s As Integer = 0
    Dim indx As ListView.SelectedIndexCollection
    Private Sub btnremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnremove.Click
        ' SelectedIndices follows the current selection, so the loop below copies it to an array
        ' before any removal changes it.
        indx = ListView1.SelectedIndices
        If ListView1.Items.Count = 0 Then
            MsgBox("There are no data for delete", MsgBoxStyle.Information, "Blank data")
            Exit Sub
        End If
        Try
            ' Highest index first, so each removal leaves the indices still to remove in place.
            For Each ind In indx.Cast(Of Integer).OrderByDescending(Function(x) x).ToArray()
                ListView1.Items(ind).Remove()
                ' i drops by one per removed row to stay equal to the count: five rows with two
                ' removed leave i = 3, and the next add_list row is index 3.
                i = i - 1
            Next
        Catch ex As Exception
            MsgBox("There are no row select for delete", MsgBoxStyle.Information, "Blank data")
        End Try
    End Sub

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Delete_data()
    End Sub
    ''' <summary>
    ''' Deletes the buyer and all its rate rows; the blank check reads txtbcode, but the deletes use
    ''' the code in txtbcod2.
    ''' </summary>
    Function Delete_data() As Boolean
        If txtbcode.Text = Nothing Then
            MsgBox("There are blank some fields,Please fill tehse fields!", MsgBoxStyle.Exclamation, "Blank fields")
            Exit Function
        End If
        Dim str As String
        If MsgBox("Are you sure to Delete this data?", MsgBoxStyle.YesNo, "Confirmation") = vbNo Then
            Exit Function
        End If
        Try
            ' Both tables are deleted by the code saved in txtbcod2 when the record was loaded, the
            ' buyer row first and its rates second.
            str = "delete from buyer where bcode=@bcode"
            Dim cmd As New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@bcode", txtbcod2.Text)
            cmd.ExecuteNonQuery()
            str = "delete from buyerrate where bcode=@bcode"
            Dim cmd2 As New MySqlCommand(str, con)
            cmd2.Parameters.AddWithValue("@bcode", txtbcod2.Text)
            cmd2.ExecuteNonQuery()
            MsgBox("Record saved sucessfully", MsgBoxStyle.Information, "Saved")
            btnattechimages.Focus()
            ' After a delete the fields, list and i are reset, leaving the form ready for a new
            ' entry.
            clear()
            ListView1.Items.Clear()
            i = 0
        Catch ex As Exception
            MsgBox("Error while delete record", MsgBoxStyle.Information, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Only letters are blocked; digits, '.', '-', other symbols and control keys pass, so text
    ''' such as "1.2.3" can still reach Convert.ToDecimal in add_list and be refused there.
    ''' </summary>
    Private Sub txtrate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrate.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the list from buyerrate by Buyer_Id and ends with i = s, so add_list carries on
    ''' after the loaded rows: three loaded rows give s = 3 and i = 3.
    ''' </summary>
    Function Data_listRate() As Boolean
        ListView1.Items.Clear()
        Try
            Dim str As String = "select * from buyerrate where bcode=@bcode"
            Dim cmd As New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@bcode", Buyer_Id)
            Dim rs As MySqlDataReader = cmd.ExecuteReader()
            While rs.Read
                ListView1.Items.Add(rs.GetString(1))
                ' Items(s) is the row just added only while s started at 0 after the Clear above.
                ListView1.Items(s).SubItems.Add(rs.GetString(2))
                ListView1.Items(s).SubItems.Add(rs.GetValue(3))
                ListView1.Items(s).SubItems.Add(rs.GetString(4))
                s += 1
            End While
            i = s
            rs.Close()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Updates the buyer row found by its loaded code in txtbcod2, so the code itself can be
    ''' changed; the image column is not in the set list and keeps its stored path.
    ''' </summary>
    Function update_Data() As Boolean
        ' Only code and name are required here, fewer than add_data asks for.
        If txtbcode.Text = Nothing Or txtname.Text = Nothing Then
            MsgBox("There are blank some fields!", MsgBoxStyle.Exclamation, "Blank fields")
            Exit Function
        End If
        Dim str As String
        If MsgBox("Are you sure to update this data?", MsgBoxStyle.YesNo, "Confirmation") = vbNo Then
            Exit Function
        End If
        Try
            str = "update buyer set bcode=@bcode, bname=@bname,street=@street,city=@city,state=@state,country=@country,workphone=@workphone,homephone=@homephone,mobile=@mobile where bcode=@oldcode"
            Dim cmd As New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@bcode", txtbcode.Text)
            cmd.Parameters.AddWithValue("@bname", txtname.Text)
            cmd.Parameters.AddWithValue("@street", txtstreet.Text)
            cmd.Parameters.AddWithValue("@city", txtcity.Text)
            cmd.Parameters.AddWithValue("@state", txtstate.Text)
            cmd.Parameters.AddWithValue("@country", txtcountry.Text)
            cmd.Parameters.AddWithValue("@workphone", txtwork.Text)
            cmd.Parameters.AddWithValue("@homephone", txthomeph.Text)
            cmd.Parameters.AddWithValue("@mobile", txtmobile.Text)
            cmd.Parameters.AddWithValue("@oldcode", txtbcod2.Text)
            cmd.ExecuteNonQuery()
            ' Rate rows are replaced wholesale: every row under the loaded code is deleted, then
            ' each list row is inserted again under the code in txtbcode. Removing a row from the
            ' list therefore removes it from the table.
            str = "delete from buyerrate where bcode=@oldcode"
            Dim cmd1 As New MySqlCommand(str, con)
            cmd1.Parameters.AddWithValue("@oldcode", txtbcod2.Text)
            cmd1.ExecuteNonQuery()
            For j As Integer = 0 To ListView1.Items.Count - 1 Step 1
                str = "insert into buyerrate values(@bcode,@quality,@design,@rate,@length)"
                Dim cmd2 As New MySqlCommand(str, con)
                cmd2.Parameters.AddWithValue("@bcode", txtbcode.Text)
                cmd2.Parameters.AddWithValue("@quality", ListView1.Items(j).Text)
                cmd2.Parameters.AddWithValue("@design", ListView1.Items(j).SubItems(1).Text)
                cmd2.Parameters.AddWithValue("@rate", ListView1.Items(j).SubItems(2).Text)
                cmd2.Parameters.AddWithValue("@length", ListView1.Items(j).SubItems(3).Text)
                cmd2.ExecuteNonQuery()
            Next
            ' The reloads put the form in line with the tables: Buyer_Id takes the new code so
            ' both reads find the renamed rows, s is zeroed for Data_listRate, and load_Buyerlist
            ' sets txtbcod2 to the new code so that a second update matches.
            s = 0
            Buyer_Id = txtbcode.Text
            Data_listRate()
            load_Buyerlist()
            MsgBox("Data Updated successfully", MsgBoxStyle.Information, "Updated")
        Catch ex As Exception
            MsgBox("Error while update Data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ' -1 until a row is picked in update mode, so typing a new rate row edits no listed row.
    Dim inx As Integer = -1
    ''' <summary>
    ''' Holds the list's SelectedIndices; only the last index in it is used.
    ''' </summary>
    Dim index As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Only in update mode does picking a row copy its four columns into the rate boxes; in other
    ''' modes inx stays -1.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        If Buyer_update = True Then
            index = ListView1.SelectedIndices
            ' The empty loop leaves inx at the last selected index. With no selection, as after a
            ' remove, inx goes back to -1, so typing a new rate row edits no listed row.
            inx = -1
            For Each inx In index
            Next
            ' When inx is -1 the indexer throws, the empty Catch swallows it, and the boxes keep
            ' what they had.
            Try
                txtquality.Text = ListView1.Items(inx).Text
                txtdesign.Text = ListView1.Items(inx).SubItems(1).Text
                txtrate.Text = ListView1.Items(inx).SubItems(2).Text
                txtlen.Text = ListView1.Items(inx).SubItems(3).Text
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Typed rates write straight into column 2 of row inx, unformatted and without the letter
    ''' check's parse; with inx at -1 the write throws and is ignored. Filling the boxes from a
    ''' selected row fires these handlers, which write the same values back.
    ''' </summary>
    Private Sub txtrate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrate.TextChanged
        Try
            ListView1.Items(inx).SubItems(2).Text = txtrate.Text
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Quality edits change the item text of row inx, the same write-through as the rate box.
    ''' </summary>
    Private Sub txtquality_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtquality.TextChanged
        Try
            ListView1.Items(inx).Text = txtquality.Text
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Design edits change column 1 of row inx.
    ''' </summary>
    Private Sub txtdesign_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdesign.TextChanged
        Try
            ListView1.Items(inx).SubItems(1).Text = txtdesign.Text
        Catch ex As Exception

        End Try
    End Sub
    Dim ind As Integer
    ''' <summary>
    ''' Length writes through only when an entry is picked from the dropdown, not while text is
    ''' typed into it.
    ''' </summary>
    Private Sub txtlen_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlen.SelectedIndexChanged
        Try
            ListView1.Items(inx).SubItems(3).Text = txtlen.Text
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Label13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label13.Click

    End Sub

    Private Sub txtstreet_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtstreet.TextChanged

    End Sub

    Private Sub txtcountry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcountry.TextChanged

    End Sub

    Private Sub txtwork_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwork.TextChanged

    End Sub

    Private Sub txthomeph_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txthomeph.TextChanged

    End Sub

    Private Sub txtmobile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmobile.TextChanged

    End Sub

    Private Sub txtcity_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcity.TextChanged

    End Sub

    Private Sub txtstate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtstate.TextChanged

    End Sub

    Private Sub txtquality_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtquality.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtdesign.Focus()
        End If
    End Sub

    Private Sub txtquality_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtquality.SelectedIndexChanged

    End Sub

    Private Sub txtdesign_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdesign.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnAddToList.Focus()
        End If
    End Sub

    Private Sub txtdesign_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdesign.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The chosen path goes into txtimgloc, which add_data stores; Image.FromFile keeps the file
    ''' locked for as long as the image is in use.
    ''' </summary>
    Private Sub btnattechimages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnattechimages.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "Images|*.jpg;*.jpeg;*.bmp;*.gif;*.png"
        If dlg.ShowDialog() = DialogResult.OK Then
            txtimgloc.Text = dlg.FileName
            PictureBox1.Image = Image.FromFile(dlg.FileName)
        End If
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the shipping form closes, so the Focus call runs after it has
    ''' closed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frmshiping As New ShipingDetail
        frmshiping.ShowDialog()
        frmshiping.Focus()
    End Sub
End Class
