Imports MySql.Data.MySqlClient
Public Class Editdyngissue
    ''' <summary>
    ''' Index of the selected row, -1 when none. It is reset by each reload.
    ''' </summary>
    Dim indx As Integer = -1

    ' Twisting issues are in dyngissuprog, dyeing issues in dyngissu2.
    Function tbl() As String
        ' The table name is concatenated into the SQL, so it can only be one of these two
        ' literals.
        Return IIf(RadioButton2.Checked, "dyngissuprog", "dyngissu2")
    End Function

    ''' <summary>
    ''' Runs at load and on each radio change, reloading gate pass numbers from the chosen table and
    ''' clearing the rows on show.
    ''' </summary>
    Private Sub load_gpno(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load, RadioButton2.CheckedChanged
        cmbgpno.Items.Clear()
        cmbgpno.Text = ""
        ListView1.Items.Clear()
        Dim obj As New MySqlCommand("select distinct gpno from " & tbl() & " order by gpno", con)
        Dim objrdr As MySqlDataReader = obj.ExecuteReader()
        While (objrdr.Read())
            cmbgpno.Items.Add(objrdr.GetString(0))
        End While
        objrdr.Close()
    End Sub

    Function show_Data() As Boolean
        ListView1.Items.Clear()
        indx = -1
        ' Column positions are fixed: 0 dyrname, 1 dat, 2 item, 3 color, 4 quantity, 5 address.
        ' save_row reads the row by these positions.
        Dim obj As New MySqlCommand("select dyrname,dat,item,color,quantity,address from " & tbl() & " where gpno=@gpno", con)
        obj.Parameters.AddWithValue("@gpno", cmbgpno.Text)
        Dim objrdr As MySqlDataReader = obj.ExecuteReader()
        While (objrdr.Read())
            ListView1.Items.Add(objrdr.GetString(0)).SubItems.AddRange(New String() {objrdr.GetString(1), objrdr.GetString(2), objrdr.GetString(3), objrdr.GetString(4), objrdr.GetString(5)})
        End While
        objrdr.Close()
    End Function

    Private Sub cmbgpno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbgpno.SelectedIndexChanged
        Call show_Data()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' The field itself is the loop variable, so indx ends as the last selected row. Only the
        ' quantity is editable.
        For Each indx In ListView1.SelectedIndices
            txtqnty.Text = ListView1.Items(indx).SubItems(4).Text
        Next
    End Sub

    ' Rewrites (or deletes) the issue row. A dyeing issue lowered the stock of the item and colour,
    ' so the change goes back to materials.
    Function save_row(ByVal delete As Boolean) As Boolean
        If indx < 0 Or Not IsNumeric(txtqnty.Text) Then
            MsgBox("There are no any data selected", MsgBoxStyle.Information, "Blank Fields")
            Return False
        End If
        If (MsgBox("Are you sure?", MsgBoxStyle.YesNo, "Edit data") = MsgBoxResult.No) Then Return False
        Dim row As ListViewItem = ListView1.Items(indx)
        Dim sql As String = IIf(delete, "delete from " & tbl(), "update " & tbl() & " set quantity=@quantity")
        ' The row is found by gpno, item, color and address. Dyer name and date are not part of
        ' the key, so every row sharing these four values changes.
        Dim obj As New MySqlCommand(sql & " where gpno=@gpno and item=@item and color=@color and address=@address", con)
        obj.Parameters.AddWithValue("@quantity", txtqnty.Text)
        obj.Parameters.AddWithValue("@gpno", cmbgpno.Text)
        obj.Parameters.AddWithValue("@item", row.SubItems(2).Text)
        obj.Parameters.AddWithValue("@color", row.SubItems(3).Text)
        obj.Parameters.AddWithValue("@address", row.SubItems(5).Text)
        obj.ExecuteNonQuery()
        ' Stock changes only while RadioButton1 is checked. Issues from the RadioButton2 table
        ' leave materials as it is.
        If RadioButton1.Checked Then
            obj = New MySqlCommand("update materials set quantity=quantity+@back where material=@item and submaterial=@color", con)
            ' The stock given back is the listed quantity minus the new one (0 on delete). For
            ' example, 10 listed and 7 entered returns 3, while deleting returns 10.
            obj.Parameters.AddWithValue("@back", Val(row.SubItems(4).Text) - IIf(delete, 0, CDec(txtqnty.Text)))
            obj.Parameters.AddWithValue("@item", row.SubItems(2).Text)
            obj.Parameters.AddWithValue("@color", row.SubItems(3).Text)
            obj.ExecuteNonQuery()
        End If
        ' The reload sets indx back to -1, so the next edit needs a new selection.
        Call show_Data()
        MsgBox("Data saved successfully", MsgBoxStyle.Information, "Saved")
    End Function

    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        Call save_row(False)
    End Sub

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Call save_row(True)
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        FadeClose(Me)
    End Sub
End Class
