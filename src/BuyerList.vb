''' <summary>
''' Lists buyer table rows in a ListView and opens a Buyer dialog to add or edit them, sharing state
''' through TORVAVIK.components. Loading fills the list over the shared connection and clears
''' Buyer_update. Selecting a row copies its first column into Buyer_Id. Editing by button or
''' double-click sets Buyer_update to True before the dialog opens, while Button1 opens it without
''' touching the flag. The list is refilled only on load or by Button2.
''' </summary>
Public Class BuyerList
    Dim index As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Index of the selected row, or -1 when none; bool2 refuses to edit while it is -1.
    ''' </summary>
    Dim indx As Integer = -1
    Private Sub BuyerList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        show_Data()
        TORVAVIK.components.Buyer_update = False
    End Sub
    Function show_Data() As Boolean
        ListView1.Items.Clear()
        Dim sql As String
        sql = "select * from buyer"
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, TORVAVIK.components.con)
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        ' ExecuteReader sits outside the Try, so a failed query or closed connection propagates to
        ' the caller.
        dr = cmd.ExecuteReader
        ' Index of the item just added, so its subitems attach to that row; columns 0, 1, 2 and 8
        ' become the visible columns.
        Dim mycnt As Integer = 0
        ' NULL columns are shown as empty text; any other read error ends the load silently and keeps
        ' the rows read so far.
        Try
            Do While dr.Read()
                ListView1.Items.Add(ColText(dr, 0))
                ListView1.Items(mycnt).SubItems.Add(ColText(dr, 1))
                ListView1.Items(mycnt).SubItems.Add(ColText(dr, 2))
                ListView1.Items(mycnt).SubItems.Add(ColText(dr, 8))
                mycnt = mycnt + 1
            Loop
            dr.Close()
        Catch ex As Exception
        Finally
            dr.Close()
        End Try
    End Function

    Private Function ColText(ByVal dr As MySql.Data.MySqlClient.MySqlDataReader, ByVal i As Integer) As String
        If dr.IsDBNull(i) Then Return ""
        Return dr.GetString(i)
    End Function

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        index = ListView1.SelectedIndices
        indx = -1
        ' With several rows selected, the last one wins. On deselection the loop does not run,
        ' indx stays -1 and Buyer_Id keeps its old value.
        For Each indx In index
            TORVAVIK.components.Buyer_Id = (ListView1.Items(indx).Text)
        Next
    End Sub

    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        bool2()
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        TORVAVIK.components.Buyer_update = False
        TORVAVIK.components.FadeClose(Me)
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        bool1()
    End Sub
    ''' <summary>
    ''' Checks only that the list has rows, not indx.
    ''' </summary>
    Function bool1() As Boolean
        If ListView1.Items.Count = 0 Then
            MsgBox("There are no data for update!", vbExclamation, "Blank Fields")
        Else
            TORVAVIK.components.Buyer_update = True
            Dim ad As New Buyer
            ' ShowDialog blocks until the dialog closes; indx is then reset, so the next button
            ' edit needs a fresh selection.
            ad.ShowDialog()
            ad.Focus()
            ad.Dispose()
            indx = -1
        End If
    End Function
    Function bool2() As Boolean
        ' The selection check runs before the empty-list check, so an empty list reports "no data
        ' selected".
        If indx = -1 Then
            MsgBox("There are no any data selected for update!", vbExclamation, "No data selected")
            Exit Function
        End If
        If ListView1.Items.Count = 0 Then
            MsgBox("There are no data for update!", vbExclamation, "Blank Fields")
            Exit Function
        End If
        TORVAVIK.components.Buyer_update = True
        Dim ad As New Buyer
        ad.ShowDialog()
        ad.Focus()
        ad.Dispose()
        indx = -1
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Buyer_update is not changed here.
        Dim ad As New Buyer
        ad.ShowDialog()
        ad.Focus()
        ad.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        show_Data()
    End Sub

    Private Sub btnexcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
End Class
