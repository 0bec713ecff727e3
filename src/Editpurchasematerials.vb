Imports MySql.Data.MySqlClient
''' <summary>
''' A Windows Forms screen for viewing and correcting purchase records in the purchasematerial
''' table, grouped by challan number, while keeping the materials stock table in step. Choosing a
''' challan in cmbchno loads its rows into listview1 and fills in the supplier name and address.
''' Selecting a row copies its columns into the edit boxes and stores its position in indx, which
''' update_data and delete_Data later use to read the row's original key values and quantity. The
''' update and delete buttons stay disabled until the login panel confirms an ADMIN user. The check
''' boxes switch the update button between editing one row and changing the challan number, date or
''' name for a whole challan. All queries run on the connection con, which must already be open when
''' they execute.
''' </summary>
Public Class Editpurchasematerials
    ''' <summary>
    ''' Selected indices of listview1; only the selection handler assigns it.
    ''' </summary>
    Dim index As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Position in listview1 of the row being edited. The selection loop assigns it, so it ends on
    ''' the last selected index and keeps its old value when the selection is cleared. It starts at
    ''' 0, so an update or delete with no selection acts on the first row.
    ''' </summary>
    Dim indx As Integer = 0
    ''' <summary>
    ''' Quantity times rate, set by the rate handlers and read by the VAT handler, which adds VAT to
    ''' it. The quantity handler computes into its own local variable and leaves this field alone.
    ''' </summary>
    Dim total As Decimal
    ''' <summary>
    ''' Puts delete, update and Button1 back into the state they had before the admin check.
    ''' </summary>
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
        Button1.Enabled = True
        btndelete.Enabled = False
        btnupdate.Enabled = False


    End Sub

    ''' <summary>
    ''' The challan list is filled first so the number in purchno can be shown against it; if
    ''' reading purchno throws, the box is left blank.
    ''' </summary>
    Private Sub Editpurchasematerials_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_Data()
        Try
            cmbchno.Text = purchno
        Catch ex As Exception
            cmbchno.Text = ""
        End Try

    End Sub
    ''' <summary>
    ''' Items are cleared first so that calling this again, as delete_Data does, does not duplicate
    ''' entries; distinct gives each challan once. Errors are swallowed, leaving the list filled
    ''' only as far as it got.
    ''' </summary>
    Public Function load_Data() As Boolean
        cmbchno.Items.Clear()
        Try
            Dim store As String
            store = "select distinct(chno) from purchasematerial"
            Dim comm_store As New MySqlCommand(store, con)
            Dim reader_store As MySqlDataReader = comm_store.ExecuteReader()
            While reader_store.Read
                cmbchno.Items.Add(reader_store.GetString(0))
            End While
            reader_store.Close()
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' The columns read back are 0 material, 1 submaterial, 2 date, 3 quantity, 4 rate, 5 total, 6
    ''' VAT, 7 lot number and 8 serial number. Setting each box raises its TextChanged handler:
    ''' txtrate recomputes the field total, and txtvat, set after txttotal, rewrites txttotal as
    ''' that total plus VAT. For example, quantity 4, rate 2.5 and VAT 1.8 show 11.8.
    ''' </summary>
    Private Sub listview1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listview1.SelectedIndexChanged
        index = listview1.SelectedIndices
        ' The loop variable is the class field indx, so after the loop it points at the last
        ' selected row, which update_data and delete_Data read.
        For Each indx In index
            txtmate.Text = listview1.Items(indx).Text
            txtsubmate.Text = listview1.Items(indx).SubItems(1).Text
            txtdate.Text = listview1.Items(indx).SubItems(2).Text
            txtqnty.Text = listview1.Items(indx).SubItems(3).Text
            txtrate.Text = listview1.Items(indx).SubItems(4).Text
            txttotal.Text = listview1.Items(indx).SubItems(5).Text
            txtvat.Text = listview1.Items(indx).SubItems(6).Text
            txtlotno.Text = listview1.Items(indx).SubItems(7).Text
            txtsno.Text = listview1.Items(indx).SubItems(8).Text

        Next
    End Sub
    ''' <summary>
    ''' Result ordinals map to columns as follows: 4 and 5 go to the first two columns, 0 to the
    ''' date column, 6, 7 and 8 to quantity, rate and total, 11 to VAT, 10 to lot number and 16 to
    ''' serial number.
    ''' </summary>
    Public Function loaddata_list() As Boolean
        listview1.Items.Clear()
        Try
            Dim store As String
            store = "select * from purchasematerial where chno=@chno"
            Dim comm_store As New MySqlCommand(store, con)
            comm_store.Parameters.AddWithValue("@chno", cmbchno.Text)
            Dim reader_store As MySqlDataReader = comm_store.ExecuteReader()
            ' The list was just cleared, so each Items.Add appends at position i, and i addresses
            ' the item just added.
            Dim i As Integer = 0
            While reader_store.Read
                listview1.Items.Add(reader_store.GetString(4))


                listview1.Items(i).SubItems.Add(reader_store.GetString(5))


                listview1.Items(i).SubItems.Add(reader_store.GetString(0))

                listview1.Items(i).SubItems.Add(reader_store.GetString(6))

                listview1.Items(i).SubItems.Add(reader_store.GetString(7))

                listview1.Items(i).SubItems.Add(reader_store.GetString(8))

                listview1.Items(i).SubItems.Add(reader_store.GetString(11))

                listview1.Items(i).SubItems.Add(reader_store.GetString(10))

                listview1.Items(i).SubItems.Add(reader_store.GetString(16))
                i = i + 1


            End While
            reader_store.Close()
        Catch ex As Exception
            ' A NULL column makes GetString throw; rows already added stay in the list.
            MsgBox("Error while reading data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Only the first row of the challan is read, so the challan's rows are treated as sharing one
    ''' supplier. With no rows, Read returns False, GetString throws, and the catch leaves cmbname
    ''' blank as set above.
    ''' </summary>
    Public Function load_name() As Boolean
        cmbname.Text = ""
        Try
            Dim store As String
            store = "select name from purchasematerial where chno=@chno"
            Dim comm_store As New MySqlCommand(store, con)
            comm_store.Parameters.AddWithValue("@chno", cmbchno.Text)
            Dim reader_store As MySqlDataReader = comm_store.ExecuteReader()
            reader_store.Read()
            cmbname.Text = reader_store.GetString(0)
            reader_store.Close()
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' The three loaders each open their own reader on con one after another: first the rows, then
    ''' the name, then the address.
    ''' </summary>
    Private Sub cmbinvoice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbchno.SelectedIndexChanged

        loaddata_list()
        load_name()
        load_Address()

    End Sub
    ''' <summary>
    ''' Works like load_name: the first row's address, or blank when the challan has no rows or the
    ''' read fails.
    ''' </summary>
    Public Function load_Address() As Boolean
        cmbaddress.Text = ""
        Try
            Dim store As String
            store = "select address from purchasematerial where chno=@chno"
            Dim comm_store As New MySqlCommand(store, con)
            comm_store.Parameters.AddWithValue("@chno", cmbchno.Text)
            Dim reader_store As MySqlDataReader = comm_store.ExecuteReader()
            reader_store.Read()
            cmbaddress.Text = reader_store.GetString(0)
            reader_store.Close()
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Leaves txtsno, cmbname and cmbaddress unchanged.
    ''' </summary>
    Public Function clear_Data() As Boolean

        txtdate.Text = ""
        txtmate.Text = ""
        txtvat.Text = ""
        txtrate.Text = ""
        txtlotno.Text = ""
        txtqnty.Text = ""
        txttotal.Text = ""
        txtsubmate.Text = ""

    End Function


    ''' <summary>
    ''' Saves the edited row, then corrects the stock of its material. The old key values and old
    ''' quantity come from the listview row at indx, which still holds the loaded data; the new
    ''' values come from the text boxes.
    ''' </summary>
    Public Function update_data() As Boolean
        If listview1.Items.Count = 0 Then
            MsgBox("There are no any record to update!", MsgBoxStyle.Exclamation, "Blank fileds")
        ElseIf txtmate.Text = Nothing Or txtdate.Text = Nothing Then
            MsgBox("There are some blank fields!", MsgBoxStyle.Exclamation, "Blank fileds")

        Else
            Dim result = MsgBox("Are you sure to update record", MsgBoxStyle.YesNo)
            If result = MsgBoxResult.No Then Exit Function


            Dim old_qnty As Decimal = 0
            Dim newqnty As Decimal = 0


            Dim quer As String
            'update stock
            quer = "select quantity from materials where material=@material and submaterial=@submaterial"
            ' Stock is looked up by the row's original material and submaterial, not the edited
            ' text. If no stock row exists, or the read fails, the old stock counts as 0.
            Dim comm As New MySqlCommand(quer, con)
            comm.Parameters.AddWithValue("@material", listview1.Items(indx).Text)
            comm.Parameters.AddWithValue("@submaterial", listview1.Items(indx).SubItems(1).Text)
            Dim reader As MySqlDataReader = comm.ExecuteReader()
            Try
                reader.Read()
                old_qnty = reader.GetString(0)
                reader.Close()

            Catch ex As Exception
                old_qnty = 0
                reader.Close()
            End Try


            'update purchm
            Dim save As String
            ' The WHERE clause uses the values as loaded, so the row is still found after
            ' material, submaterial or date were edited; chno and sno complete the match.
            save = "update purchasematerial set name=@name,material=@material,submaterial=@submaterial,dat=@dat,quantity=@quantity,rate=@rate,total=@total,vat=@vat,lotno=@lotno where chno=@chno and material=@oldmaterial and submaterial=@oldsubmaterial and dat=@olddat and sno=@sno"
            Dim comm_save As New MySqlCommand(save, con)
            comm_save.Parameters.AddWithValue("@name", cmbname.Text)
            comm_save.Parameters.AddWithValue("@material", txtmate.Text)
            comm_save.Parameters.AddWithValue("@submaterial", txtsubmate.Text)
            comm_save.Parameters.AddWithValue("@dat", txtdate.Text)
            comm_save.Parameters.AddWithValue("@quantity", txtqnty.Text)
            comm_save.Parameters.AddWithValue("@rate", txtrate.Text)
            comm_save.Parameters.AddWithValue("@total", txttotal.Text)
            comm_save.Parameters.AddWithValue("@vat", txtvat.Text)
            comm_save.Parameters.AddWithValue("@lotno", txtlotno.Text)
            comm_save.Parameters.AddWithValue("@chno", cmbchno.Text)
            comm_save.Parameters.AddWithValue("@oldmaterial", listview1.Items(indx).Text)
            comm_save.Parameters.AddWithValue("@oldsubmaterial", listview1.Items(indx).SubItems(1).Text)
            comm_save.Parameters.AddWithValue("@olddat", listview1.Items(indx).SubItems(2).Text)
            comm_save.Parameters.AddWithValue("@sno", listview1.Items(indx).SubItems(8).Text)
            comm_save.ExecuteNonQuery()


            ' Removes the row's old quantity from stock and adds the new one. For example, stock
            ' 50, old quantity 10 and new quantity 15 give 55. This must run before loaddata_list,
            ' because the old quantity is read from the listview.
            newqnty = listview1.Items(indx).SubItems(3).Text
            Dim total_stock As Decimal = (old_qnty * 1) - newqnty
            total_stock = total_stock + txtqnty.Text


            Dim save_material As String
            ' The stock is written back under the original material and submaterial even when the
            ' edit changed them.
            save_material = "update materials set quantity=@quantity where material=@material and submaterial=@submaterial"
            Dim comm_save_material As New MySqlCommand(save_material, con)
            comm_save_material.Parameters.AddWithValue("@quantity", total_stock)
            comm_save_material.Parameters.AddWithValue("@material", listview1.Items(indx).Text)
            comm_save_material.Parameters.AddWithValue("@submaterial", listview1.Items(indx).SubItems(1).Text)
            comm_save_material.ExecuteNonQuery()


            ' The list is reloaded so it shows the saved values; the boxes are cleared afterwards.
            loaddata_list()

            MsgBox("Record updated successfully", MsgBoxStyle.Information, "Updated")
            clear_Data()
        End If


    End Function
    ''' <summary>
    ''' A name is required in every mode. The check boxes are tested in the order 1, 2, 3. CheckBox3
    ''' is not cleared by the others, so if it is checked together with 1 or 2, that other box wins.
    ''' Whole-challan edits confirm here, while update_data asks its own question.
    ''' </summary>
    Private Sub btnupdate_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        If cmbname.Text = "" Then
            MsgBox("Please Enter Name ")
            cmbname.Focus()
            Exit Sub
        End If


        If CheckBox1.Checked = True Then
            Dim result = MsgBox("Are you sure to update Bill No ? ", MsgBoxStyle.YesNo, "Update")
            If result = MsgBoxResult.No Then Exit Sub
            edit_billno()
        ElseIf CheckBox2.Checked = True Then
            Dim result = MsgBox("Are you sure to update Date ? ", MsgBoxStyle.YesNo, "Update")
            If result = MsgBoxResult.No Then Exit Sub
            edit_Date()
        ElseIf CheckBox3.Checked = True Then
            Dim result = MsgBox("Are you sure to update Name ? ", MsgBoxStyle.YesNo, "Update")
            If result = MsgBoxResult.No Then Exit Sub
            edit_nam()
        Else
            update_data()
        End If

    End Sub
    ''' <summary>
    ''' Changes the challan number on every row with the current chno and name; rows of the same
    ''' challan under another name are untouched. cmbchno keeps listing the old number until
    ''' load_Data runs again.
    ''' </summary>
    Public Sub edit_billno()
        If TextBox1.Text = "" Then
            MsgBox("Enter new Bill No.")
            TextBox1.Focus()
            Exit Sub
        End If
        If cmbchno.Text = "" Then
            MsgBox("Please select Challan No from the list.")
            cmbchno.Focus()
            Exit Sub
        End If

        Try
            Dim editsupplier As String
            editsupplier = "update purchasematerial set chno=@newchno  where chno=@chno and name=@name"
            Dim editsuppliercommand As New MySqlCommand(editsupplier, con)
            editsuppliercommand.Parameters.AddWithValue("@newchno", TextBox1.Text)
            editsuppliercommand.Parameters.AddWithValue("@chno", cmbchno.Text)
            editsuppliercommand.Parameters.AddWithValue("@name", cmbname.Text)
            editsuppliercommand.ExecuteNonQuery()
            TextBox1.Text = ""
            MsgBox("Bill No Updated.")
        Catch ex As Exception
            MsgBox("Error in Editing")
        End Try

    End Sub
    ''' <summary>
    ''' Sets the date text, passed as typed, on every row that matches the challan and name.
    ''' </summary>
    Public Sub edit_Date()
        If TextBox2.Text = "" Then
            MsgBox("Please Enter new Date.")
            TextBox2.Focus()
            Exit Sub
        End If
        If cmbchno.Text = "" Then
            MsgBox("Please Select Bill No.")
            cmbchno.Focus()
            Exit Sub
        End If

        If cmbname.Text = "" Then
            MsgBox("Please select Name from the list.")
            cmbname.Focus()
            Exit Sub
        End If

        Try
            Dim editdate As String
            editdate = "update purchasematerial set dat=@dat  where chno =@chno and name =@name"
            Dim editdateCommand As New MySqlCommand(editdate, con)
            editdateCommand.Parameters.AddWithValue("@dat", TextBox2.Text)
            editdateCommand.Parameters.AddWithValue("@chno", cmbchno.Text)
            editdateCommand.Parameters.AddWithValue("@name", cmbname.Text)
            editdateCommand.ExecuteNonQuery()
            TextBox1.Text = ""
            MsgBox("Date Updated.")
        Catch ex As Exception
            MsgBox("Error in Editing")
        End Try

    End Sub
    ''' <summary>
    ''' Renames the supplier on every row of the challan that carries the current name.
    ''' </summary>
    Public Sub edit_nam()

        If txtnewnam.Text = "" Then
            MsgBox("Please Enter new Name.")
            txtnewnam.Focus()
            Exit Sub
        End If
        If cmbchno.Text = "" Then
            MsgBox("Please Select Challan No.")
            cmbchno.Focus()
            Exit Sub
        End If

        If cmbname.Text = "" Then
            MsgBox("Please select Name ")
            cmbname.Focus()
            Exit Sub
        End If

        Try
            Dim editdate As String
            editdate = "update purchasematerial set name =@newname  where chno =@chno and name =@name"
            Dim editdateCommand As New MySqlCommand(editdate, con)
            editdateCommand.Parameters.AddWithValue("@newname", txtnewnam.Text)
            editdateCommand.Parameters.AddWithValue("@chno", cmbchno.Text)
            editdateCommand.Parameters.AddWithValue("@name", cmbname.Text)
            editdateCommand.ExecuteNonQuery()
            TextBox1.Text = ""
            MsgBox("Name Updated.")
        Catch ex As Exception
            MsgBox("Error in Editing")
        End Try

    End Sub
    Private Sub txtqnty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqnty.KeyPress
    End Sub

    ''' <summary>
    ''' Text times 1 converts the string to a number. Empty or non-numeric text makes the conversion
    ''' throw, and the catch leaves txttotal as it was. For example, quantity 4 and rate 2.5 give
    ''' 10.
    ''' </summary>
    Private Sub txtqnty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqnty.TextChanged
        Try
            Dim total As Decimal
            total = (txtqnty.Text * 1) * (txtrate.Text * 1)
            txttotal.Text = (total * 1)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Recomputes when the rate box loses focus. The product is stored in the field total so the
    ''' VAT handler can add to it.
    ''' </summary>
    Private Sub txtrate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtrate.LostFocus
        Try
            total = (txtqnty.Text * 1) * (txtrate.Text * 1)
            txttotal.Text = (total * 1)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same computation as on LostFocus, run on every keystroke in the rate box.
    ''' </summary>
    Private Sub txtrate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrate.TextChanged
        Try
            total = (txtqnty.Text * 1) * (txtrate.Text * 1)
            txttotal.Text = (total * 1)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Bound to txtvat. An empty VAT counts as 0, so txttotal shows total unchanged; total 10 with
    ''' VAT 1.8 shows 11.8. Non-numeric VAT throws before txttotal is cleared, so the box keeps its
    ''' old value.
    ''' </summary>
    Private Sub txtpaid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtvat.TextChanged
        Try
            Dim grand_total As Decimal = 0
            Dim paid As Decimal
            If txtvat.Text = Nothing Then
                paid = 0

            Else
                paid = txtvat.Text

            End If
            grand_total = total + paid
            txttotal.Text = ""
            paid = 0
            txttotal.Text = grand_total
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Deletes the selected row and lowers its material's stock by the row's quantity. The row is
    ''' matched on challan, name, material, submaterial, date, serial number and lot number. The
    ''' inner catch reports failures of the delete and stock update; the outer one catches a failing
    ''' stock query.
    ''' </summary>
    Public Function delete_Data() As Boolean
        If listview1.Items.Count = 0 Then
            MsgBox("There are no any record to delete!", MsgBoxStyle.Exclamation, "Blank fileds")
        ElseIf txtmate.Text = Nothing Or txtdate.Text = Nothing Then
            MsgBox("There are some blank fields!", MsgBoxStyle.Exclamation, "Blank fileds")

        Else
            Dim result = MsgBox("Are you sure to delete record", MsgBoxStyle.YesNo)
            If result = MsgBoxResult.No Then Exit Function
            Try

                Dim store_old_qnty As Decimal = 0
                Dim old_qnty As Decimal = 0


                Dim quer As String
                'update stock
                quer = "select quantity from materials where material=@material and submaterial=@submaterial"
                ' A missing stock row reads as 0, so deleting a row with quantity 10 then writes
                ' -10.
                Dim comm As New MySqlCommand(quer, con)
                comm.Parameters.AddWithValue("@material", listview1.Items(indx).Text)
                comm.Parameters.AddWithValue("@submaterial", listview1.Items(indx).SubItems(1).Text)
                Dim reader As MySqlDataReader = comm.ExecuteReader()
                Try
                    reader.Read()
                    store_old_qnty = reader.GetString(0)
                    reader.Close()

                Catch ex As Exception
                    store_old_qnty = 0
                    reader.Close()
                End Try

                Try
                    Dim delete As String
                    delete = "delete from purchasematerial where chno=@chno and name=@name and material=@material and submaterial=@submaterial and dat=@dat and sno=@sno and lotno=@lotno"
                    Dim comm_delete As New MySqlCommand(delete, con)
                    comm_delete.Parameters.AddWithValue("@chno", cmbchno.Text)
                    comm_delete.Parameters.AddWithValue("@name", cmbname.Text)
                    comm_delete.Parameters.AddWithValue("@material", listview1.Items(indx).Text)
                    comm_delete.Parameters.AddWithValue("@submaterial", listview1.Items(indx).SubItems(1).Text)
                    comm_delete.Parameters.AddWithValue("@dat", listview1.Items(indx).SubItems(2).Text)
                    comm_delete.Parameters.AddWithValue("@sno", listview1.Items(indx).SubItems(8).Text)
                    comm_delete.Parameters.AddWithValue("@lotno", listview1.Items(indx).SubItems(7).Text)
                    comm_delete.ExecuteNonQuery()


                    ' The quantity is taken from the listview, so this must come before
                    ' loaddata_list. For example, stock 50 minus quantity 10 gives 40.
                    old_qnty = listview1.Items(indx).SubItems(3).Text
                    Dim total_stock As Decimal = (store_old_qnty * 1) - old_qnty


                    Dim save_material As String
                    save_material = "update materials set quantity=@quantity where material=@material and submaterial=@submaterial"
                    Dim comm_save_material As New MySqlCommand(save_material, con)
                    comm_save_material.Parameters.AddWithValue("@quantity", total_stock)
                    comm_save_material.Parameters.AddWithValue("@material", listview1.Items(indx).Text)
                    comm_save_material.Parameters.AddWithValue("@submaterial", listview1.Items(indx).SubItems(1).Text)
                    comm_save_material.ExecuteNonQuery()

                    ' load_Data reloads the challan list, so a challan whose last row was deleted
                    ' drops out of cmbchno.
                    loaddata_list()
                    clear_Data()
                    load_Data()

                    MsgBox("Record successfully deleted", MsgBoxStyle.Information, "Deleted")
                Catch ex As Exception
                    MsgBox("Error while deleting data", MsgBoxStyle.Critical, "Error")
                End Try

            Catch ex As Exception
                MsgBox("Error while updating data", MsgBoxStyle.Critical, "Error")
            End Try
        End If
    End Function
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        delete_Data()
    End Sub

    Private Sub txtlotno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlotno.TextChanged

    End Sub


    ''' <summary>
    ''' Cancels the login panel and lets Button1 open it again.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Panel14.Visible = False
        Button1.Enabled = True

    End Sub

    ''' <summary>
    ''' Looks up the user's type for the given username and password and inspects only the first
    ''' row. A type other than "ADMIN" exits, and so does finding no row (exist stays 0). Only when
    ''' both checks pass does the panel hide and delete and update become enabled. Button1 stays
    ''' disabled after a successful check.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Try
            Dim exist As Integer = 0

            Dim getrec As New MySqlCommand("select distinct(type) from users where username=@username and password=@password", con)
            getrec.Parameters.AddWithValue("@username", txtusername.Text)
            getrec.Parameters.AddWithValue("@password", txtpassword.Text)
            Dim reader As MySqlDataReader = getrec.ExecuteReader()
            While reader.Read
                exist = 1
                If Not reader.GetString(0) = "ADMIN" Then
                    reader.Close()
                    MsgBox("You Are Not Authorized")
                    Exit Sub
                End If
                Exit While
            End While
            reader.Close()
            If exist = 0 Then
                MsgBox("Wrong Password or User Name")
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox("Error while reading data", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End Try
        Panel14.Visible = False
        btndelete.Enabled = True
        btnupdate.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the login panel and disables itself until Button18 cancels or btnclose resets it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Panel14.Visible = True
        Button1.Enabled = False
    End Sub

    ''' <summary>
    ''' CheckBox1 and CheckBox2 uncheck each other, so only one of them can be active; unchecking
    ''' hides its input box.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            Label5.Visible = True
            TextBox1.Visible = True
            CheckBox2.Checked = False
        Else
            Label5.Visible = False
            TextBox1.Visible = False


        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            Label6.Visible = True
            TextBox2.Visible = True
            CheckBox1.Checked = False
        Else
            Label6.Visible = False
            TextBox2.Visible = False


        End If
    End Sub

    ''' <summary>
    ''' Not tied to the other two boxes, so it can be checked alongside either one.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            Label8.Visible = True
            txtnewnam.Visible = True
        Else
            Label8.Visible = False
            txtnewnam.Visible = False


        End If
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' Pressing Enter moves from the username box to the password box.
    ''' </summary>
    Private Sub txtusername_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtusername.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtpassword.Focus()
        End If
    End Sub

    Private Sub txtusername_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtusername.TextChanged

    End Sub

    ''' <summary>
    ''' Enter only moves focus to Button17; the user still has to press it.
    ''' </summary>
    Private Sub txtpassword_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpassword.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button17.Focus()
        End If
    End Sub

    Private Sub txtpassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpassword.TextChanged

    End Sub
End Class
