''' <summary>
''' Manages one contractor record and its list of rates in a MySQL database, in three modes chosen
''' on load: new entry, editing an existing record, or read-only viewing. Which mode applies comes
''' from the flags contractor_update and contractordetail, and the ids come from Contractor_Id and
''' contractor_IDdetails. Rates are built up in ListView1 by add_listdata. Once a row is selected,
''' the TextChanged handlers edit that row in place. save_data inserts the contractor and its rates,
''' and update_Data rewrites the contractor row and replaces its rates. The counters i, s and ind
''' must stay in step with the rows in ListView1, because rows and their cells are addressed by
''' these numbers rather than by reference.
''' </summary>
Public Class Contractor
    ''' <summary>
    ''' Index of the row that add_listdata fills next. It must equal ListView1.Items.Count before an
    ''' add, or the subitems go onto another row. clear_data resets it, load_list sets it in update
    ''' mode, and btnremove_Click decrements it.
    ''' </summary>
    Dim i As Integer = 0
    ''' <summary>
    ''' Loop variable for the duplicate scan in btnAddToList_Click.
    ''' </summary>
    Dim icheck As Integer
    ''' <summary>
    ''' Row counter used while load_list and load_listdetails fill ListView1 from the database; each
    ''' new row's subitems are added at Items(s), so it must be 0 when a load starts.
    ''' </summary>
    Dim s As Integer = 0
    ''' <summary>
    ''' The selected row indices, captured when the selection in ListView1 changes.
    ''' </summary>
    Dim index As ListView.SelectedIndexCollection
    ''' <summary>
    ''' The row that the TextChanged handlers write into and that btnremove_Click removes; it keeps
    ''' its last value when the selection is cleared.
    ''' </summary>
    Dim ind As Integer
    ''' <summary>
    ''' load_Quality runs first because it closes and reopens the shared connection con, so the
    ''' loaders after it run on an open connection.
    ''' </summary>
    Private Sub Contractor_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        txtcid.Focus()
        load_Quality()
        load_Branch()
        load_Contractor()
        load_Design()
        ' contractor_update is reset only after load_list, because load_list checks it to set i to
        ' the number of loaded rates, so later adds append after them.
        If contractor_update = True Then
            load_contlist()
            txtcid.Text = Contractor_Id
            btnsave.Text = "Update"
            load_list()
            contractor_update = False
        ElseIf contractordetail = True Then
            txtcid.Text = contractor_IDdetails
            load_contlistdetails()
            load_listdetails()
            btnsave.Enabled = False
            btnAddToList.Enabled = False
            btnremove.Enabled = False
            btnattechimage.Enabled = False

        End If
        ' type() runs after loading so the enabled state of txtcontractor matches the type just
        ' read from the database.
        type()
        AutoLoad()
    End Sub
    Public Function save_data() As Boolean
        Try

            ' In Visual Basic, a string compared with = Nothing is True for empty text too, so
            ' empty boxes count as blank here. Only id, name, street and type are required.
            If txtcid.Text = Nothing Or txtname.Text = Nothing Or txtstreet.Text = Nothing Or txttype.Text = Nothing Then
                MsgBox("There are blank some fields", MsgBoxStyle.Exclamation, "Blank fields")
                txtcid.Focus()
                Exit Function
            ElseIf MsgBox("Are you sure to Save this data?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then
                Exit Function
            End If
            Dim sql As String
            Dim sql2 As String
            ' The flag is stored inverted: a checked CheckBox1 saves "F" and an unchecked one
            ' saves "T". load_contlist maps these back the same way.
            Dim allowstatus As String = "T"
            If CheckBox1.Checked = True Then
                allowstatus = "F"
            ElseIf CheckBox1.Checked = False Then
                allowstatus = "T"
            End If
            ' When the type has disabled txtcontractor, the column gets the text "---" instead of
            ' whatever the box still shows.
            Dim contractor As String = "---"
            If txtcontractor.Enabled = True Then
                contractor = txtcontractor.Text
            ElseIf txtcontractor.Enabled = False Then
                contractor = "---"
            End If
            'insert main data
            sql = "insert into contractor values(@cid,@nam,@street,@city,@state,@country,@pin,@mobile,@homeph,@officeph,@email,@aliasname,@imgloc,@branch,@contractor,@type,@alow)"
            ' The insert gives no column names, so the seventeen parameters must follow the column
            ' order of the contractor table. @imgloc is the thirteenth value, which is ordinal 12,
            ' the one column load_contlist does not read back.
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@cid", txtcid.Text)
            cmd.Parameters.AddWithValue("@nam", txtname.Text)
            cmd.Parameters.AddWithValue("@street", txtstreet.Text)
            cmd.Parameters.AddWithValue("@city", txtcity.Text)
            cmd.Parameters.AddWithValue("@state", txtstate.Text)
            cmd.Parameters.AddWithValue("@country", txtcountry.Text)
            cmd.Parameters.AddWithValue("@pin", txtpin.Text)
            cmd.Parameters.AddWithValue("@mobile", txtmobile.Text)
            cmd.Parameters.AddWithValue("@homeph", txthomeph.Text)
            cmd.Parameters.AddWithValue("@officeph", txtoffice.Text)
            cmd.Parameters.AddWithValue("@email", txtemail.Text)
            cmd.Parameters.AddWithValue("@aliasname", txtaliasname.Text)
            cmd.Parameters.AddWithValue("@imgloc", txtimgloc.Text)
            cmd.Parameters.AddWithValue("@branch", txtbranch.Text)
            cmd.Parameters.AddWithValue("@contractor", contractor)
            cmd.Parameters.AddWithValue("@type", txttype.Text)
            cmd.Parameters.AddWithValue("@alow", allowstatus)
            ' The contractor row is written before its rates, and each statement runs on its own.
            ' If a later insert throws, the rows already written stay, and only the generic error
            ' message appears.
            cmd.ExecuteNonQuery()

            'Insert Sub data
            Dim j As Integer = 0
            ' Each ListView row holds quality as its text, then design, rate, rate-in and
            ' commission as subitems 1 to 4. They are inserted as the text shown, with rate and
            ' commission already formatted by add_listdata.
            For j = 0 To ListView1.Items.Count - 1 Step 1
                sql2 = "insert into contractrate values(@cid,@quality,@design,@rate,@ratein,@commission)"
                Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand(sql2, con)
                cmd2.Parameters.AddWithValue("@cid", txtcid.Text)
                cmd2.Parameters.AddWithValue("@quality", ListView1.Items(j).Text)
                cmd2.Parameters.AddWithValue("@design", ListView1.Items(j).SubItems(1).Text)
                cmd2.Parameters.AddWithValue("@rate", ListView1.Items(j).SubItems(2).Text)
                cmd2.Parameters.AddWithValue("@ratein", ListView1.Items(j).SubItems(3).Text)
                cmd2.Parameters.AddWithValue("@commission", ListView1.Items(j).SubItems(4).Text)
                cmd2.ExecuteNonQuery()

            Next j
            ' After a successful save, clear_data empties the form and resets i, ready for the
            ' next contractor.
            MsgBox("Data Save sucessfully", MsgBoxStyle.Information, "Data Saved")
            clear_data()
            txtcid.Focus()
        Catch ex As Exception
            MsgBox("Error while insert data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Empties the entry boxes and the rate list, and resets i to 0 to match the now empty list.
    ''' </summary>
    Public Function clear_data() As Boolean
        ListView1.Items.Clear()
        i = 0
        txtcid.Text = ""
        txtname.Text = ""
        txtstreet.Text = ""
        txtcity.Text = ""
        txtstate.Text = ""
        txttype.Text = ""
        txtmobile.Text = ""
        txtoffice.Text = ""
        txthomeph.Text = ""
        txtpin.Text = ""
        txtemail.Text = ""
        txtaliasname.Text = ""
        txtcountry.Text = ""
        txtbranch.Text = ""
        txtcontractor.Text = ""
        txtquality.Text = ""
        txtrate.Text = ""
        ' Commission goes back to "0" rather than empty because add_listdata refuses a commission
        ' that is not a number, such as empty text.
        txtcommission.Text = "0"
    End Function
    ''' <summary>
    ''' Appends one rate row built from the entry boxes, after checking that quality and rate are
    ''' filled and that rate and commission parse as decimals.
    ''' </summary>
    Public Function add_listdata() As Boolean

        Dim num As Decimal
        If txtquality.Text = Nothing Or txtrate.Text = Nothing Then
            MsgBox("There are some Blank fields for add", MsgBoxStyle.Information, "Blank")
        ElseIf Not Decimal.TryParse(txtrate.Text, num) Or Not Decimal.TryParse(txtcommission.Text, num) Then
            MsgBox("Rate and commission must be numbers", MsgBoxStyle.Information, "Invalid value")

        Else
            ' The new row lands at the end, and its subitems are added through index i. For
            ' example, with two rows and i = 2, the row and its four subitems go to index 2, and i
            ' becomes 3.
            ListView1.Items.Add(txtquality.Text)
            ListView1.Items(i).SubItems.Add(txtdesign.Text)
            ' Rate and commission are stored as two-decimal text, for example "12.5" becomes
            ' "12.50". Text that is not a number in the current culture is refused above, as
            ' the KeyPress handlers block letters only.
            ListView1.Items(i).SubItems.Add(Format(Convert.ToDecimal(txtrate.Text), "0.00"))
            ListView1.Items(i).SubItems.Add(cmbratein.Text)
            ListView1.Items(i).SubItems.Add(Format(Convert.ToDecimal(txtcommission.Text), "0.00"))
            i = i + 1
        End If
    End Function

    ''' <summary>
    ''' The caption set on load decides whether the button inserts a new record or updates the
    ''' loaded one.
    ''' </summary>
    Private Sub btnsave_Click(sender As System.Object, e As System.EventArgs) Handles btnsave.Click
        If btnsave.Text = "Update" Then
            update_Data()
        ElseIf btnsave.Text = "Save" Then
            save_data()
        End If
    End Sub

    ''' <summary>
    ''' A rate counts as a duplicate when quality, design and rate-in all match an existing row;
    ''' rate and commission are not compared. So the same quality and design with a different
    ''' rate-in is accepted. Pressing Enter in the commission box calls add_listdata directly, so
    ''' this check applies only to this button.
    ''' </summary>
    Private Sub btnAddToList_Click(sender As System.Object, e As System.EventArgs) Handles btnAddToList.Click
        'fnc to prevent dupilicate


        Dim X As Boolean = False
        For icheck = 0 To ListView1.Items.Count - 1 Step 1
            If txtquality.Text = ListView1.Items(icheck).SubItems(0).Text And txtdesign.Text = ListView1.Items(icheck).SubItems(1).Text And cmbratein.Text = ListView1.Items(icheck).SubItems(3).Text Then
                X = True

            End If
        Next icheck

        'to add item in list
        If X = True Then
            MsgBox("This rate already added", MsgBoxStyle.Information, "Error")
        ElseIf X = False Then
            add_listdata()

        End If
    End Sub

    ''' <summary>
    ''' Both mode flags are cleared and the caption reset, so the next time the form opens it starts
    ''' in new-entry mode unless the caller sets a flag again.
    ''' </summary>
    Private Sub btnclose_Click(sender As System.Object, e As System.EventArgs) Handles btnclose.Click
        contractor_update = False
        contractordetail = False
        btnsave.Text = "Save"
        FadeClose(Me)
        Me.Close()
    End Sub

    Private Sub Label24_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()

    End Sub
    ''' <summary>
    ''' Fills the form from the contractor row whose cid is Contractor_Id, reading columns by
    ''' ordinal. Ordinal 12, the image location, is skipped, so txtimgloc keeps its current text.
    ''' </summary>
    Public Function load_contlist() As Boolean
        Dim sql As String = "select * from contractor where cid=@cid"
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@cid", Contractor_Id)
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        dr = cmd.ExecuteReader()
        Dim allow As String
        Try
            ' If no row matches, or a column is NULL, GetString throws. The empty Catch then stops
            ' filling at that point and leaves the remaining boxes as they were.
            dr.Read()

            ' txtcid2 keeps the id as loaded. update_Data uses it to find the row even after the
            ' user edits txtcid.
            Me.txtcid2.Text = dr.GetString(0)
            Me.txtcid.Text = dr.GetString(0)
            Me.txtname.Text = dr.GetString(1)
            Me.txtstreet.Text = dr.GetString(2)
            Me.txtcity.Text = dr.GetString(3)
            Me.txtstate.Text = dr.GetString(4)
            Me.txtcountry.Text = dr.GetString(5)
            Me.txtpin.Text = dr.GetString(6)
            Me.txtmobile.Text = dr.GetString(7)
            Me.txthomeph.Text = dr.GetString(8)
            Me.txtoffice.Text = dr.GetString(9)
            Me.txtemail.Text = dr.GetString(10)
            Me.txtaliasname.Text = dr.GetString(11)

            Me.txtbranch.Text = dr.GetString(13)
            Me.txtcontractor.Text = dr.GetString(14)
            Me.txttype.Text = dr.GetString(15)
            allow = dr.GetString(16)

            ' "T" unchecks and "F" checks CheckBox1, the reverse of what save_data writes. Any
            ' other value leaves the box unchanged.
            If allow = "T" Then
                CheckBox1.Checked = False
            ElseIf allow = "F" Then
                CheckBox1.Checked = True

            End If
            dr.Close()


        Catch ex As Exception

        Finally
            ' The reader is closed on every path, because the MySQL connector allows only one open
            ' reader per connection and the next command on con would fail otherwise.
            dr.Close()

        End Try
    End Function
    ''' <summary>
    ''' Same fill as load_contlist, but keyed by contractor_IDdetails and without setting txtcid2,
    ''' since detail mode never updates.
    ''' </summary>
    Public Function load_contlistdetails() As Boolean
        Dim sql As String = "select * from contractor where cid=@cid"
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@cid", contractor_IDdetails)
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        dr = cmd.ExecuteReader()
        Dim allow As String

        Try
            dr.Read()
            Me.txtcid.Text = dr.GetString(0)
            Me.txtname.Text = dr.GetString(1)
            Me.txtstreet.Text = dr.GetString(2)
            Me.txtcity.Text = dr.GetString(3)
            Me.txtstate.Text = dr.GetString(4)
            Me.txtcountry.Text = dr.GetString(5)
            Me.txtpin.Text = dr.GetString(6)
            Me.txtmobile.Text = dr.GetString(7)
            Me.txthomeph.Text = dr.GetString(8)
            Me.txtoffice.Text = dr.GetString(9)
            Me.txtemail.Text = dr.GetString(10)
            Me.txtaliasname.Text = dr.GetString(11)

            Me.txtbranch.Text = dr.GetString(13)

            Me.txtcontractor.Text = dr.GetString(14)

            Me.txttype.Text = dr.GetString(15)
            allow = dr.GetString(16)

            If allow = "T" Then
                CheckBox1.Checked = False
            ElseIf allow = "F" Then
                CheckBox1.Checked = True

            End If
            dr.Close()


        Catch ex As Exception

        Finally
            dr.Close()

        End Try
    End Function
    ''' <summary>
    ''' Updates the contractor row found by its original id, then replaces all its rates with the
    ''' rows in ListView1.
    ''' </summary>
    Public Function update_Data() As Boolean
        If MsgBox("Are you sure to update data", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Function
        End If
        ' This local i hides the field i, so this loop leaves the add_listdata row counter
        ' unchanged.
        Dim i As Integer = 0
        Try
            Dim sql As String
            Dim sql2 As String
            Dim sql3 As String
            Dim allowstatus As String = "T"

            If CheckBox1.Checked = True Then
                allowstatus = "F"
            ElseIf CheckBox1.Checked = False Then
                allowstatus = "T"
            End If
            ' The WHERE clause uses @oldcid from txtcid2, so the record can be renamed. The image
            ' location column is not in the SET list, so it keeps its stored value.
            sql = "update contractor set cid=@cid,nam=@nam,street=@street,city=@city,state=@state,country=@country,pin=@pin,mobile=@mobile,homeph=@homeph,officeph=@officeph,email=@email,aliasname=@aliasname,branch=@branch,contractor=@contractor,type=@type,alow=@alow where cid=@oldcid"
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@cid", txtcid.Text)
            cmd.Parameters.AddWithValue("@nam", txtname.Text)
            cmd.Parameters.AddWithValue("@street", txtstreet.Text)
            cmd.Parameters.AddWithValue("@city", txtcity.Text)
            cmd.Parameters.AddWithValue("@state", txtstate.Text)
            cmd.Parameters.AddWithValue("@country", txtcountry.Text)
            cmd.Parameters.AddWithValue("@pin", txtpin.Text)
            cmd.Parameters.AddWithValue("@mobile", txtmobile.Text)
            cmd.Parameters.AddWithValue("@homeph", txthomeph.Text)
            cmd.Parameters.AddWithValue("@officeph", txtoffice.Text)
            cmd.Parameters.AddWithValue("@email", txtemail.Text)
            cmd.Parameters.AddWithValue("@aliasname", txtaliasname.Text)
            cmd.Parameters.AddWithValue("@branch", txtbranch.Text)
            cmd.Parameters.AddWithValue("@contractor", If(txtcontractor.Enabled, txtcontractor.Text, "---"))
            cmd.Parameters.AddWithValue("@type", txttype.Text)
            cmd.Parameters.AddWithValue("@alow", allowstatus)
            cmd.Parameters.AddWithValue("@oldcid", txtcid2.Text)
            cmd.ExecuteNonQuery()
            'delete rates

            sql2 = "delete from contractrate where cid=@cid"
            ' Rates are deleted under the old id and reinserted under the new one, which makes the
            ' list a full replacement. For example, renaming A1 to A2 with three rows deletes
            ' every A1 rate and inserts three rates under A2.
            Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand(sql2, con)
            cmd2.Parameters.AddWithValue("@cid", txtcid2.Text)
            cmd2.ExecuteNonQuery()

            'Insert Rates
            For i = 0 To ListView1.Items.Count - 1 Step 1
                sql3 = "insert into contractrate values(@cid,@quality,@design,@rate,@ratein,@commission)"
                Dim cmd3 As New MySql.Data.MySqlClient.MySqlCommand(sql3, con)
                cmd3.Parameters.AddWithValue("@cid", txtcid.Text)
                cmd3.Parameters.AddWithValue("@quality", ListView1.Items(i).Text)
                cmd3.Parameters.AddWithValue("@design", ListView1.Items(i).SubItems(1).Text)
                cmd3.Parameters.AddWithValue("@rate", ListView1.Items(i).SubItems(2).Text)
                cmd3.Parameters.AddWithValue("@ratein", ListView1.Items(i).SubItems(3).Text)
                cmd3.Parameters.AddWithValue("@commission", ListView1.Items(i).SubItems(4).Text)
                cmd3.ExecuteNonQuery()

            Next i
            ' Reloading with the new id refreshes txtcid2, so a second update in the same session
            ' finds the renamed row.
            Contractor_Id = txtcid.Text
            load_contlist()
            MsgBox("Record updated successfully", MsgBoxStyle.Information, "Updated")
        Catch ex As Exception
            MsgBox("Error while update data", MsgBoxStyle.Critical, "Error")
        End Try

    End Function

    ''' <summary>
    ''' Blocks letters only. Digits, separators and symbols still get through, so add_listdata
    ''' parses the text again.
    ''' </summary>
    Private Sub txtrate_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtrate.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' "Weaver" enables the contractor choice and "Contractor" disables it; any other text leaves
    ''' it as it is. While it is disabled, save_data and update_Data store "---" for that column.
    ''' </summary>
    Public Function type() As Boolean
        If txttype.Text = "Weaver" Then
            txtcontractor.Enabled = True
        ElseIf txttype.Text = "Contractor" Then
            txtcontractor.Enabled = False
        End If

    End Function

    Private Sub txttype_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles txttype.SelectedIndexChanged
        type()
    End Sub

    ''' <summary>
    ''' Lists every branch id as the choices for txtbranch. The box is cleared first, so repeated
    ''' loads do not duplicate entries.
    ''' </summary>
    Public Function load_Branch() As Boolean
        txtbranch.Items.Clear()
        Dim sql As String = "select bid from branch"
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        dr = cmd.ExecuteReader()
        Try
            While dr.Read
                txtbranch.Items.Add(dr.GetString(0))

            End While
            dr.Close()

        Catch ex As Exception

        Finally
            dr.Close()

        End Try
    End Function
    ''' <summary>
    ''' Lists each distinct quality as the choices for txtquality.
    ''' </summary>
    Public Function load_Quality() As Boolean
        txtquality.Items.Clear()

        Try
            ' Closing and reopening con gives the loaders a connection with no open reader left
            ' over. Errors here are ignored, and the query below then fails if con cannot open.
            con.Close()
            con.Open()
        Catch ex As Exception

        End Try

        Dim sql As String = "select distinct (quality) from quality"
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        dr = cmd.ExecuteReader()
        Try
            While dr.Read
                txtquality.Items.Add(dr.GetString(0))

            End While
            dr.Close()

        Catch ex As Exception

        Finally
            dr.Close()

        End Try
    End Function
    ''' <summary>
    ''' Lists each distinct design as the choices for txtdesign.
    ''' </summary>
    Public Function load_Design() As Boolean
        txtdesign.Items.Clear()
        Dim sql As String = "select distinct (design) from design"
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        dr = cmd.ExecuteReader()
        Try
            While dr.Read
                txtdesign.Items.Add(dr.GetString(0))

            End While
            dr.Close()

        Catch ex As Exception

        Finally
            dr.Close()

        End Try
    End Function
    ''' <summary>
    ''' Lists every contractor id as the choices for txtcontractor.
    ''' </summary>
    Public Function load_Contractor() As Boolean
        txtcontractor.Items.Clear()
        Dim sql As String = "select cid from contractor"
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        dr = cmd.ExecuteReader()
        Try
            While dr.Read
                txtcontractor.Items.Add(dr.GetString(0))

            End While
            dr.Close()

        Catch ex As Exception

        Finally
            dr.Close()

        End Try
    End Function
    ''' <summary>
    ''' Fills ListView1 with the stored rates for Contractor_Id. It reads ordinals 1 to 5 (quality,
    ''' design, rate, rate-in, commission) and skips ordinal 0, the cid.
    ''' </summary>
    Public Function load_list() As Boolean
        ListView1.Items.Clear()

        Dim sql As String = "select * from contractrate where cid=@cid"
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@cid", Contractor_Id)
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        dr = cmd.ExecuteReader()
        Try

            While dr.Read()

                ListView1.Items.Add(dr.GetString(1))
                ListView1.Items(s).SubItems.Add(dr.GetString(2))
                ListView1.Items(s).SubItems.Add(dr.GetString(3))
                ListView1.Items(s).SubItems.Add(dr.GetString(4))
                ListView1.Items(s).SubItems.Add(dr.GetString(5))
                s = s + 1

            End While
            dr.Close()
            If contractor_update = True Then

                ' For example, four stored rates leave s = 4, so i becomes 4 and the next
                ' add_listdata call fills row 4.
                i = s
            End If
            ' s goes back to 0 so the next load starts addressing rows from the first one.
            s = 0
        Catch ex As Exception

        Finally
            dr.Close()

        End Try
    End Function
    ''' <summary>
    ''' Same fill as load_list for contractor_IDdetails. It leaves i and s as they are, since the
    ''' list is read-only in detail mode.
    ''' </summary>
    Public Function load_listdetails() As Boolean
        ListView1.Items.Clear()

        Dim sql As String = "select * from contractrate where cid=@cid"
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@cid", contractor_IDdetails)
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        dr = cmd.ExecuteReader()
        Try

            While dr.Read()

                ListView1.Items.Add(dr.GetString(1))
                ListView1.Items(s).SubItems.Add(dr.GetString(2))
                ListView1.Items(s).SubItems.Add(dr.GetString(3))
                ListView1.Items(s).SubItems.Add(dr.GetString(4))
                ListView1.Items(s).SubItems.Add(dr.GetString(5))
                s = s + 1

            End While
            dr.Close()


        Catch ex As Exception

        Finally
            dr.Close()

        End Try
    End Function

    ''' <summary>
    ''' Selecting a row copies its cells into the entry boxes and sets contractor_update, which
    ''' switches on the TextChanged handlers. After that, typing in those boxes edits the selected
    ''' row in place.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        index = ListView1.SelectedIndices
        contractor_update = True
        Try

            For Each i As Integer In index

                ' ind is set before the boxes are filled, because each assignment below fires a
                ' TextChanged handler that writes into row ind. Setting it first makes those
                ' writes go back to the same row with the same value.
                ind = i

                txtquality.Text = ListView1.Items(i).Text
                txtdesign.Text = ListView1.Items(i).SubItems(1).Text
                txtrate.Text = ListView1.Items(i).SubItems(2).Text
                cmbratein.Text = ListView1.Items(i).SubItems(3).Text
                txtcommission.Text = ListView1.Items(i).SubItems(4).Text
            Next
        Catch ex As Exception
            MsgBox("Please select perticular raw", MsgBoxStyle.Information, "Blank")
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the quality box into row ind while contractor_update is True. If ind is out of
    ''' range, the exception is swallowed and nothing changes.
    ''' </summary>
    Private Sub txtquality_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtquality.TextChanged
        If contractor_update = True Then
            Try
                ListView1.Items(ind).Text = txtquality.Text
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the design box into subitem 1 of row ind, under the same rule as the quality
    ''' handler.
    ''' </summary>
    Private Sub txtdesign_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdesign.TextChanged
        If contractor_update = True Then
            Try
                ListView1.Items(ind).SubItems(1).Text = txtdesign.Text
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the rate text into subitem 2 as typed, so it is not reformatted to two decimals the
    ''' way add_listdata does it.
    ''' </summary>
    Private Sub txtrate_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtrate.TextChanged
        If contractor_update = True Then
            Try
                ListView1.Items(ind).SubItems(2).Text = txtrate.Text
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the rate-in box into subitem 3 of row ind.
    ''' </summary>
    Private Sub cmbratein_TextChanged(sender As System.Object, e As System.EventArgs) Handles cmbratein.TextChanged
        If contractor_update = True Then
            Try
                ListView1.Items(ind).SubItems(3).Text = cmbratein.Text
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the commission text into subitem 4 as typed, without two-decimal formatting.
    ''' </summary>
    Private Sub txtcommission_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtcommission.TextChanged
        If contractor_update = True Then
            Try
                ListView1.Items(ind).SubItems(4).Text = txtcommission.Text
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Removes row ind and then decrements i so add_listdata still appends at the end. For example,
    ''' with rows 0 to 2 and ind = 1, i goes from 3 to 2 and ind becomes 0, so further typing edits
    ''' row 0. If ind is out of range, the removal throws and the message below is shown.
    ''' </summary>
    Private Sub btnremove_Click(sender As System.Object, e As System.EventArgs) Handles btnremove.Click
        Try
            If ListView1.Items.Count = 0 Then
                MsgBox("There are no any data to remove", MsgBoxStyle.Information, "No data for remove")
            Else

                ListView1.Items(ind).Remove()
                If contractor_update = True Then
                    s = s - 1
                    i = i - 1
                    ind = ind - 1
                Else
                    i = i - 1
                    ind = ind - 1
                End If
            End If


        Catch ex As Exception
            MsgBox("Please select perticular row for remove", MsgBoxStyle.Information, "No Row selected")
        End Try
    End Sub

    ''' <summary>
    ''' Same letter-only filter as for the rate box.
    ''' </summary>
    Private Sub txtcommission_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtcommission.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter adds the row and returns focus to the quality box for the next rate. It calls
    ''' add_listdata directly, so the duplicate check in btnAddToList_Click is not applied.
    ''' </summary>
    Private Sub txtcommission_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtcommission.KeyDown
        If e.KeyCode = Keys.Enter Then

            add_listdata()
            txtquality.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Runs the same seven distinct-value queries as AutoLoad and adds the results to the same
    ''' autocomplete sources.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Dim sql As String
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader

        'name
        sql = "select distinct(nam) from contractor"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        dr = cmd.ExecuteReader

        While dr.Read
            txtname.AutoCompleteCustomSource.Add(dr.GetValue(0).ToString())
        End While
        dr.Close()

        'street
        sql = "select distinct(street) from contractor"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        dr = cmd.ExecuteReader

        While dr.Read
            txtstreet.AutoCompleteCustomSource.Add(dr.GetValue(0).ToString())
        End While
        dr.Close()

        'State
        sql = "select distinct(state) from contractor"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        dr = cmd.ExecuteReader

        While dr.Read
            txtstate.AutoCompleteCustomSource.Add(dr.GetValue(0).ToString())
        End While
        dr.Close()

        'city
        sql = "select distinct(city) from contractor"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        dr = cmd.ExecuteReader

        While dr.Read
            txtcity.AutoCompleteCustomSource.Add(dr.GetValue(0).ToString())
        End While

        dr.Close()

        'country
        sql = "select distinct(country) from contractor"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        dr = cmd.ExecuteReader
        While dr.Read
            txtcountry.AutoCompleteCustomSource.Add(dr.GetValue(0).ToString())

        End While
        dr.Close()

        'pin
        sql = "select distinct(pin) from contractor"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        dr = cmd.ExecuteReader
        While dr.Read
            txtpin.AutoCompleteCustomSource.Add(dr.GetValue(0).ToString())

        End While
        dr.Close()

        'Aliasname
        sql = "select distinct(aliasname) from contractor"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        dr = cmd.ExecuteReader
        While dr.Read
            txtaliasname.AutoCompleteCustomSource.Add(dr.GetValue(0).ToString())

        End While
        dr.Close()
    End Sub

    ''' <summary>
    ''' For each of seven contractor columns, adds every distinct stored value to the
    ''' AutoCompleteCustomSource of the matching box. GetValue(0).ToString() turns a NULL into empty
    ''' text. The sources are not cleared first, so each call appends again.
    ''' </summary>
    Public Function AutoLoad() As Boolean
        Dim sql As String
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader

        'name
        sql = "select distinct(nam) from contractor"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        dr = cmd.ExecuteReader

        While dr.Read
            txtname.AutoCompleteCustomSource.Add(dr.GetValue(0).ToString())
        End While
        ' Each reader is closed before the next ExecuteReader, since the connection allows only
        ' one open reader at a time.
        dr.Close()

        'street
        sql = "select distinct(street) from contractor"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        dr = cmd.ExecuteReader

        While dr.Read
            txtstreet.AutoCompleteCustomSource.Add(dr.GetValue(0).ToString())
        End While
        dr.Close()


        'State
        sql = "select distinct(state) from contractor"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        dr = cmd.ExecuteReader

        While dr.Read
            txtstate.AutoCompleteCustomSource.Add(dr.GetValue(0).ToString())
        End While
        dr.Close()


        'city
        sql = "select distinct(city) from contractor"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        dr = cmd.ExecuteReader

        While dr.Read
            txtcity.AutoCompleteCustomSource.Add(dr.GetValue(0).ToString())
        End While

        dr.Close()

        'country
        sql = "select distinct(country) from contractor"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        dr = cmd.ExecuteReader
        While dr.Read
            txtcountry.AutoCompleteCustomSource.Add(dr.GetValue(0).ToString())

        End While
        dr.Close()

        'pin
        sql = "select distinct(pin) from contractor"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        dr = cmd.ExecuteReader
        While dr.Read
            txtpin.AutoCompleteCustomSource.Add(dr.GetValue(0).ToString())

        End While
        dr.Close()

        'Aliasname
        sql = "select distinct(aliasname) from contractor"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        dr = cmd.ExecuteReader
        While dr.Read
            txtaliasname.AutoCompleteCustomSource.Add(dr.GetValue(0).ToString())

        End While
        dr.Close()
    End Function

    Private Sub txtdesign_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles txtdesign.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Enter moves focus from the id box to the name box. The name and street handlers continue
    ''' this chain to the save button.
    ''' </summary>
    Private Sub txtcid_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtcid.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtname.Focus()
        End If
    End Sub

    Private Sub txtcid_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtcid.LostFocus
        ' When the id box loses focus and the name is still empty, the id is copied into the name.
        If txtname.Text = "" Then
            txtname.Text = txtcid.Text
        End If
    End Sub

    Private Sub txtcid_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtcid.TextChanged

    End Sub

    Private Sub txtname_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtname.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtstreet.Focus()
        End If
    End Sub

    Private Sub txtname_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtname.TextChanged

    End Sub

    Private Sub txtstreet_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtstreet.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnsave.Focus()
        End If
    End Sub

    Private Sub txtstreet_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtstreet.TextChanged

    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the list form closes, and the form is then disposed.
    ''' </summary>
    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        Dim contlist As New Contractorslist
        contlist.ShowDialog()
        contlist.Focus()
        contlist.Dispose()
    End Sub

    ''' <summary>
    ''' The filter limits the picker to common image types. The chosen path goes into txtimgloc,
    ''' which save_data writes as the image location. Image.FromFile keeps the file open while the
    ''' image is loaded.
    ''' </summary>
    Private Sub btnattechimage_Click(sender As System.Object, e As System.EventArgs) Handles btnattechimage.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "Images|*.jpg;*.jpeg;*.bmp;*.gif;*.png"
        If dlg.ShowDialog() = DialogResult.OK Then
            txtimgloc.Text = dlg.FileName
            PictureBox1.Image = Image.FromFile(dlg.FileName)
        End If
    End Sub
End Class
