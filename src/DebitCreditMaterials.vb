Imports MySql.Data.MySqlClient
Public Class DebitCreditMaterials

    ''' <summary>
    ''' Fills the material choices with each distinct material. Sub-materials load only once a
    ''' material is picked.
    ''' </summary>
    Private Sub DebitCreditMaterials_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim obj As New MySqlCommand("select distinct (material) from materials", con)
        Dim objrdr As MySqlDataReader = obj.ExecuteReader()
        While (objrdr.Read())
            cmbmaterial.Items.Add(objrdr.GetString(0))
        End While
        objrdr.Close()
    End Sub

    Private Sub cmbmaterial_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmaterial.SelectedIndexChanged
        ' Old sub-materials are cleared first so they never mix with those of another material.
        cmbsubmat.Items.Clear()
        Dim obj As New MySqlCommand("select submaterial from materials where material=@material", con)
        obj.Parameters.AddWithValue("@material", cmbmaterial.Text)
        Dim objrdr As MySqlDataReader = obj.ExecuteReader()
        While (objrdr.Read())
            cmbsubmat.Items.Add(objrdr.GetString(0))
        End While
        objrdr.Close()
    End Sub

    ' The returned material is written to creditmaterial and raises the stock in materials.
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' Only the quantity is checked to be numeric. Slip, date, rate and the other boxes are
        ' stored as typed, and sub-material may be blank.
        If txtid.Text = "" Or cmbmaterial.Text = "" Or Not IsNumeric(txtqnty.Text) Then
            MsgBox("Please fill Id, Material and Quantity", MsgBoxStyle.Information, "Blank Fields")
            Exit Sub
        End If
        Try
            ' Values are positional, so the eleven parameters must follow the column order of
            ' creditmaterial.
            Dim obj As New MySqlCommand("insert into creditmaterial values(@id,@slip,@date,@mat,@sub,@qty,@reason,@order,@challan,@gpno,@rate)", con)
            obj.Parameters.AddWithValue("@id", txtid.Text)
            obj.Parameters.AddWithValue("@slip", txtslipno.Text)
            obj.Parameters.AddWithValue("@date", cmbdate.Text)
            obj.Parameters.AddWithValue("@mat", cmbmaterial.Text)
            obj.Parameters.AddWithValue("@sub", cmbsubmat.Text)
            obj.Parameters.AddWithValue("@qty", txtqnty.Text)
            obj.Parameters.AddWithValue("@reason", txtremarks.Text)
            obj.Parameters.AddWithValue("@order", txtosno.Text)
            obj.Parameters.AddWithValue("@challan", txtchallan.Text)
            obj.Parameters.AddWithValue("@gpno", txtgpno.Text)
            obj.Parameters.AddWithValue("@rate", txtrate.Text)
            obj.ExecuteNonQuery()
            ' Stock rises by the same quantity in the row with this material and sub-material; for
            ' example, crediting 5 onto 20 gives 25. If no row matches, no stock changes and no
            ' error is raised.
            Dim obj2 As New MySqlCommand("update materials set quantity=quantity+@qty where material=@mat and submaterial=@sub", con)
            obj2.Parameters.AddWithValue("@qty", CDec(txtqnty.Text))
            obj2.Parameters.AddWithValue("@mat", cmbmaterial.Text)
            obj2.Parameters.AddWithValue("@sub", cmbsubmat.Text)
            obj2.ExecuteNonQuery()
            MsgBox("Material credited successfully", MsgBoxStyle.Information, "Saved")
            txtqnty.Text = ""
        Catch ex As Exception
            MsgBox("Error while saving data", MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        FadeClose(Me)
    End Sub
End Class
