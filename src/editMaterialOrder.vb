Imports MySql.Data.MySqlClient
Public Class editMaterialOrder
    ''' <summary>
    ''' Index of the selected ListView1 row, with -1 meaning none. show_Data resets it, the
    ''' selection handler sets it, and save_row refuses to run while it is negative.
    ''' </summary>
    Dim indx As Integer = -1

    Private Sub editMaterialOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The shared connection con must already be open. The reader is closed before any other
        ' command uses con, because a connection allows one open reader at a time.
        Dim obj As New MySqlCommand("select distinct (slipno) from placematorder order by slipno", con)
        Dim objrdr As MySqlDataReader = obj.ExecuteReader()
        While (objrdr.Read())
            cmbordno.Items.Add(objrdr.GetString(0))
        End While
        objrdr.Close()
    End Sub

    ''' <summary>
    ''' Clearing the list and resetting indx keeps an old index from pointing into the newly loaded
    ''' rows.
    ''' </summary>
    Function show_Data() As Boolean
        ListView1.Items.Clear()
        indx = -1
        Dim obj As New MySqlCommand("select material,submaterial,lotno,qunatity,rate,deldate from placematorder where slipno=@slipno", con)
        obj.Parameters.AddWithValue("@slipno", cmbordno.Text)
        Dim objrdr As MySqlDataReader = obj.ExecuteReader()
        While (objrdr.Read())
            ' The columns land at positions 0 to 5: material, submaterial, lotno, quantity, rate,
            ' deldate. The selection handler and save_row read these positions. GetString throws
            ' on a NULL column.
            ListView1.Items.Add(objrdr.GetString(0)).SubItems.AddRange(New String() {objrdr.GetString(1), objrdr.GetString(2), objrdr.GetString(3), objrdr.GetString(4), objrdr.GetString(5)})
        End While
        objrdr.Close()
    End Function

    Private Sub cmbordno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbordno.SelectedIndexChanged
        Call show_Data()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' The loop variable is the field indx itself. With several rows selected, the last one
        ' remains. With the selection cleared, the loop runs zero times and indx and the text
        ' boxes keep their old values.
        For Each indx In ListView1.SelectedIndices
            txtlotno.Text = ListView1.Items(indx).SubItems(2).Text
            txtqnty.Text = ListView1.Items(indx).SubItems(3).Text
            txtrate.Text = ListView1.Items(indx).SubItems(4).Text
            txtdeldate.Text = ListView1.Items(indx).SubItems(5).Text
        Next
    End Sub

    ' Updates or deletes the selected line of the order.
    Function save_row(ByVal sql As String) As Boolean
        If indx < 0 Or txtqnty.Text = "" Then
            MsgBox("There are no any data selected", MsgBoxStyle.Information, "Blank Fields")
            Return False
        End If
        If (MsgBox("Are you sure?", MsgBoxStyle.YesNo, "Edit data") = MsgBoxResult.No) Then Return False
        ' The row is matched on slip, material, submaterial and the lot number as shown, so the
        ' lot number itself can be changed. For delete, the four set parameters are simply unused.
        ' Every row matching all four keys is affected.
        Dim obj As New MySqlCommand(sql & " where slipno=@slipno and material=@material and submaterial=@submaterial and lotno=@oldlotno", con)
        obj.Parameters.AddWithValue("@lotno", txtlotno.Text)
        obj.Parameters.AddWithValue("@qnty", txtqnty.Text)
        obj.Parameters.AddWithValue("@rate", txtrate.Text)
        obj.Parameters.AddWithValue("@deldate", txtdeldate.Text)
        obj.Parameters.AddWithValue("@slipno", cmbordno.Text)
        obj.Parameters.AddWithValue("@material", ListView1.Items(indx).Text)
        obj.Parameters.AddWithValue("@submaterial", ListView1.Items(indx).SubItems(1).Text)
        obj.Parameters.AddWithValue("@oldlotno", ListView1.Items(indx).SubItems(2).Text)
        obj.ExecuteNonQuery()
        ' The reload resets indx to -1, so a row must be selected again before the next update.
        Call show_Data()
        MsgBox("Data saved successfully", MsgBoxStyle.Information, "Saved")
    End Function

    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        Call save_row("update placematorder set lotno=@lotno,qunatity=@qnty,rate=@rate,deldate=@deldate")
    End Sub

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Call save_row("delete from placematorder")
    End Sub

    ' Deletes the whole order with its header row in osdates.
    Private Sub btndeleteall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndeleteall.Click
        If cmbordno.Text = "" Then Exit Sub
        If (MsgBox("Are you sure to delete the order " & cmbordno.Text & "?", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No) Then Exit Sub
        Dim obj As New MySqlCommand("delete from placematorder where slipno=@slipno", con)
        obj.Parameters.AddWithValue("@slipno", cmbordno.Text)
        obj.ExecuteNonQuery()
        ' The two deletes are separate commands. If this one fails, the placematorder rows are
        ' already gone.
        obj = New MySqlCommand("delete from osdates where osno=@slipno", con)
        obj.Parameters.AddWithValue("@slipno", cmbordno.Text)
        obj.ExecuteNonQuery()
        cmbordno.Items.Remove(cmbordno.Text)
        Call show_Data()
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        FadeClose(Me)
    End Sub
End Class
