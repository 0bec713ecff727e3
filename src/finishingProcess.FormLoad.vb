' Fills the finishing-process form's pickers from the MySQL tables finisher and finishingtype
' through the shared connection con, and hides the rate and length controls on load. Choosing a
' finisher id reads that finisher's row into three labels and shows gbLength. Choosing an entry in
' listFin records a stock table name in tableName, calls stockTables and copies lishMain's item
' texts into ComboBox1. sprat_len_bre turns the size text in TextBox3 into a length figure and
' writes it into the last row of ListView1. The loaders catch database errors, so a failed query
' leaves a list short rather than stopping the form.
Imports MySql.Data.MySqlClient

Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbFinEdit As System.Windows.Forms.ComboBox
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmblenopt As System.Windows.Forms.ComboBox
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Button42 As System.Windows.Forms.Button
    Friend WithEvents Button43 As System.Windows.Forms.Button
    Friend WithEvents Panel19 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Holds listFin's SelectedIndices collection, assigned again on each selection change.
    ''' </summary>
    Private index As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Name of the stock table chosen in listFin; it keeps its previous value when the selected
    ''' text matches none of the four known entries.
    ''' </summary>
    Dim tableName As String

    ''' <summary>
    ''' The loaders run before the controls are hidden. Button13 and Button14 start disabled and
    ''' btnSendToStock starts enabled.
    ''' </summary>
    Private Sub finishingProcess_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Button14.Enabled = False
        Button13.Enabled = False
        btnSendToStock.Enabled = True
        loadFinishingType()
        loadfinisherID()
        loadfinisher()
        loadWork()
        Load_pckqlt_dsgn()
        lod_bleno()
        lod_fin_data()
        txtRate1Rec.Visible = False
        lbRateRec.Visible = False
        chkLen.Visible = False
        txtLen1.Visible = False
        cmblenopt.Visible = False
        Panel17.Visible = False
        Label50.Visible = False
        Label51.Visible = False
        ComboBox7.Visible = False
        ComboBox8.Visible = False
        Button36.Visible = False
        Panel18.Visible = False

    End Sub

    ''' <summary>
    ''' Parses TextBox3 as two numbers joined by x, each with an optional part after a dot, and
    ''' writes a figure chosen by cmblenopt into sub-item 7 of the last ListView1 row. The value
    ''' before x becomes breath and the value after it becomes len. For "5.6x8.2" breath is 5.5 and
    ''' len is 8, so "Length 2" writes 16 and "Width 2" writes 11. It returns nothing; its only
    ''' effect is the ListView change. Non-numeric parts throw on conversion, since nothing here
    ''' catches them.
    ''' </summary>
    Function sprat_len_bre()
        Dim st As String
        Dim len, breath As Decimal
        Dim tp1, tp3 As Integer
        Dim dec_itm_len, dec_temp2 As String
        st = TextBox3.Text
        For tp1 = 1 To st.Length Step 1
            If Mid(st, tp1, 1) = "x" Or Mid(st, tp1, 1) = "X" Then
                dec_itm_len = Mid(st, 1, tp1 - 1)
                ' If the text holds several x characters, the last one decides the split. An x is
                ' required: without one, no length is worked out.
                dec_temp2 = Mid(st, tp1 + 1, st.Length)
            End If
        Next
        ' Without an x there is nothing to split, so the function leaves the ListView untouched.
        If dec_itm_len Is Nothing Then Exit Function

        ' The digits after the dot are read as a whole number and rounded to halves: 0 to 3 add
        ' nothing, 4 to 9 add 0.5, 10 and 11 add 1, and 12 or more add nothing. So "5.6" gives
        ' 5.5, "5.10" gives 6 and "5.2" gives 5.
        tp3 = 0
        For tp1 = 1 To dec_itm_len.Length Step 1
            If Mid(dec_itm_len, tp1, 1) = "." Then
                breath = Mid(dec_itm_len, 1, tp1 - 1)
                tp3 = Mid(dec_itm_len, tp1 + 1, dec_itm_len.Length)
                If tp3 >= 0 And tp3 <= 3 Then
                    breath = breath + 0.0
                ElseIf tp3 > 3 And tp3 <= 9 Then
                    breath = breath + 0.5
                ElseIf tp3 > 9 And tp3 < 12 Then
                    breath = breath + 1.0
                End If
            End If
        Next

        ' len is still zero at this point, so this branch runs when the first part had no dot or
        ' rounded to zero. Both parts are then converted whole, so "5x8" gives breath 5 and len 8.
        ' If the second part has a dot, the loop below overwrites len with its rounded value.
        If len = 0 And breath = 0 Then
            len = dec_temp2
            breath = dec_itm_len
        ElseIf InStr(dec_temp2, ".") = 0 Then
            len = dec_temp2
        End If

        ' Applies the same rounding as for breath to the part after x: "8.5" gives 8.5 and "8.11"
        ' gives 9.
        For tp1 = 1 To dec_temp2.Length Step 1
            If Mid(dec_temp2, tp1, 1) = "." Then
                len = Mid(dec_temp2, 1, tp1 - 1)
                tp3 = Mid(dec_temp2, tp1 + 1, dec_temp2.Length)
                If tp3 >= 0 And tp3 <= 3 Then
                    len = len + 0.0
                ElseIf tp3 > 3 And tp3 <= 9 Then
                    len = len + 0.5
                ElseIf tp3 > 9 And tp3 < 12 Then
                    len = len + 1.0
                End If
            End If
        Next

        Dim i As Integer
        Dim in_len As Decimal
        ' Any non-empty choice writes to the last ListView1 item, so the list needs at least one
        ' row or the index i - 1 is out of range.
        If cmblenopt.Text <> vbNullString Or cmblenopt.Text <> "" Then
            i = ListView1.Items.Count
            If cmblenopt.Text = "Length 1" Then
                in_len = len
                ListView1.Items(i - 1).SubItems(7).Text = CStr(in_len)
            ElseIf cmblenopt.Text = "Length 2" Then
                in_len = 2 * len
                ListView1.Items(i - 1).SubItems(7).Text = CStr(in_len)
            ElseIf cmblenopt.Text = "Width 1" Then
                in_len = breath
                ListView1.Items(i - 1).SubItems(7).Text = CStr(in_len)
            ElseIf cmblenopt.Text = "Width 2" Then
                in_len = 2 * breath
                ListView1.Items(i - 1).SubItems(7).Text = CStr(in_len)
            Else
                ' Any other non-empty text gives the perimeter, twice breath plus twice len, which
                ' is 27 for "5.6x8.2".
                in_len = (2 * breath) + (2 * len)
                ListView1.Items(i - 1).SubItems(7).Text = CStr(in_len)
            End If
        End If

    End Function

    Private Sub cmbFinId_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbFinId.KeyDown
        ' Pressing Enter moves focus on to ComboBox1 for keyboard entry.
        If e.KeyCode = Keys.Enter Then
            ComboBox1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Clears ComboBox2, then looks the selected id up through a parameter rather than by joining
    ''' it into the SQL text. gbLength is shown whether or not the lookup found a row.
    ''' </summary>
    Private Sub cmbFinId_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFinId.SelectedIndexChanged
        ComboBox2.Text = ""
        Dim st As Object
        st = "select * from finisher where fid=@fid"
        Dim cmd As MySqlCommand
        Dim dtrp As MySqlDataReader
        Dim e1 As Exception
        Try
            cmd = New MySqlCommand(st, con)
            cmd.Parameters.AddWithValue("@fid", cmbFinId.Text)
            dtrp = cmd.ExecuteReader
            ' Columns are read by position from select *, so the labels depend on the finisher
            ' table's column order: 1 is the name, 2 the branch and 9 the contact. If no row
            ' matches, GetString throws and the labels are cleared.
            dtrp.Read()
            lbName.Text = "Name : " & dtrp.GetString(1)
            lbBranch.Text = "Branch : " & dtrp.GetString(2)
            lbContact.Text = "Contact : " & dtrp.GetString(9)
            dtrp.Close()
        Catch e1
            lbName.Text = "Name : "
            lbBranch.Text = "Branch : "
            lbContact.Text = "Contact : "
        Finally
            ' The reader may already be closed, or may be Nothing if ExecuteReader failed. Any
            ' error from this second Close is swallowed.
            Try
                dtrp.Close()
            Catch e1
            End Try
        End Try
        gbLength.Visible = True
    End Sub

    ''' <summary>
    ''' Appends every finisher id to cbFinisherId and its autocomplete list without clearing either
    ''' first, so each call adds the ids again. Errors are swallowed, and the Boolean result is
    ''' never set, so it is always False.
    ''' </summary>
    Function loadfinisherID() As Boolean
        Dim st As Object
        st = "select fid from finisher"
        Dim cmd As MySqlCommand
        Dim dtrp As MySqlDataReader
        Dim e As Exception
        Try
            cmd = New MySqlCommand(st, con)
            dtrp = cmd.ExecuteReader

            While dtrp.Read
                cbFinisherId.Items.Add(dtrp.GetString(0))
                cbFinisherId.AutoCompleteCustomSource.Add(dtrp.GetString(0))
            End While
            dtrp.Close()
        Catch e
        Finally
            If dtrp IsNot Nothing Then dtrp.Close()
        End Try
    End Function

    ''' <summary>
    ''' Clears the item lists of the three finisher combos first, so calling it again rebuilds them;
    ''' cmbFinRec's autocomplete list is only appended to. Like loadfinisherID, it swallows errors
    ''' and returns False.
    ''' </summary>
    Function loadfinisher() As Boolean
        cmbFinId.Items.Clear()
        cmbFinRec.Items.Clear()
        cmbFinEdit.Items.Clear()
        Dim st As Object
        st = "select fid from finisher"
        Dim cmd As MySqlCommand
        Dim dtrp As MySqlDataReader
        Dim e As Exception
        Try
            cmd = New MySqlCommand(st, con)
            dtrp = cmd.ExecuteReader

            While dtrp.Read
                cmbFinId.Items.Add(dtrp.GetValue(0))
                cmbFinRec.Items.Add(dtrp.GetValue(0))
                cmbFinRec.AutoCompleteCustomSource.Add(dtrp.GetString(0))
                cmbFinEdit.Items.Add(dtrp.GetValue(0))
            End While
            dtrp.Close()
        Catch e
        Finally
            If dtrp IsNot Nothing Then dtrp.Close()
        End Try
    End Function

    Private Sub rbRunning_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbRunning.CheckedChanged

    End Sub

    Private Sub rbSqr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSqr.CheckedChanged
    End Sub

    ''' <summary>
    ''' Shows one rate box and hides the second length box, the second rate box and the height
    ''' check. CheckedChanged fires on both checking and unchecking, so this runs either way.
    ''' </summary>
    Private Sub rbWhole_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWhole.CheckedChanged
        lbRate.Visible = True
        ChkHeight.Visible = False
        txtLen2.Visible = False
        txtRate1.Visible = True
        txtRate2.Visible = False
    End Sub

    Private Sub chkLen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLen.CheckedChanged

    End Sub

    Private Sub ChkHeight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkHeight.CheckedChanged


    End Sub

    ''' <summary>
    ''' Puts the first column of each finishingtype row into the three work lists, which are cleared
    ''' first. Unlike the finisher loaders, it reports a failure in a message box.
    ''' </summary>
    Function loadWork() As Boolean
        listIssue.Items.Clear()
        listFinRec.Items.Clear()
        listIssuRec.Items.Clear()
        Dim st As Object
        st = "select * from finishingtype"
        Dim cmd As MySqlCommand
        Dim dtrp As MySqlDataReader
        Dim e As Exception
        Try
            cmd = New MySqlCommand(st, con)
            dtrp = cmd.ExecuteReader

            While dtrp.Read
                listIssue.Items.Add(dtrp.GetString(0))
                listFinRec.Items.Add(dtrp.GetValue(0))
                listIssuRec.items.add(dtrp.GetValue(0))
            End While
            dtrp.Close()
        Catch e
            MsgBox("Error in Loading Work.", vbCritical, "Error")
        Finally
            If dtrp IsNot Nothing Then dtrp.Close()
        End Try
    End Function


    Private Sub btnMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Each of the three recognised texts leads to the same stockTables call. Any other text,
    ''' including "Finishing Stock", calls nothing.
    ''' </summary>
    Function showDataBy() As Boolean
        If listFin.Items.Item(ind).Text = "Raw Stock" Then
            stockTables()

        ElseIf listFin.Items.Item(ind).Text = "Finished Stock" Then
            stockTables()
        ElseIf listFin.Items.Item(ind).Text = "Temp Stock" Then
            stockTables()
        End If
    End Function

    ''' <summary>
    ''' Recolours every item on each click: selected items turn pink and the rest turn white.
    ''' </summary>
    Private Sub listFin_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles listFin.MouseClick
        Dim ind As Integer
        For ind = 0 To listFin.Items.Count - 1
            If listFin.Items.Item(ind).Selected Then
                listFin.Items.Item(ind).BackColor = Color.Pink
            Else
                listFin.Items.Item(ind).BackColor = Color.White
            End If
        Next
    End Sub

    Private Sub listFin_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listFin.SelectedIndexChanged
        index = listFin.SelectedIndices
        ComboBox2.Text = ""
        ' With several items selected, the last recognised one decides tableName and the label.
        For Each ind In index
            If listFin.Items.Item(ind).Text = "Raw Stock" Then
                tableName = "rawstock"
                Label5.Text = "Currently Showing " + tableName
            ElseIf listFin.Items.Item(ind).Text = "Temp Stock" Then
                tableName = "tempstock"
                Label5.Text = "Currently Showing " + tableName
            ElseIf listFin.Items.Item(ind).Text = "Finished Stock" Then
                tableName = "finishedstock"
                Label5.Text = "Currently Showing " + tableName
            ElseIf listFin.Items.Item(ind).Text = "Finishing Stock" Then
                tableName = "finishingstock"
                Label5.Text = "Currently Showing " + tableName
            End If
        Next
        ' stockTables, show_carpetno and the button change run even when no recognised item was
        ' selected, using whatever tableName held before.
        stockTables()
        show_carpetno()
        btnSendToStock.Enabled = True

    End Sub
    ''' <summary>
    ''' Rebuilds ComboBox1's items from the text of each lishMain item. The autocomplete list is not
    ''' cleared, so repeated calls append the same texts again.
    ''' </summary>
    Function show_carpetno() As Boolean

        Dim ind As Integer
        ComboBox1.Items.Clear()
        For ind = 0 To lishMain.Items.Count - 1
            ComboBox1.Items.Add(lishMain.Items(ind).Text)
            ComboBox1.AutoCompleteCustomSource.Add(lishMain.Items(ind).Text)
        Next
    End Function
End Class
