Imports MySql.Data.MySqlClient
Public Class Edit_Quality_Dsgn
    ''' <summary>
    ''' Index of the selected row, -1 when none. It guards update and delete.
    ''' </summary>
    Dim ind As Integer = -1

    Private Sub Edit_Quality_Dsgn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Setting the index raises SelectedIndexChanged, which loads the first table's values.
        cmbtable.SelectedIndex = 0
    End Sub

    Public Function load_Data() As Boolean
        ListView1.Items.Clear()
        ind = -1
        txtname.Text = ""
        Try
            ' The combo text is the table name. Only the first column is shown, sorted on that
            ' column. Any error leaves the list empty with no message.
            Dim cmd As New MySqlCommand("select * from " & cmbtable.Text & " order by 1", TORVAVIK.components.con)
            Dim rd As MySqlDataReader = cmd.ExecuteReader
            While rd.Read
                ListView1.Items.Add(rd(0).ToString)
            End While
            rd.Close()
        Catch ex As Exception

        End Try
    End Function

    Private Sub cmbtable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtable.SelectedIndexChanged
        load_Data()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        If ListView1.SelectedIndices.Count > 0 Then
            ' Only the first selected row is used, and its value is copied into the box for
            ' editing.
            ind = ListView1.SelectedIndices(0)
            txtname.Text = ListView1.Items(ind).Text
        End If
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If txtname.Text = vbNullString Then
            MsgBox("Please enter a name!", MsgBoxStyle.Exclamation, "Blank Fields")
            Exit Sub
        End If
        Try
            ' The value column has the same name as its table, so each table offered in cmbtable
            ' must have a column named like itself.
            Dim cmd As New MySqlCommand("select count(*) from " & cmbtable.Text & " where " & cmbtable.Text & "=@value", TORVAVIK.components.con)
            cmd.Parameters.AddWithValue("@value", txtname.Text)
            If cmd.ExecuteScalar() > 0 Then
                MsgBox("This " & cmbtable.Text & " already exist", MsgBoxStyle.Critical, "Already exist")
                Exit Sub
            End If
            ' The insert names no columns, so it fits only one-column tables.
            cmd = New MySqlCommand("insert into " & cmbtable.Text & " values(@value)", TORVAVIK.components.con)
            cmd.Parameters.AddWithValue("@value", txtname.Text)
            cmd.ExecuteNonQuery()
            load_Data()
            MsgBox("Data saved successfully", MsgBoxStyle.Information, "Data Saved")
        Catch ex As Exception
            MsgBox("Error while save data", MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        If ind < 0 Or txtname.Text = vbNullString Then
            MsgBox("No data selected for update or some data are blank!", MsgBoxStyle.Exclamation, "Blank Fields")
        ElseIf MsgBox("Are you sure to update data!", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.Yes Then
            Try
                ' Every row holding the listed value is renamed to the text in the box. The old
                ' value comes from the list, not the box.
                Dim cmd As New MySqlCommand("update " & cmbtable.Text & " set " & cmbtable.Text & "=@value where " & cmbtable.Text & "=@oldvalue", TORVAVIK.components.con)
                cmd.Parameters.AddWithValue("@value", txtname.Text)
                cmd.Parameters.AddWithValue("@oldvalue", ListView1.Items(ind).Text)
                cmd.ExecuteNonQuery()
                load_Data()
                MsgBox("Data updated", MsgBoxStyle.Information, "Updated")
            Catch ex As Exception
                MsgBox("Error while update data", MsgBoxStyle.Critical, "Error")
            End Try
        End If
    End Sub

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        If ind < 0 Then
            MsgBox("No data selected for delete!", MsgBoxStyle.Exclamation, "Blank Fields")
        ElseIf MsgBox("Are you sure to delete data!", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.Yes Then
            Try
                ' Deletes every row equal to the selected value, then reloads, which resets ind to
                ' -1.
                Dim cmd As New MySqlCommand("delete from " & cmbtable.Text & " where " & cmbtable.Text & "=@value", TORVAVIK.components.con)
                cmd.Parameters.AddWithValue("@value", ListView1.Items(ind).Text)
                cmd.ExecuteNonQuery()
                load_Data()
                MsgBox("Data deleted", MsgBoxStyle.Information, "Deleted")
            Catch ex As Exception
                MsgBox("Error while delete data", MsgBoxStyle.Critical, "Error")
            End Try
        End If
    End Sub

    Private Sub btnback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnback.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Button2 shows the login panel and Button18 hides it again. Button2 stays disabled while
        ' the panel is open.
        Panel14.Visible = True
        Button2.Enabled = False
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Panel14.Visible = False
        Button2.Enabled = True
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Dim rd As MySqlDataReader
        Dim b As Integer = 0
        Try
            ' Looks up the distinct types of users matching both the name and the password. A
            ' match sets b to 1, and the first type read decides the outcome.
            Dim cmd As New MySqlCommand("select distinct(type) from users where username=@username and password=@password", TORVAVIK.components.con)
            cmd.Parameters.AddWithValue("@username", txtusername.Text)
            cmd.Parameters.AddWithValue("@password", txtpassword.Text)
            rd = cmd.ExecuteReader()
            Do While rd.Read()
                b = 1
                ' The comparison is case-sensitive, so only the exact text "ADMIN" passes.
                If rd.GetString(0) <> "ADMIN" Then
                    rd.Close()
                    MsgBox("You Are Not Authorized")
                    Exit Sub
                Else
                    Exit Do
                End If
            Loop
            rd.Close()
            ' b still 0 means no user matched the name and password.
            If b = 0 Then
                MsgBox("Wrong Password or User Name")
                Exit Sub
            End If
        Catch ex As Exception
            ' rd is Nothing if the error came before ExecuteReader, so it is checked before
            ' closing.
            If rd IsNot Nothing AndAlso Not rd.IsClosed Then
                rd.Close()
            End If
            MsgBox("Error while login", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End Try
        ' Update and delete are enabled only after an ADMIN match.
        Panel14.Visible = False
        btndelete.Enabled = True
        btnupdate.Enabled = True
    End Sub
End Class
