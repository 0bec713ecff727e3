Imports MySql.Data.MySqlClient
Public Class Editfinishingtype
    Private Sub Editfinishingtype_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_Data()
    End Sub
    ''' <summary>
    ''' Lists each type's name with its table number, sorted by table number. Joining "" onto the
    ''' value turns a database null into an empty string.
    ''' </summary>
    Public Function load_Data() As Boolean
        ListView1.Items.Clear()
        txtname.Text = ""
        Dim rd As MySqlDataReader = New MySqlCommand("select finishingname, tablename from finishingtype order by tablename", con).ExecuteReader
        Try
            While rd.Read
                ListView1.Items.Add("" & rd.GetValue(0)).SubItems.Add("" & rd.GetValue(1))
            End While
        Finally
            rd.Close()
        End Try
    End Function
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' Only the name goes into the box; the table number is read from the selected row when
        ' saving.
        If ListView1.SelectedItems.Count > 0 Then txtname.Text = ListView1.SelectedItems(0).Text
    End Sub
    ' The table number stays: it names table Finishing<n>. The rates hold the name, so they follow it.
    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        If ListView1.SelectedItems.Count = 0 Or txtname.Text = vbNullString Then
            MsgBox("No data selected for update or some data are blank!", MsgBoxStyle.Exclamation, "Blank Fields")
        ElseIf MsgBox("Are you sure to update data!", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.Yes Then
            Try
                ' The three statements run in order with the same parameters, and each uses only
                ' the ones it names. Renaming Wash to Wash2 moves every finishingrate and
                ' finisherrate row of Wash. No transaction wraps them, so an error partway leaves
                ' the earlier statements applied.
                For Each q As String In New String() {"update finishingtype set finishingname=@new where tablename=@tbl", "update finishingrate set fintype=@new where fintype=@old", "update finisherrate set fintype=@new where fintype=@old"}
                    Dim cmd As New MySqlCommand(q, con)
                    cmd.Parameters.AddWithValue("@new", txtname.Text)
                    cmd.Parameters.AddWithValue("@old", ListView1.SelectedItems(0).Text)
                    cmd.Parameters.AddWithValue("@tbl", ListView1.SelectedItems(0).SubItems(1).Text)
                    cmd.ExecuteNonQuery()
                Next
                load_Data()
                MsgBox("Data updated", MsgBoxStyle.Information, "Updated")
            Catch ex As Exception
                MsgBox("Error while update data", MsgBoxStyle.Critical, "Error")
            End Try
        End If
    End Sub
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        If ListView1.SelectedItems.Count = 0 Then
            MsgBox("No data selected for delete or some data are blank!", MsgBoxStyle.Exclamation, "Blank Fields")
        ElseIf MsgBox("Are you sure to delete data!", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.Yes Then
            Try
                ' The type's table goes with it, so a type created later can take its number.
                Dim cmd As New MySqlCommand("delete from finishingtype where tablename=@tbl", con)
                ' The type row is removed by its table number, not its name.
                cmd.Parameters.AddWithValue("@tbl", ListView1.SelectedItems(0).SubItems(1).Text)
                cmd.ExecuteNonQuery()
                ' Val reads the leading number of the table field; "3" gives finishing3, and text
                ' with no number gives finishing0. "if exists" keeps a missing table from raising
                ' an error. Rate rows holding the name are not touched here.
                cmd.CommandText = "drop table if exists finishing" & Val(ListView1.SelectedItems(0).SubItems(1).Text)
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
End Class
