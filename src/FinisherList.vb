Imports MySql.Data.MySqlClient
''' <summary>
''' Lists every finisher row and opens the Finisher dialog to add or edit, reloading the list after
''' each dialog closes. Edit passes the selected row's id through the shared Finisher_Id and
''' Finisher_update before opening the dialog. Add opens it without setting them, so it relies on
''' the flag being False.
''' </summary>
Public Class FinisherList
    Private Sub FinisherList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        show_Data()
        Finisher_update = False
    End Sub
    Function show_Data() As Boolean
        ListView1.Items.Clear()
        Dim command As New MySqlCommand("select * from finisher", con)
        Dim da As MySqlDataReader = command.ExecuteReader()
        Try
            ' Columns 0, 1, 2, 4, 9: id, name, branch, city, mobile.
            While da.Read()
                ' The item text is column 0, the id, which btnedit_Click reads back as
                ' Finisher_Id.
                Dim it As ListViewItem = ListView1.Items.Add("" & da.GetValue(0))
                For Each c As Integer In New Integer() {1, 2, 4, 9}
                    it.SubItems.Add("" & da.GetValue(c))
                Next
            End While
        Finally
            da.Close()
        End Try
    End Function
    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click, ListView1.DoubleClick
        If ListView1.SelectedItems.Count = 0 Then
            MsgBox("There are no any data selected for update!", MsgBoxStyle.Exclamation, "No data selected")
            Exit Sub
        End If
        ' With several rows selected, the first selected row is the one edited.
        Finisher_Id = ListView1.SelectedItems(0).Text
        Finisher_update = True
        Dim fi As New Finisher
        fi.ShowDialog()
        show_Data()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Insert mode depends on Finisher_update already being False, which this form's Load and
        ' close set and Finisher's Load clears.
        Dim fi As New Finisher
        fi.ShowDialog()
        show_Data()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        show_Data()
    End Sub
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Finisher_update = False
        Me.Close()
    End Sub
End Class
