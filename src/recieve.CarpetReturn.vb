' Handles the return side of a carpet receive form backed by MySQL. It fills the order-sheet,
' quality, design and slip lists for the contractor in txtId, lets the user set rate and
' commission on selected rows, and posts returns. A return first reads each selected ListView1
' row's received and sheet quantities and checks the entered quantity against all of them. Then,
' for each row, it lowers recieved.quantity and sheetdetails.recqnty, logs a recieved_ret row,
' copies the row to ListView2 and removes it from ListView1. All queries share the form's
' connection con, and readers are closed before the next command runs. Ticking CheckBox9 switches
' the form to an order-sheet mode that proposes the next bale and tno numbers.
Imports MySql.Data.MySqlClient
Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' RadioButton5 is checked when order-sheet mode opens and cleared when it closes, and
    ''' CheckBox2 is hidden while that mode is on.
    ''' </summary>
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox

    Public Function lod_slp_Osno()
        Dim cmd As New MySqlCommand
        Dim sql As String
        Dim dr As MySqlDataReader
        Try

            If CheckBox9.Checked = False Then
                sql = "select distinct(osno) from issueorder where id=@id order by osno"
            Else
                sql = "select distinct(osno) from ordersheet order by osno"
                txtOrderSheet.Focus()
            End If
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@id", txtId.Text)
            dr = cmd.ExecuteReader
            ' Items is cleared but AutoCompleteCustomSource is not, so suggestions build up across
            ' repeated calls.
            Me.txtOrderSheet.Items.Clear()
            While dr.Read
                Me.txtOrderSheet.Items.Add(dr.GetString(0))
                Me.txtOrderSheet.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
            ' A reader left open would block the next ExecuteReader on con, because a MySQL
            ' connection serves one open reader at a time.
            If dr IsNot Nothing Then dr.Close()
        End Try
        ' The quality, design (ph) and slip lists are filled only for a contractor-based lookup.
        If CheckBox9.Checked = False Then
            Dim cmd3 As MySqlCommand
            Dim sql3 As Object
            Dim dr3 As MySqlDataReader
            Dim cmd2 As MySqlCommand
            Dim sql2 As String
            Dim dr2 As MySqlDataReader
            sql3 = "select distinct(quality) from isudetails where id=@id order by quality"
            cmd3 = New MySqlCommand(sql3, con)
            cmd3.Parameters.AddWithValue("@id", txtId.Text)
            ' ExecuteReader runs outside the Try, so a failing query here propagates to the caller
            ' instead of being caught.
            dr3 = cmd3.ExecuteReader
            Me.txtqlity.Items.Clear()
            Try
                While dr3.Read
                    Me.txtqlity.Items.Add(dr3.GetString(0))
                End While
                dr3.Close()

            Catch ex As Exception

            Finally
                dr3.Close()
            End Try
            sql2 = "select distinct(ph) from isudetails where id=@id order by ph"
            cmd2 = New MySqlCommand(sql2, con)
            cmd2.Parameters.AddWithValue("@id", txtId.Text)
            dr2 = cmd2.ExecuteReader
            Me.txtdesgn.Items.Clear()
            Try
                While dr2.Read
                    Me.txtdesgn.Items.Add(dr2.GetString(0))
                    Me.txtdesgn.AutoCompleteCustomSource.Add(dr2.GetString(0))
                End While
                dr2.Close()

            Catch ex As Exception

            Finally
                dr2.Close()
            End Try
            Try
                sql = "select distinct(slipno) from issueorder where id=@id order by slipno"
                cmd = New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@id", txtId.Text)
                dr = cmd.ExecuteReader
                Me.txtSlipNo.Items.Clear()
                While dr.Read
                    Me.txtSlipNo.Items.Add(dr.GetString(0))
                    Me.txtSlipNo.AutoCompleteCustomSource.Add(dr.GetString(0))
                End While
                dr.Close()
            Catch ex As Exception
                dr.Close()
            End Try
            ' With no slip chosen, load_infoid is called; otherwise load_info is called. Filling
            ' the slip list just above does not by itself set txtSlipNo.Text.
            If txtSlipNo.Text = "" Then
                load_infoid()
            Else
                load_info()
            End If


        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Only letters are rejected. Digits, the decimal point, signs, spaces and control keys such as
    ''' Backspace still pass, so other non-numeric text can reach the box.
    ''' </summary>
    Private Sub txtrat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrat.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Copies the rate into column 18 of every selected ListView1 row as the user types. indexes
    ''' and i are class-level and are reused by Button4_Click. If a row has fewer than 19 subitems,
    ''' it throws, and the remaining rows are skipped without notice.
    ''' </summary>
    Private Sub txtrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrat.TextChanged
        Try
            indexes = ListView1.SelectedIndices
            i = 0
            For Each i In indexes
                ListView1.Items.Item(i).SubItems(18).Text = txtrat.Text

            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtcomm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcomm.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Works like the rate handler but writes column 19. Columns 18 and 19 are carried into
    ''' ListView2 when a return completes.
    ''' </summary>
    Private Sub txtcomm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcomm.TextChanged
        Try
            indexes = ListView1.SelectedIndices
            i = 0
            For Each i In indexes
                ListView1.Items.Item(i).SubItems(19).Text = txtcomm.Text

            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rate and commission can be edited only while CheckBox5 is ticked.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then
            txtrat.Enabled = True
            txtcomm.Enabled = True
        Else
            txtrat.Enabled = False
            txtcomm.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure: the list is not empty, a slip no,
    ''' a contractor id and a challan no are set, at least one row is ticked, and the user confirms
    ''' with Yes.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'add recieve which is return
        If ListView1.Items.Count = 0 Then

            MsgBox("Please add record in the list.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "No Record Found")
            Exit Sub
        End If
        If txtSlipNo.Text = "" Then

            MsgBox("Please select slip no.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Select Slip No.")
            Exit Sub
        End If
        If txtId.Text = "" Then

            MsgBox("Please select id of the contractor.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Select Id .")
            Exit Sub
        End If


        If txtChallanNo.Text = "" Then

            MsgBox("Please enter challan no.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Challan No.")
            Exit Sub
        End If
        ' Ticking only gates the return. The rows actually returned below are ListView1's selected
        ' rows, which need not be the ticked ones.
        Dim tck As Boolean = False
        Dim k As Integer = 0
        For k = 0 To ListView1.Items.Count - 1

            If ListView1.Items(k).Checked = True Then
                tck = True
                Exit For
            End If
        Next
        If tck = False Then

            MsgBox("Please Tick The Items Which You Want To Update", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Tick Items")
            Exit Sub
        End If
        Dim iss As Boolean = False


        If MsgBox("Are you sure to return this Carpet?", MsgBoxStyle.YesNo, "Return Recieved Stock") = MsgBoxResult.No Then

            Exit Sub
        End If


        ' Every selected row's quantities are read before anything is written, so a quantity that
        ' fails the check leaves the database untouched.
        indexes = ListView1.SelectedIndices
        i = 0
        Dim q As Integer = 0
        Dim qq As Integer = 0
        Dim qs As New Dictionary(Of Integer, Integer)
        Dim qqs As New Dictionary(Of Integer, Integer)
        Dim sel As New List(Of Integer)
        ' Each index is prepended to sel. SelectedIndices runs in ascending order, so sel ends up
        ' descending: selecting 1, 4 and 6 gives 6, 4, 1.
        For Each i In indexes

            q = 0
            qq = 0
            Dim cmd3 As New MySqlCommand
            Dim sql3 As String = "select quantity from recieved where slipno=@slipno and id=@id and osno=@osno and  tno=@tno"
            cmd3 = New MySqlCommand(sql3, con)
            cmd3.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmd3.Parameters.AddWithValue("@id", txtId.Text)
            cmd3.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            ' Rows are matched on the tno in column 13, together with the slip, contractor and
            ' order sheet in the text boxes.
            cmd3.Parameters.AddWithValue("@tno", ListView1.Items.Item(i).SubItems(13).Text)
            Dim dr3 As MySqlDataReader = cmd3.ExecuteReader
            Try
                While dr3.Read
                    ' If the query returns several rows, q keeps the last one. Each row's q and
                    ' qq are kept by its index.
                    q = (dr3.GetString(0))
                End While
            Catch ex As Exception

            Finally
                dr3.Close()
            End Try
            Dim cmd4 As MySqlCommand
            ' qq is the order sheet's received total for the same tno, and it is lowered by the
            ' same quantity below.
            Dim sql4 As String = "select recqnty from sheetdetails where osno=@osno and  tno=@tno"
            cmd4 = New MySqlCommand(sql4, con)
            cmd4.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmd4.Parameters.AddWithValue("@tno", ListView1.Items.Item(i).SubItems(13).Text)
            Dim dr4 As MySqlDataReader = cmd4.ExecuteReader
            Try
                While dr4.Read
                    qq = (dr4.GetString(0))
                End While
            Catch ex As Exception

            Finally
                dr4.Close()
            End Try
            qs(i) = q
            qqs(i) = qq
            sel.Insert(0, i)

        Next
        ' The entered quantity must be a number no greater than the received quantity of any
        ' selected row.
        Dim rq As Double
        ' For example, with selected rows holding 10 and 4, an entry of 5 fails because 5 > 4. A
        ' blank or non-numeric entry fails TryParse.
        Dim ok As Boolean = Double.TryParse(txtQnty.Text, rq)
        For Each i In sel
            If rq > qs(i) Then ok = False
        Next
        If Not ok Then

            MsgBox("Quantity is greater than Received Quantity", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Check Quantity  ")
            Exit Sub

        End If
        i = 0
        For Each i In sel

            q = qs(i)
            qq = qqs(i)
            ' An empty bale number stops the loop part-way. Rows handled in earlier passes stay
            ' returned and removed from the list.
            If ListView1.Items.Item(i).SubItems(1).Text = "" Then
                MsgBox("List BaleNo is Empty.")
                Exit Sub
            End If
            ' Each row uses its own q and the entered quantity. For example, q 10 and
            ' quantity 3 give 7.
            Dim lqnty As Integer = q - txtQnty.Text


            Try
                Dim cmd As New MySqlCommand
                ' lqnty is written into the SQL text, while the key columns go through parameters.
                Dim sql As String = "update recieved set quantity=" & (lqnty) & " where slipno=@slipno and id=@id and osno=@osno and  tno=@tno"
                cmd = New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                cmd.Parameters.AddWithValue("@id", txtId.Text)
                cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
                cmd.Parameters.AddWithValue("@tno", ListView1.Items.Item(i).SubItems(13).Text)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' If this update fails, nothing has been written for this row, and rows returned
                ' in earlier passes are kept.
                MsgBox("Error")


                Exit Sub
            End Try

            Try
                Dim cmd2 As New MySqlCommand
                ' For example, a recqnty of 20 and a quantity of 3 store 17.
                Dim sql2 As String = "update sheetdetails set recqnty=" & (qq - txtQnty.Text) & " where  osno=@osno and  tno=@tno"
                cmd2 = New MySqlCommand(sql2, con)
                cmd2.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
                cmd2.Parameters.AddWithValue("@tno", ListView1.Items.Item(i).SubItems(13).Text)
                cmd2.ExecuteNonQuery()
            Catch ex As Exception
                ' Puts recieved.quantity back to the q read earlier, so the two tables agree for
                ' this row. This restore has no Try of its own.
                MsgBox("Error")
                Dim cmd As New MySqlCommand
                Dim sql As String = "update recieved set quantity=" & (q) & " where slipno=@slipno and id=@id and osno=@osno and  tno=@tno"
                cmd = New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                cmd.Parameters.AddWithValue("@id", txtId.Text)
                cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
                cmd.Parameters.AddWithValue("@tno", ListView1.Items.Item(i).SubItems(13).Text)
                cmd.ExecuteNonQuery()
                Exit Sub
            End Try
            ' The return date is bound as dd/MM/yyyy text, not as a date value.
            Dim dt As String = Format(Date.Today, "dd/MM/yyyy")
            ' The insert names no columns, so the 14 values follow recieved_ret's column order:
            ' id, order sheet, slip, bale, tno, column 17, challan, then columns 0, 9, 10, 8 and
            ' 5, the date, and column 11.
            Dim ins As Object = "insert into recieved_ret values(@id, @osno, @slipno, @bale,@tno,@s17,@challan, @s0, @s9, @s10, @s8, @s5, @dt, @s11)"
            Dim cmd1 As New MySqlCommand(ins, con)
            cmd1.Parameters.AddWithValue("@id", txtId.Text)
            cmd1.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmd1.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmd1.Parameters.AddWithValue("@bale", ListView1.Items.Item(i).SubItems(1).Text)
            cmd1.Parameters.AddWithValue("@tno", ListView1.Items.Item(i).SubItems(13).Text)
            cmd1.Parameters.AddWithValue("@s17", ListView1.Items.Item(i).SubItems(17).Text)
            cmd1.Parameters.AddWithValue("@challan", txtChallanNo.Text)
            cmd1.Parameters.AddWithValue("@s0", ListView1.Items.Item(i).Text)
            cmd1.Parameters.AddWithValue("@s9", ListView1.Items.Item(i).SubItems(9).Text)
            cmd1.Parameters.AddWithValue("@s10", ListView1.Items.Item(i).SubItems(10).Text)
            cmd1.Parameters.AddWithValue("@s8", ListView1.Items.Item(i).SubItems(8).Text)
            cmd1.Parameters.AddWithValue("@s5", ListView1.Items.Item(i).SubItems(5).Text)
            cmd1.Parameters.AddWithValue("@dt", dt)
            cmd1.Parameters.AddWithValue("@s11", ListView1.Items.Item(i).SubItems(11).Text)
            cmd1.ExecuteNonQuery()

            ' The success message appears once for each returned row.
            MsgBox("carpet Returned Successfully")
            ' j is the count before the Add, so it indexes the new item. The new row starts with
            ' the returned quantity, then columns 1 to 12, 17, 14, 15, column 7 again, the slip
            ' no, and the rate and commission from columns 18 and 19.
            Dim j As Integer = ListView2.Items.Count
            ListView2.Items.Add(txtQnty.Text)
            ListView2.Items.Item(j).SubItems.Add(ListView1.Items.Item(i).SubItems(1).Text)
            ListView2.Items.Item(j).SubItems.Add(ListView1.Items.Item(i).SubItems(2).Text)
            ListView2.Items.Item(j).SubItems.Add(ListView1.Items.Item(i).SubItems(3).Text)
            ListView2.Items.Item(j).SubItems.Add(ListView1.Items.Item(i).SubItems(4).Text)
            ListView2.Items.Item(j).SubItems.Add(ListView1.Items.Item(i).SubItems(5).Text)
            ListView2.Items.Item(j).SubItems.Add(ListView1.Items.Item(i).SubItems(6).Text)
            ListView2.Items.Item(j).SubItems.Add(ListView1.Items.Item(i).SubItems(7).Text)
            ListView2.Items.Item(j).SubItems.Add(ListView1.Items.Item(i).SubItems(8).Text)
            ListView2.Items.Item(j).SubItems.Add(ListView1.Items.Item(i).SubItems(9).Text)
            ListView2.Items.Item(j).SubItems.Add(ListView1.Items.Item(i).SubItems(10).Text)
            ListView2.Items.Item(j).SubItems.Add(ListView1.Items.Item(i).SubItems(11).Text)
            ListView2.Items.Item(j).SubItems.Add(ListView1.Items.Item(i).SubItems(12).Text)
            ListView2.Items.Item(j).SubItems.Add(ListView1.Items.Item(i).SubItems(17).Text)
            ListView2.Items.Item(j).SubItems.Add(ListView1.Items.Item(i).SubItems(14).Text)
            ListView2.Items.Item(j).SubItems.Add(ListView1.Items.Item(i).SubItems(15).Text)
            ListView2.Items.Item(j).SubItems.Add(ListView1.Items.Item(i).SubItems(7).Text)
            ListView2.Items.Item(j).SubItems.Add(txtSlipNo.Text)
            ListView2.Items.Item(j).SubItems.Add(ListView1.Items.Item(i).SubItems(18).Text)
            ListView2.Items.Item(j).SubItems.Add(ListView1.Items.Item(i).SubItems(19).Text)


            ' Each pass removes the row just returned. Rows are taken from the highest index down,
            ' so the indices still to come stay valid.
            ListView1.Items.RemoveAt(i)

        Next

    End Sub

    ''' <summary>
    ''' Button4, which posts returns, is shown only while CheckBox6 is ticked.
    ''' </summary>
    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        Button4.Visible = CheckBox6.Checked
    End Sub

    ''' <summary>
    ''' Ticking opens the issue-order panel, disables or hides the receive controls, and proposes
    ''' fresh bale and tno numbers. cmplt_tno reads txtOrderSheet.Text as it stands at that moment.
    ''' Unticking restores those controls but leaves the proposed numbers in strtbal, endbal and
    ''' txttno.
    ''' </summary>
    Private Sub CheckBox9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged
        If CheckBox9.Checked = True Then
            Pnlissuorder.Visible = True
            Button1.Enabled = False
            btnRecieve.Enabled = False
            CheckBox1.Enabled = False
            CheckBox2.Visible = False
            CheckBox4.Visible = False

            CheckBox6.Visible = False
            RadioButton5.Checked = True

            txtSlipNo.Focus()
            cretBaleNo()
            cmplt_tno()
            lodosno()
        Else
            CheckBox1.Enabled = True
            CheckBox2.Visible = True
            CheckBox4.Visible = True

            CheckBox6.Visible = True
            Pnlissuorder.Visible = False
            Button1.Enabled = True
            btnRecieve.Enabled = True
            RadioButton5.Checked = False

        End If
    End Sub
    'complete function of th creating tno
    Public Function cmplt_tno() As Boolean
        ' Proposes the next tno for the sheet in txtOrderSheet as one more than that sheet's
        ' highest tno. The Boolean result is fl, which is never set here, so it is False.
        Dim fl As Boolean
        Dim ec As Integer = 0
        Dim tno As Integer = 0
        Dim cmd As MySqlCommand
        ' ec keeps the highest tno read, whatever order the rows arrive in.
        Dim sql As String = "select distinct(tno) from sheetdetails where osno= @osno"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
        ' ExecuteReader is outside the Try, so a failing query propagates to the caller.
        Dim reader As MySqlDataReader = cmd.ExecuteReader
        Try
            While reader.Read
                ec = Math.Max(ec, CInt(reader.GetString(0)))
            End While
            reader.Close()
        Catch ex As Exception
            reader.Close()
            ' With no rows or a non-numeric tno, the proposal becomes 1. For example, a highest tno
            ' of 4 gives 5.
            ec = 0
        End Try
        ' The Integer sum is converted to its string form when it is assigned to Text.
        txttno.Text = ec + 1
        Return fl
    End Function
    'function for creating bale no 
    Public Function cretBaleNo() As Boolean
        ' Proposes the next bale number as one past the highest endbale across all of
        ' sheetdetails, not only the current order sheet, and puts it in both strtbal and endbal.
        ' For example, a highest value of 120 gives 121 in both. The returned fl stays False.
        Dim fl As Boolean

        Dim ec As Integer = 0
        Dim cmd As MySqlCommand
        ' ec holds the highest endbale read, whatever order the rows arrive in.
        Dim sql As Object = "select endbale from sheetdetails"
        cmd = New MySqlCommand(sql, con)
        Dim reader As MySqlDataReader = cmd.ExecuteReader
        ' Unlike cmplt_tno, an error during the read keeps the highest value read so far instead
        ' of resetting it to 0.
        Try
            While reader.Read
                ec = Math.Max(ec, CInt(reader.GetString(0)))

            End While
            reader.Close()
        Catch ex As Exception

        Finally
            reader.Close()

        End Try

        Dim ee As Integer = ec + 1
        strtbal.Text = ee
        endbal.Text = ee
        Return fl
    End Function

    Private Sub txtpenolty2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpenolty2.KeyDown
        ' Enter moves focus on to txtcno.
        If e.KeyCode = Keys.Enter Then
            txtcno.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Uses the same letter-only filter as the rate and commission boxes.
    ''' </summary>
    Private Sub txtpenolty2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpenolty2.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is bound to txtpenolty2.TextChanged and has an empty body.
    ''' </summary>
    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpenolty2.TextChanged

    End Sub
End Class
