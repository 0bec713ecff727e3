Imports MySql.Data.MySqlClient
Public Class Edit_Credit_Mat
    ''' <summary>
    ''' Holds the list's selected indices, refreshed on each selection change and used only to walk
    ''' the selection into indx.
    ''' </summary>
    Dim index As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Row index of the last selected list item. update_data and Delete_data read it to find the
    ''' original material, submaterial, quantity and date of the row being changed, so a row must
    ''' have been selected before either runs.
    ''' </summary>
    Dim indx As Integer

    Private Sub Edit_Credit_Mat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call load_slipno()
        Call load_id()
    End Sub
    ''' <summary>
    ''' Fills cmbid with each distinct id in creditmaterial over the shared connection con. The
    ''' reader is closed on both paths so the connection can run later commands.
    ''' </summary>
    Function load_id() As Boolean
        cmbid.Items.Clear()
        Dim objrdr As MySqlDataReader = Nothing
        Try
            Dim obj As MySqlCommand
            Dim count As Integer
            obj = New MySqlCommand("select distinct (id) from creditmaterial", con)
            objrdr = obj.ExecuteReader()
            count = 0
            While (objrdr.Read())
                cmbid.Items.Add(objrdr.GetString(0))
            End While
            objrdr.Close()

        Catch ex As Exception
            If objrdr IsNot Nothing AndAlso Not objrdr.IsClosed Then objrdr.Close()
            MsgBox("Error while loading data", MsgBoxStyle.Critical, "Error")
        End Try

    End Function
    ''' <summary>
    ''' Disabling delete and update on close means a later use of the form has to pass the admin
    ''' check in Button17_Click again before editing.
    ''' </summary>
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        FadeClose(Me)
        btndelete.Enabled = False
        btnissue.Enabled = False
    End Sub

    ''' <summary>
    ''' Copies the selected row into the edit boxes using the column order show_Data builds:
    ''' material, submaterial, quantity, date, remarks. With several rows selected the last one
    ''' wins, and the loop leaves indx on it. When the selection is cleared the loop body does not
    ''' run, so the boxes and indx keep their previous values.
    ''' </summary>
    Private Sub ListView1save_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1save.SelectedIndexChanged
        index = ListView1save.SelectedIndices
        For Each indx In index
            txtmaterial.Text = ListView1save.Items(indx).Text
            txtsubmat.Text = ListView1save.Items(indx).SubItems(1).Text
            txtqnty.Text = ListView1save.Items(indx).SubItems(2).Text
            txtdate.Text = ListView1save.Items(indx).SubItems(3).Text
            txtremarks.Text = ListView1save.Items(indx).SubItems(4).Text
        Next
    End Sub
    Function load_osno() As Boolean

    End Function


    ''' <summary>
    ''' Choosing an id narrows the challan list to that id and clears the challan and gpno boxes.
    ''' </summary>
    Private Sub cmbid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbid.SelectedIndexChanged
        load_slipno()
    End Sub

    Function load_slipno() As Boolean
        cmbslip.Text = ""
        cmbchn.Text = ""
        cmbslip.Items.Clear()
        Dim objrdr As MySqlDataReader = Nothing

        Try
            Dim obj As MySqlCommand
            Dim count As Integer
            obj = New MySqlCommand("select distinct (challan) from creditmaterial where (@id='' or id=@id)", con)
            obj.Parameters.AddWithValue("@id", cmbid.Text)
            objrdr = obj.ExecuteReader()
            count = 0
            While (objrdr.Read())
                cmbslip.Items.Add(objrdr.GetString(0))
            End While
            objrdr.Close()

        Catch ex As Exception
            If objrdr IsNot Nothing AndAlso Not objrdr.IsClosed Then objrdr.Close()
        End Try

    End Function

    ''' <summary>
    ''' Sets cmbid to the id stored with the chosen challan. If several ids share that challan, each
    ''' read overwrites the text and the last one returned stays. The id dropdown is left empty.
    ''' </summary>
    Function load_slipid() As Boolean
        cmbid.Text = ""

        cmbid.Items.Clear()
        Dim objrdr As MySqlDataReader = Nothing

        Try
            Dim obj As MySqlCommand
            Dim count As Integer
            obj = New MySqlCommand("select distinct (id) from creditmaterial where challan=@challan", con)
            obj.Parameters.AddWithValue("@challan", cmbslip.Text)
            objrdr = obj.ExecuteReader()
            count = 0
            While (objrdr.Read())
                cmbid.Text = objrdr.GetString(0)
            End While
            objrdr.Close()
        Catch ex As Exception
            If objrdr IsNot Nothing AndAlso Not objrdr.IsClosed Then objrdr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Fills cmbchn with the distinct gpno values of the chosen challan, after clearing its text
    ''' and items.
    ''' </summary>
    Function load_invoice() As Boolean
        cmbchn.Text = ""
        cmbchn.Items.Clear()
        Dim objrdr As MySqlDataReader = Nothing
        Try
            Dim obj As MySqlCommand
            Dim count As Integer
            obj = New MySqlCommand("select distinct (gpno) from creditmaterial where challan=@challan", con)
            obj.Parameters.AddWithValue("@challan", cmbslip.Text)
            objrdr = obj.ExecuteReader()
            count = 0
            While (objrdr.Read())
                cmbchn.Items.Add(objrdr.GetString(0))
            End While
            objrdr.Close()

        Catch ex As Exception
            If objrdr IsNot Nothing AndAlso Not objrdr.IsClosed Then objrdr.Close()
        End Try
    End Function
    ''' <summary>
    ''' A challan choice first sets the id and then loads that challan's gpno values, so all three
    ''' keys are filled before a gpno is picked and show_Data runs.
    ''' </summary>
    Private Sub cmbslip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbslip.SelectedIndexChanged
        Call load_slipid()
        Call load_invoice()
    End Sub

    ''' <summary>
    ''' Lists the creditmaterial rows matching the exact id, challan and gpno now in the three
    ''' boxes. count tracks the item just added so its subitems go onto the right row. A NULL in any
    ''' used column makes GetString throw, which ends the load with the error message and whatever
    ''' rows were added so far.
    ''' </summary>
    Function show_Data() As Boolean
        ListView1save.Items.Clear()
        Dim objrdr As MySqlDataReader = Nothing
        Try
            Dim obj As MySqlCommand
            Dim count As Integer
            obj = New MySqlCommand("select * from creditmaterial where id=@id and challan=@challan and gpno=@gpno", con)
            obj.Parameters.AddWithValue("@id", cmbid.Text)
            obj.Parameters.AddWithValue("@challan", cmbslip.Text)
            obj.Parameters.AddWithValue("@gpno", cmbchn.Text)
            objrdr = obj.ExecuteReader()
            count = 0
            While (objrdr.Read())
                ' Reader columns 3, 4, 5, 2 and 6 become list columns 0 to 4 (material,
                ' submaterial, quantity, date, remarks); the selection handler and the edit
                ' methods depend on this order.
                ListView1save.Items.Add(objrdr.GetString(3))
                ListView1save.Items(count).SubItems.Add(objrdr.GetString(4))
                ListView1save.Items(count).SubItems.Add(objrdr.GetString(5))
                ListView1save.Items(count).SubItems.Add(objrdr.GetString(2))
                ListView1save.Items(count).SubItems.Add(objrdr.GetString(6))
                count = count + 1
            End While
            objrdr.Close()

        Catch ex As Exception
            If objrdr IsNot Nothing AndAlso Not objrdr.IsClosed Then objrdr.Close()
            MsgBox("Error while loading data", MsgBoxStyle.Critical, "Error")
        End Try

    End Function
    Private Sub cmbinvoice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbchn.SelectedIndexChanged
        Call show_Data()
    End Sub
    ''' <summary>
    ''' Rewrites the selected creditmaterial row from the edit boxes and moves stock in the
    ''' materials table to match. The old stock is read first, the row is then updated by its old
    ''' material, submaterial and date plus the three keys, and stock is reset. Example with the
    ''' same material: stock 100, old row quantity 10, new quantity 15 gives 100 - 10 + 15 = 105.
    ''' </summary>
    Function update_data() As Boolean
        If (ListView1save.Items.Count = 0) Then
            MsgBox("There are no data for update", MsgBoxStyle.Information, "Blank Fields")
        ElseIf txtmaterial.Text = Nothing Or txtsubmat.Text = Nothing Or txtqnty.Text = Nothing Then
            MsgBox("There are no any data selected for delete", MsgBoxStyle.Information, "Blank Fields")
        Else
            If (MsgBox("Are you sure to update perticular data!", MsgBoxStyle.YesNo, "Update data") = MsgBoxResult.No) Then
                ' Return Nothing from a Boolean function returns False.
                Return Nothing
            End If
            Try
                ' A Decimal set to Nothing is 0, so if the materials lookup finds no row the stock
                ' is treated as 0.
                Dim mat_qnty As Decimal = Nothing
                Dim obj As MySqlCommand
                Dim objrdr As MySqlDataReader
                Dim current_mat_qnty As Decimal = Nothing
                obj = New MySqlCommand("select quantity from materials where material=@material and submaterial=@submaterial", con)
                obj.Parameters.AddWithValue("@material", ListView1save.Items(indx).Text)
                obj.Parameters.AddWithValue("@submaterial", ListView1save.Items(indx).SubItems(1).Text)
                objrdr = obj.ExecuteReader()
                Try
                    While (objrdr.Read())
                        ' The string is converted implicitly to Decimal; if several rows match,
                        ' the last one read is kept.
                        mat_qnty = objrdr.GetString(0)
                    End While
                    objrdr.Close()
                Catch ex As Exception
                    ' After this message the method still goes on with mat_qnty as read so far.
                    If Not objrdr.IsClosed Then objrdr.Close()
                    MsgBox("This Data Not Exist", MsgBoxStyle.Information, "Errer")
                End Try
                Try
                    Dim obj1, obj2 As MySqlCommand
                    obj1 = New MySqlCommand("update creditmaterial set material=@material,submaterial=@submaterial,quantity=@quantity,dat=@dat,remarks=@remarks where material=@oldmaterial and submaterial=@oldsubmaterial and dat=@olddat and challan =@challan and id =@id and gpno =@gpno", con)
                    obj1.Parameters.AddWithValue("@material", txtmaterial.Text)
                    obj1.Parameters.AddWithValue("@submaterial", txtsubmat.Text)
                    obj1.Parameters.AddWithValue("@quantity", txtqnty.Text)
                    obj1.Parameters.AddWithValue("@dat", txtdate.Text)
                    obj1.Parameters.AddWithValue("@remarks", txtremarks.Text)
                    obj1.Parameters.AddWithValue("@oldmaterial", ListView1save.Items(indx).Text)
                    obj1.Parameters.AddWithValue("@oldsubmaterial", ListView1save.Items(indx).SubItems(1).Text)
                    obj1.Parameters.AddWithValue("@olddat", ListView1save.Items(indx).SubItems(3).Text)
                    obj1.Parameters.AddWithValue("@challan", cmbslip.Text)
                    obj1.Parameters.AddWithValue("@id", cmbid.Text)
                    obj1.Parameters.AddWithValue("@gpno", cmbchn.Text)
                    ' The old quantity text is converted to Decimal; non-numeric text throws and
                    ' is caught by the handler after the writes, before anything has been written.
                    current_mat_qnty = ListView1save.Items(indx).SubItems(2).Text
                    Dim subtract As Decimal = (mat_qnty * 1) - current_mat_qnty
                    Dim final_mat_qnty As Decimal = subtract + txtqnty.Text
                    ' True when the edit moves the row to a different material or submaterial,
                    ' which splits the stock change across two materials rows.
                    Dim mat_changed As Boolean = txtmaterial.Text <> ListView1save.Items(indx).Text OrElse txtsubmat.Text <> ListView1save.Items(indx).SubItems(1).Text
                    Dim obj3 As New MySqlCommand("update materials set quantity=@quantity where material=@material and submaterial=@submaterial", con)
                    If mat_changed Then
                        Dim obj4 As New MySqlCommand("select quantity from materials where material=@material and submaterial=@submaterial", con)
                        obj4.Parameters.AddWithValue("@material", txtmaterial.Text)
                        obj4.Parameters.AddWithValue("@submaterial", txtsubmat.Text)
                        ' The new material's stock is read before any write. If no row matches,
                        ' ExecuteScalar returns Nothing and CDec gives 0. Example: new material
                        ' stock 40, new quantity 15 gives 55.
                        obj3.Parameters.AddWithValue("@quantity", CDec(obj4.ExecuteScalar()) + CDec(txtqnty.Text))
                        obj3.Parameters.AddWithValue("@material", txtmaterial.Text)
                        obj3.Parameters.AddWithValue("@submaterial", txtsubmat.Text)
                        ' The old material only loses the row's old quantity: stock 100, old
                        ' quantity 10 gives 90.
                        final_mat_qnty = subtract
                    End If
                    ' Writes run in this order: creditmaterial row, old material stock, then new
                    ' material stock. A failure partway leaves the earlier writes in place.
                    obj1.ExecuteNonQuery()
                    obj2 = New MySqlCommand("update materials set quantity=@quantity where material=@material and submaterial=@submaterial", con)
                    obj2.Parameters.AddWithValue("@quantity", final_mat_qnty)
                    obj2.Parameters.AddWithValue("@material", ListView1save.Items(indx).Text)
                    obj2.Parameters.AddWithValue("@submaterial", ListView1save.Items(indx).SubItems(1).Text)
                    obj2.ExecuteNonQuery()
                    If mat_changed Then obj3.ExecuteNonQuery()
                    ' Reloads the list with the unchanged combo keys, then clears the edit boxes.
                    Call show_Data()
                    MsgBox("Data updated successfully", MsgBoxStyle.Information, "Data Updated")

                    Call cleardata()
                Catch ex As Exception
                    MsgBox("Error while updating data", MsgBoxStyle.Critical, "Error")
                End Try
            Catch ex As Exception
                MsgBox("Error while updating data", MsgBoxStyle.Critical, "Error")
            End Try

        End If
    End Function

    ''' <summary>
    ''' Empties the edit boxes; returns False through Return Nothing.
    ''' </summary>
    Function cleardata() As Boolean
        txtmaterial.Text = ""
        txtqnty.Text = ""
        txtdate.Text = ""
        txtremarks.Text = ""
        txtsubmat.Text = ""
        Return Nothing
    End Function

    Private Sub btnissue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnissue.Click
        Call update_data()
    End Sub
    ''' <summary>
    ''' Deletes the selected creditmaterial row and subtracts its quantity from the materials stock.
    ''' Unlike update_data, only material and quantity must be filled. Example: stock 100, row
    ''' quantity 10 gives 90.
    ''' </summary>
    Function Delete_data() As Boolean
        If (ListView1save.Items.Count = 0) Then
            MsgBox("There are no data for delete", MsgBoxStyle.Information, "Blank Fields")
        ElseIf txtmaterial.Text = Nothing Or txtqnty.Text = Nothing Then
            MsgBox("There are no any data selected for delete", MsgBoxStyle.Information, "Blank Fields")
        Else
            If (MsgBox("Are you sure to delete perticular data!", MsgBoxStyle.YesNo, "Delete data") = MsgBoxResult.No) Then
                Return Nothing
            End If
            Try
                Dim mat_qnty As Decimal = Nothing
                Dim obj As MySqlCommand
                Dim objrdr As MySqlDataReader
                Dim current_mat_qnty As Decimal = Nothing
                obj = New MySqlCommand("select quantity from materials where material=@material and submaterial=@submaterial", con)
                obj.Parameters.AddWithValue("@material", ListView1save.Items(indx).Text)
                obj.Parameters.AddWithValue("@submaterial", ListView1save.Items(indx).SubItems(1).Text)
                objrdr = obj.ExecuteReader()
                Try
                    While (objrdr.Read())
                        mat_qnty = objrdr.GetString(0)
                    End While
                    objrdr.Close()
                Catch ex As Exception
                    If Not objrdr.IsClosed Then objrdr.Close()
                    MsgBox("This Data Not Exist", MsgBoxStyle.Information, "Errer")
                End Try
                Try
                    Dim obj1, obj2 As MySqlCommand
                    ' The delete matches material, submaterial, date and the three keys. Every row
                    ' sharing those six values is removed, while stock is reduced by the one
                    ' listed quantity.
                    obj1 = New MySqlCommand("delete from creditmaterial where material=@material and submaterial=@submaterial and dat=@dat and id=@id and challan=@challan and gpno=@gpno", con)
                    obj1.Parameters.AddWithValue("@material", ListView1save.Items(indx).Text)
                    obj1.Parameters.AddWithValue("@submaterial", ListView1save.Items(indx).SubItems(1).Text)
                    obj1.Parameters.AddWithValue("@dat", ListView1save.Items(indx).SubItems(3).Text)
                    obj1.Parameters.AddWithValue("@id", cmbid.Text)
                    obj1.Parameters.AddWithValue("@challan", cmbslip.Text)
                    obj1.Parameters.AddWithValue("@gpno", cmbchn.Text)
                    obj1.ExecuteNonQuery()
                    ' The row is already deleted when this conversion runs, so bad quantity text
                    ' leaves the row gone and the stock unchanged.
                    current_mat_qnty = ListView1save.Items(indx).SubItems(2).Text
                    Dim final_mat_qnty = (mat_qnty * 1) - current_mat_qnty
                    obj2 = New MySqlCommand("update materials set quantity=@quantity where material=@material and submaterial=@submaterial", con)
                    obj2.Parameters.AddWithValue("@quantity", final_mat_qnty)
                    obj2.Parameters.AddWithValue("@material", ListView1save.Items(indx).Text)
                    obj2.Parameters.AddWithValue("@submaterial", ListView1save.Items(indx).SubItems(1).Text)
                    obj2.ExecuteNonQuery()
                    Call show_Data()
                    MsgBox("Data deleted successfully", MsgBoxStyle.Information, "Data deleted")

                    Call cleardata()
                Catch ex As Exception
                    MsgBox("Error while delete Data", MsgBoxStyle.Critical, "Error")
                End Try
            Catch ex As Exception
                MsgBox("Error while updating data", MsgBoxStyle.Critical, "Error")
            End Try

        End If
    End Function
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Call Delete_data()
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so only an explicit call would run it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call show_Data()
    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' Cancels the login panel and re-enables Button1 without enabling delete or update.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Panel14.Visible = False
        Button1.Enabled = True
    End Sub

    ''' <summary>
    ''' Checks the typed username and password against users. Only the first returned type is
    ''' tested. A type other than "ADMIN" is refused, and no row at all means wrong credentials. On
    ''' success the panel closes and delete and update become usable. Button1 stays disabled after a
    ''' successful login.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Try
            Dim obj As MySqlCommand
            Dim objrdr As MySqlDataReader
            Dim cnt As Integer = 0
            obj = New MySqlCommand("select distinct(type) from users where username=@username and password=@password", con)
            obj.Parameters.AddWithValue("@username", txtusername.Text)
            obj.Parameters.AddWithValue("@password", txtpassword.Text)
            objrdr = obj.ExecuteReader()
            While (objrdr.Read())
                cnt = 1
                ' Comparison is exact, so a type of "admin" in lower case is refused.
                If objrdr.GetString(0) <> "ADMIN" Then
                    objrdr.Close()
                    MsgBox("You Are Not Authorized")
                    Exit Sub
                End If
                Exit While
            End While
            objrdr.Close()
            If (cnt = 0) Then
                MsgBox("Wrong Password or User Name")
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox("Error while checking login", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End Try
        Panel14.Visible = False
        btndelete.Enabled = True
        btnissue.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows the login panel and disables Button1 until Button18 cancels it.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Panel14.Visible = True
        Button1.Enabled = False
    End Sub
End Class
