' Lists the rows of the materials table in ListView1 and lets the user update or delete one row.
' Selecting a row copies its nine columns into the text boxes and stores its position in ind.
' Update and delete then build parameterized commands from those boxes. The update finds the
' database row by the key values held in the selected list row. When IsOrderSaveToAllCompanies is
' set, each command runs once per company through SetConnection, and SetCompanyDbData follows on
' both success and failure. RadioButton1 decides whether the quantity column is shown, required
' and written.
Imports MySql.Data.MySqlClient
Public Class Editcreatematerial
    Private Sub Editcreatematerial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Holds the selection collection captured by the last SelectedIndexChanged.
    ''' </summary>
    Private index As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Serves as the For Each variable in ListView1_SelectedIndexChanged, so it keeps the last
    ''' selected index; AddUpdateParameters reads it to get the row's old key values.
    ''' </summary>
    Private ind As Integer
    Public Function load_Data() As Boolean
        ListView1.Items.Clear()
        Try
            ' Closing first keeps Open from throwing on a connection that is already open;
            ' failures here are swallowed, and the query below reports its own error.
            con.Close()
            con.Open()

        Catch ex As Exception
        End Try
        Try
            Dim query As String
            query = "select * from materials"
            Dim cmd As MySqlCommand = New MySqlCommand(query, con)
            ' Columns are read by position: 0 and 1 as strings, 2 to 8 as values; item i is the
            ' row just added, because the list was cleared and i counts from zero.
            Using read As MySqlDataReader = cmd.ExecuteReader
            Dim i As Integer
            i = 0
            While read.Read
                ListView1.Items.Add(read.GetString(0))
                ListView1.Items(i).SubItems.Add(read.GetString(1))
                ' When RadioButton1 is off, an empty subitem takes the quantity's place, so
                ' subitem positions 3 to 8 still line up with columns 3 to 8.
                If RadioButton1.Checked = True Then
                    ListView1.Items(i).SubItems.Add(read.GetValue(2))
                Else
                    ListView1.Items(i).SubItems.Add("")
                End If
                ListView1.Items(i).SubItems.Add(read.GetValue(3))
                ListView1.Items(i).SubItems.Add(read.GetValue(4))
                ListView1.Items(i).SubItems.Add(read.GetValue(5))
                ListView1.Items(i).SubItems.Add(read.GetValue(6))
                ListView1.Items(i).SubItems.Add(read.GetValue(7))
                ListView1.Items(i).SubItems.Add(read.GetValue(8))
                i += 1
            End While
            End Using
        Catch ex As Exception
            ' Any exception while reading ends the loop, and the rows added so far stay in the
            ' list.
            MsgBox("Error while loading data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    Private Sub btnback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnback.Click
        FadeClose(Me)
    End Sub
    Public Function update_Data() As Boolean
        If (ListView1.SelectedIndices.Count = 0) Then

            MsgBox(" There are No data selected for update!", MsgBoxStyle.Exclamation, "Blank Fields")
        Else
            If RadioButton1.Checked = True Then
                ' Comparing a string to Nothing with = in VB treats an empty string as equal, so
                ' blank boxes fail this check.
                If (txtmat.Text = Nothing Or txtqnty.Text = Nothing) Then

                    MsgBox("No data selected for update or some data are blank!", MsgBoxStyle.Exclamation, "Blank Fields")
                    Return Nothing
                End If
            Else
                If (txtmat.Text = Nothing) Then

                    MsgBox("No data selected for update or some data are blank!", MsgBoxStyle.Exclamation, "Blank Fields")
                    Return Nothing
                End If
            End If
            Dim answer As Integer
            ' Only an explicit No stops here; closing the box any other way is not vbNo.
            answer = MsgBox("Are you sure to update data!", MsgBoxStyle.YesNo, "Update")
            If answer = vbNo Then
                Exit Function
            End If
            Dim mat As String
            ' Only the material name is stored upper-cased; every other field is written exactly
            ' as typed.
            mat = txtmat.Text.ToUpper
            Try
                Dim CommandText As String
                If RadioButton1.Checked = True Then
                    CommandText = "update materials set material=@mat,submaterial=@submaterial, quantity=@quantity, type=@type,code=@code, purrate=@purrate, dyeingrate=@dyeingrate, hsn=@hsn, gst=@gst where material=@oldmaterial and submaterial=@oldsubmaterial and type=@oldtype and code=@oldcode"
                Else
                    ' The quantity column is left out of SET here, so existing quantities survive,
                    ' although AddUpdateParameters still supplies @quantity.
                    CommandText = "update materials set material=@mat,submaterial=@submaterial, type=@type,code=@code, purrate=@purrate, dyeingrate=@dyeingrate, hsn=@hsn, gst=@gst where material=@oldmaterial and submaterial=@oldsubmaterial and type=@oldtype and code=@oldcode"
                End If
                ' For example, with three entries in CompanyIDList the same update runs three
                ' times, each on the connection SetConnection sets for that company; a database
                ' without a matching row simply updates nothing.
                If IsOrderSaveToAllCompanies Then
                    For I As Integer = 0 To CompanyIDList.Count - 1
                        SetConnection(IsDefaultList(I), CompanyIDList(I))
                        Dim Updatecmd As MySqlCommand = New MySqlCommand(CommandText, con)
                        AddUpdateParameters(Updatecmd, mat)
                        Updatecmd.ExecuteNonQuery()
                    Next
                Else
                    Dim Updatecmd As MySqlCommand = New MySqlCommand(CommandText, con)
                    AddUpdateParameters(Updatecmd, mat)
                    Updatecmd.ExecuteNonQuery()
                End If
                ' Runs after the commands here and also in the Catch, so it follows every attempt
                ' whether or not a command failed.
                SetCompanyDbData()
                load_Data()
                clear()
                MsgBox("Data updated", MsgBoxStyle.Information, "Updated")
            Catch ex As Exception
                MsgBox("Error while update data", MsgBoxStyle.Critical, "Error")
                SetCompanyDbData()
            End Try
        End If
    End Function
    Private Sub AddUpdateParameters(ByVal cmd As MySqlCommand, ByVal mat As String)
        cmd.Parameters.AddWithValue("@mat", mat)
        cmd.Parameters.AddWithValue("@submaterial", txtsubmaterial.Text)
        cmd.Parameters.AddWithValue("@quantity", txtqnty.Text)
        cmd.Parameters.AddWithValue("@type", txttype.Text)
        cmd.Parameters.AddWithValue("@code", txtcode.Text)
        cmd.Parameters.AddWithValue("@purrate", txtPrate.Text)
        cmd.Parameters.AddWithValue("@dyeingrate", txtqlyt.Text)
        cmd.Parameters.AddWithValue("@hsn", txthsn.Text)
        cmd.Parameters.AddWithValue("@gst", txtgst.Text)
        ' SubItems 1, 3 and 4 hold submaterial, type and code, matching the column order used by
        ' load_Data.
        cmd.Parameters.AddWithValue("@oldmaterial", ListView1.Items(ind).Text)
        cmd.Parameters.AddWithValue("@oldsubmaterial", ListView1.Items(ind).SubItems(1).Text)
        cmd.Parameters.AddWithValue("@oldtype", ListView1.Items(ind).SubItems(3).Text)
        cmd.Parameters.AddWithValue("@oldcode", ListView1.Items(ind).SubItems(4).Text)
    End Sub
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' Each pass overwrites the boxes, so with several rows selected they show the last one.
        index = ListView1.SelectedIndices
        For Each ind In index
            txtmat.Text = ListView1.Items(ind).Text
            txtsubmaterial.Text = ListView1.Items(ind).SubItems(1).Text
            ' Holds the quantity or an empty string, depending on RadioButton1 when the list was
            ' last loaded.
            txtqnty.Text = ListView1.Items(ind).SubItems(2).Text
            txttype.Text = ListView1.Items(ind).SubItems(3).Text
            txtcode.Text = ListView1.Items(ind).SubItems(4).Text
            txtPrate.Text = ListView1.Items(ind).SubItems(5).Text
            txtqlyt.Text = ListView1.Items(ind).SubItems(6).Text
            txthsn.Text = ListView1.Items(ind).SubItems(7).Text
            txtgst.Text = ListView1.Items(ind).SubItems(8).Text

        Next
    End Sub
    Public Function Delete_Data() As Boolean
        If (ListView1.Items.Count = 0) Then
            MsgBox(" There are No data selected for Delete!", MsgBoxStyle.Exclamation, "Blank Fields")
        Else
            ' This check needs a quantity only when RadioButton1 shows it.
            If (txtmat.Text = Nothing Or (RadioButton1.Checked = True And txtqnty.Text = Nothing)) Then

                MsgBox("No data selected for delete or some data are blank!", MsgBoxStyle.Exclamation, "Blank Fields")
                Exit Function

            End If
            Dim answer As Integer
            answer = MsgBox("Are you sure to delete data!", MsgBoxStyle.YesNo, "Delete")
            If answer = vbNo Then
                Exit Function
            End If
            Try
                Dim Deletecommand As String
                ' The row is matched on the current text box values, not on the list row, so a key
                ' edited before deleting targets that edited key.
                Deletecommand = "delete from materials where material=@material and submaterial=@submaterial and type=@type and code=@code"
                If IsOrderSaveToAllCompanies Then
                    For I As Integer = 0 To CompanyIDList.Count - 1
                        SetConnection(IsDefaultList(I), CompanyIDList(I))
                        Dim Deletecmd As MySqlCommand = New MySqlCommand(Deletecommand, con)
                        AddDeleteParameters(Deletecmd)
                        Deletecmd.ExecuteNonQuery()
                    Next
                Else
                    Dim Deletecmd As MySqlCommand = New MySqlCommand(Deletecommand, con)
                    AddDeleteParameters(Deletecmd)
                    Deletecmd.ExecuteNonQuery()
                End If
                SetCompanyDbData()
                load_Data()
                clear()
                MsgBox("Data deleted", MsgBoxStyle.Information, "Deleted")
            Catch ex As Exception
                MsgBox("Error while delete data", MsgBoxStyle.Critical, "Error")
                SetCompanyDbData()
            End Try
        End If
    End Function
    ''' <summary>
    ''' Only the four key columns are bound; the other fields play no part in a delete.
    ''' </summary>
    Private Sub AddDeleteParameters(ByVal cmd As MySqlCommand)
        cmd.Parameters.AddWithValue("@material", txtmat.Text)
        cmd.Parameters.AddWithValue("@submaterial", txtsubmaterial.Text)
        cmd.Parameters.AddWithValue("@type", txttype.Text)
        cmd.Parameters.AddWithValue("@code", txtcode.Text)
    End Sub

    ''' <summary>
    ''' Only these four boxes are reset; code, rates, HSN and GST keep their values.
    ''' </summary>
    Public Function clear() As Boolean
        txtmat.Text = ""
        txtqnty.Text = ""
        txttype.Text = ""
        txtsubmaterial.Text = ""
    End Function

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Delete_Data()
    End Sub

    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        update_Data()
    End Sub

    Private Sub txtqnty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqnty.KeyPress
        ' Only letters are blocked; digits, punctuation and control keys such as Backspace still
        ' reach the box.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    ''' <summary>
    ''' Reloading here picks up the current RadioButton1 state, showing or blanking the quantity
    ''' column.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        load_Data()
    End Sub

End Class
