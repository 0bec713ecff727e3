' Provides in-grid editing of the issue order's ListView rows and a contractor lookup for the
' form. Text typed into txtquantity goes into every selected row and can rebuild the hyphenated
' number in column 1. Double-clicking a row copies its columns into the Panel19 fields, and
' btnPupdate checks the edited quantity against issueorder, sheetdetails and recieved before
' writing those fields back to the row held in ind. With CheckBox10 checked, btnPupdate instead
' replaces the slip number and contractor id across five tables in one transaction and reopens the
' form. All queries run on the form's shared connection con.
Imports MySql.Data.MySqlClient
Partial Public Class Issueorder2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Sub txtquantity_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtquantity.TextChanged
        ' CheckBox4 picks the numbering mode. When checked, the new number comes from txtLcno plus
        ' the quantity and column 10 becomes "Per Square". Otherwise the number is built from each
        ' row's own column 1 prefix.
        If CheckBox4.Checked = True Then

            Try
                ' Errors from any row are swallowed, so partial typing never raises. A row without
                ' eleven subitems stops the loop at that row.
                Dim indexes As ListView.SelectedIndexCollection = list.SelectedIndices

                For Each idx As Integer In indexes

                    list.Items(idx).Checked = True
                    list.Items(idx).Text = txtquantity.Text
                    list.Items(idx).SubItems(10).Text = "Per Square"

                Next

            Catch ex As Exception

            End Try

            Try
                ' The indexes declared in the previous Try block is out of scope here, so this
                ' assigns the form-level indexes and i.
                indexes = list.SelectedIndices
                i = 0
                For Each i In indexes
                    list.Items(i).Text = txtquantity.Text
                Next
                ' Renumbering runs when a bale number is already shown or when the quantity was
                ' cleared.
                If txtBaleNo.Text <> "" Or txtquantity.Text = "" Then
                    Dim arr() As String
                    ReDim arr(2)
                    Try
                        ' Keeps only the text before the first hyphen, e.g. "120-130" becomes
                        ' "120".
                        arr = pre_CarpetNo.Split("-")
                        pre_CarpetNo = arr(0)
                    Catch ex As Exception

                    End Try
                    Dim nc_CarpetNo As String
                    Try
                        ' Under late binding, txtLcno.Text * 1 is numeric and the quantity string
                        ' is converted for a numeric sum, so "100" and "5" give 105. An empty or
                        ' non-numeric quantity throws, and the catch falls back to the bare
                        ' txtLcno value.
                        nc_CarpetNo = (txtLcno.Text * 1) + (txtquantity.Text)
                    Catch ex As Exception
                        nc_CarpetNo = (txtLcno.Text * 1)
                    End Try
                    i = 0
                    ' Every selected row gets the same number in column 1, and txtBaleNo mirrors
                    ' it.
                    For Each i In indexes
                        list.Items(i).SubItems(1).Text = nc_CarpetNo
                        txtBaleNo.Text = ""
                        txtBaleNo.Text = nc_CarpetNo
                    Next
                End If


            Catch ex As Exception

            End Try
        Else

            Try
                Dim indexes As ListView.SelectedIndexCollection = list.SelectedIndices
                Dim NC_Carpetno As String
                ' Each selected row is checked and gets the quantity. Its column 1 prefix is
                ' parsed in turn, so the last selected row's prefix and end number are the ones
                ' written to all rows below.
                For Each idx As Integer In indexes
                    list.Items(idx).Checked = True
                    list.Items(idx).Text = txtquantity.Text
                    If txtBaleNo.Text <> "" Or txtquantity.Text = "" Then
                        Dim arr() As String
                        ReDim arr(2)
                        Try
                            ' Column 1 holds "start-end", e.g. "200-210", and the part before the
                            ' hyphen is the start.
                            arr = list.Items(idx).SubItems(1).Text.Split("-")
                            pre_CarpetNo = arr(0)
                        Catch ex As Exception

                        End Try
                        Try
                            ' The end number is start plus quantity, so prefix 200 and quantity 10
                            ' give 210. A non-numeric quantity leaves the end equal to the start.
                            NC_Carpetno = (pre_CarpetNo * 1) + (txtquantity.Text)
                        Catch ex As Exception
                            NC_Carpetno = (pre_CarpetNo * 1)
                        End Try

                        i = 0

                    End If

                Next


                ' NC_Carpetno stays Nothing when no row met the condition. Nothing compares equal
                ' to "" in Visual Basic, so the rows are then left unchanged.
                If NC_Carpetno <> "" Then
                    For Each i In indexes
                        ' Writes e.g. "200-210" into column 1 of each selected row.
                        list.Items(i).SubItems(1).Text = pre_CarpetNo & "-" & (NC_Carpetno)
                        txtBaleNo.Text = ""
                        txtBaleNo.Text = (NC_Carpetno)
                    Next
                End If

            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub txtId_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtId.KeyDown
        ' Pressing Enter moves focus to the ddat picker.
        If e.KeyCode = Keys.Enter Then
            ddat.Focus()
        End If
    End Sub

    Private Sub txtId_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtId.SelectedIndexChanged
        Dim rs As MySqlDataReader
        Try
            ' Columns are read by position, so the result depends on the contractor table's column
            ' order: 1 name, 2 to 6 address parts, 9 office phone, 7 mobile.
            Dim cmd As New MySqlCommand("select * from contractor where cid=@cid", con)
            cmd.Parameters.AddWithValue("@cid", txtId.Text)
            rs = cmd.ExecuteReader
            ' If no contractor matches, Read returns False and GetValue throws. The empty Catch
            ' then leaves the labels showing the previous contractor.
            rs.Read()
            lblName.Text = "Name : " & rs.GetValue(1)
            lblAddrss.Text = "Address : " & rs.GetValue(2) & "," & vbCr & "              " & rs.GetValue(3) & ", " & rs.GetValue(4) & ", " & vbCr & "              " & rs.GetValue(5) & ", " & rs.GetValue(6)
            lblContact.Text = "Contact : " & rs.GetValue(9) & " (Off), " & rs.GetValue(7) & " (mob)"
            ' The reader is closed before any other command runs, because a MySql connection
            ' allows one open reader at a time.
            rs.Close()
        Catch ex As Exception
        Finally
            rs.Close()
        End Try
    End Sub

    Private Sub btnShowId_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowId.Click
        ' Sets the shared flag before Contractorslist opens. The chosen id is read from
        ' Contractor_Id after that dialog closes.
        contractorFromIssue = True
        txtId.Enabled = True
        ' Switches from the text date fields to the pickers dt and ddat.
        txtdt.Visible = False
        txtddt.Visible = False
        dt.Visible = True
        ddat.Visible = True
        Dim c As New Contractorslist
        ' ShowDialog blocks until the list closes, so the While loop normally finds it already
        ' hidden.
        c.ShowDialog()
        c.Focus()
        While c.Visible = True

        End While
        txtId.Text = Contractor_Id
        ' SLPNO runs only after txtId holds the chosen id.
        SLPNO()
    End Sub

    Private Sub list_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles list.DoubleClick

        ' Row editing is refused for sub job orders and while isSlipNo is False.
        If cbSubJobOrder.Checked = True Then

            Exit Sub
        End If
        If isSlipNo = False Then

            Exit Sub
        End If

        Panel19.Visible = True
        Dim indexes As ListView.SelectedIndexCollection = list.SelectedIndices
        For Each idx As Integer In indexes
            ' ind keeps the last selected index, and btnPupdate writes back to that row only.
            ind = idx

            ' Column map: 0 quantity, 1 bale number, 6 size, 9 rate, 10 lenth, 11 remarks.
            txtPqnty.Text = list.Items(idx).Text
            txtPrate.Text = list.Items(idx).SubItems(9).Text
            txtpBale.Text = list.Items(idx).SubItems(1).Text
            txtPremarks.Text = list.Items(idx).SubItems(11).Text

            chgsiz.Text = list.Items(idx).SubItems(6).Text


            lenth.Text = list.Items(idx).SubItems(10).Text
        Next
    End Sub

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

        ' CheckBox10 switches to a bulk change of contractor id and slip number for the whole
        ' slip. The Exit Sub at the end of this branch skips the single-row edit below.
        If CheckBox10.Checked = True Then
            Dim a As Integer
            a = MsgBox("Are you sure to Change Name or Slip no of all Slip Data ?", vbYesNo, "Update Data")
            If a = vbNo Then
                Exit Sub
            End If

            ' Both new values are required, because they replace the match keys in every table.
            If txtnam.Text = "" Or txtslp.Text = "" Then
                MsgBox("Please Fill Name or Slip no")
                Exit Sub
            End If

            Dim tr As MySqlTransaction = Nothing
            Try
                ' The five updates below match on the old slip number and contractor id and run
                ' in one transaction, so a failure partway leaves every table as it was.
                tr = con.BeginTransaction()
                ' The old keys come from txtSlipNo and txtId. datfrom and datto also overwrite dat
                ' and dd.
                Dim qry As String = "update issueorder set id=@newid,slipno=@newslipno,dat=@dat,dd=@dd where slipno=@slipno and  id=@id"
                Dim cmd3 As New MySqlCommand(qry, con, tr)
                cmd3.Parameters.AddWithValue("@newid", txtnam.Text)
                cmd3.Parameters.AddWithValue("@newslipno", txtslp.Text)
                cmd3.Parameters.AddWithValue("@dat", datfrom.Text)
                cmd3.Parameters.AddWithValue("@dd", datto.Text)
                cmd3.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                cmd3.Parameters.AddWithValue("@id", txtId.Text)
                cmd3.ExecuteNonQuery()

                Dim qry3 As String = "update isumasterrate set id=@newid,slipno=@newslipno where slipno=@slipno and  id=@id"
                Dim cmd6 As New MySqlCommand(qry3, con, tr)
                cmd6.Parameters.AddWithValue("@newid", txtnam.Text)
                cmd6.Parameters.AddWithValue("@newslipno", txtslp.Text)
                cmd6.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                cmd6.Parameters.AddWithValue("@id", txtId.Text)
                cmd6.ExecuteNonQuery()

                Dim qry2 As String = "update issuedmaterial set id=@newid,slipno=@newslipno,dat=@dat where slipno=@slipno and  id=@id"
                Dim cmd4 As New MySqlCommand(qry2, con, tr)
                cmd4.Parameters.AddWithValue("@newid", txtnam.Text)
                cmd4.Parameters.AddWithValue("@newslipno", txtslp.Text)
                cmd4.Parameters.AddWithValue("@dat", datfrom.Text)
                cmd4.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                cmd4.Parameters.AddWithValue("@id", txtId.Text)
                cmd4.ExecuteNonQuery()
                Dim qry4 As String = "update isudetails set id=@newid,slipno=@newslipno where slipno=@slipno and  id=@id"
                Dim cmd5 As New MySqlCommand(qry4, con, tr)
                cmd5.Parameters.AddWithValue("@newid", txtnam.Text)
                cmd5.Parameters.AddWithValue("@newslipno", txtslp.Text)
                cmd5.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                cmd5.Parameters.AddWithValue("@id", txtId.Text)
                cmd5.ExecuteNonQuery()

                Dim qry5 As String = "update mapno set id=@newid,slipno=@newslipno,dat=@dat where slipno=@slipno and  id=@id"
                Dim cmd7 As New MySqlCommand(qry5, con, tr)
                cmd7.Parameters.AddWithValue("@newid", txtnam.Text)
                cmd7.Parameters.AddWithValue("@newslipno", txtslp.Text)
                cmd7.Parameters.AddWithValue("@dat", datfrom.Text)
                cmd7.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                cmd7.Parameters.AddWithValue("@id", txtId.Text)
                cmd7.ExecuteNonQuery()
                tr.Commit()

                Panel19.Visible = False
                MsgBox("data update Suxcessfully", MsgBoxStyle.Information)
                ' After the commit the form closes and a new Issueorder2 is shown modally. This
                ' handler returns only after that new form closes.
                Me.Close()
                Dim a1 As New Issueorder2
                a1.ShowDialog()
                a1.Focus()

            Catch ex As Exception
                ' Rollback undoes whichever of the five updates had already run.
                If tr IsNot Nothing Then tr.Rollback()
                MsgBox("unable to Update data in issue order", MsgBoxStyle.Information)

            End Try
            Exit Sub
        End If


        Dim totalIssued As Integer = 0
        Dim Qntyy As Integer
        Dim rs8 As MySqlDataReader
        ' tno and osno come from columns 12 and 13 of the row being edited.
        Dim cmd8 As New MySqlCommand("select * from issueorder where slipno=@slipno and tno=@tno and osno=@osno", con)
        cmd8.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        cmd8.Parameters.AddWithValue("@tno", list.Items(ind).SubItems(12).Text)
        cmd8.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
        rs8 = cmd8.ExecuteReader

        While rs8.Read

            ' Sums column 3 of every matching issueorder row, which is this slip's stored issue
            ' for the item. Late binding converts the string to an Integer for the sum.
            totalIssued = totalIssued + rs8.GetString(3)


        End While
        rs8.Close()


        Dim rs As MySqlDataReader
        Dim cmd As New MySqlCommand("select quantity, isueqnty, recqnty from sheetdetails where tno=@tno and osno=@osno", con)
        cmd.Parameters.AddWithValue("@tno", list.Items(ind).SubItems(12).Text)
        cmd.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
        rs = cmd.ExecuteReader
        rs.Read()
        ' If Read finds no sheetdetails row, GetValue throws out of this handler.
        Dim sheetQty As Integer = rs.GetValue(0)
        Dim issueQty As Integer = rs.GetValue(1)
        Dim recQty As Integer = rs.GetValue(2)
        rs.Close()
        Try
            ' A non-numeric quantity fails the Integer conversion and stops the update.
            Qntyy = txtPqnty.Text
        Catch ex As Exception
            MsgBox("Please Enter Valid Quantity.", MsgBoxStyle.Exclamation, "Quantity")
            txtPqnty.Focus()
            Exit Sub
        End Try
        ' This slip's stored issue is already counted in issueQty, so it is added back. For
        ' example, sheet 50 and issued 40, of which 10 are on this slip, give a limit of 20. The
        ' message reports sheetQty - issueQty, which here is 10.
        If Qntyy > sheetQty - issueQty + totalIssued Then
            MsgBox("Quantity entered is greater than available qnty." & vbCr & "Carpet available to issue is '" & sheetQty - issueQty & "' pcs.", MsgBoxStyle.Exclamation, "Quantity Not Exist")
            txtPqnty.Focus()
            Exit Sub
        End If

        Dim rdqnt As Integer = 0
        Dim rd As MySqlDataReader
        Try
            Dim qry As String = "select quantity from recieved where tno=@tno and osno=@osno and slipno=@slipno"
            Dim cmd1 As New MySqlCommand(qry, con)
            cmd1.Parameters.AddWithValue("@tno", list.Items(ind).SubItems(12).Text)
            cmd1.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
            cmd1.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            rd = cmd1.ExecuteReader
            ' With no recieved row, Read returns False, GetValue throws and the catch sets rdqnt
            ' to 0.
            rd.Read()
            rdqnt = rd.GetValue(0)
            rd.Close()



        Catch ex As Exception
            rd.Close()
            rdqnt = 0
        End Try

        ' The quantity string is compared numerically against the received count. It may not drop
        ' below what was already received, so 5 received blocks a new quantity of 4.
        If txtPqnty.Text < rdqnt Then
            MsgBox("Unable to change quantity. " & rdqnt & "' Carpets has already been Recieved.", MsgBoxStyle.Exclamation, "Unable To Change")
            txtPqnty.Focus()
            Exit Sub
        End If

        ' Writes the panel fields back to the columns they came from, and puts datfrom and datto
        ' into columns 14 and 15.
        list.Items(ind).Text = txtPqnty.Text
        list.Items(ind).SubItems(1).Text = txtpBale.Text
        list.Items(ind).SubItems(9).Text = txtPrate.Text
        list.Items(ind).SubItems(11).Text = txtPremarks.Text
        list.Items(ind).SubItems(14).Text = datfrom.Text
        list.Items(ind).SubItems(15).Text = datto.Text
        list.Items(ind).SubItems(10).Text = lenth.Text
        list.Items(ind).SubItems(6).Text = chgsiz.Text
        Panel19.Visible = False

        ' The edited row is left checked, as txtquantity_TextChanged does with the rows it
        ' changes.
        list.Items(ind).Checked = True


    End Sub

End Class
