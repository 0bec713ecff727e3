' Lets a user build a list of material, sub-material, quantity and remark rows in ListView1save,
' then writes every row to the issuedmaterial table and deducts its quantity from stock inside one
' MySQL transaction on the shared connection con. The same list view is rebuilt in three layouts:
' the editable issue list, the issued rows for one issue-to, order and slip number, and
' per-material totals. show_Issued must run before show_details, because it sizes matArr1 and
' fills it through seperateMaterial, with len and z as its row count and next free slot. Printing
' copies the issued-rows layout into an Excel template and saves a dated copy.
Imports MySql.Data.MySqlClient
Imports dbBR
Imports TORVAVIK.components
Imports Microsoft.Office.Interop
Partial Public Class Issuematerial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the header fields and asks about duplicates. It then either appends a new row via
    ''' add_List or overwrites row index_s with the editor values, depending on the button caption.
    ''' Only the add path goes on to drop an entry from ListView4, because the update path exits
    ''' first.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim indexes As Integer

        ' When check returns True it has already shown a message and focused the empty field.
        Dim checkFailed As Boolean = check()
        If checkFailed = True Then
            Exit Sub
        End If

        ' True only when the user answered No to a duplicate prompt.
        Dim dup As Boolean = found_duplicate()
        If dup = True Then
            Exit Sub
        End If
        Try

            ' The button caption selects the mode. A row click switches it to "&Update", and
            ' saving an edit or removing a row switches it back.
            If btnAdd.Text = "&Add" Then
                add_List()
            ElseIf btnAdd.Text = "&Update" Then
                ' index_s is the last row selected by the previous ListView1save_MouseClick. The
                ' columns are material, sub-material, quantity and remark.
                Me.ListView1save.Items.Item(index_s).Text = cmbmaterial.Text
                Me.ListView1save.Items.Item(index_s).SubItems(1).Text = cmbsubmaterial.Text
                Me.ListView1save.Items.Item(index_s).SubItems(2).Text = txtqnty.Text
                Me.ListView1save.Items.Item(index_s).SubItems(3).Text = txtremarks.Text
                btnAdd.Text = "&Add"
                Exit Sub
            End If
        Catch ex As Exception
            ' After a failed add or update the caption returns to Add and the handler carries on
            ' to the ListView4 step.
            btnAdd.Text = "&Add"
        End Try

        ' The empty loop leaves indexes at the last selected index of ListView4.
        For Each indexes In ListView4.SelectedIndices

        Next
        Try
            ' The empty Catch hides the out-of-range error when ListView4 has no rows.
            ListView4.Items.RemoveAt(indexes)
        Catch ex As Exception
        End Try
        cmbmaterial.Focus()

    End Sub


    ''' <summary>
    ''' Compares the editor values with each list row. With CheckBox2 checked, the remark column,
    ''' used as the shade number, must also match. Each matching row raises its own prompt, and Yes
    ''' moves on to the next row. Return 0 converts to False when no prompt was refused.
    ''' </summary>
    Public Function found_duplicate() As Boolean


        For index As Integer = 0 To Me.ListView1save.Items.Count - 1
            If CheckBox2.Checked = True Then
                If cmbmaterial.Text = ListView1save.Items.Item(index).Text And cmbsubmaterial.Text = ListView1save.Items.Item(index).SubItems(1).Text And txtremarks.Text = ListView1save.Items.Item(index).SubItems(3).Text Then
                    If MsgBox("This Material , SubMaterial and Shade No already Exists.Do you want to continue?", MsgBoxStyle.YesNo) = vbNo Then
                        Return True
                    End If
                End If
            Else
                If cmbmaterial.Text = ListView1save.Items.Item(index).Text And cmbsubmaterial.Text = ListView1save.Items.Item(index).SubItems(1).Text Then
                    If MsgBox("This Material and SubMaterial already Exists.Do you want to continue?", MsgBoxStyle.YesNo) = vbNo Then
                        Return True
                    End If
                End If


            End If
        Next
        Return 0
    End Function

    Private Sub ListView1save_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1save.MouseClick
        ' The For Each uses the field index_s as its variable, so it keeps the last selected index
        ' for btnAdd_Click's update path.
        indexes_s = ListView1save.SelectedIndices

        For Each index_s In indexes_s
            Me.cmbmaterial.Text = ListView1save.Items.Item(index_s).Text
            Me.cmbsubmaterial.Text = ListView1save.Items.Item(index_s).SubItems(1).Text
            Me.txtqnty.Text = ListView1save.Items.Item(index_s).SubItems(2).Text
            Me.txtremarks.Text = ListView1save.Items.Item(index_s).SubItems(3).Text
        Next
        ' From here btnAdd_Click writes the editors back into row index_s instead of adding a row.
        btnAdd.Text = "&Update"
    End Sub

    Private Sub ListView1save_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1save.SelectedIndexChanged
        index = ListView1save.SelectedIndices
        ' The loop leaves ind at the last selected index, which btnremove_Click removes, or -1
        ' when no row is selected.
        ind = -1
        For Each ind In index

        Next
    End Sub

    ''' <summary>
    ''' Removes the row recorded in ind and keeps the row counter i in step.
    ''' </summary>
    Private Sub btnremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnremove.Click
        If ind = -1 Then
            MsgBox("There are no data for delete", MsgBoxStyle.Information, "Blank Data")
        Else
            Try
                ListView1save.Items.RemoveAt(ind)
                i -= 1
                btnAdd.Text = "&Add"
                Try
                    ' Subtracts the editor quantity from the running total. After a row click the
                    ' editors hold that row, so a total of 50 and a row of 12 leave 38. The inner
                    ' Try ignores non-numeric text.
                    Me.Label14.Text = Me.Label14.Text * 1 - txtqnty.Text * 1
                Catch ex As Exception
                End Try
            Catch ex As Exception
                MsgBox("There are no selected row for delete", MsgBoxStyle.Information, "No data")
            End Try


        End If
    End Sub

    ''' <summary>
    ''' Each row is inserted, then its stock is read and written back reduced, all in one
    ''' transaction. An exception stops the loop and rolls back the rows already handled, so nothing
    ''' is saved, and the list is not cleared.
    ''' </summary>
    Public Function issue_save() As Boolean
        ' Uses the same header validation as adding a row, before anything is written.
        Dim checkFailed As Boolean = check()
        If checkFailed = True Then
            Exit Function
        End If

        If ListView1save.Items.Count = 0 Then
            MsgBox("There are no data for Save Material in List", MsgBoxStyle.Information, "No data")
            Exit Function
        End If

        Dim trans As MySqlTransaction = Nothing
        Dim dr2 As MySqlDataReader = Nothing
        Try
            ' con must already be open. Every command below is bound to trans, so the final Commit
            ' or Rollback covers them all.
            trans = con.BeginTransaction()
            For index As Integer = 0 To Me.ListView1save.Items.Count - 1
                ' The values are positional: ten parameters, then a literal 0 for the last column.
                ' They must stay in the table's column order.
                Dim sql As String = "insert into issuedmaterial values(@issueto,@ordno,@slipno,@invoice,@dat,@material,@submaterial,@quantity,@remarks,@extra,0)"
                Dim insert As New MySqlCommand(sql, con, trans)
                insert.Parameters.AddWithValue("@issueto", txtissueto.Text)
                insert.Parameters.AddWithValue("@ordno", txtordno.Text)
                insert.Parameters.AddWithValue("@slipno", txtslipno.Text)
                insert.Parameters.AddWithValue("@invoice", txtinvoice.Text)
                insert.Parameters.AddWithValue("@dat", cmbdate.Text)
                insert.Parameters.AddWithValue("@material", ListView1save.Items.Item(index).Text)
                insert.Parameters.AddWithValue("@submaterial", ListView1save.Items(index).SubItems(1).Text)
                insert.Parameters.AddWithValue("@quantity", ListView1save.Items(index).SubItems(2).Text)
                insert.Parameters.AddWithValue("@remarks", ListView1save.Items(index).SubItems(3).Text)
                ' SubItems(4) requires each row to carry a fifth column besides the four shown in
                ' the editors.
                insert.Parameters.AddWithValue("@extra", ListView1save.Items(index).SubItems(4).Text)
                insert.ExecuteNonQuery()

                Dim quary As String

                ' With CheckBox2 checked, stock is kept per lot in materials2, and the row's
                ' remark column supplies the lot number.
                If CheckBox2.Checked = True Then
                    quary = "select quantity from materials2 where material=@material and submaterial=@submaterial and lotno=@lotno"
                Else
                    quary = "select quantity from materials where material=@material and submaterial=@submaterial"
                End If

                Dim read_quantity As New MySqlCommand(quary, con, trans)
                read_quantity.Parameters.AddWithValue("@material", ListView1save.Items.Item(index).Text)
                read_quantity.Parameters.AddWithValue("@submaterial", ListView1save.Items(index).SubItems(1).Text)
                ' @lotno is bound in both cases, and the materials query simply does not reference
                ' it.
                read_quantity.Parameters.AddWithValue("@lotno", ListView1save.Items(index).SubItems(3).Text)
                dr2 = read_quantity.ExecuteReader
                Dim before_quantity As Decimal
                ' If several stock rows match, the last one read gives the starting quantity.
                While dr2.Read
                    before_quantity = dr2.GetString(0)
                End While
                ' The reader must be closed before the next command runs on the same connection.
                dr2.Close()

                ' For example, stock 100 and a row quantity of "25" give 75. The * 1 forces the
                ' text into a number.
                Dim after_quantity As Decimal = before_quantity * 1 - ListView1save.Items.Item(index).SubItems(2).Text * 1

                Dim update_status As String
                If CheckBox2.Checked = True Then
                    update_status = "update materials2 set quantity=@quantity where material=@material and submaterial=@submaterial and lotno=@lotno"
                Else
                    update_status = "update materials set quantity=@quantity where material=@material and submaterial=@submaterial"
                End If

                Dim after_update_status As New MySqlCommand(update_status, con, trans)
                after_update_status.Parameters.AddWithValue("@quantity", CStr(after_quantity))
                after_update_status.Parameters.AddWithValue("@material", ListView1save.Items.Item(index).Text)
                after_update_status.Parameters.AddWithValue("@submaterial", ListView1save.Items(index).SubItems(1).Text)
                after_update_status.Parameters.AddWithValue("@lotno", ListView1save.Items(index).SubItems(3).Text)
                after_update_status.ExecuteNonQuery()
            Next
            ' Commit runs only after every row has been inserted and deducted.
            trans.Commit()
            MsgBox("Record saved", MsgBoxStyle.Information, "Saved")
            ' The list is cleared and i reset only after a successful commit, so a failed save
            ' leaves the rows in place for another try.
            ListView1save.Items.Clear()
            i = 0
        Catch ex As Exception
            ' Rollback fails while the stock reader is still open on con.
            If dr2 IsNot Nothing Then dr2.Close()
            If trans IsNot Nothing Then trans.Rollback()
            MsgBox("Error while insert data", MsgBoxStyle.Critical, "Error")
        End Try

    End Function

    ''' <summary>
    ''' Returns True on the first missing field, in this order: issue to, slip number, invoice,
    ''' shade number when CheckBox2 is checked, and map number when CheckBox1 is checked. Otherwise
    ''' it falls through and returns False.
    ''' </summary>
    Public Function check() As Boolean
        If txtissueto.Text = "" Then
            MsgBox("Please Enter data in Issue To field", MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
            txtissueto.Focus()
            Return True
        ElseIf txtslipno.Text = "" Then
            MsgBox("Please Enter data in Slip No. field", MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
            txtslipno.Focus()
            Return True
        ElseIf txtinvoice.Text = "" Then
            MsgBox("Please Enter data in Invoice No. field", MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
            txtinvoice.Focus()
            Return True
        ElseIf CheckBox2.Checked = True Then
            If txtremarks.Text = "" Then
                MsgBox("Please Enter data in Shade No. field", MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
                txtremarks.Focus()
                Return True
            End If
        End If

        If CheckBox1.Checked = True Then
            If TextBox1.Text = "" Then
                MsgBox("Please Enter Map No data in field", MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
                txtordno.Focus()
                Return True
            End If
        End If
    End Function

    Private Sub btnissue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnissue.Click

        ' invoiceno runs whether or not the save succeeded, and refreshes the invoice field from
        ' the table.
        issue_save()
        invoiceno()
    End Sub

    ''' <summary>
    ''' Toggles on its button caption between the issued-rows view and the editable list. Showing
    ''' disables adding and removing, rebuilds four columns, counts the matching rows into len and
    ''' sizes matArr1. It then reads the rows again to fill the list and feed seperateMaterial.
    ''' Hiding restores the four editable columns and resets i.
    ''' </summary>
    Public Function show_Issued() As Boolean
        Try

            If btnshowissuedmate.Text = "Show Issued &Materials" Then
                btnShowDetails.Enabled = True
                btnshowissuedmate.Text = "Hide"
                btnAdd.Enabled = False
                btnremove.Enabled = False
                ListView1save.Clear()
                Me.ListView1save.Columns.Add("Date", 100)
                Me.ListView1save.Columns.Add("Material", 160)
                Me.ListView1save.Columns.Add("Sub Material", 180)
                Me.ListView1save.Columns.Add("Quantity", 120)
                ' z is the next free matArr1 row used by seperateMaterial, so both counters
                ' restart for each show.
                len = 0
                z = 0
                Dim quary1 As String = "select * from issuedmaterial where id=@id and osno=@osno and slipno=@slipno"
                Dim read_wmt1 As New MySqlCommand(quary1, con)
                read_wmt1.Parameters.AddWithValue("@id", txtissueto.Text)
                read_wmt1.Parameters.AddWithValue("@osno", txtordno.Text)
                read_wmt1.Parameters.AddWithValue("@slipno", txtslipno.Text)
                Dim dr As MySqlDataReader = read_wmt1.ExecuteReader
                While dr.Read
                    len = len + 1
                End While
                dr.Close()


                ' ReDim without Preserve drops the totals of an earlier show. Its bounds are
                ' inclusive, so len matching rows give len + 1 rows of two columns. That leaves at
                ' least one empty row to stop show_details' loop.
                ReDim matArr1(len, 1)


                Dim quary As String = "select dat,material,submaterial,quantity from issuedmaterial where id=@id and osno=@osno and slipno=@slipno"
                Dim read_wmt As New MySqlCommand(quary, con)
                read_wmt.Parameters.AddWithValue("@id", txtissueto.Text)
                read_wmt.Parameters.AddWithValue("@osno", txtordno.Text)
                read_wmt.Parameters.AddWithValue("@slipno", txtslipno.Text)
                Dim dr_read As MySqlDataReader = read_wmt.ExecuteReader
                Dim j As Integer = 0
                While dr_read.Read
                    Me.ListView1save.Items.Add(dr_read.GetString(0))
                    Me.ListView1save.Items.Item(j).SubItems.Add(dr_read.GetString(1))
                    Me.ListView1save.Items.Item(j).SubItems.Add(dr_read.GetString(2))
                    Me.ListView1save.Items.Item(j).SubItems.Add(dr_read.GetString(3))
                    ' Groups by the material name and the quantity text converted to Integer. A
                    ' non-numeric quantity raises and ends in the error message below.
                    seperateMaterial(dr_read.GetString(1), dr_read.GetString(3))
                    j += 1
                End While
                dr_read.Close()
            ElseIf btnshowissuedmate.Text = "Hide" Then
                btnShowDetails.Enabled = False
                btnAdd.Enabled = True
                btnremove.Enabled = True
                i = 0
                btnshowissuedmate.Text = "Show Issued &Materials"
                ListView1save.Clear()
                Me.ListView1save.Columns.Add("Material", 100)
                Me.ListView1save.Columns.Add("Sub Material", 180)
                Me.ListView1save.Columns.Add("Quantity", 120)
                Me.ListView1save.Columns.Add("Remark", 120)
            End If

        Catch ex As Exception
            MsgBox("Error while reading data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    Private Sub btnshowissuedmate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnshowissuedmate.Click
        show_Issued()
    End Sub

    ''' <summary>
    ''' Replaces the list with one row per material group from matArr1, which show_Issued must have
    ''' filled.
    ''' </summary>
    Public Function show_details() As Boolean
        ListView1save.Clear()
        Me.ListView1save.Columns.Add("Material", 160)
        Me.ListView1save.Columns.Add("Quantity", 100)

        Try


            ' For a two-dimensional array, Length counts both columns, so the bound passes the row
            ' count. The loop ends at the first empty name, where unfilled rows compare equal to
            ' "", or at the out-of-range error the empty Catch absorbs. This loop also moves the
            ' shared z.
            For z = 0 To (matArr1.Length - 1)

                If matArr1(z, 0) = "" Then
                    Exit For
                End If
                ListView1save.Items.Add(matArr1(z, 0))
                ListView1save.Items.Item(z).SubItems.Add(matArr1(z, 1))
            Next
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Reduces the material name to the text before its first space. It then adds qnty to the
    ''' matching matArr1 row, or claims row z for a new name. For example, "Wool Red" 5, "Wool Blue"
    ''' 3 and "Silk" 2 end as Wool 8 and Silk 2.
    ''' </summary>
    Public Function seperateMaterial(ByVal mat As String, ByVal qnty As Integer) As Boolean
        Dim chararray(100) As Char
        Dim i, j As Integer
        Dim found As String
        Dim catch_flag As Boolean = False
        Dim space_flag As Boolean = False
        chararray = mat.ToCharArray()
        ' A name starting with a space copies nothing, leaves space_flag False and is kept whole.
        For i = 0 To chararray.Length - 1
            If chararray(i) = " " Then
                For j = 0 To i - 1
                    found = found & chararray(j)
                    space_flag = True
                Next
                Exit For
            End If

        Next
        If space_flag = False Then
            found = mat
        End If
        ' Searches every row up to len, the inclusive bound ReDim gave.
        For i = 0 To len
            If matArr1(i, 0) = found Then

                matArr1(i, 1) += qnty
                catch_flag = True
                Exit For
            End If

        Next
        If catch_flag = False Then

            ' z stays within bounds because show_Issued sized matArr1 with one row per issued row,
            ' plus one.
            matArr1(z, 0) = found
            matArr1(z, 1) = qnty
            z = z + 1
        End If
    End Function

    Private Sub btnShowDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowDetails.Click
        show_details()
    End Sub

    ''' <summary>
    ''' Blocks letters only, so digits, punctuation and other symbols still reach the box.
    ''' </summary>
    Private Sub txtqnty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqnty.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        Dim editissuematerial As New Editissuematerials
        editissuematerial.ShowDialog()
        editissuematerial.Focus()
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when this button is unchecked, so the list reload and the issTo
    ''' assignment run then as well.
    ''' </summary>
    Private Sub rbContractor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbContractor.CheckedChanged
        list2ID.Items.Clear()

        panelid.Visible = True
        panelid.Location = New Point(11, 38)


        Dim x As Integer = 0
        Dim quary As Object
        quary = "select cid, nam, street from contractor"
        Dim read_Status1 As New MySqlCommand(quary, con)
        Dim dr_read As MySqlDataReader = read_Status1.ExecuteReader
        Try
            While dr_read.Read
                Me.list2ID.Items.Add(dr_read.GetString(0))
                ' The columns are id, name and street, and x tracks the index of the item just
                ' added.
                Me.list2ID.Items.Item(x).SubItems.Add(dr_read.GetString(1))
                Me.list2ID.Items.Item(x).SubItems.Add(dr_read.GetString(2))
                x += 1
            End While
            dr_read.Close()


            ' issTo changes only when the read completes. The finisher handler, by contrast, sets
            ' it even after an error.
            issTo = "contractor"
        Catch ex As Exception
        Finally
            dr_read.Close()
        End Try
    End Sub

    Private Sub rbFinisher_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFinisher.CheckedChanged
        list2ID.Items.Clear()

        panelid.Visible = True
        panelid.Location = New Point(11, 38)

        Dim i As Integer = 0

        Try
            Dim quary As String
            quary = "select fid,nam,street from finisher"
            Dim read_Status1 As New MySqlCommand(quary, con)
            Dim dr_read As MySqlDataReader = read_Status1.ExecuteReader
            While dr_read.Read
                Me.list2ID.Items.Add(dr_read.GetString(0))
                Me.list2ID.Items.Item(i).SubItems.Add(dr_read.GetString(1))
                Me.list2ID.Items.Item(i).SubItems.Add(dr_read.GetString(2))
                i = i + 1
            End While
            dr_read.Close()
        Catch ex As Exception
        End Try
        issTo = "finisher"
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if attached with AddHandler.
    ''' </summary>
    Private Sub txtordno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets the invoice field to one more than the last distinct challan value the reader returns.
    ''' For values 1, 2, 3 read in that order it shows 4. An empty table leaves usingno at 0 and
    ''' shows 1.
    ''' </summary>
    Public Function invoiceno()
        Dim dr As MySqlDataReader = Nothing
        Dim quary As Object
        quary = "select distinct (challan) from issuedmaterial"

        Dim read_last_id As New MySqlCommand(quary, con)

        Try
            dr = read_last_id.ExecuteReader
            Dim usingno As Integer
            While dr.Read
                usingno = dr.GetValue(0)
            End While

            Me.txtinvoice.Text = usingno + 1
            dr.Close()
        Catch ex As Exception
            ' Any read or conversion error also falls back to 1.
            Me.txtinvoice.Text = 1
        Finally
            dr.Close()
        End Try
    End Function

    Private Sub btnprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprint.Click
        ' Only the issued-rows layout has the date, material, sub-material and quantity columns
        ' that printToExcel expects.
        If btnshowissuedmate.Text = "Hide" Then
            printToExcel()
        Else
            MsgBox("Please Click To The Show Issued Materials Button For Print", MsgBoxStyle.Information, "Error In Selection")

            btnshowissuedmate.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Opens the template and writes one row per list item, starting at sheet row 10 in columns 3
    ''' to 6. It then adds a total of the quantity column and the header cells, and saves a copy.
    ''' </summary>
    Public Function printToExcel() As Boolean


        Try
            Dim oXL As New Excel.Application
            Dim oWb As Excel.Workbook
            Dim oSheet As Excel.Worksheet

            oWb = oXL.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\issuematerial.xls")
            oSheet = oWb.Worksheets("sheet1")
            ' The workbook is left open and visible for the user.
            oXL.Application.Visible = True
            Dim p_rno As Integer = 10
            Dim kgtotal As Decimal
            Dim totalprice As Double = 0
            Dim r As Integer
            For r = 0 To ListView1save.Items.Count - 1

                oSheet.Cells(p_rno, 3) = ListView1save.Items(r).Text
                oSheet.Cells(p_rno, 4) = ListView1save.Items(r).SubItems(1).Text
                ' The leading apostrophe makes Excel store the sub-material as text.
                oSheet.Cells(p_rno, 5) = "'" & ListView1save.Items(r).SubItems(2).Text
                oSheet.Cells(p_rno, 6) = ListView1save.Items(r).SubItems(3).Text

                ' SubItems(3) is the quantity column of the issued-rows layout. A non-numeric
                ' value raises and jumps to the outer message.
                kgtotal += ListView1save.Items(r).SubItems(3).Text

                p_rno += 1
            Next
            ' With three items, rows 10 to 12 are filled and p_rno is 13, so the dashes go on row
            ' 14 and the total on row 15.
            oSheet.Cells(p_rno + 1, 4) = "---------------"
            oSheet.Cells(p_rno + 1, 6) = "------------------"
            oSheet.Cells(p_rno + 2, 4) = "Total"
            oSheet.Cells(p_rno + 2, 6) = kgtotal
            oSheet.Cells(5, 3) = txtissueto.Text

            oSheet.Cells(6, 3) = txtslipno.Text

            oSheet.Cells(5, 6) = Lablbalno.Text

            Try

                ' The d_M_yyyy H_m format avoids characters that file names do not allow. Two
                ' prints in the same minute get the same name.
                oWb.SaveAs(Application.StartupPath & "\Common Files\XL_Report\" & Label9.Text & "_" & Format(Date.Now, "d_M_yyyy H_m"))

                releaseObject(oXL)
                releaseObject(oWb)
                releaseObject(oSheet)

            Catch ex As Exception
            End Try


        Catch ex As Exception
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try

    End Function

End Class
