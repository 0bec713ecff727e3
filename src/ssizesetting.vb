Imports MySql.Data.MySqlClient
''' <summary>
''' Form for the rows of sizescale, each one size given in meter, feet and yard; the combo offers
''' the distinct siz values, picking one fills the box of the current unit, and the form field ind
''' holds the list row chosen for delete (-1 for none).
''' </summary>
Public Class ssizesetting
    ' size_setting ("feet", "meter" or "yard", set by the size form) names the sizescale column
    ' of the chosen unit: fsize, msize or ysize.
    Dim ind As Integer = -1

    ''' <summary>
    ''' Any setting other than "meter" or "yard", not just "feet", falls through to the feet box, so
    ''' every caller of unitbox gets a box and never Nothing.
    ''' </summary>
    Function unitbox() As TextBox
        If size_setting = "meter" Then Return txtmsize
        If size_setting = "yard" Then Return txtysize
        Return txtfsize
    End Function

    Private Sub ssizesetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Label1.Text = "Size Scale (" & size_setting & ")"
        Try
            ' Errors while reading siz are swallowed, so the combo may stay empty, and load_Data
            ' still runs after the Catch.
            Dim cmd As New MySqlCommand("select distinct(siz) from siz", con)
            Dim rd As MySqlDataReader = cmd.ExecuteReader
            While rd.Read
                cmbsize.Items.Add(rd(0).ToString)
            End While
            ' The reader is closed before load_Data opens its own on the same con, as a
            ' MySqlConnection allows one open reader at a time.
            rd.Close()
        Catch ex As Exception

        End Try
        load_Data()
    End Sub

    Function load_Data() As Boolean
        ' Columns go in as msize, fsize, ysize, and btndelete reads them back by that position;
        ' ind is reset because the old index no longer refers to a row once the list is cleared.
        ListView1.Items.Clear()
        ind = -1
        Try
            Dim cmd As New MySqlCommand("select msize,fsize,ysize from sizescale", con)
            Dim rd As MySqlDataReader = cmd.ExecuteReader
            While rd.Read
                With ListView1.Items.Add(rd(0).ToString)
                    .SubItems.Add(rd(1).ToString)
                    .SubItems.Add(rd(2).ToString)
                End With
            End While
            rd.Close()
        Catch ex As Exception

        End Try
    End Function

    Private Sub cmbsize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsize.SelectedIndexChanged
        unitbox().Text = cmbsize.Text
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' Only a non-empty selection updates ind, and with several rows selected the first one is
        ' used.
        If ListView1.SelectedIndices.Count > 0 Then ind = ListView1.SelectedIndices(0)
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If unitbox().Text = vbNullString Then
            MsgBox("Please Select the " & size_setting & " size!", MsgBoxStyle.Exclamation, "Blank Field")
            Exit Sub
        End If
        Try
            ' The column comes from the first letter of size_setting: "meter" gives msize, "feet"
            ' fsize, "yard" ysize; only that unit's column is checked for a duplicate.
            Dim cmd As New MySqlCommand("select count(*) from sizescale where " & Mid(size_setting, 1, 1) & "size=@size", con)
            cmd.Parameters.AddWithValue("@size", unitbox().Text)
            If cmd.ExecuteScalar() > 0 Then
                MsgBox("This size already exist", MsgBoxStyle.Critical, "Already exist")
                Exit Sub
            End If
            ' All three boxes are saved as typed, so the two units not checked above may be blank
            ' or repeat an existing row.
            cmd = New MySqlCommand("insert into sizescale(msize,fsize,ysize) values(@msize,@fsize,@ysize)", con)
            cmd.Parameters.AddWithValue("@msize", txtmsize.Text)
            cmd.Parameters.AddWithValue("@fsize", txtfsize.Text)
            cmd.Parameters.AddWithValue("@ysize", txtysize.Text)
            cmd.ExecuteNonQuery()
            ' cmbsize keeps its selection, so picking the same item again raises no
            ' SelectedIndexChanged and does not refill the box.
            txtmsize.Text = ""
            txtfsize.Text = ""
            txtysize.Text = ""
            load_Data()
            MsgBox("Data saved successfully", MsgBoxStyle.Information, "Data Saved")
        Catch ex As Exception
            MsgBox("Error while save data", MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        If ind < 0 Then
            MsgBox("No data selected for delete!", MsgBoxStyle.Exclamation, "Blank Fields")
        ElseIf MsgBox("Are you sure to delete data!", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.Yes Then
            Try
                ' The match is on all three list texts, so every row holding that same triple is
                ' deleted at once.
                Dim cmd As New MySqlCommand("delete from sizescale where msize=@msize and fsize=@fsize and ysize=@ysize", con)
                cmd.Parameters.AddWithValue("@msize", ListView1.Items(ind).Text)
                cmd.Parameters.AddWithValue("@fsize", ListView1.Items(ind).SubItems(1).Text)
                cmd.Parameters.AddWithValue("@ysize", ListView1.Items(ind).SubItems(2).Text)
                cmd.ExecuteNonQuery()
                ' Reloading sets ind back to -1, so each delete needs a fresh selection.
                load_Data()
                MsgBox("Data deleted", MsgBoxStyle.Information, "Deleted")
            Catch ex As Exception
                MsgBox("Error while delete data", MsgBoxStyle.Critical, "Error")
            End Try
        End If
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        FadeClose(Me)
    End Sub
End Class
