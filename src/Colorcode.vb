Imports MySql.Data.MySqlClient
Public Class Colorcode

    Private Sub Colorcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call load_color()
    End Sub

    ''' <summary>
    ''' Reloads the list with each distinct shade in color_code, alphabetically. Nothing is
    ''' returned, so the Boolean result is always False.
    ''' </summary>
    Function load_color() As Boolean
        ListView1.Items.Clear()
        Dim obj As New MySqlCommand("select distinct color from color_code order by color", con)
        Dim objrdr As MySqlDataReader = obj.ExecuteReader()
        While (objrdr.Read())
            ListView1.Items.Add(objrdr.GetString(0))
        End While
        objrdr.Close()
    End Function

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If txtcolor.Text.Trim = "" Then
            MsgBox("Please enter the shade code", MsgBoxStyle.Information, "Blank Fields")
            Exit Sub
        End If
        ' The trimmed text is used for both the duplicate check and the insert, so "A1 " and "A1"
        ' count as the same code. Blank input has already been stopped above.
        Dim obj As New MySqlCommand("select count(*) from color_code where color=@color", con)
        obj.Parameters.AddWithValue("@color", txtcolor.Text.Trim)
        If obj.ExecuteScalar() > 0 Then
            MsgBox("This shade code allready exist", MsgBoxStyle.Information, "Duplicate")
            Exit Sub
        End If
        ' The insert names no columns, so it works only while color_code has this single column.
        obj = New MySqlCommand("insert into color_code values(@color)", con)
        obj.Parameters.AddWithValue("@color", txtcolor.Text.Trim)
        obj.ExecuteNonQuery()
        ' Clearing the box and reloading shows the new code in the list at once.
        txtcolor.Text = ""
        Call load_color()
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        FadeClose(Me)
    End Sub
End Class
