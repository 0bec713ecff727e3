Imports MySql.Data.MySqlClient
Public Class EDIT_DYG_REC
    ''' <summary>
    ''' Index of the selected row in ListView1. It is -1 when none is selected and is reset by each
    ''' reload.
    ''' </summary>
    Dim indx As Integer = -1

    ' Twisting receipts are in dyngrec, dyeing receipts in dyngrec2.
    Function tbl() As String
        ' The table name is built into the SQL text, so it can only be one of these two literals.
        Return IIf(RadioButton2.Checked, "dyngrec", "dyngrec2")
    End Function

    ''' <summary>
    ''' Handles both form load and the radio change, so switching tables reloads the gate pass
    ''' numbers from the other table and clears the rows on show.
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
        ' Column positions are fixed: 0 item, 1 color, 2 loss, 3 dat, 4 pchno, 5 recweight, 6
        ' balweight. save_row reads the row by these positions.
        Dim obj As New MySqlCommand("select item,color,loss,dat,pchno,recweight,balweight from " & tbl() & " where gpno=@gpno", con)
        obj.Parameters.AddWithValue("@gpno", cmbgpno.Text)
        Dim objrdr As MySqlDataReader = obj.ExecuteReader()
        While (objrdr.Read())
            ListView1.Items.Add(objrdr.GetString(0)).SubItems.AddRange(New String() {objrdr.GetString(1), objrdr.GetString(2), objrdr.GetString(3), objrdr.GetString(4), objrdr.GetString(5), objrdr.GetString(6)})
        End While
        objrdr.Close()
    End Function

    Private Sub cmbgpno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbgpno.SelectedIndexChanged
        Call show_Data()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' Using the field as the loop variable stores each selected index in it, so after the loop
        ' indx holds the last selected row, which save_row edits.
        For Each indx In ListView1.SelectedIndices
            txtrecweight.Text = ListView1.Items(indx).SubItems(5).Text
            txtbalweight.Text = ListView1.Items(indx).SubItems(6).Text
        Next
    End Sub

    ' Rewrites (or deletes) the receipt row; the stock it raised (materials and materials2, keyed
    ' by item and sub material) moves by the change of the actually received weight.
    Function save_row(ByVal delete As Boolean) As Boolean
        ' indx of -1 means no row has been picked since the last load.
        If indx < 0 Or Not IsNumeric(txtbalweight.Text) Then
            MsgBox("There are no any data selected", MsgBoxStyle.Information, "Blank Fields")
            Return False
        End If
        If (MsgBox("Are you sure?", MsgBoxStyle.YesNo, "Edit data") = MsgBoxResult.No) Then Return False
        Dim row As ListViewItem = ListView1.Items(indx)
        Dim sql As String = IIf(delete, "delete from " & tbl(), "update " & tbl() & " set recweight=@recweight,balweight=@balweight")
        ' The row is found by its listed gpno, item, color, loss and pchno, not by the edited
        ' boxes. Every row sharing those five values changes with it.
        Dim obj As New MySqlCommand(sql & " where gpno=@gpno and item=@item and color=@color and loss=@loss and pchno=@pchno", con)
        obj.Parameters.AddWithValue("@recweight", txtrecweight.Text)
        obj.Parameters.AddWithValue("@balweight", txtbalweight.Text)
        obj.Parameters.AddWithValue("@gpno", cmbgpno.Text)
        obj.Parameters.AddWithValue("@item", row.Text)
        obj.Parameters.AddWithValue("@color", row.SubItems(1).Text)
        obj.Parameters.AddWithValue("@loss", row.SubItems(2).Text)
        obj.Parameters.AddWithValue("@pchno", row.SubItems(4).Text)
        obj.ExecuteNonQuery()
        For Each t As String In New String() {"materials", "materials2"}
            obj = New MySqlCommand("update " & t & " set quantity=quantity+@chg where material=@item and submaterial=@loss", con)
            ' The change is the new balweight (0 on delete) minus the listed balweight. For
            ' example, 12 listed and 15 entered gives +3, while deleting gives -12. Both stock
            ' tables get the same change, and a table with no row for that item and loss is left
            ' as it is.
            obj.Parameters.AddWithValue("@chg", IIf(delete, 0, CDec(txtbalweight.Text)) - Val(row.SubItems(6).Text))
            obj.Parameters.AddWithValue("@item", row.Text)
            obj.Parameters.AddWithValue("@loss", row.SubItems(2).Text)
            obj.ExecuteNonQuery()
        Next
        ' The reload sets indx back to -1, so a further edit needs a fresh selection.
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
