' Handles the form's radio buttons, buyer-code list, chart button and checkbox, and converts the
' size text in column 4 of the list view using the sizesetting table. Choosing a radio button
' loads a name list and shows the name selector instead of the date group. cm_feet looks up each
' row's column-4 value on the shared connection con and overwrites it with the first match.
Imports MySql.Data.MySqlClient
Partial Public Class StockDetail
    Inherits System.Windows.Forms.Form

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            LoadNames()
            sel_names.Enabled = True
            sel_names.Visible = True
            gbdate.Visible = False
            gbdate.Enabled = False
        Else
            RadioButton1.Checked = False
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then
            Loadbyr()
            sel_names.Enabled = True
            sel_names.Visible = True
            gbdate.Visible = False
            gbdate.Enabled = False
        Else
            RadioButton2.Checked = False
        End If
    End Sub

    Private Sub cmbbyrcod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbyrcod.SelectedIndexChanged
        Loadbyrord()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim obj As New Wizard1
        obj.ShowDialog()
        obj.Focus()
        ' ShowDialog blocks, so the chart is redrawn only after the wizard closes.
        showchart()
    End Sub

    Public Sub cm_feet()
        Dim co As Integer
        Dim fnd As New List(Of String)
        Dim i As Integer
        co = 0
        fnd.Clear()
        ' Values are collected first; index co later maps each lookup result back to the same row.
        For i = 0 To lst.Items.Count - 1
            fnd.Add(lst.Items(i).SubItems(4).Text)
        Next
        For co = 0 To fnd.Count - 1

            Dim s As String
            ' Checked maps an ms value whose len is 'Meter' to its finishing; unchecked maps a
            ' finishing back to ms.
            If CheckBox1.Checked = True Then
                s = "select distinct(finishing) from sizesetting where ms=@val and len='Meter'"
            Else
                s = "select distinct(ms) from sizesetting where finishing=@val"
            End If


            Dim cm As New MySqlCommand(s, con)
            cm.Parameters.AddWithValue("@val", fnd(co))
            Dim dr11 As MySqlDataReader = cm.ExecuteReader
            Try
                While dr11.Read
                    lst.Items(co).SubItems(4).Text = dr11.GetString(0)
                    ' Only the first match is used; with no match the row text stays unchanged,
                    ' and errors are ignored.
                    Exit While
                End While
            Catch ex As Exception

            Finally
                ' Closing each reader before the next row's query matters because the connection
                ' allows one open reader.
                dr11.Close()
            End Try
        Next
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        cm_feet()
    End Sub

End Class
