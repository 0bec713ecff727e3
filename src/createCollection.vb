' Creates, lists, edits and deletes rows of a MySQL collection table, where each row is matched by
' collection number, quality, design, color, size and shape. On load it fills the combo boxes and
' autocomplete sources from values already stored, then shows every row in ListCollection. Save,
' delete and update run their SQL on the shared connection con and then reload the list. Update
' relies on an earlier double-click that copies a row into the edit panel and records its list
' position in index.
Imports MySql.Data.MySqlClient
Public Class createCollection
    ''' <summary>
    ''' checkNull sets this and btnSave_Click reads it right after; it holds True when any required
    ''' field is empty.
    ''' </summary>
    Dim checkNullCollection As Boolean = False
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        TORVAVIK.components.FadeClose(Me)
    End Sub

    ''' <summary>
    ''' checkNull must run first because it only updates checkNullCollection, and the decision is
    ''' read from that field rather than from checkNull's result.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        checkNull()
        If checkNullCollection = True Then
            MsgBox("Please Fill All the Fields", MsgBoxStyle.Critical, "Empty Fields!")
        Else
            saveNewCollection()
        End If
    End Sub
    ''' <summary>
    ''' In VB, comparing a String to Nothing with = treats Nothing as an empty string, so a blank
    ''' field counts as missing. Only collection number, quality, design and color are required;
    ''' size and shape may be left empty.
    ''' </summary>
    Public Function checkNull() As Boolean
        If txtCollectionNo.Text = Nothing Or cmbQuality.Text = Nothing Or cmbDesign.Text = Nothing Or cmbColor.Text = Nothing Then
            checkNullCollection = True
        Else
            checkNullCollection = False
        End If
    End Function
    ''' <summary>
    ''' Refuses a new row when a stored row matches on collection number, quality, design and color
    ''' only. For example, 101 / A / D1 / Red is refused when 101 / A / D1 / Red / 5x8 / Round
    ''' exists, even with a different size or shape. Otherwise it inserts all six fields and reloads
    ''' the list.
    ''' </summary>
    Public Function saveNewCollection() As Boolean
        Dim q1, q2 As String
        q1 = "select collectionno from collection"
        Dim cmd1 = New MySqlCommand(q1, con)
        q2 = "select collectionno,quality,design,color,siz,shape from collection"
        Dim cmd2 = New MySqlCommand(q2, con)
        Dim rd As MySqlDataReader
        ' The reader opens on the shared con, and MySqlClient allows only one open reader per
        ' connection, so it must be closed before the insert command below runs.
        rd = cmd2.ExecuteReader
        Try
            While rd.Read
                If txtCollectionNo.Text = rd.GetString(0) And cmbQuality.Text = rd.GetString(1) And cmbDesign.Text = rd.GetString(2) And cmbColor.Text = rd.GetString(3) Then
                    MsgBox("Please Select Other Collection", MsgBoxStyle.Critical, "Collection!")
                    ' Jumping out of the Try still runs the Finally, which closes the reader; the
                    ' jump skips both the insert and the list reload.
                    GoTo end1
                End If
            End While
            rd.Close()
        Catch ex As Exception
        Finally
            rd.Close()
        End Try

        ' The parameters are bound by name, so the order of the AddWithValue calls does not
        ' matter. With no column list, the values fill the table's columns by position.
        q1 = "insert into collection values(@collectionno,@quality,@design,@siz,@color,@shape)"
        Try
            Dim cmd3 = New MySqlCommand(q1, con)
            cmd3.Parameters.AddWithValue("@collectionno", txtCollectionNo.Text)
            cmd3.Parameters.AddWithValue("@quality", cmbQuality.Text)
            cmd3.Parameters.AddWithValue("@design", cmbDesign.Text)
            cmd3.Parameters.AddWithValue("@siz", cmbSize.Text)
            cmd3.Parameters.AddWithValue("@color", cmbColor.Text)
            cmd3.Parameters.AddWithValue("@shape", cmbShape.Text)
            cmd3.ExecuteNonQuery()
            MsgBox("Collection Successfully Created", MsgBoxStyle.Information, "Success")
        Catch ex As Exception
            MsgBox("Collection could not be saved: " & ex.Message, MsgBoxStyle.Critical, "Error!")
        End Try
        ' The list reloads whether or not the insert succeeded; a failed insert shows its error
        ' first.
        loadCollectionInList()
end1:
    End Function
    ''' <summary>
    ''' The choices are filled first, then the list is loaded, which also puts focus on the
    ''' collection number box.
    ''' </summary>
    Private Sub createCollection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadQDSC()
        loadShape()
        loadCollectionInList()
    End Sub
    ''' <summary>
    ''' Rebuilds ListCollection from scratch: one item per row, with five subitems in the order
    ''' quality, design, color, size, shape. The double-click, delete and update code read these
    ''' back by subitem index 1 to 5. A failing read, such as GetString on a NULL column, is
    ''' swallowed by the empty Catch and leaves the rows added so far.
    ''' </summary>
    Public Function loadCollectionInList() As Boolean
        Dim q As String
        q = "select collectionno,quality,design,color,siz,shape from collection order by collectionno,quality,design,color "
        Dim cmd As MySqlCommand = New MySqlCommand(q, con)
        Dim rd As MySqlDataReader
        rd = cmd.ExecuteReader
        ' i starts at 0 and always equals the index of the item just added, which holds because
        ' the list is cleared first.
        Dim i As Integer
        Try
            ListCollection.Items.Clear()
            While rd.Read
                ListCollection.Items.Add(rd.GetString(0))
                ListCollection.Items(i).SubItems.Add(rd.GetString(1))
                ListCollection.Items(i).SubItems.Add(rd.GetString(2))
                ListCollection.Items(i).SubItems.Add(rd.GetString(3))
                ListCollection.Items(i).SubItems.Add(rd.GetString(4))
                ListCollection.Items(i).SubItems.Add(rd.GetString(5))
                i = i + 1
            End While
            rd.Close()
        Catch ex As Exception
        Finally
            rd.Close()
        End Try
        ' Focus goes back to the collection number box so the next entry can start at once.
        txtCollectionNo.Focus()
    End Function
    ''' <summary>
    ''' Fills the shape combo and its autocomplete list from the distinct stored shapes. Items are
    ''' appended without clearing, and only the load handler calls it.
    ''' </summary>
    Public Function loadShape() As Boolean
        Dim q As String
        q = "select distinct(shape) from Collection"
        Dim cmd As MySqlCommand = New MySqlCommand(q, con)
        Dim rd As MySqlDataReader
        rd = cmd.ExecuteReader
        Try
            While rd.Read
                cmbShape.Items.Add(rd.GetString(0))
                cmbShape.AutoCompleteCustomSource.Add(rd.GetString(0))
            End While
            rd.Close()
        Catch ex As Exception
        Finally
            rd.Close()
        End Try
    End Function

    ''' <summary>
    ''' Runs five distinct-value queries in turn, closing each reader before the next ExecuteReader
    ''' on the same con. The collection number box gets only autocomplete suggestions, while
    ''' quality, design, size and color get both combo items and autocomplete. There is no Try here,
    ''' so a failing query leaves its reader open and the exception passes to the caller.
    ''' </summary>
    Public Function loadQDSC() As Boolean
        Dim q As String
        Dim cmd As MySqlCommand
        Dim rd As MySqlDataReader
        q = "select distinct(collectionno) from Collection"
        cmd = New MySqlCommand(q, con)
        rd = cmd.ExecuteReader
        While rd.Read
            txtCollectionNo.AutoCompleteCustomSource.Add(rd.GetString(0))
        End While
        rd.Close()

        q = "select distinct(quality) from Collection"
        cmd = New MySqlCommand(q, con)
        rd = cmd.ExecuteReader
        While rd.Read
            cmbQuality.Items.Add(rd.GetString(0))
            cmbQuality.AutoCompleteCustomSource.Add(rd.GetString(0))
        End While
        rd.Close()

        q = "select distinct(design) from Collection"
        cmd = New MySqlCommand(q, con)
        rd = cmd.ExecuteReader
        While rd.Read
            cmbDesign.Items.Add(rd.GetString(0))
            cmbDesign.AutoCompleteCustomSource.Add(rd.GetString(0))
        End While
        rd.Close()

        q = "select distinct(siz) from Collection"
        cmd = New MySqlCommand(q, con)
        rd = cmd.ExecuteReader
        While rd.Read
            cmbSize.Items.Add(rd.GetString(0))
            cmbSize.AutoCompleteCustomSource.Add(rd.GetString(0))
        End While
        rd.Close()

        q = "select distinct(color) from Collection"
        cmd = New MySqlCommand(q, con)
        rd = cmd.ExecuteReader
        While rd.Read
            cmbColor.Items.Add(rd.GetString(0))
            cmbColor.AutoCompleteCustomSource.Add(rd.GetString(0))
        End While
        rd.Close()
    End Function

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint

    End Sub

    ''' <summary>
    ''' Enter moves focus along the entry order: collection number, quality, design, color, size,
    ''' shape, then the Save button. The KeyDown handlers below continue the chain.
    ''' </summary>
    Private Sub txtCollectionNo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCollectionNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbQuality.Focus()
        End If
    End Sub

    Private Sub txtCollectionNo_TextChanged(sender As Object, e As EventArgs) Handles txtCollectionNo.TextChanged

    End Sub

    Private Sub cmbQuality_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbQuality.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbDesign.Focus()
        End If
    End Sub

    Private Sub cmbQuality_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbQuality.SelectedIndexChanged

    End Sub

    Private Sub cmbDesign_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbDesign.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbColor.Focus()
        End If
    End Sub

    Private Sub cmbDesign_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDesign.SelectedIndexChanged

    End Sub

    Private Sub cmbColor_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbColor.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbSize.Focus()
        End If
    End Sub

    Private Sub cmbColor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbColor.SelectedIndexChanged

    End Sub

    Private Sub cmbSize_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbSize.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbShape.Focus()
        End If
    End Sub

    Private Sub cmbSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSize.SelectedIndexChanged

    End Sub

    Private Sub cmbShape_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbShape.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnSave.Focus()
        End If
    End Sub

    Private Sub cmbShape_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbShape.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Hides and disables the edit panel without writing anything.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        PanelUpdate.Visible = False
        PanelUpdate.Enabled = False
    End Sub
    ''' <summary>
    ''' Set on double-click; updateCollection later uses index to find the row's old values in the
    ''' list.
    ''' </summary>
    Dim indexes As ListView.SelectedIndexCollection
    Dim index As Integer

    ''' <summary>
    ''' Opens the edit panel and copies the selected row's six columns into its text boxes. When
    ''' several rows are selected, each is copied in turn, so the last one ends up in the boxes and
    ''' in index.
    ''' </summary>
    Private Sub ListCollection_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListCollection.MouseDoubleClick
        PanelUpdate.Visible = True
        PanelUpdate.Enabled = True

        indexes = ListCollection.SelectedIndices
        For Each i In indexes

            index = i
            txtcol.Text = ListCollection.Items(index).SubItems(0).Text
            txtQuality.Text = ListCollection.Items(index).SubItems(1).Text
            txtDesign.Text = ListCollection.Items(index).SubItems(2).Text
            txtColor.Text = ListCollection.Items(index).SubItems(3).Text
            txtSize.Text = ListCollection.Items(index).SubItems(4).Text
            txtShape.Text = ListCollection.Items(index).SubItems(5).Text
        Next i
    End Sub

    Private Sub ListCollection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListCollection.SelectedIndexChanged

    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        deleteCollection()
    End Sub

    ''' <summary>
    ''' A first pass checks whether any row is selected and shows a message and returns if none is.
    ''' The second pass asks for confirmation for each selected row and deletes by all six columns,
    ''' so stored rows with identical values are removed together. The list reloads only after the
    ''' loop, so item positions stay valid while deleting.
    ''' </summary>
    Public Function deleteCollection() As Boolean
        Dim itemChecked As Boolean = False
        For i = 0 To ListCollection.Items.Count - 1
            If ListCollection.Items(i).Selected = True Then
                itemChecked = True
                GoTo kkk
            End If
        Next
kkk:
        If itemChecked = False Then
            MsgBox("Please Select a item in the List Item", MsgBoxStyle.Information, "Selection!")
            GoTo finalize
        End If
        Try
            For i = 0 To ListCollection.Items.Count - 1
                If ListCollection.Items(i).Selected = True Then
                    If MsgBox("Are you want to Delete Collection '" & ListCollection.Items(i).Text & "'?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.Yes Then
                        Dim q As String
                        q = "delete from collection where collectionno=@collectionno and quality=@quality and design=@design and color=@color and siz=@siz and shape=@shape"

                        Dim cmd As MySqlCommand = New MySqlCommand(q, con)
                        cmd.Parameters.AddWithValue("@collectionno", ListCollection.Items(i).Text)
                        cmd.Parameters.AddWithValue("@quality", ListCollection.Items(i).SubItems(1).Text)
                        cmd.Parameters.AddWithValue("@design", ListCollection.Items(i).SubItems(2).Text)
                        cmd.Parameters.AddWithValue("@color", ListCollection.Items(i).SubItems(3).Text)
                        cmd.Parameters.AddWithValue("@siz", ListCollection.Items(i).SubItems(4).Text)
                        cmd.Parameters.AddWithValue("@shape", ListCollection.Items(i).SubItems(5).Text)
                        cmd.ExecuteNonQuery()
                    End If
                End If
            Next
        Catch ex As Exception
            ' An error stops the loop, so selected rows after the failed one stay, but rows
            ' already deleted remain deleted, and the reload below shows that.
            MsgBox("Collection could not be deleted: " & ex.Message, MsgBoxStyle.Critical, "Error!")
        End Try
        loadCollectionInList()
finalize:
    End Function

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        updateCollection()
    End Sub

    ''' <summary>
    ''' The new values come from the edit panel and the old values from the list row at index,
    ''' matched on all six columns. That row must still be at the same position as at the
    ''' double-click, since any reload can reorder the list. If nothing matches, no row changes, and
    ''' the success message still shows because the affected-row count is not checked.
    ''' </summary>
    Public Function updateCollection() As Boolean
        Dim q As String
        q = "select collectionno,quality,design,color,siz,shape from collection"
        Dim cmd = New MySqlCommand(q, con)
        q = "update collection set collectionno=@newcollectionno, quality=@newquality, design=@newdesign,color=@newcolor,siz=@newsiz,shape=@newshape where collectionno=@collectionno and quality=@quality and design=@design and color=@color and siz=@siz and shape=@shape"
        Try
            Dim cmd2 As MySqlCommand = New MySqlCommand(q, con)
            cmd2.Parameters.AddWithValue("@newcollectionno", txtcol.Text)
            cmd2.Parameters.AddWithValue("@newquality", txtQuality.Text)
            cmd2.Parameters.AddWithValue("@newdesign", txtDesign.Text)
            cmd2.Parameters.AddWithValue("@newcolor", txtColor.Text)
            cmd2.Parameters.AddWithValue("@newsiz", txtSize.Text)
            cmd2.Parameters.AddWithValue("@newshape", txtShape.Text)
            cmd2.Parameters.AddWithValue("@collectionno", ListCollection.Items(index).Text)
            cmd2.Parameters.AddWithValue("@quality", ListCollection.Items(index).SubItems(1).Text)
            cmd2.Parameters.AddWithValue("@design", ListCollection.Items(index).SubItems(2).Text)
            cmd2.Parameters.AddWithValue("@color", ListCollection.Items(index).SubItems(3).Text)
            cmd2.Parameters.AddWithValue("@siz", ListCollection.Items(index).SubItems(4).Text)
            cmd2.Parameters.AddWithValue("@shape", ListCollection.Items(index).SubItems(5).Text)
            cmd2.ExecuteNonQuery()
            MsgBox("Collection Successfully Updated", MsgBoxStyle.Information, "Success !")

        Catch ex As Exception
            MsgBox("Collection could not be updated: " & ex.Message, MsgBoxStyle.Critical, "Error!")
        End Try
        ' The panel closes and the list reloads whether the update succeeded or failed.
        PanelUpdate.Visible = False
        PanelUpdate.Enabled = False
        loadCollectionInList()
    End Function

    Private Sub Label12_Click(sender As Object, e As EventArgs) Handles Label12.Click

    End Sub
End Class
