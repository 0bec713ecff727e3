' Event handlers for the issue-order form's item list and its row edit panel (Panel19). A
' double-click on a list row copies that row's columns into the panel. btnPupdate then either
' renames the contractor and slip number in five tables in one transaction, or checks the edited
' quantity against the sheet and received stock and writes the panel back into the row. Typing a
' quantity also rewrites the quantity and carpet-number columns of every selected row. The
' form-level fields indexes, i, pre_CarpetNo and ind carry row positions and prefixes between
' these handlers.
Imports MySql.Data.MySqlClient
Imports System.Data.Sql
Imports TORVAVIK.components

Partial Public Class Issueorder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every edit to the quantity box is applied at once to all selected rows, which are ticked so
    ''' they count as changed. The carpet number in column 1 is then rebuilt from a start number
    ''' plus the quantity. With CheckBox4 ticked, the start number comes from txtLcno. Otherwise it
    ''' comes from the part of each row's own column 1 before the first "-".
    ''' </summary>
    Private Sub txtquantity_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtquantity.TextChanged

        Dim selects As ListView.SelectedIndexCollection
        If CheckBox4.Checked = True Then
            Try
                selects = list.SelectedIndices
                For Each i As Integer In selects
                    list.Items(i).Checked = True
                    list.Items(i).Text = txtquantity.Text
                Next
            Catch ex As Exception

            End Try
            ' The field indexes is refreshed here, and the rebuild below reads it.
            Try
                indexes = list.SelectedIndices

                i = 0
                For Each i In indexes
                    list.Items(i).Text = txtquantity.Text
                Next

                ' The rebuild runs when a bale number is already present, or when the quantity has
                ' been cleared.
                If (txtBaleNo.Text <> "" Or txtquantity.Text = "") Then

                    Dim str() As String = New String(2) {}
                    Try
                        str = pre_CarpetNo.Split("-")
                        pre_CarpetNo = str(0)
                    Catch ex As Exception

                    End Try


                    Dim q_carpet_No As String
                    Try
                        ' Multiplying by 1 makes VB treat both operands as numbers, so + adds
                        ' rather than joins: txtLcno "100" with quantity "5" gives 105. A quantity
                        ' that is not numeric throws, and the catch keeps the plain txtLcno value.
                        q_carpet_No = (txtLcno.Text * 1) + txtquantity.Text
                    Catch ex As Exception
                        q_carpet_No = (txtLcno.Text * 1)
                    End Try


                    i = 0
                    For Each i In indexes
                        ' All selected rows get the same number, and the bale box echoes it.
                        list.Items(i).SubItems(1).Text = q_carpet_No
                        txtBaleNo.Text = ""
                        txtBaleNo.Text = q_carpet_No

                    Next
                End If
            Catch ex As Exception

            End Try

        Else
            Dim q_carpet_No As String
            Try
                selects = list.SelectedIndices
                For Each i As Integer In selects
                    list.Items(i).Checked = True
                    list.Items(i).Text = txtquantity.Text


                    If (txtBaleNo.Text <> "" Or txtquantity.Text = "") Then

                        Dim str() As String = New String(2) {}
                        Try
                            ' Only the prefix before the first "-" is kept; a row holding
                            ' "200-203" yields 200.
                            str = list.Items(i).SubItems(1).Text.Split("-")
                            pre_CarpetNo = str(0)
                        Catch ex As Exception

                        End Try

                        Try
                            ' With prefix 200 and quantity "5", this gives 205, so the column
                            ' becomes "200-205" below.
                            q_carpet_No = (pre_CarpetNo * 1) + txtquantity.Text
                        Catch ex As Exception
                            q_carpet_No = pre_CarpetNo * 1
                        End Try
                        Me.i = 0
                    End If
                Next

                If q_carpet_No <> "" Then
                    For Each i In indexes

                        list.Items(i).SubItems(1).Text = (pre_CarpetNo & "-" & q_carpet_No)
                        txtBaleNo.Text = ""
                        txtBaleNo.Text = q_carpet_No

                    Next
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub txtId_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtId.KeyDown

        ' Enter moves the cursor on to the date picker, so an ID can be keyed in and confirmed
        ' from the keyboard.
        If e.KeyCode = Keys.Enter Then
            dt.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the chosen contractor and fills the three info labels from the reader's column
    ''' positions (1 name, 2 to 6 address parts, 9 office and 7 mobile phone), so a change to the
    ''' contractor table's column order changes what is shown. When no row matches, reading a value
    ''' throws and the labels keep their previous text.
    ''' </summary>
    Private Sub txtId_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtId.SelectedIndexChanged
        Dim dbr As MySqlDataReader
        Try
            Dim cmd As New MySqlCommand("select * from contractor where cid=@cid", con)
            cmd.Parameters.AddWithValue("@cid", txtId.Text)
            dbr = cmd.ExecuteReader()
            dbr.Read()
            lblName.Text = "Name : " & dbr.GetValue(1)
            lblAddrss.Text = "Address : " & dbr.GetValue(2) & "," & vbCr & "              " & dbr.GetValue(3) & ", " & dbr.GetValue(4) & ", " & vbCr & "              " & dbr.GetValue(5) & ", " & dbr.GetValue(6)
            lblContact.Text = "Contact : " & dbr.GetValue(9) & " (Off), " & dbr.GetValue(7) & " (mob)"
            dbr.Close()
        Catch ex As Exception
            Exit Sub
        Finally
            dbr.Close()
        End Try
    End Sub

    Private Sub btnShowId_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowId.Click
        ' Switches the form into picker mode: the ID box is enabled, and the text date boxes are
        ' swapped for the date pickers.
        contractorFromIssue = True
        txtId.Enabled = True
        txtdt.Visible = False
        txtddt.Visible = False
        dt.Visible = True
        ddat.Visible = True
        Dim frm As Contractorslist
        frm = New Contractorslist()
        ' ShowDialog blocks until the contractor list closes. Only after that are the IDs reloaded
        ' and the value left in Contractor_Id placed in the ID box, which raises
        ' txtId_SelectedIndexChanged.
        frm.ShowDialog()
        frm.Focus()
        While (frm.Visible = True)
            'empty loop
        End While
        loadId()
        txtId.Text = Contractor_Id
    End Sub

    ''' <summary>
    ''' Opens the row editor only for slip-number lookups; with cbSubJobOrder ticked a double-click
    ''' does nothing. The column mapping is quantity in Text, bale in 1, size in 6, rate in 9,
    ''' length in 10 and remarks in 11. btnPupdate writes the row back through this same mapping.
    ''' </summary>
    Private Sub list_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles list.DoubleClick
        If cbSubJobOrder.Checked = True Then

        ElseIf isSlipNo = True Then
            Dim selects As ListView.SelectedIndexCollection
            Panel19.Visible = True
            selects = list.SelectedIndices
            For Each i As Integer In selects
                ' ind keeps the row being edited; btnPupdate depends on it, so it must be set here
                ' before the panel is used.
                ind = i
                txtPqnty.Text = list.Items(i).Text
                Txttotissu.Text = list.Items(i).Text
                txtPrate.Text = list.Items(i).SubItems(9).Text
                txtpBale.Text = list.Items(i).SubItems(1).Text
                txtPremarks.Text = list.Items(i).SubItems(11).Text
                chgsiz.Text = list.Items(i).SubItems(6).Text
                lenth.Text = list.Items(i).SubItems(10).Text
            Next
        End If
    End Sub

    ''' <summary>
    ''' Discards the panel's edits; the list row keeps its values because nothing is written back.
    ''' </summary>
    Private Sub btnPclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPclose.Click
        txtPqnty.Text = ""
        txtPrate.Text = ""
        txtpBale.Text = ""
        txtPremarks.Text = ""
        chgsiz.Text = ""
        lenth.Text = ""
        Panel19.Visible = False
    End Sub

    Private Sub btnPupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPupdate.Click
        ' With CheckBox10 ticked, the button renames the contractor ID and slip number, and sets
        ' the dates, on the database directly. Without it, the button only validates and edits the
        ' in-memory list row.
        If CheckBox10.Checked = True Then
            If (MsgBox("Are you sure to Update Name or Slip no?", MsgBoxStyle.YesNo, "Update Data") = MsgBoxResult.No) Then
                Return
            End If
            If txtnam.Text = "" Or txtslp.Text = "" Then
                MsgBox("Please Fill Name or Slip no")
            Else

                Dim tr As MySqlTransaction = Nothing
                Try
                    Dim s, s1, s2, ss4, ss5 As String
                    Dim cmd, cmd1, cm, ucmd, uucmd As MySqlCommand
                    ' All five updates match on the old slip number and contractor from txtSlipNo
                    ' and txtId, so those boxes must still hold the old values until the last
                    ' statement. They run in one transaction: a failure part way leaves every
                    ' table as it was and shows only the generic message.
                    tr = con.BeginTransaction()
                    s = "update issueorder set id=@nam,slipno=@slp,dat=@datfrom,dd=@datto where slipno=@slipno and  id=@id"
                    cmd = New MySqlCommand(s, con, tr)
                    cmd.Parameters.AddWithValue("@nam", txtnam.Text)
                    cmd.Parameters.AddWithValue("@slp", txtslp.Text)
                    cmd.Parameters.AddWithValue("@datfrom", datfrom.Text)
                    cmd.Parameters.AddWithValue("@datto", datto.Text)
                    cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                    cmd.Parameters.AddWithValue("@id", txtId.Text)
                    cmd.ExecuteNonQuery()


                    s1 = "update isumasterrate set id=@nam,slipno=@slp where slipno=@slipno and  id=@id"
                    cmd1 = New MySqlCommand(s1, con, tr)
                    cmd1.Parameters.AddWithValue("@nam", txtnam.Text)
                    cmd1.Parameters.AddWithValue("@slp", txtslp.Text)
                    cmd1.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                    cmd1.Parameters.AddWithValue("@id", txtId.Text)
                    cmd1.ExecuteNonQuery()


                    s2 = "update issuedmaterial set id=@nam,slipno=@slp,dat=@datfrom where slipno=@slipno and  id=@id"
                    cm = New MySqlCommand(s2, con, tr)
                    cm.Parameters.AddWithValue("@nam", txtnam.Text)
                    cm.Parameters.AddWithValue("@slp", txtslp.Text)
                    cm.Parameters.AddWithValue("@datfrom", datfrom.Text)
                    cm.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                    cm.Parameters.AddWithValue("@id", txtId.Text)
                    cm.ExecuteNonQuery()


                    ss4 = "update isudetails set id=@nam,slipno=@slp where slipno=@slipno and  id=@id"
                    ucmd = New MySqlCommand(ss4, con, tr)
                    ucmd.Parameters.AddWithValue("@nam", txtnam.Text)
                    ucmd.Parameters.AddWithValue("@slp", txtslp.Text)
                    ucmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                    ucmd.Parameters.AddWithValue("@id", txtId.Text)
                    ucmd.ExecuteNonQuery()


                    ss5 = "update mapno set id=@nam,slipno=@slp,dat=@datfrom where slipno=@slipno and  id=@id"
                    uucmd = New MySqlCommand(ss5, con, tr)
                    uucmd.Parameters.AddWithValue("@nam", txtnam.Text)
                    uucmd.Parameters.AddWithValue("@slp", txtslp.Text)
                    uucmd.Parameters.AddWithValue("@datfrom", datfrom.Text)
                    uucmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                    uucmd.Parameters.AddWithValue("@id", txtId.Text)
                    uucmd.ExecuteNonQuery()
                    tr.Commit()

                    Panel19.Visible = False


                    MsgBox("data update Suxcessfully", MsgBoxStyle.Information)
                    ' After a rename, the form closes and a fresh Issueorder is shown modally, so
                    ' the display is rebuilt from the updated tables.
                    Close()
                    Dim f1 As New Issueorder
                    f1.ShowDialog()
                    f1.Focus()

                Catch ex As Exception
                    If tr IsNot Nothing Then tr.Rollback()
                    MsgBox("unable to Update data in issue order", MsgBoxStyle.Information)
                End Try
            End If
        Else
            ' total_issue adds up column 3 of every issueorder row for this slip, contractor and
            ' sheet line (tno, osno). This is the quantity this slip already holds, which the
            ' availability check gives back.
            Dim total_issue As Integer = 0
            Dim s, s2 As String
            s = "select * from issueorder where slipno=@slipno and id=@id and tno=@tno and osno=@osno"
            Dim cmd As New MySqlCommand(s, con)
            cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmd.Parameters.AddWithValue("@id", txtId.Text)
            cmd.Parameters.AddWithValue("@tno", list.Items(ind).SubItems(12).Text)
            cmd.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
            Dim dbr As MySqlDataReader = cmd.ExecuteReader
            While dbr.Read
                total_issue += dbr.GetString(3)
            End While
            dbr.Close()

            s2 = "select quantity, isueqnty, recqnty from sheetdetails where tno=@tno and osno=@osno"
            Dim cmds As New MySqlCommand(s2, con)
            cmds.Parameters.AddWithValue("@tno", list.Items(ind).SubItems(12).Text)
            cmds.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
            Dim dbrs As MySqlDataReader = cmds.ExecuteReader
            dbrs.Read()
            ' The sheet line's total quantity and its quantity already issued across all slips.
            Dim tquantity As Integer = dbrs.GetValue(0)
            Dim time_issued As Integer = dbrs.GetValue(1)
            Dim time_rec As Integer = dbrs.GetValue(2)

            Dim changed_total As Integer

            dbrs.Close()

            Try
                ' Assigning the text to an Integer throws on non-numeric input, which is caught as
                ' an invalid quantity.
                changed_total = txtPqnty.Text
            Catch ex As Exception
                MsgBox("Please Enter Valid Quantity.", MsgBoxStyle.Exclamation, "Quantity")
                txtPqnty.Focus()
                Exit Sub
            End Try

            ' The ceiling adds this slip's own issue back, since it is being replaced. With
            ' quantity 50, issued 40 and this slip 10, up to 20 is allowed, while the message
            ' reports 10 as available.
            If changed_total > (tquantity - time_issued + total_issue) Then
                MsgBox("Quantity entered is greater than available qnty." & vbCr & "Carpet available to issue is '" & tquantity - time_issued & "' pcs.", MsgBoxStyle.Exclamation, "Quantity Not Exist")
                txtPqnty.Focus()
            Else
                time_rec = 0
                Dim dbrr As MySqlDataReader
                ' Quantity already received against this slip and sheet line. When there is no
                ' receipt row, reading it throws, and the catch leaves 0 so any quantity passes.
                Try
                    Dim s1 As String
                    s1 = "select quantity from recieved where tno=@tno and osno=@osno and slipno=@slipno"
                    Dim cmdr As New MySqlCommand(s1, con)
                    cmdr.Parameters.AddWithValue("@tno", list.Items(ind).SubItems(12).Text)
                    cmdr.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
                    cmdr.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                    dbrr = cmdr.ExecuteReader
                    dbrr.Read()
                    time_rec = dbrr.GetValue(0)
                    dbrr.Close()
                Catch
                    dbrr.Close()
                    time_rec = 0
                End Try

                ' The new quantity may not fall below what has already been received; VB compares
                ' the text numerically against the integer.
                If (txtPqnty.Text < time_rec) Then
                    MsgBox("Unable to change quantity. " & time_rec & "' Carpets has been already  Recieved.", MsgBoxStyle.Exclamation, "Unable To Change")
                    txtPqnty.Focus()
                Else
                    ' Only the list row changes here, ticked as modified; the database is not
                    ' written by this path. The dates from the panel's pickers go into columns 14
                    ' and 15.
                    list.Items(ind).Text = txtPqnty.Text
                    list.Items(ind).SubItems(1).Text = txtpBale.Text
                    list.Items(ind).SubItems(9).Text = txtPrate.Text
                    list.Items(ind).SubItems(11).Text = txtPremarks.Text
                    list.Items(ind).SubItems(14).Text = datfrom.Text
                    list.Items(ind).SubItems(15).Text = datto.Text
                    list.Items(ind).SubItems(10).Text = lenth.Text
                    list.Items(ind).SubItems(6).Text = chgsiz.Text
                    Panel19.Visible = False
                    list.Items(ind).Checked = True
                End If

            End If
        End If
    End Sub
End Class
