Imports MySql.Data.MySqlClient
Public Class issuerawmatfordyng

    Private Sub issuerawmatfordyng_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Dyer names come from both dyrrawmaterial and dyngissu2, and UNION removes duplicates, so
        ' a name found in both tables appears once.
        Dim obj As New MySqlCommand("select distinct dyrname from dyrrawmaterial union select distinct dyrname from dyngissu2", con)
        Dim objrdr As MySqlDataReader = obj.ExecuteReader()
        While (objrdr.Read())
            cmbdyer.Items.Add(objrdr.GetString(0))
        End While
        ' The reader is closed before the next command runs, because con can hold only one open
        ' reader at a time.
        objrdr.Close()
        obj = New MySqlCommand("select distinct material from materials", con)
        objrdr = obj.ExecuteReader()
        While (objrdr.Read())
            cmbmaterial.Items.Add(objrdr.GetString(0))
        End While
        objrdr.Close()
    End Sub

    ' The raw material the dyer holds under a purchase challan; Form5 issues against it (issueqnty).
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' txtchno is not checked, so it may be saved blank. The quantity must pass IsNumeric, so
        ' "12.5" passes and "abc" is rejected.
        If cmbdyer.Text = "" Or txtpchno.Text = "" Or cmbmaterial.Text = "" Or Not IsNumeric(txtqnty.Text) Then
            MsgBox("Some fields are blank", MsgBoxStyle.Information, "Blank Fields")
            Exit Sub
        End If
        ' The insert names no columns, so the values must follow the table's column order. The
        ' last column is always stored as 0.
        Dim obj As New MySqlCommand("insert into dyrrawmaterial values(@dyrname,@chno,@pchno,@material,@quantity,0)", con)
        obj.Parameters.AddWithValue("@dyrname", cmbdyer.Text)
        obj.Parameters.AddWithValue("@chno", txtchno.Text)
        obj.Parameters.AddWithValue("@pchno", txtpchno.Text)
        obj.Parameters.AddWithValue("@material", cmbmaterial.Text)
        obj.Parameters.AddWithValue("@quantity", txtqnty.Text)
        obj.ExecuteNonQuery()
        MsgBox("Record saved successfully", MsgBoxStyle.Information, "Saved")
        ' Only the quantity is cleared, so more materials can be entered for the same dyer and
        ' challans.
        txtqnty.Text = ""
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        FadeClose(Me)
    End Sub
End Class
