' Keeps the finishingrate table, whose rows hold fintype, qulty, design, ratein and rate, and
' shows it in the Listrat list. On load the form fills four combo boxes with suggestion values and
' then fills the list. Save validates the combo boxes, refuses a duplicate and inserts a row.
' Double-clicking a list row opens the update panel with that row's values and keeps a copy in
' oldValues, which Update uses to find and rewrite the row. Delete removes each confirmed selected
' row. Every query runs on the shared connection con, and each reader is closed before the next
' command is run.
Imports MySql.Data.MySqlClient
Public Class Finishing_Rate
    ''' <summary>
    ''' Holds the selection taken at the last double-click. It is only read inside
    ''' Listrat_DoubleClick.
    ''' </summary>
    Dim indexes As ListView.SelectedIndexCollection
    ''' <summary>
    ''' This is set by Listrat_DoubleClick; oldValues keeps that row's values for updaterate.
    ''' </summary>
    Dim index As Integer
    ''' <summary>
    ''' Five entries in list column order: fintype, qulty, design, ratein, rate. Until the first
    ''' double-click every entry is Nothing.
    ''' </summary>
    Dim oldValues(4) As String
    ''' <summary>
    ''' In VB a string compared with Nothing is treated as an empty string, so a blank box counts as
    ''' missing. A box holding only spaces still passes. Or checks all five boxes.
    ''' </summary>
    Function checkNull() As Boolean
        If cmbFinType.Text = Nothing Or cmbqlty.Text = Nothing Or cmbDesgn.Text = Nothing Or _
           cmbrt.Text = Nothing Or cmbrtin.Text = Nothing Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Runs the blank check first, then scans the whole table for a duplicate in code, then inserts
    ''' and reloads the list.
    ''' </summary>
    Function saverate() As Boolean
        If checkNull() Then
            MsgBox("Please Fill All The Fields", MsgBoxStyle.Information, "Finishing Rate!")
            Return False
        End If
        Dim query As String = "select fintype,qulty,design,ratein,rate from finishingrate"
        Dim cmd As New MySqlCommand(query, con)
        Dim reader As MySqlDataReader = cmd.ExecuteReader
        Try
            Do While reader.Read()
                ' Only four columns are compared; the rate is not. An existing row with the same
                ' fintype, qulty, design and ratein blocks the save even if the typed rate is
                ' different, so each such combination keeps a single rate.
                If cmbFinType.Text = reader.GetString(0) And _
                   cmbqlty.Text = reader.GetString(1) And _
                   cmbDesgn.Text = reader.GetString(2) And _
                   cmbrtin.Text = reader.GetString(3) Then
                    MsgBox("This Rate Is Allready Exist ", MsgBoxStyle.Critical, "Finishing Rate!")
                    ' Jumping to AA skips both the insert and the reload once a duplicate is
                    ' found.
                    GoTo AA
                End If

            Loop
            reader.Close()
        Catch ex As Exception
        Finally
            reader.Close()
        End Try
        ' The insert gives no column list, so the table's columns must be in the order fintype,
        ' qulty, design, ratein, rate. Note that @ratein comes from cmbrtin and @rate from cmbrt.
        query = "insert into finishingrate values(@fintype,@qulty,@design,@ratein,@rate)"
        cmd = New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@fintype", cmbFinType.Text)
        cmd.Parameters.AddWithValue("@qulty", cmbqlty.Text)
        cmd.Parameters.AddWithValue("@design", cmbDesgn.Text)
        cmd.Parameters.AddWithValue("@ratein", cmbrtin.Text)
        cmd.Parameters.AddWithValue("@rate", cmbrt.Text)
        cmd.ExecuteNonQuery()
        MsgBox(" Save Data ", MsgBoxStyle.Information, "Success")
        loadrateList()
AA:
    End Function
    ''' <summary>
    ''' The combo boxes are filled before the list, and loadrateList ends by putting focus on
    ''' cmbFinType.
    ''' </summary>
    Private Sub createCollection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        loadQDSC()
        loadrateList()
    End Sub
    Function loadrateList() As Boolean
        ' Rows arrive sorted by fintype, so the list is grouped by finishing type.
        Dim query As String = "select fintype,qulty,design,ratein,rate from finishingrate order by fintype "
        Dim cmd As New MySqlCommand(query, con)
        Dim reader As MySqlDataReader = cmd.ExecuteReader
        Dim TotalBalLabel As Decimal = 0
        Try
            Dim i As Integer
            ' The list is cleared before rows are added, so the counter i, which starts at 0,
            ' always equals the index of the item just added.
            Listrat.Items.Clear()
            While reader.Read()
                ' The first column becomes the item text and the other four become subitems 1 to
                ' 4. For example, on the third row i is 2: Items.Add creates item 2, and its four
                ' subitems are added to Items(2).
                Listrat.Items.Add(reader.GetString(0))
                Listrat.Items(i).SubItems.Add(reader.GetString(1))
                Listrat.Items(i).SubItems.Add(reader.GetString(2))
                Listrat.Items(i).SubItems.Add(reader.GetString(3))
                Listrat.Items(i).SubItems.Add(reader.GetString(4))
                i = i + 1
            End While
            reader.Close()
        Catch ex As Exception
        Finally
            reader.Close()
        End Try
        cmbFinType.Focus()
    End Function
    Function loadQDSC() As Boolean
        ' Each of the four blocks fills one combo box's items and its autocomplete source from
        ' distinct values. Items are appended without clearing, and in this class the method runs
        ' only once, on Load.
        Dim query As String = "select distinct(Finishingname) from finishingtype"
        Dim cmd As New MySqlCommand(query, con)
        Dim reader As MySqlDataReader = cmd.ExecuteReader
        Do While reader.Read()
            cmbFinType.Items.Add(reader.GetString(0))
            cmbFinType.AutoCompleteCustomSource.Add(reader.GetString(0))
        Loop
        ' The reader is closed before the next command so the connection is free to run it.
        reader.Close()
        Dim query1 = "select distinct(quality) from quality"
        Dim cmd1 As New MySqlCommand(query1, con)
        Dim reader1 As MySqlDataReader = cmd1.ExecuteReader
        Do While reader1.Read()
            cmbqlty.Items.Add(reader1.GetString(0))
            cmbqlty.AutoCompleteCustomSource.Add(reader1.GetString(0))
        Loop
        reader1.Close()
        Dim query2 = "select distinct(design) from design"
        Dim cmd2 As New MySqlCommand(query2, con)
        Dim reader2 As MySqlDataReader = cmd2.ExecuteReader
        Do While reader2.Read()
            cmbDesgn.Items.Add(reader2.GetString(0))
            cmbDesgn.AutoCompleteCustomSource.Add(reader2.GetString(0))
        Loop
        reader2.Close()

        ' Rate suggestions come from rates already saved in finishingrate. Other values can still
        ' be typed, within the limits of cmbrt_KeyPress.
        Dim query3 = "select distinct(rate) from finishingrate"
        Dim cmd3 As New MySqlCommand(query3, con)
        Dim reader3 As MySqlDataReader = cmd3.ExecuteReader
        Do While reader3.Read()
            cmbrt.Items.Add(reader3.GetString(0))
            cmbrt.AutoCompleteCustomSource.Add(reader3.GetString(0))
        Loop
        reader3.Close()
    End Function
    Private Sub txtCollectionNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub
    ''' <summary>
    ''' Pressing Enter moves focus through the form in order: finishing type, quality, design, rate,
    ''' ratein, and then the Save button.
    ''' </summary>
    Private Sub cmbQuality_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbqlty.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbDesgn.Focus()
        End If
    End Sub
    Private Sub cmbDesign_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDesgn.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbrt.Focus()
        End If
    End Sub

    Private Sub cmbColor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbrt.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbrtin.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Hides the update panel without writing anything. oldValues keeps the last double-clicked
    ''' row.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        PanelUpdat.Visible = False
        PanelUpdat.Enabled = False
    End Sub

    Private Sub Listrat_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Listrat.DoubleClick
        PanelUpdat.Visible = True
        PanelUpdat.Enabled = True
        indexes = Listrat.SelectedIndices
        ' The loop writes each selected row into the class field index, so after it index holds
        ' the last selected row, whose values are kept in oldValues for updaterate to change.
        For Each index In indexes
            ' Subitem 3 (ratein) goes into txtColor and subitem 4 (rate) into txtSize. updaterate
            ' reads them back in this same order.
            txtcol.Text = Listrat.Items(index).SubItems(0).Text
            txtQuality.Text = Listrat.Items(index).SubItems(1).Text
            txtDesign.Text = Listrat.Items(index).SubItems(2).Text
            txtColor.Text = Listrat.Items(index).SubItems(3).Text
            txtSize.Text = Listrat.Items(index).SubItems(4).Text
            oldValues = New String() {txtcol.Text, txtQuality.Text, txtDesign.Text, txtColor.Text, txtSize.Text}
        Next
    End Sub


    Private Sub ListCollection_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Listrat.MouseDoubleClick

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelet.Click
        deleterate()
    End Sub
    Function deleterate() As Boolean
        Dim sel As Boolean = False
        Dim k As Integer
        ' The first pass only checks whether any item is selected, so the message appears when
        ' nothing is selected.
        For k = 0 To Listrat.Items.Count - 1
            If Listrat.Items(k).Selected = True Then
                sel = True
                Exit For
            End If
        Next
        If sel = False Then
            MsgBox("Please Select a item in the List Item", MsgBoxStyle.Information, "Selection!")
        Else
            Try
                ' The second pass asks about each selected item separately. Answering No skips
                ' only that row.
                For k = 0 To Listrat.Items.Count - 1
                    If Listrat.Items(k).Selected = True Then
                        If MsgBox("Are you want to Delete Rate '" & Listrat.Items(k).Text & "'?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.Yes Then
                            ' The row is matched on all five columns, so every identical row in
                            ' the table is deleted together.
                            Dim query4 As String = "delete from finishingrate where fintype=@fintype and qulty=@qulty and design=@design and ratein=@ratein and rate=@rate"
                            Dim cmd4 As New MySqlCommand(query4, con)
                            cmd4.Parameters.AddWithValue("@fintype", Listrat.Items(k).Text)
                            cmd4.Parameters.AddWithValue("@qulty", Listrat.Items(k).SubItems(1).Text)
                            cmd4.Parameters.AddWithValue("@design", Listrat.Items(k).SubItems(2).Text)
                            cmd4.Parameters.AddWithValue("@ratein", Listrat.Items(k).SubItems(3).Text)
                            cmd4.Parameters.AddWithValue("@rate", Listrat.Items(k).SubItems(4).Text)
                            cmd4.ExecuteNonQuery()
                        End If
                    End If
                Next
            Catch ex As Exception
                ' An error stops the loop. Rows already deleted stay deleted, and the rest are not
                ' tried.
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Delete Failed")
            End Try
            ' The list is reloaded only after the loop. Reloading inside it would rebuild the list
            ' while k is still being used as an index into it.
            loadrateList()
        End If
    End Function
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        updaterate()
    End Sub
    ''' <summary>
    ''' Writes the five panel text boxes over the row matched by oldValues. If oldValues still holds
    ''' Nothing because no row was double-clicked, the parameters carry no old values to match.
    ''' </summary>
    Function updaterate() As Boolean
        Dim query As String = "select fintype,qulty,design,ratein,rate from finishingrate"
        Dim cmd As New MySqlCommand(query, con)
        ' The old row is matched on all five columns as they were in the list at the double-click,
        ' so a reload of the list before Update does not change which row is matched.
        query = "update finishingrate set fintype=@fintype, qulty=@qulty, design=@design,ratein=@ratein,rate=@rate where fintype=@oldfintype and qulty=@oldqulty and design=@olddesign and ratein=@oldratein and rate=@oldrate"
        Try
            Dim cmd2 As New MySqlCommand(query, con)
            cmd2.Parameters.AddWithValue("@fintype", txtcol.Text)
            cmd2.Parameters.AddWithValue("@qulty", txtQuality.Text)
            cmd2.Parameters.AddWithValue("@design", txtDesign.Text)
            cmd2.Parameters.AddWithValue("@ratein", txtColor.Text)
            cmd2.Parameters.AddWithValue("@rate", txtSize.Text)
            ' The old values are kept from the list item at the double-click, not from the edit
            ' boxes, so the WHERE clause still finds the row after the user has changed the text.
            cmd2.Parameters.AddWithValue("@oldfintype", oldValues(0))
            cmd2.Parameters.AddWithValue("@oldqulty", oldValues(1))
            cmd2.Parameters.AddWithValue("@olddesign", oldValues(2))
            cmd2.Parameters.AddWithValue("@oldratein", oldValues(3))
            cmd2.Parameters.AddWithValue("@oldrate", oldValues(4))
            cmd2.ExecuteNonQuery()
            MsgBox(" Successfully Updated", MsgBoxStyle.Information, "Success !")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Update Failed")
            ' On failure the method returns before the panel is hidden, so the edited values stay
            ' in the boxes and the user can try again.
            Return False
        End Try
        ' After a successful update the panel is closed and the list is reloaded, so it shows the
        ' new values.
        PanelUpdat.Visible = False
        PanelUpdat.Enabled = False
        loadrateList()
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSav.Click
        saverate()
    End Sub

    Private Sub cmbqlty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbqlty.SelectedIndexChanged

    End Sub

    Private Sub cmbrtin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbrtin.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnSav.Focus()
        End If
    End Sub

    Private Sub cmbrtin_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbrtin.SelectedIndexChanged

    End Sub

    Private Sub cmbFinType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbFinType.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbqlty.Focus()
        End If
    End Sub

    Private Sub cmbFinType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFinType.SelectedIndexChanged

    End Sub

    Private Sub Listrat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Listrat.SelectedIndexChanged

    End Sub

    Private Sub Panl2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panl2.Paint

    End Sub

    ''' <summary>
    ''' Only letters are rejected. Digits, '.', '-' and control keys such as Backspace still reach
    ''' the rate box.
    ''' </summary>
    Private Sub cmbrt_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbrt.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub cmbrt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbrt.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' txtSize holds the rate in the update panel, so it gets the same letter filter as cmbrt.
    ''' </summary>
    Private Sub txtSize_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSize.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtSize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSize.TextChanged
    End Sub
End Class
