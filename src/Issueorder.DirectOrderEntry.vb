' Records the issue of an order from a data-entry form. Enter moves focus from field to field, and
' key filters limit what can be typed. Leaving the quality, design or color box fills the next
' combo box with distinct values from the purchase table, filtered by the order number and the
' earlier choices. SaveDataorder then adds the quantity to the order sheet total (or inserts a new
' order sheet row) and writes the sheet detail, option, issue order, issue detail, rate and
' per-bale cno rows. It also adds the quantity to the issued counts in sheetdetails and
' ordersheet. All queries run on the shared connection Con, one command or reader at a time.
Partial Public Class Issueorder
    Inherits System.Windows.Forms.Form

    Private Sub txtsize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsize.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Enter moves on to design, as part of the chain buyer code, quality, design, color, size.
    ''' </summary>
    Private Sub txtquality_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtquality.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtdesign.Focus()
        End If
    End Sub

    Private Sub txtquality_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtquality.KeyPress
        ' Only digits, x or X, and backspace get through, so a quality such as "12x18" can be
        ' typed. Any other key is swallowed.
        If e.KeyChar = "X" Or e.KeyChar = "x" Or IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Leaving quality with no order number sends focus back to the order box and shows a message
    ''' instead of loading designs, because the design lookup filters by that order number.
    ''' </summary>
    Private Sub txtquality_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtquality.LostFocus
        If txtordersheet2.Text = "" Then
            txtordersheet2.Focus()
            MsgBox("Please Select Order No Field ", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)

        Else
            sho_Dgn()
        End If

    End Sub
    ''' <summary>
    ''' Clears the design box and refills it from purchase. Each value goes into both the drop-down
    ''' items and the autocomplete source. The autocomplete source is not cleared, so it keeps
    ''' values from earlier calls. Any database error is swallowed and leaves the list empty.
    ''' </summary>
    Function sho_Dgn() As Boolean
        txtdesign.Items.Clear()
        txtdesign.Text = ""
        Try
            Dim strSql As String
            ' With an order number, designs are limited to that order and the current quality
            ' text. Otherwise every distinct design in purchase is listed.
            If txtordersheet2.Text <> "" Then
                strSql = "select distinct(design) from purchase where osno=@osno and quality=@quality"
            Else
                strSql = "select distinct(design) from purchase "
            End If

            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strSql, Con)
            ' Parameters are added only for the filtered query, matching the placeholders it
            ' contains.
            If txtordersheet2.Text <> "" Then
                cmd.Parameters.AddWithValue("@osno", txtordersheet2.Text)
                cmd.Parameters.AddWithValue("@quality", txtquality.Text)
            End If
            ' Using closes the reader on exit, so the next command on the same connection can run.
            Using dr As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
            While dr.Read
                txtdesign.Items.Add(dr.GetString(0))
                txtdesign.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            End Using
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Returns True when the given size text holds exactly one x or X. For "5x8", the first loop
    ''' finds x at position 2 and the count loop gives 1, so it returns True. For "5x8x2" the count
    ''' is 2, so it shows the message and returns False. An empty quality box gives the message and
    ''' False before the size text is examined.
    ''' </summary>
    Function check_qlt(ByVal strSize As String) As Boolean

        If txtquality.Text = "" Then
            MsgBox("Please Enter Valid Quality!", MsgBoxStyle.Critical, "Quality Error")
            Return False
        Else

            Dim z As Boolean
            Dim iCount As Integer = 0
            z = False    'Let Say There is only one X 
            ' Mid is 1-based, so positions run from 1 to the length.
            For i As Integer = 1 To strSize.Length
                If Mid(strSize, i, 1) = "x" Or Mid(strSize, i, 1) = "X" Then
                    Dim strFirst As String
                    Dim strSecond As String
                    strFirst = Trim(Mid(strSize, 1, i - 1))
                    strSecond = Trim(Mid(strSize, i + 1))
                    z = True
                    Exit For
                End If

            Next


            ' The second pass counts every x of either case across the whole text, not just after
            ' the first one.
            If z = True Then ' Check another occurance if any
                For i As Integer = 1 To strSize.Length
                    If Mid(strSize, i, 1) = "x" Or Mid(strSize, i, 1) = "X" Then
                        iCount = iCount + 1
                    Else

                    End If
                Next

                If iCount > 1 Then
                    MsgBox("Please Enter Valid Quality!", MsgBoxStyle.Critical, "Quality Error")
                    Return False
                Else
                    Return True
                End If

            Else

            End If


        End If

    End Function


    Private Sub txtquality_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtquality.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Enter moves on from design to color.
    ''' </summary>
    Private Sub txtdesign_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdesign.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtcolor.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Unlike quality, leaving design reloads colors even when the order number is empty. The
    ''' message shows and then Sho_Col runs its unfiltered query.
    ''' </summary>
    Private Sub txtdesign_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdesign.LostFocus

        If txtordersheet2.Text = "" Then
            txtordersheet2.Focus()
            MsgBox("Please Select Order No Field ", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)

        End If
        Sho_Col()
    End Sub
    ''' <summary>
    ''' Same pattern as sho_Dgn, but it also filters by design. An empty design box therefore
    ''' matches only purchase rows whose design is empty.
    ''' </summary>
    Function Sho_Col() As Boolean
        txtcolor.Items.Clear()
        txtcolor.Text = ""
        Try
            Dim strSql As String
            If txtordersheet2.Text <> "" Then
                strSql = "select distinct(color) from purchase where osno=@osno and quality=@quality and design=@design"
            Else
                strSql = "select distinct(color) from purchase "
            End If

            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strSql, Con)
            If txtordersheet2.Text <> "" Then
                cmd.Parameters.AddWithValue("@osno", txtordersheet2.Text)
                cmd.Parameters.AddWithValue("@quality", txtquality.Text)
                cmd.Parameters.AddWithValue("@design", txtdesign.Text)
            End If
            Using dr As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
            While dr.Read
                txtcolor.Items.Add(dr.GetString(0))
                txtcolor.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            End Using
        Catch ex As Exception
        End Try
    End Function

    Private Sub txtdesign_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdesign.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Enter moves on from color to size.
    ''' </summary>
    Private Sub txtcolor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcolor.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtsize.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Sizes reload on every exit from color, with no order number check.
    ''' </summary>
    Private Sub txtcolor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcolor.LostFocus
        Sho_siz()
    End Sub
    ''' <summary>
    ''' Fills the size box from the siz column. The filter uses all four earlier choices when an
    ''' order number is present; otherwise it lists every size.
    ''' </summary>
    Function Sho_siz() As Boolean
        txtsize.Items.Clear()
        txtsize.Text = ""
        Try
            Dim strSql As String
            If txtordersheet2.Text <> "" Then
                strSql = "select distinct(siz) from purchase where osno=@osno and quality=@quality and design=@design and color=@color"
            Else
                strSql = "select distinct(siz) from purchase "
            End If

            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strSql, Con)
            If txtordersheet2.Text <> "" Then
                cmd.Parameters.AddWithValue("@osno", txtordersheet2.Text)
                cmd.Parameters.AddWithValue("@quality", txtquality.Text)
                cmd.Parameters.AddWithValue("@design", txtdesign.Text)
                cmd.Parameters.AddWithValue("@color", txtcolor.Text)
            End If
            Using dr As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
            While dr.Read
                txtsize.Items.Add(dr.GetString(0))
                txtsize.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            End Using
        Catch ex As Exception
        End Try
    End Function
    Private Sub txtcolor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcolor.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Enter walks shape, then map size, then the save button.
    ''' </summary>
    Private Sub txtshape_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtshape.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbmapsiz.Focus()
        End If
    End Sub

    Private Sub txtshape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtshape.SelectedIndexChanged

    End Sub

    Private Sub ComboBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbmapsiz.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnsav.Focus()
        End If
    End Sub

    Private Sub cmbmapsiz_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmapsiz.KeyPress
        ' Same filter as quality, but it also allows "." so decimal sizes like "5.2x7.6" can be
        ' typed.
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmapsiz.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Both remarks and quantity hand focus to txtratt on Enter.
    ''' </summary>
    Private Sub txtremarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtremarks.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtratt.Focus()
        End If
    End Sub

    Private Sub txtremarks_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtremarks.TextChanged

    End Sub

    Private Sub txtqunt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqunt.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtratt.Focus()
        End If
    End Sub

    Private Sub txtqunt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqunt.KeyPress
        ' Only letters are blocked; digits, punctuation and spaces pass. The text can therefore
        ' still fail to convert to a number when used later.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The end bale below reads strtbal only after cretBaleNo and cmplt_tno have returned.
    ''' </summary>
    Private Sub txtqunt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqunt.LostFocus
        cretBaleNo()
        cmplt_tno()
        Try
            ' End bale is the last of the quantity's bales, e.g. 101 + 20 - 1 = 120. Multiplying
            ' by 1 makes the left side numeric, so + adds instead of joining text. If either box
            ' does not convert, the end bale keeps its old text.
            endbal.Text = ((strtbal.Text * 1) + txtqunt.Text) - 1
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Focus passes through txtdd and ends on txtid2.
    ''' </summary>
    Private Sub txtdate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdate.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtdd.Focus()
            txtid2.Focus()
        End If
    End Sub

    Private Sub txtdate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdate.ValueChanged

    End Sub

    Private Sub txtdd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdd.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtid2.Focus()
        End If
    End Sub

    Private Sub txtdd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdd.ValueChanged

    End Sub

    ''' <summary>
    ''' Enter walks start date, completion date, then buyer code.
    ''' </summary>
    Private Sub ostart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ostart.KeyDown
        If e.KeyCode = Keys.Enter Then
            ocomp.Focus()
        End If
    End Sub

    Private Sub ostart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ostart.ValueChanged

    End Sub

    Private Sub ocomp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ocomp.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtbuyercode.Focus()
        End If
    End Sub

    Private Sub ocomp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ocomp.ValueChanged

    End Sub

    Private Sub txtbuyercode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbuyercode.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtquality.Focus()
        End If
    End Sub

    Private Sub txtbuyercode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtbuyercode.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Production manager, like buyer code, hands focus to quality on Enter.
    ''' </summary>
    Private Sub cmbprodmangr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbprodmangr.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtquality.Focus()
        End If
    End Sub

    Private Sub cmbprodmangr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbprodmangr.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Saves one issue entry in three guarded stages: order sheet, sheet details with options, then
    ''' the issue rows with bale numbers and issued counts. A failure in the first insert stage
    ''' aborts the whole save. A failure in a later stage shows a message and moves on.
    ''' </summary>
    Function SaveDataorder() As Boolean
        Dim tmpIssueQnt As Double
        Dim objCmd As MySql.Data.MySqlClient.MySqlCommand
        Dim myRead, myRead2 As MySql.Data.MySqlClient.MySqlDataReader
        Dim chk As Boolean
        Dim ic As Integer
        Dim qn As Double
        Dim fqn As Integer
        Dim ostatus As String = ""
        ' Maps the checked radio button to a status letter, tested in the order 1, 2, 5, 4. If
        ' none is checked, the status is "P".
        If RadioButton1.Checked = True Then
            ostatus = "M"
        ElseIf RadioButton2.Checked = True Then
            ostatus = "F"
        ElseIf RadioButton5.Checked = True Then
            ostatus = "Y"
        ElseIf RadioButton4.Checked = True Then
            ostatus = "I"
        Else
            ostatus = "P"
        End If
        Dim IntStrtBal As Integer = 0
        Dim IntEndBal As Integer = 0
        Dim IntQ As Integer = 0
        Dim CalEndBal As Integer
        ' These implicit conversions sit outside any Try. Non-numeric quantity or bale text throws
        ' to the caller before anything is written.
        IntQ = txtqunt.Text
        IntStrtBal = strtbal.Text
        IntEndBal = endbal.Text
        chk = False
        Dim strSqlChk As String
        ' Reads the order's existing total quantity; chk records whether an order sheet row exists
        ' for this order number.
        strSqlChk = "select distinct(totqnty) from ordersheet where osno=@osno"
        objCmd = New MySql.Data.MySqlClient.MySqlCommand(strSqlChk, Con)
        objCmd.Parameters.AddWithValue("@osno", txtordersheet2.Text)
        myRead = objCmd.ExecuteReader
        Try
            While myRead.Read
                ' If several distinct totals come back, the last one read is kept.
                tmpIssueQnt = myRead.GetString(0)
                chk = True
            End While
            myRead.Close()
            ' New total = old total + this quantity, e.g. 50 + 20 = 70. With no existing row, the
            ' sum starts from 0 and the update matches no rows.
            qn = tmpIssueQnt * 1 + txtqunt.Text
            Dim strSqlUpd As String
            strSqlUpd = "update ordersheet set totqnty=@totqnty where osno=@osno"
            Dim updCmd As New MySql.Data.MySqlClient.MySqlCommand(strSqlUpd, Con)
            updCmd.Parameters.AddWithValue("@totqnty", CStr(qn))
            updCmd.Parameters.AddWithValue("@osno", txtordersheet2.Text)
            updCmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Closing the reader here frees the connection for the statements that follow.
            myRead.Close()
        End Try
        ' A new order sheet row is inserted only when none was found. Values are matched to
        ' columns by position, with txtdd filling three date columns.
        If chk = False Then
            Try
                Dim strSql As String

                strSql = "insert into ordersheet values(@osno,@odate,@buyercode,@qnty,0,@ostatus,0,@strtbal,@endbal,@dd,@dd,@dd,0)"

                Dim obcmd As New MySql.Data.MySqlClient.MySqlCommand(strSql, Con)
                obcmd.Parameters.AddWithValue("@osno", txtordersheet2.Text)
                obcmd.Parameters.AddWithValue("@odate", txtdate.Text)
                obcmd.Parameters.AddWithValue("@buyercode", txtbuyercode.Text)
                obcmd.Parameters.AddWithValue("@qnty", IntQ)
                obcmd.Parameters.AddWithValue("@ostatus", ostatus)
                obcmd.Parameters.AddWithValue("@strtbal", CStr(IntStrtBal))
                obcmd.Parameters.AddWithValue("@endbal", CStr(IntEndBal))
                obcmd.Parameters.AddWithValue("@dd", txtdd.Text)

                obcmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("An Error Occuerd While Trying To Save Order Sheet Data!", MsgBoxStyle.Critical, "Error")
                ' A failed order sheet insert ends the save before any detail or issue rows are
                ' written.
                Exit Function
            End Try
        End If
        Try
            ' An empty table number is stored as "0", and that value is used in every later insert
            ' and lookup.
            If txttno.Text = "" Then
                txttno.Text = 0
            End If
            ' VNo is never changed, so the option row is always stored with vno "1".
            Dim VNo As Integer = 0
            Dim iSquare As Decimal
            ' sheet details 
            iSquare = txtweight.Text
            Dim strSql As String

            ' Columns are matched by position; the literal zeros and '0' fill the columns between
            ' the named values.
            strSql = "insert into sheetdetails values(@osno,@size,@design,@shape,@color,@qunt,@remarks,0,@tno,@strtbal,@endbal,'0',@square,0,@quality,@ratt)"
            Dim obcmd As New MySql.Data.MySqlClient.MySqlCommand(strSql, Con)
            obcmd.Parameters.AddWithValue("@osno", txtordersheet2.Text)
            obcmd.Parameters.AddWithValue("@size", txtsize.Text)
            obcmd.Parameters.AddWithValue("@design", txtdesign.Text)
            obcmd.Parameters.AddWithValue("@shape", txtshape.Text)
            obcmd.Parameters.AddWithValue("@color", txtcolor.Text)
            obcmd.Parameters.AddWithValue("@qunt", txtqunt.Text)
            obcmd.Parameters.AddWithValue("@remarks", txtremarks.Text)
            obcmd.Parameters.AddWithValue("@tno", txttno.Text)
            obcmd.Parameters.AddWithValue("@strtbal", CStr(IntStrtBal))
            obcmd.Parameters.AddWithValue("@endbal", CStr(IntEndBal))
            obcmd.Parameters.AddWithValue("@square", iSquare)
            obcmd.Parameters.AddWithValue("@quality", txtquality.Text)
            obcmd.Parameters.AddWithValue("@ratt", txtratt.Text)
            obcmd.ExecuteNonQuery()

            ' The option row shares this Try with the sheet detail insert, so it is skipped if
            ' that insert fails.
            strSql = "insert into orderoptions values(@osno,@vno,@warp,@weft,@pht,@grswt,@prodmangr,@mapsiz)"
            obcmd = New MySql.Data.MySqlClient.MySqlCommand(strSql, Con)
            obcmd.Parameters.AddWithValue("@osno", txtordersheet2.Text)
            obcmd.Parameters.AddWithValue("@vno", CStr(VNo + 1))
            obcmd.Parameters.AddWithValue("@warp", txtWarp.Text)
            obcmd.Parameters.AddWithValue("@weft", txtWeft.Text)
            obcmd.Parameters.AddWithValue("@pht", txtpht.Text)
            obcmd.Parameters.AddWithValue("@grswt", txtgrswt.Text)
            obcmd.Parameters.AddWithValue("@prodmangr", cmbprodmangr.Text)
            obcmd.Parameters.AddWithValue("@mapsiz", cmbmapsiz.Text)
            obcmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Error While Saving Sheet detail Data!" + vbCr + "This May Be Due To Dublicate Order Sheet No.!", MsgBoxStyle.Critical, "Error")
        End Try
        ' The quantity and bale values are read again from the boxes. Their text has not changed
        ' since the start, so the issue rows get the same numbers as the order sheet.
        IntQ = 0
        IntQ = txtqunt.Text
        ostatus = ostatus

        fqn = strtbal.Text
        ic = endbal.Text
        ' Inserting Data into Issue Order

        Try
            Dim pTqnty As String
            Dim objCmd3 As MySql.Data.MySqlClient.MySqlCommand
            Dim obcmd As MySql.Data.MySqlClient.MySqlCommand
            Dim strSql As String
            ' @odate fills two positions, so both date columns of the issue order get txtdate.
            strSql = "insert into issueorder values(@id, @osno,@odate, @qnty,@tno,@slipno,@ostatus,@strtbal,@endbal,@odate,@size,@mapsiz,@typ,@remarks,@pattboli)"
            obcmd = New MySql.Data.MySqlClient.MySqlCommand(strSql, Con)
            obcmd.Parameters.AddWithValue("@id", txtid2.Text)
            obcmd.Parameters.AddWithValue("@osno", txtordersheet2.Text)
            obcmd.Parameters.AddWithValue("@odate", txtdate.Text)
            obcmd.Parameters.AddWithValue("@qnty", CStr(IntQ))
            obcmd.Parameters.AddWithValue("@tno", txttno.Text)
            obcmd.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)
            obcmd.Parameters.AddWithValue("@ostatus", ostatus)
            obcmd.Parameters.AddWithValue("@strtbal", CStr(fqn))
            obcmd.Parameters.AddWithValue("@endbal", CStr(ic))
            obcmd.Parameters.AddWithValue("@size", txtsize.Text)
            obcmd.Parameters.AddWithValue("@mapsiz", cmbmapsiz.Text)
            obcmd.Parameters.AddWithValue("@typ", cmbtyp.Text)
            obcmd.Parameters.AddWithValue("@remarks", txtremarks.Text)
            obcmd.Parameters.AddWithValue("@pattboli", txtpattboli.Text)
            obcmd.ExecuteNonQuery()

            ' The issue detail row repeats the identifying keys plus quality, design, color,
            ' table, rate and commission.
            strSql = "insert into isudetails values(@id, @osno,@slipno, @quality,@design,@color,@tno,@ratt,@comission)"
            obcmd = New MySql.Data.MySqlClient.MySqlCommand(strSql, Con)
            obcmd.Parameters.AddWithValue("@id", txtid2.Text)
            obcmd.Parameters.AddWithValue("@osno", txtordersheet2.Text)
            obcmd.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)
            obcmd.Parameters.AddWithValue("@quality", txtquality.Text)
            obcmd.Parameters.AddWithValue("@design", txtdesign.Text)
            obcmd.Parameters.AddWithValue("@color", txtcolor.Text)
            obcmd.Parameters.AddWithValue("@tno", txttno.Text)
            obcmd.Parameters.AddWithValue("@ratt", txtratt.Text)
            obcmd.Parameters.AddWithValue("@comission", txtComission.Text)
            obcmd.ExecuteNonQuery()

            ' The rate row stores 0 in the fifth position between rate and commission.
            strSql = "insert into isumasterrate values(@id, @osno,@slipno, @ratt, 0 , @comission,@quality,@design,@size)"
            obcmd = New MySql.Data.MySqlClient.MySqlCommand(strSql, Con)
            obcmd.Parameters.AddWithValue("@id", txtid2.Text)
            obcmd.Parameters.AddWithValue("@osno", txtordersheet2.Text)
            obcmd.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)
            obcmd.Parameters.AddWithValue("@ratt", txtratt.Text)
            obcmd.Parameters.AddWithValue("@comission", txtComission.Text)
            obcmd.Parameters.AddWithValue("@quality", txtquality.Text)
            obcmd.Parameters.AddWithValue("@design", txtdesign.Text)
            obcmd.Parameters.AddWithValue("@size", txtsize.Text)
            obcmd.ExecuteNonQuery()

            ' Writes one cno row per bale, numbered from the start bale. With strtbal 101 and
            ' quantity 3, the rows are 101, 102 and 103.
            Try
                ' save cno for current no of bales entered by user
                Dim endBaleNo2 As Integer = 0

                ' The loop count comes from the quantity box, not from endbal.
                endBaleNo2 = txtqunt.Text

                Dim i As Integer
                objCmd3 = New MySql.Data.MySqlClient.MySqlCommand
                Dim strtBaleNo As Integer = strtbal.Text
                For i = 0 To endBaleNo2 - 1
                    pTqnty = " Issuord"
                    ' Each bale insert has its own Try, so a failing bale number is skipped and
                    ' the loop continues with the next.
                    Try
                        strSql = "insert into cno values(@cno, @ptqnty)"
                        objCmd3 = New MySql.Data.MySqlClient.MySqlCommand(strSql, Con)
                        objCmd3.Parameters.AddWithValue("@cno", CStr(strtBaleNo))
                        objCmd3.Parameters.AddWithValue("@ptqnty", pTqnty)
                        objCmd3.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try
                    strtBaleNo = strtBaleNo + 1
                Next i
            Catch ex As Exception

            End Try

            ' Reads the sheet detail row for this order and table number; only the first row
            ' returned is used.
            strSql = "select isueqnty, quantity, startbale, endbale, tno, maxissuebale from sheetdetails where osno=@osno and tno= @tno"

            Dim obcms2 As New MySql.Data.MySqlClient.MySqlCommand(strSql, Con)
            obcms2.Parameters.AddWithValue("@osno", txtordersheet2.Text)
            obcms2.Parameters.AddWithValue("@tno", txttno.Text)
            Dim tmpIsuQnt As Integer
            Dim data As MySql.Data.MySqlClient.MySqlDataReader
            Dim tmpQnt As Integer
            Dim strt As String
            Dim tmpMaxIssue As Integer
            Try
                data = obcms2.ExecuteReader
                data.Read()
                tmpIsuQnt = data.GetValue(0)
                tmpMaxIssue = data.GetValue(4)
                ' Issued count = stored issued count + this quantity, e.g. 30 + 20 = 50.
                tmpIsuQnt = tmpIsuQnt * 1 + IntQ
                strt = data.GetString(2)
                data.Close()
            Catch ex As Exception

            Finally
                data.Close()
            End Try


            ' Writes the new issued count back to the same order and table row.
            strSql = "update sheetdetails set isueqnty=@isueqnty where osno=@osno and tno= @tno"
            Dim objCmd2 As New MySql.Data.MySqlClient.MySqlCommand(strSql, Con)
            objCmd2.Parameters.AddWithValue("@isueqnty", tmpIsuQnt)
            objCmd2.Parameters.AddWithValue("@osno", txtordersheet2.Text)
            objCmd2.Parameters.AddWithValue("@tno", txttno.Text)
            objCmd2.ExecuteNonQuery()

            ' The same read-add-write step for the order as a whole, e.g. 40 issued + 20 gives 60.
            strSql = "select issueqnty from ordersheet where osno=@osno"
            obcms2 = New MySql.Data.MySqlClient.MySqlCommand(strSql, Con)
            obcms2.Parameters.AddWithValue("@osno", txtordersheet2.Text)
            myRead2 = obcms2.ExecuteReader
            Try
                myRead2.Read()
                tmpQnt = myRead2.GetValue(0)
                tmpQnt = tmpQnt + IntQ
                myRead2.Close()
            Catch ex As Exception

            Finally
                myRead2.Close()
            End Try


            strSql = "update ordersheet set issueqnty=@issueqnty where osno=@osno"
            obcmd = New MySql.Data.MySqlClient.MySqlCommand(strSql, Con)
            obcmd.Parameters.AddWithValue("@issueqnty", tmpQnt)
            obcmd.Parameters.AddWithValue("@osno", txtordersheet2.Text)
            obcmd.ExecuteNonQuery()

            ' The success message shows only if every issue-stage statement outside the inner Try
            ' blocks succeeded.
            MsgBox(" Save Issue Order Succssesfully!", MsgBoxStyle.Information)

        Catch ex As Exception
            MsgBox("Error While Saving Issue Order Data!" + vbCr + "This May Be Due To Dublicate Order Sheet No.!", MsgBoxStyle.Critical, "Error")
        End Try
        ' Runs after the issue stage whether it succeeded or not. The quantity box is then cleared
        ' for the next entry.
        savQDSCS()
        txtSlipNo.Focus()
        txtqunt.Text = ""
    End Function

End Class
