' Lets the user browse and edit material rows kept per quality, design and colour in one of two
' MySQL tables: materialsetting when RadioButton1 is checked, materialsetting2 otherwise. Picking
' a quality fills the design list, picking a design fills the colour list, and picking a colour
' loads every matching row into listcollist. Picking a grid row copies its cells into the edit
' boxes and leaves its index in ind. Update, Delete and Delete All match rows on the combo texts
' plus the grid row at ind, then reload the grid and empty the boxes. The first table goes through
' con, which is never opened or closed here, while the second goes through con1, which each method
' opens and closes around its own command.
Imports MySql.Data.MySqlClient
Public Class Editmaterialsetting
    ''' <summary>
    ''' Holds the SelectedIndices collection of listcollist; only the row-selection handler reads
    ''' it.
    ''' </summary>
    Dim index As ListView.SelectedIndexCollection
    ''' <summary>
    ''' ind is also the loop variable in listcollist_SelectedIndexChanged, so it keeps the index of
    ''' the last selected row. Delete, Update and Delete All read their key values from that row. It
    ''' is set to -1 when choosing a colour reloads the grid.
    ''' </summary>
    Dim ind As Integer
    Private Sub Editmaterialsetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the quality list is filled at start. Designs, colours and grid rows appear only as
        ' the user picks down the chain.
        add_list()
    End Sub
    ''' <summary>
    ''' Fills cmbquality with each distinct quality in the active table. The Boolean result is never
    ''' assigned, so callers get False; the filled combo box is the real output.
    ''' </summary>
    Function add_list() As Boolean
        If RadioButton1.Checked = True Then
            ' Items and AutoCompleteCustomSource are cleared and filled together, so typed
            ' suggestions offer the same values as the dropdown.
            cmbquality.Items.Clear()
            cmbquality.AutoCompleteCustomSource.Clear()
            ' Any failure is swallowed with no message, which leaves both lists empty.
            Try
                Dim query As String = "select distinct(quality) from materialsetting"
                Dim command As MySqlCommand = New MySqlCommand(query, con)
                Using reader As MySqlDataReader = command.ExecuteReader
                While reader.Read
                    cmbquality.Items.Add(reader.GetString(0))
                    cmbquality.AutoCompleteCustomSource.Add(reader.GetString(0))
                End While
                End Using
            Catch exc As Exception

            End Try
        Else
            cmbquality.Items.Clear()
            cmbquality.AutoCompleteCustomSource.Clear()
            Try
                ' con1 is opened here and closed on both the success and the error path, so a
                ' later method can open it again.
                con1.Open()
                Dim query As String = "select distinct(quality) from materialsetting2"
                Dim command As MySqlCommand = New MySqlCommand(query, con1)
                Dim reader As MySqlDataReader = command.ExecuteReader
                While reader.Read
                    cmbquality.Items.Add(reader.GetString(0))
                    cmbquality.AutoCompleteCustomSource.Add(reader.GetString(0))
                End While
                reader.Close()
                con1.Close()
            Catch exc As Exception
                ' Closing in the catch as well means a failed query does not leave con1 open for
                ' the next Open call to trip over.
                con1.Close()
            End Try
        End If
    End Function

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Call FadeClose(Me)
    End Sub
    ''' <summary>
    ''' Fills cmbdesign with the designs stored for the quality now shown in cmbquality. It is
    ''' called when the quality selection changes.
    ''' </summary>
    Function add_list2() As Boolean
        If RadioButton1.Checked = True Then
            cmbdesign.Items.Clear()
            cmbdesign.AutoCompleteCustomSource.Clear()
            ' Blanking the text stops a design from the previous quality staying visible while the
            ' new list loads.
            cmbdesign.Text = ""
            Try
                Dim query As String = "select distinct(design) from materialsetting where quality=@quality"
                Dim command As MySqlCommand = New MySqlCommand(query, con)
                command.Parameters.AddWithValue("@quality", cmbquality.Text)
                Using reader As MySqlDataReader = command.ExecuteReader
                While reader.Read
                    cmbdesign.Items.Add(reader.GetString(0))
                    cmbdesign.AutoCompleteCustomSource.Add(reader.GetString(0))
                End While
                End Using
            Catch exc As Exception

            End Try
        ElseIf RadioButton2.Checked = True Then
            ' This branch needs RadioButton2 to be checked. If neither radio button is checked,
            ' the design list is left as it was.
            cmbdesign.Items.Clear()
            cmbdesign.AutoCompleteCustomSource.Clear()
            cmbdesign.Text = ""
            Try
                con1.Open()
                Dim query As String = "select distinct(design) from materialsetting2 where quality=@quality"
                Dim command As MySqlCommand = New MySqlCommand(query, con1)
                command.Parameters.AddWithValue("@quality", cmbquality.Text)
                Dim reader As MySqlDataReader = command.ExecuteReader
                While reader.Read
                    cmbdesign.Items.Add(reader.GetString(0))
                    cmbdesign.AutoCompleteCustomSource.Add(reader.GetString(0))
                End While
                reader.Close()
                con1.Close()
            Catch exc As Exception
                con1.Close()
            End Try
        End If
    End Function
    ''' <summary>
    ''' Fills cmbcolor with the colours stored for the current quality and design pair. It is called
    ''' when the design selection changes.
    ''' </summary>
    Function add_list3() As Boolean
        If RadioButton1.Checked = True Then
            cmbcolor.Items.Clear()
            cmbcolor.AutoCompleteCustomSource.Clear()
            cmbcolor.Text = ""
            Try
                Dim query As String = "select distinct(color) from materialsetting where quality=@quality and design=@design"
                Dim command As MySqlCommand = New MySqlCommand(query, con)
                command.Parameters.AddWithValue("@quality", cmbquality.Text)
                ' Both filters use the combo texts, so a value typed by hand is matched exactly as
                ' typed, even if it was never in the list.
                command.Parameters.AddWithValue("@design", cmbdesign.Text)
                Using reader As MySqlDataReader = command.ExecuteReader
                While reader.Read
                    cmbcolor.Items.Add(reader.GetString(0))
                    cmbcolor.AutoCompleteCustomSource.Add(reader.GetString(0))
                End While
                End Using
            Catch exc As Exception

            End Try
        Else
            cmbcolor.Items.Clear()
            cmbcolor.AutoCompleteCustomSource.Clear()
            cmbcolor.Text = ""
            Try
                con1.Open()
                Dim query As String = "select distinct(color) from materialsetting2 where quality=@quality and design=@design"
                Dim command As MySqlCommand = New MySqlCommand(query, con1)
                command.Parameters.AddWithValue("@quality", cmbquality.Text)
                command.Parameters.AddWithValue("@design", cmbdesign.Text)
                Dim reader As MySqlDataReader = command.ExecuteReader
                While reader.Read
                    cmbcolor.Items.Add(reader.GetString(0))
                    cmbcolor.AutoCompleteCustomSource.Add(reader.GetString(0))
                End While
                reader.Close()
                con1.Close()
            Catch exc As Exception
                con1.Close()
            End Try
        End If
    End Function
    ''' <summary>
    ''' First link of the chain: a new quality reloads the designs and blanks the design text.
    ''' </summary>
    Private Sub cmbquality_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbquality.SelectedIndexChanged
        Call add_list2()
    End Sub

    Private Sub listcollist_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listcollist.SelectedIndexChanged
        index = listcollist.SelectedIndices
        ' The loop variable is the ind field itself, so the chosen index stays in place after the
        ' loop. If the selection is cleared, the body never runs, and both the boxes and ind keep
        ' their previous values.
        For Each ind In index
            ' Grid columns are, in order: material, submaterial, quantity, lentype, make_color and
            ' wastage. Update and Delete read the same positions.
            txtmaterial.Text = listcollist.Items(ind).Text
            txtsubmaterial.Text = listcollist.Items(ind).SubItems(1).Text
            txtquantity.Text = listcollist.Items(ind).SubItems(2).Text
            txtlentype.Text = listcollist.Items(ind).SubItems(3).Text
            colmake.Text = listcollist.Items(ind).SubItems(4).Text
            wastg.Text = listcollist.Items(ind).SubItems(5).Text
        Next
    End Sub
    ''' <summary>
    ''' Loads every row for the chosen quality, design and colour into listcollist, one item per
    ''' record, read from fixed column ordinals 2, 3, 4, 5, 7 and 8 of the table.
    ''' </summary>
    Function Add_Datalist() As Boolean
        If RadioButton1.Checked = True Then
            listcollist.Items.Clear()
            Try
                Dim query As String = "select * from materialsetting where quality=@quality and design=@design and color=@color"
                Dim command As MySqlCommand = New MySqlCommand(query, con)
                command.Parameters.AddWithValue("@quality", cmbquality.Text)
                command.Parameters.AddWithValue("@design", cmbdesign.Text)
                command.Parameters.AddWithValue("@color", cmbcolor.Text)
                Dim reader As MySqlDataReader = command.ExecuteReader
                ' i tracks the item just added. This works because the list was cleared before the
                ' loop, so the first record is item 0, the second item 1, and so on.
                Dim i As Integer = 0
                While reader.Read
                    ' Each cell has its own Try. A read that fails, for example on a NULL value,
                    ' adds an empty cell instead, so the sub-item positions stay aligned with the
                    ' six grid columns.
                    Try
                        listcollist.Items.Add(reader.GetString(2))
                    Catch ex As Exception
                        listcollist.Items.Add("")
                    End Try
                    Try
                        listcollist.Items(i).SubItems.Add(reader.GetString(3))
                    Catch ex As Exception
                        listcollist.Items(i).SubItems.Add("")
                    End Try
                    Try
                        ' Quantity is read as a float and shown in its text form. Update later
                        ' sends the box text back unchanged.
                        listcollist.Items(i).SubItems.Add(reader.GetFloat(4))
                    Catch ex As Exception
                        listcollist.Items(i).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i).SubItems.Add(reader.GetString(5))
                    Catch ex As Exception
                        listcollist.Items(i).SubItems.Add("")
                    End Try
                    Try
                        ' Ordinal 6 is skipped. Make_color comes from 7 and wastage from 8, which
                        ' puts them at sub-items 4 and 5.
                        listcollist.Items(i).SubItems.Add(reader.GetString(7))
                    Catch ex As Exception
                        listcollist.Items(i).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i).SubItems.Add(reader.GetFloat(8))
                    Catch ex As Exception
                        listcollist.Items(i).SubItems.Add("")
                    End Try
                    i += 1
                End While
                reader.Close()
            Catch exc As Exception
                ' Any failure outside the per-cell catches, for example in the query itself, shows
                ' this message and keeps the rows added so far.
                MsgBox("Error while reading data!", MsgBoxStyle.Critical, "Error")
            End Try
        Else
            listcollist.Items.Clear()
            Try
                ' Callers on this branch must close con1 before calling here, because opening an
                ' already open connection throws, and the catch would then report a read error.
                con1.Open()
                Dim query As String = "select * from materialsetting2 where quality=@quality and design=@design and color=@color"
                Dim command As MySqlCommand = New MySqlCommand(query, con1)
                command.Parameters.AddWithValue("@quality", cmbquality.Text)
                command.Parameters.AddWithValue("@design", cmbdesign.Text)
                command.Parameters.AddWithValue("@color", cmbcolor.Text)
                Dim reader As MySqlDataReader = command.ExecuteReader
                Dim i As Integer = 0
                While reader.Read
                    Try
                        listcollist.Items.Add(reader.GetString(2))
                    Catch ex As Exception
                        listcollist.Items.Add("")
                    End Try
                    Try
                        listcollist.Items(i).SubItems.Add(reader.GetString(3))
                    Catch ex As Exception
                        listcollist.Items(i).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i).SubItems.Add(reader.GetFloat(4))
                    Catch ex As Exception
                        listcollist.Items(i).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i).SubItems.Add(reader.GetString(5))
                    Catch ex As Exception
                        listcollist.Items(i).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i).SubItems.Add(reader.GetString(7))
                    Catch ex As Exception
                        listcollist.Items(i).SubItems.Add("")
                    End Try
                    Try
                        listcollist.Items(i).SubItems.Add(reader.GetFloat(8))
                    Catch ex As Exception
                        listcollist.Items(i).SubItems.Add("")
                    End Try
                    i += 1
                End While
                reader.Close()
                con1.Close()
            Catch exc As Exception
                ' con1 is closed before the message so the connection is free again when the box
                ' is dismissed.
                con1.Close()
                MsgBox("Error while reading data!", MsgBoxStyle.Critical, "Error")
            End Try
        End If
    End Function
    ''' <summary>
    ''' Second link of the chain: a new design reloads the colours and blanks the colour text.
    ''' </summary>
    Private Sub cmbdesign_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbdesign.SelectedIndexChanged
        Call add_list3()
    End Sub
    ''' <summary>
    ''' Deletes the selected grid row from the active table after a Yes or No prompt, then reloads
    ''' the grid and empties the edit boxes.
    ''' </summary>
    Function delete_data() As Boolean
        If RadioButton1.Checked = True Then
            If listcollist.Items.Count = 0 Then
                MsgBox("There are no any record to delete!", MsgBoxStyle.Exclamation, "Blank fileds")
            ElseIf txtquantity.Text = Nothing Or txtmaterial.Text = Nothing Then
                MsgBox("There are some blank fields!", MsgBoxStyle.Exclamation, "Blank fileds")
            Else
                If MsgBox("Are you sure to delete record", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Function
                End If
                Try
                    Dim query As String
                    ' With CheckBox1 checked, make_color is also part of the match. Unchecked,
                    ' every row sharing the other six values is deleted, whatever its make_color.
                    If CheckBox1.Checked = True Then
                        query = "delete from materialsetting where quality=@quality and design=@design and color=@color and material=@material and submaterial=@submaterial and lentype=@lentype and make_color=@make_color"
                    Else
                        query = "delete from materialsetting where quality=@quality and design=@design and color=@color and material=@material and submaterial=@submaterial and lentype=@lentype"
                    End If
                    Dim command As MySqlCommand = New MySqlCommand(query, con)
                    command.Parameters.AddWithValue("@quality", cmbquality.Text)
                    command.Parameters.AddWithValue("@design", cmbdesign.Text)
                    command.Parameters.AddWithValue("@color", cmbcolor.Text)
                    ' Key values come from the grid row at ind, not from the edit boxes, which are
                    ' only checked for being non-blank. If no row has been picked since the colour
                    ' was chosen, ind is -1, the Items lookup throws, and the catch shows the
                    ' error message.
                    command.Parameters.AddWithValue("@material", listcollist.Items(ind).Text)
                    command.Parameters.AddWithValue("@submaterial", listcollist.Items(ind).SubItems(1).Text)
                    command.Parameters.AddWithValue("@lentype", listcollist.Items(ind).SubItems(3).Text)
                    command.Parameters.AddWithValue("@make_color", listcollist.Items(ind).SubItems(4).Text)
                    command.ExecuteNonQuery()
                    ' The grid is reloaded so it shows what is left. The indexes in it may shift,
                    ' so ind can now point at a different row.
                    Add_Datalist()
                    Call clear()
                    MsgBox("Data delete successfully", MsgBoxStyle.Information, "Deleted")
                Catch ex As Exception
                    MsgBox("Error while deleting data", MsgBoxStyle.Critical, "Error")
                End Try
            End If
        Else
            If listcollist.Items.Count = 0 Then
                MsgBox("There are no any record to delete!", MsgBoxStyle.Exclamation, "Blank fileds")
            ElseIf txtquantity.Text = Nothing Or txtmaterial.Text = Nothing Then
                MsgBox("There are some blank fields!", MsgBoxStyle.Exclamation, "Blank fileds")
            Else
                If MsgBox("Are you sure to delete record", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Function
                End If
                Try
                    con1.Open()
                    Dim query As String
                    If CheckBox1.Checked = True Then
                        query = "delete from materialsetting2 where quality=@quality and design=@design and color=@color and material=@material and submaterial=@submaterial and lentype=@lentype and make_color=@make_color"
                    Else
                        query = "delete from materialsetting2 where quality=@quality and design=@design and color=@color and material=@material and submaterial=@submaterial and lentype=@lentype"
                    End If
                    Dim command As MySqlCommand = New MySqlCommand(query, con1)
                    command.Parameters.AddWithValue("@quality", cmbquality.Text)
                    command.Parameters.AddWithValue("@design", cmbdesign.Text)
                    command.Parameters.AddWithValue("@color", cmbcolor.Text)
                    command.Parameters.AddWithValue("@material", listcollist.Items(ind).Text)
                    command.Parameters.AddWithValue("@submaterial", listcollist.Items(ind).SubItems(1).Text)
                    command.Parameters.AddWithValue("@lentype", listcollist.Items(ind).SubItems(3).Text)
                    command.Parameters.AddWithValue("@make_color", listcollist.Items(ind).SubItems(4).Text)
                    command.ExecuteNonQuery()
                    ' con1 must be closed before Add_Datalist, because that method opens con1
                    ' again on this branch.
                    con1.Close()
                    Add_Datalist()
                    Call clear()
                    MsgBox("Data delete successfully", MsgBoxStyle.Information, "Deleted")
                Catch ex As Exception
                    con1.Close()
                    MsgBox("Error while deleting data", MsgBoxStyle.Critical, "Error")
                End Try
            End If
        End If
    End Function
    ''' <summary>
    ''' Deletes every row with the current quality, design and colour that shares the lentype of the
    ''' grid row at ind. For example, if the rows have lentypes A, A and B and an A row is selected,
    ''' both A rows go and the B row stays.
    ''' </summary>
    Function delete_all() As Boolean
        If RadioButton1.Checked = True Then
            If listcollist.Items.Count = 0 Then
                MsgBox("There are no any record to delete!", MsgBoxStyle.Exclamation, "Blank fileds")
            ElseIf txtquantity.Text = Nothing Or txtmaterial.Text = Nothing Then
                MsgBox("There are some blank fields!", MsgBoxStyle.Exclamation, "Blank fileds")
            Else
                If MsgBox("Are you sure to delete All record of This Size", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Function
                End If
                Try
                    Dim query As String

                    query = "delete from materialsetting where quality=@quality and design=@design and color=@color and lentype=@lentype"

                    Dim command As MySqlCommand = New MySqlCommand(query, con)
                    command.Parameters.AddWithValue("@quality", cmbquality.Text)
                    command.Parameters.AddWithValue("@design", cmbdesign.Text)
                    command.Parameters.AddWithValue("@color", cmbcolor.Text)
                    ' Only the lentype cell of the selected row is used. Material, submaterial and
                    ' make_color play no part in this match.
                    command.Parameters.AddWithValue("@lentype", listcollist.Items(ind).SubItems(3).Text)
                    command.ExecuteNonQuery()
                    Add_Datalist()
                    Call clear()
                    MsgBox("Data delete successfully", MsgBoxStyle.Information, "Deleted")
                Catch ex As Exception
                    MsgBox("Error while deleting data", MsgBoxStyle.Critical, "Error")
                End Try
            End If
        Else
            If listcollist.Items.Count = 0 Then
                MsgBox("There are no any record to delete!", MsgBoxStyle.Exclamation, "Blank fileds")
            ElseIf txtquantity.Text = Nothing Or txtmaterial.Text = Nothing Then
                MsgBox("There are some blank fields!", MsgBoxStyle.Exclamation, "Blank fileds")
            Else
                ' The same checks and deletion as the first branch, against materialsetting2, but
                ' with a shorter prompt text.
                If MsgBox("Are you sure to delete record", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Function
                End If
                Try
                    con1.Open()
                    Dim query As String
                    query = "delete from materialsetting2 where quality=@quality and design=@design and color=@color and lentype=@lentype"

                    Dim command As MySqlCommand = New MySqlCommand(query, con1)
                    command.Parameters.AddWithValue("@quality", cmbquality.Text)
                    command.Parameters.AddWithValue("@design", cmbdesign.Text)
                    command.Parameters.AddWithValue("@color", cmbcolor.Text)
                    command.Parameters.AddWithValue("@lentype", listcollist.Items(ind).SubItems(3).Text)
                    command.ExecuteNonQuery()
                    ' Closed before the reload for the same reason as in delete_data: Add_Datalist
                    ' opens con1 itself.
                    con1.Close()
                    Add_Datalist()
                    Call clear()
                    MsgBox("Data delete successfully", MsgBoxStyle.Information, "Deleted")
                Catch ex As Exception
                    con1.Close()
                    MsgBox("Error while deleting data", MsgBoxStyle.Critical, "Error")
                End Try
            End If
        End If
    End Function
    ''' <summary>
    ''' Empties four edit boxes. colmake and wastg are left as they were, so they keep the last
    ''' selected row's values.
    ''' </summary>
    Function clear() As Boolean
        txtmaterial.Text = ""
        txtquantity.Text = ""
        txtlentype.Text = ""
        txtsubmaterial.Text = ""
    End Function
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Call delete_data()
    End Sub
    ''' <summary>
    ''' Overwrites the selected grid row in the active table with the edit-box values after a
    ''' prompt. It uses the row at ind as the old key, then reloads the grid.
    ''' </summary>
    Function Update_data() As Boolean
        If RadioButton1.Checked = True Then
            If listcollist.Items.Count = 0 Then
                MsgBox("There are no any record to update!", MsgBoxStyle.Exclamation, "Blank fileds")
            ElseIf txtquantity.Text = Nothing Or txtmaterial.Text = Nothing Then
                MsgBox("There are some blank fields!", MsgBoxStyle.Exclamation, "Blank fileds")
            Else

                If MsgBox("Are you sure to update record", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Function
                End If
                Try
                    ' The new material is stored in upper case. For example, a box holding
                    ' "cotton" is saved as "COTTON", while the old key still uses the grid text as
                    ' it was.
                    Dim qu As String = txtmaterial.Text.ToUpper
                    Dim query As String
                    ' With CheckBox1 checked, make_color and wastage are also rewritten and
                    ' make_color joins the match. Unchecked, both columns are left untouched and
                    ' rows are matched without them.
                    If CheckBox1.Checked = True Then
                        query = "update materialsetting set material=@newmaterial,submaterial=@newsubmaterial,quantity=@newquantity,lentype=@newlentype,make_color=@newmake_color,wastage=@newwastage where quality=@quality and design=@design and color=@color and material=@material and submaterial=@submaterial and lentype=@lentype and make_color = @make_color"
                    Else
                        query = "update materialsetting set material=@newmaterial,submaterial=@newsubmaterial,quantity=@newquantity,lentype=@newlentype where quality=@quality and design=@design and color=@color and material=@material and submaterial=@submaterial and lentype=@lentype"
                    End If
                    Dim command As MySqlCommand = New MySqlCommand(query, con)
                    command.Parameters.AddWithValue("@newmaterial", qu)
                    command.Parameters.AddWithValue("@newsubmaterial", txtsubmaterial.Text)
                    ' Quantity is sent as the raw box text. The KeyPress filter blocks only
                    ' letters, so symbols and spaces can reach the database.
                    command.Parameters.AddWithValue("@newquantity", txtquantity.Text)
                    command.Parameters.AddWithValue("@newlentype", txtlentype.Text)
                    command.Parameters.AddWithValue("@newmake_color", colmake.Text)
                    command.Parameters.AddWithValue("@newwastage", wastg.Text)
                    command.Parameters.AddWithValue("@quality", cmbquality.Text)
                    command.Parameters.AddWithValue("@design", cmbdesign.Text)
                    command.Parameters.AddWithValue("@color", cmbcolor.Text)
                    ' The old values come from the grid, so the WHERE clause finds the row as it
                    ' was loaded, even after the boxes were edited.
                    command.Parameters.AddWithValue("@material", listcollist.Items(ind).Text)
                    command.Parameters.AddWithValue("@submaterial", listcollist.Items(ind).SubItems(1).Text)
                    command.Parameters.AddWithValue("@lentype", listcollist.Items(ind).SubItems(3).Text)
                    command.Parameters.AddWithValue("@make_color", listcollist.Items(ind).SubItems(4).Text)
                    command.ExecuteNonQuery()
                    Add_Datalist()
                    Call clear()
                    MsgBox("Data updated successfully", MsgBoxStyle.Information, "updated")
                Catch ex As Exception
                    MsgBox("Error while Data updated", MsgBoxStyle.Critical, "Error")
                End Try
            End If
        Else
            If listcollist.Items.Count = 0 Then
                MsgBox("There are no any record to update!", MsgBoxStyle.Exclamation, "Blank fileds")
            ElseIf txtquantity.Text = Nothing Or txtmaterial.Text = Nothing Then
                MsgBox("There are some blank fields!", MsgBoxStyle.Exclamation, "Blank fileds")
            Else
                If MsgBox("Are you sure to update record", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Function
                End If
                Try
                    con1.Open()
                    Dim qu As String = txtmaterial.Text.ToUpper
                    Dim query As String
                    If CheckBox1.Checked = True Then
                        query = "update materialsetting2 set material=@newmaterial,submaterial=@newsubmaterial,quantity=@newquantity,lentype=@newlentype,make_color=@newmake_color,wastage=@newwastage where quality=@quality and design=@design and color=@color and material=@material and submaterial=@submaterial and lentype=@lentype and make_color = @make_color"
                    Else
                        query = "update materialsetting2 set material=@newmaterial,submaterial=@newsubmaterial,quantity=@newquantity,lentype=@newlentype where quality=@quality and design=@design and color=@color and material=@material and submaterial=@submaterial and lentype=@lentype"
                    End If

                    Dim command As MySqlCommand = New MySqlCommand(query, con1)
                    command.Parameters.AddWithValue("@newmaterial", qu)
                    command.Parameters.AddWithValue("@newsubmaterial", txtsubmaterial.Text)
                    command.Parameters.AddWithValue("@newquantity", txtquantity.Text)
                    command.Parameters.AddWithValue("@newlentype", txtlentype.Text)
                    command.Parameters.AddWithValue("@newmake_color", colmake.Text)
                    command.Parameters.AddWithValue("@newwastage", wastg.Text)
                    command.Parameters.AddWithValue("@quality", cmbquality.Text)
                    command.Parameters.AddWithValue("@design", cmbdesign.Text)
                    command.Parameters.AddWithValue("@color", cmbcolor.Text)
                    command.Parameters.AddWithValue("@material", listcollist.Items(ind).Text)
                    command.Parameters.AddWithValue("@submaterial", listcollist.Items(ind).SubItems(1).Text)
                    command.Parameters.AddWithValue("@lentype", listcollist.Items(ind).SubItems(3).Text)
                    command.Parameters.AddWithValue("@make_color", listcollist.Items(ind).SubItems(4).Text)
                    command.ExecuteNonQuery()
                    ' Closing here lets Add_Datalist reopen con1 for the reload.
                    con1.Close()
                    Add_Datalist()
                    Call clear()
                    MsgBox("Data updated successfully", MsgBoxStyle.Information, "updated")
                Catch ex As Exception
                    con1.Close()
                    ' Any failure, including an out-of-range ind, ends here, and the grid keeps
                    ' its old rows.
                    MsgBox("Error while Data updated", MsgBoxStyle.Critical, "Error")
                End Try
            End If
        End If
    End Function
    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        Call Update_data()
    End Sub

    Private Sub cmbcolor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcolor.SelectedIndexChanged
        ' Last link of the chain: loads the grid for the chosen colour, then empties the boxes.
        Call Add_Datalist()
        Call clear()
        ' Resetting ind means that Update and Delete, when no row is selected in the new grid,
        ' fail in their catch instead of using an index from the previous grid.
        ind = -1
    End Sub

    Private Sub txtquantity_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtquantity.KeyPress
        ' Only letters are rejected. Digits, punctuation, spaces and control keys such as
        ' Backspace pass through.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs whenever RadioButton2 changes state, checked or unchecked. add_list chooses its table
    ''' by RadioButton1, so the quality list is reloaded for whichever table is active after the
    ''' change.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        listcollist.Items.Clear()
        Call add_list()
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Only the grid is emptied here. The combo boxes keep their current entries until they are
        ' reloaded.
        listcollist.Items.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Leads to delete_all, which removes every row of the selected row's lentype for the
        ' current quality, design and colour.
        Call delete_all()
    End Sub
End Class
