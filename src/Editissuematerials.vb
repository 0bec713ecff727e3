Imports MySql.Data.MySqlClient
Public Class Editissuematerials
    ''' <summary>
    ''' Index of the selected row. It starts at 0, not -1, and is set only by a selection.
    ''' </summary>
    Dim indx As Integer

    Private Sub Editissuematerials_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the id choices with each distinct id found in issuedmaterial.
        Dim obj As New MySqlCommand("select distinct (id) from issuedmaterial", con)
        Dim objrdr As MySqlDataReader = obj.ExecuteReader()
        While (objrdr.Read())
            cmbid.Items.Add(objrdr.GetString(0))
        End While
        objrdr.Close()
    End Sub

    Private Sub cmbid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbid.SelectedIndexChanged
        ' Picking an id reloads its challans and clears the chosen challan and the rows, so a row
        ' from another id cannot stay selected.
        cmbslip.Items.Clear()
        cmbslip.Text = ""
        ListView1save.Items.Clear()
        Dim obj As New MySqlCommand("select distinct (challan) from issuedmaterial where id=@id", con)
        obj.Parameters.AddWithValue("@id", cmbid.Text)
        Dim objrdr As MySqlDataReader = obj.ExecuteReader()
        While (objrdr.Read())
            cmbslip.Items.Add(objrdr.GetString(0))
        End While
        objrdr.Close()
    End Sub

    Function show_Data() As Boolean
        ListView1save.Items.Clear()
        ' Column positions are fixed: 0 material, 1 submaterial, 2 quantity, 3 dat, 4 remarks.
        ' save_row reads the old values by these positions.
        Dim obj As New MySqlCommand("select material,submaterial,quantity,dat,remarks from issuedmaterial where id=@id and challan=@challan", con)
        obj.Parameters.AddWithValue("@id", cmbid.Text)
        obj.Parameters.AddWithValue("@challan", cmbslip.Text)
        Dim objrdr As MySqlDataReader = obj.ExecuteReader()
        While (objrdr.Read())
            ListView1save.Items.Add(objrdr.GetString(0)).SubItems.AddRange(New String() {objrdr.GetString(1), objrdr.GetString(2), objrdr.GetString(3), objrdr.GetString(4)})
        End While
        objrdr.Close()
    End Function

    Private Sub cmbslip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbslip.SelectedIndexChanged
        Call show_Data()
    End Sub

    Private Sub ListView1save_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1save.SelectedIndexChanged
        ' Using the field as the loop variable leaves indx at the last selected row and copies
        ' that row into the edit boxes.
        For Each indx In ListView1save.SelectedIndices
            txtmaterial.Text = ListView1save.Items(indx).Text
            txtsubmat.Text = ListView1save.Items(indx).SubItems(1).Text
            txtqnty.Text = ListView1save.Items(indx).SubItems(2).Text
            txtdate.Text = ListView1save.Items(indx).SubItems(3).Text
            txtremarks.Text = ListView1save.Items(indx).SubItems(4).Text
        Next
    End Sub

    ' Writes the issued row anew (or deletes it) and gives back to stock what was issued before,
    ' less the new quantity.
    Function save_row(ByVal delete As Boolean) As Boolean
        ' In Visual Basic an empty string equals Nothing, so blank boxes stop here.
        If txtmaterial.Text = Nothing Or txtqnty.Text = Nothing Then
            MsgBox("There are no any data selected", MsgBoxStyle.Information, "Blank Fields")
            Return False
        End If
        If (MsgBox("Are you sure to " & IIf(delete, "delete", "update") & " perticular data!", MsgBoxStyle.YesNo, "Edit data") = MsgBoxResult.No) Then
            Return False
        End If
        Try
            Dim row As ListViewItem = ListView1save.Items(indx)
            Dim sql As String = "update issuedmaterial set material=@material,submaterial=@submaterial,quantity=@quantity,dat=@dat,remarks=@remarks"
            If delete Then sql = "delete from issuedmaterial"
            ' The old row is found by its listed material, sub-material and date plus the chosen
            ' challan and id. The boxes may change the material, sub-material, date and remarks
            ' too.
            Dim obj1 As New MySqlCommand(sql & " where material=@oldmaterial and submaterial=@oldsubmaterial and dat=@olddat and challan=@challan and id=@id", con)
            obj1.Parameters.AddWithValue("@material", txtmaterial.Text)
            obj1.Parameters.AddWithValue("@submaterial", txtsubmat.Text)
            obj1.Parameters.AddWithValue("@quantity", txtqnty.Text)
            obj1.Parameters.AddWithValue("@dat", txtdate.Text)
            obj1.Parameters.AddWithValue("@remarks", txtremarks.Text)
            obj1.Parameters.AddWithValue("@oldmaterial", row.Text)
            obj1.Parameters.AddWithValue("@oldsubmaterial", row.SubItems(1).Text)
            obj1.Parameters.AddWithValue("@olddat", row.SubItems(3).Text)
            obj1.Parameters.AddWithValue("@challan", cmbslip.Text)
            obj1.Parameters.AddWithValue("@id", cmbid.Text)
            obj1.ExecuteNonQuery()
            ' A shade-wise issue lowered the lot (the remarks) in materials2, any other issue materials.
            For Each upd As String In New String() {"update materials2 set quantity=quantity+@back where material=@material and submaterial=@submaterial and lotno=@lotno", "update materials set quantity=quantity+@back where material=@material and submaterial=@submaterial"}
                Dim obj2 As New MySqlCommand(upd, con)
                ' The stock given back is the listed quantity minus the new one (0 on delete). For
                ' example, 8 listed and 5 entered returns 3, while deleting returns 8. It is
                ' credited to the old material and sub-material, not the edited ones.
                obj2.Parameters.AddWithValue("@back", CDec(row.SubItems(2).Text) - IIf(delete, 0, CDec(txtqnty.Text)))
                obj2.Parameters.AddWithValue("@material", row.Text)
                obj2.Parameters.AddWithValue("@submaterial", row.SubItems(1).Text)
                obj2.Parameters.AddWithValue("@lotno", row.SubItems(4).Text)
                ' materials2 is tried first. When it changes a row the loop stops, so materials is
                ' updated only when no materials2 row matched that lot.
                If obj2.ExecuteNonQuery() > 0 Then Exit For
            Next
            Call show_Data()
            MsgBox("Data saved successfully", MsgBoxStyle.Information, "Data Saved")
            ' Clearing the boxes makes a repeated click stop at the blank-field check.
            txtmaterial.Text = ""
            txtqnty.Text = ""
        Catch ex As Exception
            MsgBox("Error while saving data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    Private Sub btnissue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnissue.Click
        Call save_row(False)
    End Sub

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Call save_row(True)
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        FadeClose(Me)
    End Sub
End Class
