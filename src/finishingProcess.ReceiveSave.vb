' Receives carpets back from finishers and keeps the row editor of ListView1 in step with rates
' and areas. Button17_Click walks ListView2 and, for each carpet, may copy it into tempstock, then
' closes its open row in the finishing table that the finishing type maps to, and for local sales
' adjusts or deletes its packingdetail row. cmblenopt_KeyDown writes the entry boxes into the last
' row of ListView1, looks up the rate and area, and totals column 7. Shared state drives both
' paths: fi_type picks the flow, CheckBox3 switches to return mode, and lookups read on con1 while
' writes go through con.
Imports MySql.Data.MySqlClient
Imports System.Data
Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Focus lands here after a row is finished in cmblenopt_KeyDown or with Enter in TextBox1, and
    ''' its own Enter moves on to ComboBox1.
    ''' </summary>
    Friend WithEvents Button12 As System.Windows.Forms.Button
    ''' <summary>
    ''' lod_fin_data fills this with distinct order sheet numbers, as items and as autocomplete
    ''' entries.
    ''' </summary>
    Friend WithEvents cmbodrno As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' lod_fin_data fills this with distinct finisher ids.
    ''' </summary>
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' lod_fin_data fills this with distinct finishing names.
    ''' </summary>
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Checks run in order: confirmation, challan number, at least one carpet in ListView2, and a
    ''' finisher in cmbFinRec. Each check that fails shows a message and stops before any database
    ''' work. Each carpet is then handled on its own, with its own reads and writes, so carpets
    ''' already written stay written if a later one stops the loop.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        If MsgBox("Are you sure to Recieve Carpet?", vbYesNo, "Recieve Data") = vbNo Then
            Exit Sub
        End If
        If txtchal.Text = "" Then
            MsgBox("Please Enter Challan No.")
        Else

            Dim rstock_update, stype As String
            Dim scount As Integer = 0
            txtUpdate.Text = ""
            If (ListView2.Items.Count = 0) Then
                MsgBox("Please Select Carpet From Enter Carpet No. To Issue  ", MsgBoxStyle.Information, "Selection Error")
            ElseIf (cmbFinRec.Text = Nothing) Then
                MsgBox("Please Select Finisher ID", MsgBoxStyle.Information, "Selection Error")
            Else
                Dim avl As Boolean = False
                Dim tble As String = "tempstock"
                Dim cmd As New MySqlCommand
                ' ListView2 row layout as used below: Text is the bale or carpet number,
                ' SubItems(1) the order number, SubItems(11) the finishing type name, SubItems(10)
                ' the rate, SubItems(12) the penalty and SubItems(8) the length option.
                For scount = 0 To ListView2.Items.Count - 1
                    avl = False
                    ' con1 is reopened for each carpet so the lookup readers below start on a
                    ' fresh connection.
                    con1.Close()
                    con1.Open()
                    ' For local sales the stock copy is skipped unless CheckBox3 marks the carpet
                    ' as a return. Every other finishing type always goes through the stock
                    ' lookup.
                    If fi_type <> "LOCAL SALES" Or CheckBox3.Checked = True Then
                        rstock_update = "select * from rawstock where baleno=@baleno "
                        cmd = New MySqlCommand(rstock_update, con1)
                        cmd.Parameters.AddWithValue("@baleno", ListView2.Items(scount).Text)
                        Dim read As MySqlDataReader = cmd.ExecuteReader
                        Dim iWeaverNo As Integer = 0
                        While read.Read
                            avl = True
                            ' The weaver number is read from rawstock column 12 and stays 0 when
                            ' the carpet is found only in finishedstock or column 12 is empty.
                            iWeaverNo = Val("" & read.GetValue(12))
                        End While
                        ' A carpet missing from rawstock is looked up in finishedstock instead. If
                        ' it is in neither table, avl stays False and no tempstock row is written.
                        If avl = False Then
                            read.Close()
                            rstock_update = "select * from finishedstock where baleno=@baleno "
                            cmd = New MySqlCommand(rstock_update, con1)
                            cmd.Parameters.AddWithValue("@baleno", ListView2.Items(scount).Text)
                            read = cmd.ExecuteReader
                            While read.Read
                                avl = True
                            End While
                        End If
                        ' An error from the insert is shown and ends the save before this
                        ' carpet's finishing row is updated; Finally closes the reader.
                        Try
                            If avl = True Then
                                ' The eighth column is always written as the literal 1, and @p8 is
                                ' always "No". The insert has no column list, so the values must
                                ' follow the table's column order.
                                stype = "insert into tempstock values(@p0, @p1, @p2, @p3, @p4, @p5, @p6, 1 ,@p7, @p8, @p9, @p10, @p11 )"
                                Dim cmd3 As MySqlCommand
                                ' The insert runs on con because the reader on con1 is still open
                                ' at this point, and a MySqlConnection allows only one open reader
                                ' at a time.
                                cmd3 = New MySqlCommand(stype, con)
                                cmd3.Parameters.AddWithValue("@p0", ListView2.Items(scount).SubItems(1).Text)
                                ' Most values get a trailing space appended, so the stored text
                                ' differs from the list text by that space.
                                cmd3.Parameters.AddWithValue("@p1", ListView2.Items(scount).SubItems(0).Text & " ")
                                cmd3.Parameters.AddWithValue("@p2", ListView2.Items(scount).SubItems(3).Text & " ")
                                cmd3.Parameters.AddWithValue("@p3", ListView2.Items(scount).SubItems(4).Text & " ")
                                cmd3.Parameters.AddWithValue("@p4", ListView2.Items(scount).SubItems(6).Text & " ")
                                cmd3.Parameters.AddWithValue("@p5", ListView2.Items(scount).SubItems(5).Text & " ")
                                cmd3.Parameters.AddWithValue("@p6", read.GetValue(6) & " ")
                                cmd3.Parameters.AddWithValue("@p7", ListView2.Items(scount).SubItems(9).Text & " ")
                                cmd3.Parameters.AddWithValue("@p8", "No" & " ")
                                cmd3.Parameters.AddWithValue("@p9", ListView2.Items(scount).SubItems(11).Text & " ")
                                cmd3.Parameters.AddWithValue("@p10", datIssuRec.Text)
                                cmd3.Parameters.AddWithValue("@p11", iWeaverNo & " ")
                                cmd3.ExecuteNonQuery()
                                read.Close()
                            End If
                        Catch ex As Exception
                            MsgBox("Error While Save Data", MsgBoxStyle.Exclamation, "Error")
                            Exit Sub
                        Finally
                            read.Close()
                        End Try
                    End If

                    Dim max As Integer
                    Dim fintype As String = ""
                    Dim slen2 As String = ""
                    ' The target table name is built as "FINISHING" plus column 1 of the last
                    ' matching finishingtype row. For example, a value of 2 gives FINISHING2. With
                    ' no matching row fintype stays empty and the update below names no table.
                    Dim str_2 As String = "select * from finishingtype where finishingname= @finishingname"
                    Dim cm As MySqlCommand = New MySqlCommand(str_2, con)
                    cm.Parameters.AddWithValue("@finishingname", ListView2.Items(scount).SubItems(11).Text & " ")
                    Dim rd As MySqlDataReader = cm.ExecuteReader
                    While rd.Read
                        fintype = "FINISHING" & rd.GetValue(1)
                    End While
                    rd.Close()
                    ' Return mode zeroes rate1 and writes "Return" as the length option. It takes
                    ' no penalty or length from the list.
                    If CheckBox3.Checked = True Then
                        stype = "update " & fintype & " set instock=0,rdat=@rdat,rate1='" & 0 & _
                                "',lenoption='" & "Return" & _
                                "',rate2=@rate2" & _
                                " where baleno=@baleno" & _
                                " and instock=1"
                    Else
                        ' All four named types and the fallback build the same update text and
                        ' differ only in where len2 comes from. For example, BINDING reads len2
                        ' from SubItems(7), while an unnamed type such as WASHING falls through to
                        ' SubItems(6).
                        If ListView2.Items(scount).SubItems(11).Text = "BINDING" Then
                            stype = "update " & fintype & " set instock=0,rdat=@rdat,penalty=@penalty" & _
                                    ",rate1=@rate1" & _
                                    ",len2=@len2" & _
                                    ",lenoption=@lenoption" & _
                                    ",rate2=@rate2" & _
                                    " where baleno=@baleno" & _
                                    " and instock=1"
                            slen2 = ListView2.Items(scount).SubItems(7).Text
                        ElseIf ListView2.Items(scount).SubItems(11).Text = "KHATTI" Then
                            stype = "update " & fintype & " set instock=0,rdat=@rdat,penalty=@penalty" & _
                                    ",rate1=@rate1" & _
                                    ",len2=@len2" & _
                                    ",lenoption=@lenoption" & _
                                    ",rate2=@rate2" & _
                                    " where baleno=@baleno" & _
                                    " and instock=1"
                            slen2 = ListView2.Items(scount).SubItems(7).Text
                        ElseIf ListView2.Items(scount).SubItems(11).Text = "THOKAI" Then
                            stype = "update " & fintype & " set instock=0,rdat=@rdat,penalty=@penalty" & _
                                    ",rate1=@rate1" & _
                                    ",len2=@len2" & _
                                    ",lenoption=@lenoption" & _
                                    ",rate2=@rate2" & _
                                    " where baleno=@baleno" & _
                                    " and instock=1"
                            slen2 = ListView2.Items(scount).SubItems(7).Text
                        ElseIf ListView2.Items(scount).SubItems(11).Text = "REPAIR" Then
                            stype = "update " & fintype & " set instock=0,rdat=@rdat,penalty=@penalty" & _
                                    ",rate1=@rate1" & _
                                    ",len2=@len2" & _
                                    ",lenoption=@lenoption" & _
                                    ",rate2=@rate2" & _
                                    " where baleno=@baleno" & _
                                    " and instock=1"
                            slen2 = ListView2.Items(scount).SubItems(7).Text
                        Else
                            stype = "update " & fintype & " set instock=0,rdat=@rdat,penalty=@penalty" & _
                                    ",rate1=@rate1" & _
                                    ",len2=@len2" & _
                                    ",lenoption=@lenoption" & _
                                    ",rate2=@rate2" & _
                                    " where baleno=@baleno" & _
                                    " and instock=1"
                            slen2 = ListView2.Items(scount).SubItems(6).Text
                        End If
                    End If
                    Dim cmd2 As MySqlCommand
                    cmd2 = New MySqlCommand(stype, con)
                    ' rate2 holds the challan number from txtchal, and rdat takes the receive date
                    ' as text.
                    cmd2.Parameters.AddWithValue("@rdat", Me.datIssuRec.Text)
                    cmd2.Parameters.AddWithValue("@rate2", txtchal.Text)
                    cmd2.Parameters.AddWithValue("@baleno", ListView2.Items(scount).Text)
                    ' The four extra parameters are added only outside return mode, which matches
                    ' the SQL built for each mode.
                    If CheckBox3.Checked = False Then
                        cmd2.Parameters.AddWithValue("@penalty", ListView2.Items(scount).SubItems(12).Text)
                        cmd2.Parameters.AddWithValue("@rate1", ListView2.Items(scount).SubItems(10).Text)
                        cmd2.Parameters.AddWithValue("@len2", slen2)
                        cmd2.Parameters.AddWithValue("@lenoption", ListView2.Items(scount).SubItems(8).Text)
                    End If
                    ' The instock=1 filter makes a second receive of the same carpet update zero
                    ' rows, because the first one set instock to 0.
                    cmd2.ExecuteNonQuery()
                    ' Local sales also copy the rate and the SubItems(6) size into the packing row
                    ' found by carpet number and order number.
                    If fi_type = "LOCAL SALES" Then
                        Dim str2 As Object
                        str2 = "update packingdetail set Rate=@Rate" & _
                                    ",Size=@Size where CarpetNo=@CarpetNo and OrderNo=@OrderNo "
                        Dim cmd5 As MySqlCommand
                        cmd5 = New MySqlCommand(str2, con)
                        cmd5.Parameters.AddWithValue("@Rate", ListView2.Items(scount).SubItems(10).Text)
                        cmd5.Parameters.AddWithValue("@Size", ListView2.Items(scount).SubItems(6).Text)
                        cmd5.Parameters.AddWithValue("@CarpetNo", ListView2.Items(scount).Text)
                        cmd5.Parameters.AddWithValue("@OrderNo", ListView2.Items(scount).SubItems(1).Text)
                        cmd5.ExecuteNonQuery()
                    End If
                    ' In return mode for local sales the packing row that was just updated is
                    ' deleted.
                    If fi_type = "LOCAL SALES" And CheckBox3.Checked = True Then
                        Dim str3 As Object
                        str3 = "delete from packingdetail where CarpetNo=@CarpetNo and OrderNo=@OrderNo "
                        Dim cmd6 As MySqlCommand
                        cmd6 = New MySqlCommand(str3, con)
                        cmd6.Parameters.AddWithValue("@CarpetNo", ListView2.Items(scount).Text)
                        cmd6.Parameters.AddWithValue("@OrderNo", ListView2.Items(scount).SubItems(1).Text)
                        cmd6.ExecuteNonQuery()
                    End If
                Next

                ' This message appears only when every carpet's insert succeeded.
                MsgBox("Data Send SuccessFully", MsgBoxStyle.Information, "Saved")
                ' Hides the receive panel and empties both lists, so a second click has nothing
                ' left to save.
                panelSendToRec.Visible = False
                ListView2.Items.Clear()
                listMainRec.Items.Clear()
            End If
        End If
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Runs on any key, not only Enter. While the length-option box is visible and empty, it only
    ''' prompts and changes nothing.
    ''' </summary>
    Private Sub cmblenopt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmblenopt.KeyDown
        Dim cnt1, tr As Integer

        If cmblenopt.Visible = True Then
            If cmblenopt.Text = "" Then
                MsgBox("Please Select Length Type", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        Dim typ As Integer = 0

        ' This needs at least one row; with an empty list a key here does nothing.
        cnt1 = ListView1.Items.Count - 1
        If cnt1 < 0 Then Exit Sub
        ' The entry boxes are copied into the last row only: length into column 6, rate into 8 and
        ' TextBox1 into 9.
        ListView1.Items(cnt1).SubItems(6).Text = TextBox3.Text
        ListView1.Items(cnt1).SubItems(8).Text = txtRate1.Text
        ListView1.Items(cnt1).SubItems(9).Text = TextBox1.Text
        ' Only BINDING keeps the chosen length option. Every other type stores "-".
        If fi_type = "BINDING" Then
            ListView1.Items(cnt1).SubItems(12).Text = cmblenopt.Text
        Else
            ListView1.Items(cnt1).SubItems(12).Text = "-"
        End If
        Try
            tr = ListView1.Items.Count
            Dim cmd As MySqlCommand
            Dim str As Object
            Dim rec As MySqlDataReader
            Dim rate5 As String
            ' If several rates match, the last row read wins. If none matches, rate5 stays Nothing
            ' and the area and rate columns are left as they were.
            str = "select ratein from finishingrate where qulty=@qulty and design=@design and fintype=@fintype "
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@qulty", ListView1.Items(cnt1).SubItems(2).Text)
            cmd.Parameters.AddWithValue("@design", ListView1.Items(cnt1).SubItems(3).Text)
            ' A Nothing fi_type is sent as an empty string, so the query still runs and simply
            ' finds no rate.
            cmd.Parameters.AddWithValue("@fintype", If(fi_type, ""))
            rec = cmd.ExecuteReader
            While rec.Read
                rate5 = rec.GetString(0)

            End While
            rec.Close()
            If rate5 <> Nothing Or rate5 <> "" Then
                ' calculateArea is given the length text and the unit derived from the rate, and
                ' the area is then read back from carea. tr-1 is the same last row as cnt1.
                calculateArea(TextBox3.Text, unitName(rate5))
                ListView1.Items(tr - 1).SubItems(7).Text = Format(carea, "0.00")
                ListView1.Items(tr - 1).SubItems(10).Text = rate5
            End If
            Dim tArea As Double = 0
            ' Column 7 text is converted to a number implicitly. An empty or non-numeric cell
            ' throws, and the empty Catch then leaves Label36 holding its old total.
            For cnt1 = 0 To ListView1.Items.Count - 1
                tArea = tArea + ListView1.Items(cnt1).SubItems(7).Text
            Next
            Label36.Text = Format(tArea, "0.00")

        Catch ex As Exception

        End Try


        ' The extra length split and column total run only when the length-option box is shown.
        If cmblenopt.Visible = True Then
            sprat_len_bre()
            sumColumn7()
        End If
        Button12.Focus()
    End Sub



    Private Sub cmblenopt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click

        Dim fnbal As New FinishingBalance
        ' ShowDialog blocks until the balance form closes, so Focus runs only afterwards.
        fnbal.ShowDialog()
        fnbal.Focus()

    End Sub

    Private Sub Button18_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The method keeps running after Close and opens a new finishingProcess as a dialog, which
        ' gives the user a fresh form.
        Close()
        Dim fin As New finishingProcess
        fin.ShowDialog()
        fin.Focus()
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()

    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub datIssuRec_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles datIssuRec.KeyDown
        ' Enter moves on from the receive date to the finisher selector.
        If e.KeyCode = Keys.Enter Then
            Me.cmbFinRec.Focus()
        End If
    End Sub

    Private Sub datIssuRec_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles datIssuRec.ValueChanged

    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        ' Enter in TextBox4 moves on to TextBox2.
        If e.KeyCode = Keys.Enter Then
            Me.TextBox2.Focus()
        End If
    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        ' Letters are dropped, while digits, punctuation and control keys such as Backspace still
        ' reach the box.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button15_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub dtp_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtp.KeyDown
        ' Enter steps through the issue fields in order: dtp, datDue, then cmbFinId.
        If e.KeyCode = Keys.Enter Then
            Me.datDue.Focus()
        End If
    End Sub

    Private Sub dtp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp.ValueChanged

    End Sub

    Private Sub datDue_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles datDue.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.cmbFinId.Focus()
        End If
    End Sub

    Private Sub datDue_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles datDue.ValueChanged

    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        ' Enter moves from the length box to the rate box, then from TextBox1 to Button12.
        If e.KeyCode = Keys.Enter Then
            Me.txtRate1.Focus()
        End If
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.Button12.Focus()
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Button12_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button12.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.ComboBox1.Focus()
        End If
    End Sub

    Private Sub Button15_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    ''' <summary>
    ''' Declared without a return type and with no Return, so it returns Nothing. It needs con to be
    ''' open, and it does not clear the combos first, so calling it twice lists every entry twice.
    ''' </summary>
    Function lod_fin_data()
        Dim cmd As New MySqlCommand
        Dim str As String
        Dim rec As MySqlDataReader


        ' Each reader is closed before the next query because all three run on the same
        ' connection.
        str = "select distinct(osno) from ordersheet"
        cmd = New MySqlCommand(str, con)
        rec = cmd.ExecuteReader
        While rec.Read
            cmbodrno.Items.Add(rec.GetString(0))
            cmbodrno.AutoCompleteCustomSource.Add(rec.GetString(0))
        End While
        rec.Close()

        str = "select distinct(finishingname) from finishingtype"
        cmd = New MySqlCommand(str, con)
        rec = cmd.ExecuteReader
        While rec.Read
            ComboBox4.Items.Add(rec.GetString(0))
            ComboBox4.AutoCompleteCustomSource.Add(rec.GetString(0))
        End While
        rec.Close()

        str = "select distinct(fid) from finisher"
        cmd = New MySqlCommand(str, con)
        rec = cmd.ExecuteReader
        While rec.Read
            ComboBox5.Items.Add(rec.GetString(0))
            ComboBox5.AutoCompleteCustomSource.Add(rec.GetString(0))
        End While
        rec.Close()

        ' Leaves the cursor on ComboBox2 once the lists are loaded.
        ComboBox2.Focus()
    End Function
End Class
