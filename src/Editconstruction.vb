Imports MySql.Data.MySqlClient
''' <summary>
''' Lets a user browse and edit rows of the grade table, whose columns are grade, quality and
''' remark. load_Data fills ListView1. Selecting a row copies its three values into txtmat,
''' txtsubmaterial and txtqnty and stores the row's position in ind. update_Data and Delete_Data use
''' ind to read the old values back from the list and match the database row. Delete and update are
''' switched on only after Button17 finds a users row of type ADMIN for the typed credentials;
''' Button2 shows that login panel and Button18 hides it again.
''' </summary>
Public Class Editconstruction
    Dim index As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Serves as the For Each variable in the selection handler, so it keeps the last selected
    ''' position afterwards. If the selection is emptied, the loop does not run and the previous
    ''' value (initially 0) stays.
    ''' </summary>
    Dim ind As Integer
    Public Function load_Data() As Boolean
        ' Clearing first keeps reloads after update or delete from duplicating rows, and lets the
        ' counter i below start at 0 in step with the list.
        ListView1.Items.Clear()
        Dim rd As MySqlDataReader = Nothing

        Try
            Dim query1 As String = "select * from grade order by grade"
            Dim cmd As New MySqlCommand(query1, TORVAVIK.components.con)
            rd = cmd.ExecuteReader
            Dim i As Integer = 0
            While rd.Read
                ' Columns 0, 1 and 2 become the item text and two subitems. The selection handler
                ' and update/delete read them back in those positions as grade, quality and
                ' remark.
                ListView1.Items.Add(rd.GetString(0))
                ListView1.Items(i).SubItems.Add(rd.GetString(1))
                ListView1.Items(i).SubItems.Add(rd.GetValue(2))
                i = i + 1
            End While
            rd.Close()
        Catch ex As Exception
            ' The reader is closed on failure so the shared connection can run the next command.
            ' Rows read before the error stay in the list.
            If rd IsNot Nothing AndAlso Not rd.IsClosed Then
                rd.Close()
            End If
            MsgBox("Error while load data", MsgBoxStyle.Critical, "Error")
        End Try

    End Function

    Private Sub btnback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnback.Click
        ' Delete and update are switched off again, so another admin check is needed to use them.
        Me.Close()
        btndelete.Enabled = False
        btnupdate.Enabled = False



    End Sub

    Public Function update_Data() As Boolean
        ' The checks run in order: the list is empty, the grade box is blank, then the user
        ' confirms. Only a Yes reaches the query.
        If ListView1.Items.Count = 0 Then
            MsgBox(" There are No data selected for update!", MsgBoxStyle.Exclamation, "Blank Fields")
        ElseIf txtmat.Text = vbNullString Then
            MsgBox("No data selected for update or some data are blank!", MsgBoxStyle.Exclamation, "Blank Fields")
        ElseIf MsgBox("Are you sure to update data!", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.No Then
            Exit Function
        Else
            Dim val As String
            ' The new grade is stored in upper case. Quality and remark are saved as typed.
            val = txtmat.Text.ToUpper()
            Dim query As String
            Try
                ' There is no key column, so the row is found by all three old values. Every row
                ' equal to the selected one in all three is changed.
                query = "update grade set grade=@grade,quality = @quality, remark = @remark where grade = @oldgrade and quality = @oldquality and remark = @oldremark"
                Dim saveCmd As New MySqlCommand(query, TORVAVIK.components.con)
                saveCmd.Parameters.AddWithValue("@grade", val)
                saveCmd.Parameters.AddWithValue("@quality", txtsubmaterial.Text)
                saveCmd.Parameters.AddWithValue("@remark", txtqnty.Text)
                ' The old values come from the list row at ind, because the text boxes now hold
                ' the edited values.
                saveCmd.Parameters.AddWithValue("@oldgrade", ListView1.Items(ind).Text)
                saveCmd.Parameters.AddWithValue("@oldquality", ListView1.Items(ind).SubItems(1).Text)
                saveCmd.Parameters.AddWithValue("@oldremark", ListView1.Items(ind).SubItems(2).Text)
                saveCmd.ExecuteNonQuery()
                load_Data()
                Me.clear()
                MsgBox("Data updated", MsgBoxStyle.Information, "Updated")
            Catch ex As Exception
                MsgBox("Error while update data", MsgBoxStyle.Critical, "Error")
            End Try
        End If
    End Function

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        index = ListView1.SelectedIndices
        ' If several rows are selected, the last one's values and position win.
        For Each ind In index
            txtmat.Text = ListView1.Items(ind).Text
            txtsubmaterial.Text = ListView1.Items(ind).SubItems(1).Text
            txtqnty.Text = ListView1.Items(ind).SubItems(2).Text
        Next
    End Sub

    Public Function Delete_Data() As Boolean
        If ListView1.Items.Count = 0 Then
            MsgBox(" There are No data selected for Delete!", MsgBoxStyle.Exclamation, "Blank Fields")
        ElseIf txtmat.Text = vbNullString Then
            MsgBox("No data selected for delete or some data are blank!", MsgBoxStyle.Exclamation, "Blank Fields")
        ElseIf MsgBox("Are you sure to delete data!", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then
            Exit Function

        Else
            Try
                Dim query As String
                ' Deletes every row whose three values equal the selected list row.
                query = "delete from grade where grade=@grade and quality=@quality and remark=@remark"

                Dim saveCmd As New MySqlCommand(query, TORVAVIK.components.con)
                saveCmd.Parameters.AddWithValue("@grade", ListView1.Items(ind).Text)
                saveCmd.Parameters.AddWithValue("@quality", ListView1.Items(ind).SubItems(1).Text)
                saveCmd.Parameters.AddWithValue("@remark", ListView1.Items(ind).SubItems(2).Text)
                saveCmd.ExecuteNonQuery()
                load_Data()
                Me.clear()
                MsgBox("Data deleted", MsgBoxStyle.Information, "Deleted")
            Catch ex As Exception
                MsgBox("Error while delete data", MsgBoxStyle.Critical, "Error")
            End Try
        End If
    End Function

    Function clear() As Boolean
        txtmat.Text = ""
        txtqnty.Text = ""
        txtsubmaterial.Text = ""
    End Function

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Delete_Data()
    End Sub

    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        update_Data()
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        load_Data()
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

        Dim rd As MySqlDataReader
        Dim cmd As MySqlCommand
        Dim b As Integer

        Try
            b = 0
            ' Returns the account type for a matching username and password. No row means the
            ' credentials did not match.
            Dim x As String = "select distinct(type) from users where username=@username and password=@password"
            cmd = New MySqlCommand(x, TORVAVIK.components.con)
            cmd.Parameters.AddWithValue("@username", txtusername.Text)
            cmd.Parameters.AddWithValue("@password", txtpassword.Text)

            rd = cmd.ExecuteReader()
            ' Only the first row decides. b records that at least one row existed.
            Do While rd.Read()
                b = 1
                If rd.GetString(0) <> "ADMIN" Then
                    rd.Close()
                    MsgBox("You Are Not Authorized")
                    Exit Sub
                Else
                    Exit Do
                End If
            Loop
            rd.Close()
            If b = 0 Then
                MsgBox("Wrong Password or User Name")
                Exit Sub
            End If

        Catch ex As Exception
            If rd IsNot Nothing AndAlso Not rd.IsClosed Then
                rd.Close()
            End If
            MsgBox("Error while login", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End Try

        ' Reached only after an ADMIN row was found. Button2 stays disabled here.
        Panel14.Visible = False
        btndelete.Enabled = True
        btnupdate.Enabled = True

    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        ' Closes the login panel without checking and lets Button2 open it again.
        Panel14.Visible = False
        Button2.Enabled = True

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Button2 stays disabled while the panel is shown, so the panel cannot be opened twice.
        Panel14.Visible = True
        Button2.Enabled = False
    End Sub
End Class
