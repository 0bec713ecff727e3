' Fills ListView1 with issue records matching the filter boxes, using a fixed chain of queries
' over the shared connection con. Pressing Enter in txtId runs lod_slp_Osno and then load_infoid.
' load_infoid first gathers (wf, osno) pairs from isudetails and expands each pair into issueorder
' keys, kept in four parallel lists. It adds one grid row per key, then fills each row in place
' with quality, design, colour, shape, collection number and two isumasterrate values. Later
' passes read subitems written by earlier ones, so the passes must run in this order, and each
' reader is closed before the next command uses con. lodosno separately loads the order-sheet
' numbers into txtOrderSheet.
Imports MySql.Data.MySqlClient

Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    Public Function load_infoid()
        Dim old_Barcode As String
        Dim slpno As String
        ' srtNo, strtBleNo, h_ordersheet and strsr are parallel lists: index c in each describes
        ' the same issueorder key (tno, startbale, osno, slipno), and row c of ListView1 is built
        ' from that key. q_srno and p_sheet form a second parallel pair holding the wf and osno
        ' values from the first query.
        Dim srtNo As New List(Of Integer)
        Dim h_ordersheet As New List(Of String)
        Dim strsr As New List(Of String)
        Dim q_srno As New List(Of Integer)
        Dim p_sheet As New List(Of String)
        Dim strtBleNo As New List(Of Integer)
        Dim part_exist As Boolean = False
        Dim iwPart As Integer = 0
        Dim quer As String
        ' The grid is emptied so that row indices restart at zero, because every later pass
        ' addresses rows by loop index.
        ListView1.Items.Clear()
        Label11.Visible = True
        Label3.Visible = True
        Label16.Visible = False
        strsz.Clear()
        h_ordersheet.Clear()
        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader

        Dim command As MySqlCommand

        Dim reader1, reader4 As MySqlDataReader
        Dim command5, command6 As MySqlCommand
        Dim cmds As MySqlCommand
        Dim readers As MySqlDataReader


        ' Branches go from the most specific filter set down to the least. Every branch needs
        ' txtId, txtSlipNo adds slipno, and quality, design (txtdesgn, matched against ph) and
        ' order sheet each add a condition when filled. Example: id, quality and order sheet
        ' filled, with slip and design empty, fails every slip branch and the branches needing a
        ' design or an empty quality. It lands on the id, quality and osno query.
        If txtSlipNo.Text <> "" And txtId.Text <> "" And txtqlity.Text <> "" And txtdesgn.Text <> "" And txtOrderSheet.Text <> "" Then
            quer = "select distinct wf,osno from isudetails where id=@id and slipno =@slipno and quality =" & _
            "@quality and ph =@ph and osno=@osno"

        ElseIf txtSlipNo.Text <> "" And txtId.Text <> "" And txtqlity.Text <> "" And txtdesgn.Text <> "" Then
            quer = "select distinct wf,osno from isudetails where id=@id and slipno =@slipno and quality =" & _
            "@quality and ph =@ph"

        ElseIf txtSlipNo.Text <> "" And txtId.Text <> "" And txtqlity.Text = "" And txtdesgn.Text <> "" And txtOrderSheet.Text <> "" Then
            quer = "select distinct wf,osno from isudetails where id=@id and slipno =@slipno and ph =@ph and osno=@osno"

        ElseIf txtSlipNo.Text <> "" And txtId.Text <> "" And txtqlity.Text = "" And txtdesgn.Text <> "" Then
            quer = "select distinct wf,osno from isudetails where id=@id and slipno =@slipno and ph =@ph"

        ElseIf txtSlipNo.Text <> "" And txtId.Text <> "" And txtqlity.Text <> "" And txtdesgn.Text = "" And txtOrderSheet.Text <> "" Then
            quer = "select distinct wf,osno from isudetails where id=@id and slipno =@slipno and quality =@quality and osno=@osno "


        ElseIf txtSlipNo.Text <> "" And txtId.Text <> "" And txtqlity.Text <> "" And txtdesgn.Text = "" Then
            quer = "select distinct wf,osno from isudetails where id=@id and slipno =@slipno and quality =@quality"

        ElseIf txtSlipNo.Text <> "" And txtId.Text <> "" And txtOrderSheet.Text <> "" Then
            quer = "select distinct wf,osno from isudetails where id=@id and slipno =@slipno and osno=@osno"

        ElseIf txtSlipNo.Text <> "" And txtId.Text <> "" Then
            quer = "select distinct wf,osno from isudetails where id=@id and slipno =@slipno"

        ElseIf txtId.Text <> "" And txtqlity.Text <> "" And txtdesgn.Text <> "" And txtOrderSheet.Text <> "" Then
            quer = "select distinct wf,osno from isudetails where id=@id and quality =@quality and ph =@ph and osno=@osno"

        ElseIf txtId.Text <> "" And txtqlity.Text = "" And txtdesgn.Text <> "" And txtOrderSheet.Text <> "" Then
            quer = "select distinct wf,osno from isudetails where id=@id and ph =@ph and osno=@osno"

        ElseIf txtId.Text <> "" And txtqlity.Text <> "" And txtdesgn.Text = "" And txtOrderSheet.Text <> "" Then
            quer = "select distinct wf,osno from isudetails where id=@id and quality =@quality and osno=@osno"

        ElseIf txtId.Text <> "" And txtqlity.Text <> "" And txtdesgn.Text <> "" Then
            quer = "select distinct wf,osno from isudetails where id=@id and quality =@quality and ph =@ph"

        ElseIf txtId.Text <> "" And txtqlity.Text <> "" And txtdesgn.Text = "" Then
            quer = "select distinct wf,osno from isudetails where id=@id and quality =@quality"

        ElseIf txtId.Text <> "" And txtqlity.Text = "" And txtdesgn.Text <> "" Then
            quer = "select distinct wf,osno from isudetails where id=@id and ph =@ph"

        ElseIf txtId.Text <> "" And txtOrderSheet.Text <> "" Then
            quer = "select distinct wf,osno from isudetails where id=@id and osno=@osno"

        ElseIf txtId.Text <> "" Then
            quer = "select distinct wf,osno from isudetails where id=@id"
        End If
        ' An empty txtId matches no branch, so quer stays Nothing and the grid is left cleared.
        If quer Is Nothing Then
            Exit Function
        End If

        ' All five parameters are bound whichever branch was chosen, so each query text can refer
        ' to any of them by name.
        cmd = New MySqlCommand(quer, con)
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        cmd.Parameters.AddWithValue("@quality", txtqlity.Text)
        cmd.Parameters.AddWithValue("@ph", txtdesgn.Text)
        cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
        ' The reader opens outside the Try, so a failing query reaches the caller. A failure while
        ' reading only closes the reader and keeps the pairs collected so far.
        reader = cmd.ExecuteReader
        Try

            While reader.Read
                q_srno.Add(reader.GetValue(0))
                p_sheet.Add(reader.GetString(1))
            End While
            reader.Close()
        Catch ex As Exception
            reader.Close()
        End Try

        ' Each (wf, osno) pair expands into issueorder rows whose tno equals the wf value. Slipno
        ' is filtered only when a slip was typed. Without one, a pair can yield rows from several
        ' slips, and strsr records each row's own slip.
        For z As Integer = 0 To q_srno.Count - 1
            Dim quer1 As String
            If txtSlipNo.Text <> "" And txtId.Text <> "" Then
                quer1 = "select tno,startbale,osno,slipno from issueorder where osno=@osno and id=@id and tno=@tno and slipno=@slipno"
            Else
                quer1 = "select tno,startbale,osno,slipno from issueorder where osno=@osno and id=@id and tno=@tno"
            End If

            cmds = New MySqlCommand(quer1, con)
            cmds.Parameters.AddWithValue("@osno", p_sheet.Item(z))
            cmds.Parameters.AddWithValue("@id", txtId.Text)
            cmds.Parameters.AddWithValue("@tno", CStr(q_srno.Item(z)))
            cmds.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            ' This reader must be closed before the next command runs, because a MySQL connection
            ' allows only one open reader at a time.
            readers = cmds.ExecuteReader
            Do While readers.Read
                srtNo.Add(readers.GetValue(0))
                strtBleNo.Add(readers.GetValue(1))
                h_ordersheet.Add(readers.GetString(2))
                strsr.Add(readers.GetString(3))
            Loop
            readers.Close()
        Next
        ' One grid row per collected key. The slipno is the typed slip or, when none was typed,
        ' the key's own slip from strsr, so the lookup finds the same issueorder row that produced
        ' the key.
        For c = 0 To srtNo.Count - 1

            iwPart = 0
            part_exist = False
            Dim quer1 As String
            quer1 = "select * from issueorder where osno=@osno and id=@id and tno=@tno and startbale=@startbale and slipno=@slipno"

            command = New MySqlCommand(quer1, con)
            command.Parameters.AddWithValue("@osno", h_ordersheet.Item(c))
            command.Parameters.AddWithValue("@id", txtId.Text)
            command.Parameters.AddWithValue("@tno", CStr(srtNo.Item(c)))
            command.Parameters.AddWithValue("@startbale", CStr(strtBleNo.Item(c)))
            If txtSlipNo.Text = "" Then
                command.Parameters.AddWithValue("@slipno", strsr.Item(c))
            Else
                command.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            End If
            ' Only the first matching row is used (Exit While). The later passes rely on these
            ' subitem positions: 2-4 hold quality, design and colour; 5 holds column 10, later
            ' used as the size for the rate lookup; 6 holds shape; 13 the collection number; 18-19
            ' the rate values.
            reader = command.ExecuteReader
            While reader.Read
                iwPart = iwPart + 1
                slpno = reader.GetValue(7)
                old_Barcode = reader.GetValue(8)

                ListView1.Items.Add(reader.GetString(3))
                ' Rows are addressed by c rather than by the item just added. They line up with
                ' the parallel lists only while every earlier pass added exactly one row.
                ListView1.Items(c).SubItems.Add(slpno & "-" & old_Barcode)
                ListView1.Items(c).SubItems.Add(" ")
                ListView1.Items(c).SubItems.Add(" ")
                ListView1.Items(c).SubItems.Add(" ")
                ListView1.Items(c).SubItems.Add(reader.GetString(10))
                ListView1.Items(c).SubItems.Add(" ")
                ListView1.Items(c).SubItems.Add(reader.GetValue(6))
                ListView1.Items(c).SubItems.Add("0.00")
                ListView1.Items(c).SubItems.Add("0.00")
                ListView1.Items(c).SubItems.Add("---")
                ListView1.Items(c).SubItems.Add(srtNo.Item(c))
                ListView1.Items(c).SubItems.Add(slpno & "-" & old_Barcode)
                ListView1.Items(c).SubItems.Add(" ")
                ListView1.Items(c).SubItems.Add(" ")
                ListView1.Items(c).SubItems.Add(h_ordersheet.Item(c))
                ListView1.Items(c).SubItems.Add(reader.GetValue(2))
                ListView1.Items(c).SubItems.Add(reader.GetValue(9))
                ListView1.Items(c).SubItems.Add(" ")
                ListView1.Items(c).SubItems.Add(" ")
                ListView1.Items(c).SubItems.Add(reader.GetString(5))
                ListView1.Items(c).SubItems.Add(reader.GetString(6))
                Exit While

            End While
            ' This runs after the loop, with the reader still on the row left by Exit While.
            ' Columns 9 and 2 are the values also placed in subitems 17 and 16. With several keys,
            ' the last key's values are the ones left in these controls.
            dtpDD.Text = reader.GetValue(9)
            lblIssueDate.Text = reader.GetValue(2)
            reader.Close()
        Next
        ' Subitems 2-4 come from isudetails (quality, ph, wp) or, with CheckBox4 checked, from
        ' sheetdetails (quality, design, color). If several rows match, the last one read wins; if
        ' none match, the single-space placeholders stay.
        For zaq = 0 To srtNo.Count - 1
            Dim quer2 As String
            If Not CheckBox4.Checked Then
                quer2 = "select quality, ph, wp from isudetails where osno=@osno and wf=@tno and id =@id"
            Else
                quer2 = "select quality, design, color from sheetdetails where osno=@osno and tno=@tno"
            End If
            command = New MySqlCommand(quer2, con)
            command.Parameters.AddWithValue("@osno", h_ordersheet.Item(zaq))
            command.Parameters.AddWithValue("@tno", CStr(srtNo.Item(zaq)))
            command.Parameters.AddWithValue("@id", txtId.Text)
            reader = command.ExecuteReader
            While reader.Read
                ListView1.Items.Item(zaq).SubItems(2).Text = reader.GetValue(0)
                ListView1.Items.Item(zaq).SubItems(3).Text = reader.GetValue(1)
                ListView1.Items.Item(zaq).SubItems(4).Text = reader.GetString(2)

            End While
            reader.Close()
            ' Shape goes into subitem 6; if several sheetdetails rows match, the last one read
            ' wins.
            Dim quer_size As String = "select shape,siz from sheetdetails where osno=@osno and tno=@tno"
            command = New MySqlCommand(quer_size, con)
            command.Parameters.AddWithValue("@osno", h_ordersheet.Item(zaq))
            command.Parameters.AddWithValue("@tno", CStr(srtNo.Item(zaq)))
            reader = command.ExecuteReader
            While reader.Read
                ListView1.Items.Item(zaq).SubItems(6).Text = reader.GetString(0)
            End While
            reader.Close()
        Next

        ' This pass needs subitems 2-4 from the previous pass, so it must run after it. The result
        ' of Read is not checked. When no collection matches, GetValue fails and the Catch writes
        ' an empty string instead.
        For zaq = 0 To srtNo.Count - 1
            Dim quer_Coll As String
            quer_Coll = "select collectionno from collection where quality=@quality and design=@design and color=@color"
            command5 = New MySqlCommand(quer_Coll, con)
            command5.Parameters.AddWithValue("@quality", ListView1.Items.Item(zaq).SubItems(2).Text)
            command5.Parameters.AddWithValue("@design", ListView1.Items.Item(zaq).SubItems(3).Text)
            command5.Parameters.AddWithValue("@color", ListView1.Items.Item(zaq).SubItems(4).Text)
            reader4 = command5.ExecuteReader
            reader4.Read()
            Try
                ListView1.Items.Item(zaq).SubItems(13).Text = reader4.GetValue(0)

            Catch ex As Exception
                ListView1.Items.Item(zaq).SubItems(13).Text = ""


            End Try
            reader4.Close()



        Next

        ' Rate values are keyed on osno, id, quality, design, the size in subitem 5, and the key's
        ' slip from strsr, which equals the typed slip whenever one was entered. Columns 3 and 5
        ' go to subitems 18 and 19, and both become "0" when no row matches.
        For zaq = 0 To srtNo.Count - 1
            Dim quer_rt As String
            quer_rt = "select * from isumasterrate where osno=@osno and id=@id and qlty=@qlty and design=@design and siz=@siz and slipno=@slipno"
            command6 = New MySqlCommand(quer_rt, con)
            command6.Parameters.AddWithValue("@osno", h_ordersheet.Item(zaq))
            command6.Parameters.AddWithValue("@id", txtId.Text)
            command6.Parameters.AddWithValue("@qlty", ListView1.Items.Item(zaq).SubItems(2).Text)
            command6.Parameters.AddWithValue("@design", ListView1.Items.Item(zaq).SubItems(3).Text)
            command6.Parameters.AddWithValue("@siz", ListView1.Items.Item(zaq).SubItems(5).Text)
            command6.Parameters.AddWithValue("@slipno", strsr.Item(zaq))
            reader1 = command6.ExecuteReader
            reader1.Read()
            Try
                ListView1.Items.Item(zaq).SubItems(18).Text = reader1.GetValue(3)
                ListView1.Items.Item(zaq).SubItems(19).Text = reader1.GetValue(5)
            Catch ex As Exception
                ListView1.Items.Item(zaq).SubItems(18).Text = "0"
                ListView1.Items.Item(zaq).SubItems(19).Text = "0"

            End Try
            reader1.Close()


        Next




        ' updateQnty is reached only after every row has been fully filled by the passes above.
        updateQnty()


    End Function

    Private Sub txtSlipNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSlipNo.LostFocus


    End Sub

    ''' <summary>
    ''' With CheckBox9 checked, choosing a slip moves focus straight to txtId so the id can be
    ''' entered next.
    ''' </summary>
    Private Sub txtSlipNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSlipNo.SelectedIndexChanged
        If CheckBox9.Checked = True Then
            txtId.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter runs lod_slp_Osno before load_infoid, so whatever it sets on the form is already in
    ''' place when the grid is rebuilt.
    ''' </summary>
    Private Sub txtId_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtId.KeyDown
        If e.KeyCode = Keys.Enter Then
            lod_slp_Osno()
            Me.load_infoid()
        End If
    End Sub

    Private Sub txtId_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtId.SelectedIndexChanged
        If CheckBox9.Checked = True Then


        End If
    End Sub

    ''' <summary>
    ''' Appends every distinct osno from ordersheet, in sorted order, to both the drop-down items
    ''' and the autocomplete source of txtOrderSheet. Neither list is cleared first, so each call
    ''' adds the numbers again. Read errors are swallowed, and the Finally block closes the reader
    ''' whether or not the loop completed.
    ''' </summary>
    Function lodosno()
        Dim quer10 As String = "select distinct(osno) from ordersheet order by osno"
        Dim command As MySqlCommand = New MySqlCommand(quer10, con)
        Dim readers6 As MySqlDataReader = command.ExecuteReader
        Try
            While readers6.Read
                Me.txtOrderSheet.Items.Add(readers6.GetString(0))
                Me.txtOrderSheet.AutoCompleteCustomSource.Add(readers6.GetString(0))

            End While
            readers6.Close()
        Catch ex As Exception

        Finally
            readers6.Close()
        End Try
    End Function

End Class
