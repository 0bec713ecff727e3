' Handles the events of a material-issue form. Enter in the slip, issue-to and order boxes queries
' MySQL tables through the shared connection con, refills combo boxes and their autocomplete
' lists, and then hands off to the slip-loading routines. Selecting a row in ListView4 or
' ListView1 copies its cells into the entry fields, and CheckBox1 switches the entry area between
' material lines and map records. Adding or updating a material line first requires an ADMIN login
' checked against the users table, while map records go straight into mapno. Each reader is closed
' before the next command runs, because a MySqlConnection allows only one open reader at a time.
Imports MySql.Data.MySqlClient
Imports MySql
Imports System.Windows
Imports dbBR.datasetBR
Imports System.Drawing.Printing
Partial Public Class Issuematerial
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Sub releaseObject(ByVal obj As Object)
        ' Releases the COM reference and ignores any failure. The Finally block forces a garbage
        ' collection in every case, so released wrappers are reclaimed at once.
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    Private Sub cmbdate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbdate.KeyDown
        ' Enter moves the keyboard flow from the date to the issue-to box.
        If e.KeyCode = Keys.Enter Then
            txtissueto.Focus()
        End If
    End Sub
    Private Sub txtissueto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Refreshes two lists. First it loads the contractor ids into issue-to, then every distinct
    ''' slip number from issueorder in ascending order. Each block clears its box's items and text
    ''' before adding rows.
    ''' </summary>
    Function lod_slipno()
        Dim rs As MySqlDataReader
        Dim mcmd As New MySqlCommand
        Try
            Dim a2 As String
            a2 = "select distinct(cid) from contractor "
            mcmd = New MySqlCommand(a2, con)
            rs = mcmd.ExecuteReader
            txtissueto.Items.Clear()
            txtissueto.Text = ""
            While rs.Read
                txtissueto.Items.Add(rs.GetString(0))
                txtissueto.AutoCompleteCustomSource.Add(rs.GetString(0))
            End While
            ' The reader must be closed here, or the slip-number query that follows on the same
            ' connection would fail.
            rs.Close()
        Catch ex As Exception
            If rs IsNot Nothing Then rs.Close()
        End Try
        Try
            Dim a2 As String
            a2 = "select distinct (slipno) from issueorder order by slipno "
            mcmd = New MySqlCommand(a2, con)
            rs = mcmd.ExecuteReader
            txtslipno.Items.Clear()
            txtslipno.Text = ""
            While rs.Read
                txtslipno.Items.Add(rs.GetString(0))
                txtslipno.AutoCompleteCustomSource.Add(rs.GetString(0))
            End While
            rs.Close()
        Catch ex As Exception
            If rs IsNot Nothing Then rs.Close()
            ' If the slip-number query fails, the slip box falls back to the text "1".
            txtslipno.Text = 1
        End Try
    End Function

    ''' <summary>
    ''' Reloads sub-materials for the chosen material. The list and the autocomplete source are
    ''' cleared first.
    ''' </summary>
    Private Sub cmbmaterial_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmaterial.SelectedIndexChanged
        ' dr starts as Nothing so the Catch can tell whether a reader was actually opened before
        ' closing it.
        Dim dr As MySqlDataReader = Nothing
        Try
            Dim a As String = "select distinct submaterial from materials where material=@material order by submaterial"
            Dim objcmd As New MySqlCommand(a, con)
            ' The material name goes in as a parameter, so whatever is typed into cmbmaterial is
            ' sent as data, not as SQL text.
            objcmd.Parameters.AddWithValue("@material", cmbmaterial.Text)
            dr = objcmd.ExecuteReader()
            cmbsubmaterial.Items.Clear()
            cmbsubmaterial.AutoCompleteCustomSource.Clear()
            While dr.Read
                cmbsubmaterial.Items.Add(dr.GetString(0))
                cmbsubmaterial.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmbsubmaterial_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbsubmaterial.KeyDown
        ' Enter on the sub material jumps straight to the remarks box.
        If e.KeyCode = Keys.Enter Then
            txtremarks.Focus()
        End If
    End Sub


    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Shows Panel3. Button3 hides it again, and CheckBox1 also toggles it.
        Panel3.Visible = True
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Panel3.Visible = False
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim f As New Creatematerial
        ' Forms shown with ShowDialog are not disposed when closed, so the form is disposed
        ' explicitly once the dialog returns.
        f.ShowDialog()
        f.Focus()
        f.Dispose()
    End Sub

    Private Sub txtslipno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtslipno.KeyDown
        ' Enter loads everything tied to the typed slip: its issue-to ids, its order numbers and
        ' balance label, and then the slip data itself.
        If e.KeyCode = Keys.Enter Then
            Dim mcmd As New MySqlCommand
            Dim rs As MySqlDataReader
            Try
                Dim a2 As String
                a2 = "select distinct(id) from issueorder where slipno=@slipno"
                mcmd = New MySqlCommand(a2, con)
                mcmd.Parameters.AddWithValue("@slipno", txtslipno.Text)
                rs = mcmd.ExecuteReader
                txtissueto.Items.Clear()
                txtissueto.Text = ""
                While rs.Read
                    txtissueto.Items.Add(rs.GetString(0))
                    txtissueto.AutoCompleteCustomSource.Add(rs.GetString(0))
                    ' Each row overwrites Text, so the box ends up showing the id of the last row
                    ' returned. It stays empty when the slip has no rows.
                    txtissueto.Text = rs.GetString(0)
                End While
                rs.Close()
            Catch ex As Exception
                If rs IsNot Nothing Then rs.Close()
            End Try
            Try
                Dim a2 As String
                a2 = "select distinct(osno),endbale from issueorder where slipno=@slipno"
                mcmd = New MySqlCommand(a2, con)
                mcmd.Parameters.AddWithValue("@slipno", txtslipno.Text)
                rs = mcmd.ExecuteReader
                txtordno.Text = ""
                txtordno.Items.Clear()
                txtordno.AutoCompleteCustomSource.Clear()
                While rs.Read
                    txtordno.Items.Add(rs.GetString(0))
                    txtordno.AutoCompleteCustomSource.Add(rs.GetString(0))
                    ' The balance label keeps the endbale value of the last row read. After the
                    ' loop the order box is set to "-", so no particular order is preselected.
                    Lablbalno.Text = rs.GetString(1)
                End While
                txtordno.Text = "-"
                rs.Close()
            Catch ex As Exception
                If rs IsNot Nothing Then rs.Close()
            End Try

            ' LoadSlipData runs only after both lists are filled. Issue-to is then locked and
            ' CheckBox1 enabled, so map entry becomes possible only once a slip has been loaded.
            LoadSlipData()
            txtissueto.Enabled = False
            CheckBox1.Enabled = True
            txtinvoice.Focus()
        End If
    End Sub

    Private Sub txtslipno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtslipno.SelectedIndexChanged
    End Sub


    Private Sub txtissueto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtissueto.KeyDown
        ' Enter lists only the slips issued to this id, loads that recipient's data through
        ' LoadSlipData_byid, and moves on to the slip box.
        If e.KeyCode = Keys.Enter Then
            Dim mcmd As MySqlCommand
            Dim rs As MySqlDataReader
            Try
                Dim a1 As String
                txtslipno.Items.Clear()
                txtslipno.AutoCompleteCustomSource.Clear()
                txtslipno.Text = ""
                a1 = "select distinct(slipno) from issueorder where id=@id order by slipno"
                mcmd = New MySqlCommand(a1, con)
                mcmd.Parameters.AddWithValue("@id", txtissueto.Text)
                rs = mcmd.ExecuteReader
                While rs.Read
                    txtslipno.Items.Add(rs.GetString(0))
                    txtslipno.AutoCompleteCustomSource.Add(rs.GetString(0))
                End While
                rs.Close()
            Catch ex As Exception
                If rs IsNot Nothing Then rs.Close()
            End Try
            LoadSlipData_byid()

            txtslipno.Focus()
            CheckBox1.Enabled = True
        End If
    End Sub

    Private Sub txtissueto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtissueto.SelectedIndexChanged


    End Sub

    Private Sub txtordno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtordno.KeyDown
        ' Enter on the order number loads data for that order through LoadSlipData_byosno.
        If e.KeyCode = Keys.Enter Then
            LoadSlipData_byosno()

        End If
    End Sub

    Private Sub txtordno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtordno.SelectedIndexChanged
    End Sub


    Private Sub ListView4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView4.SelectedIndexChanged
        Dim item As Integer
        ' The empty loop leaves item holding the last selected index. With nothing selected, item
        ' stays 0, so row 0 is read if the list has any rows.
        Dim selectedListViewItems As ListView.SelectedIndexCollection = ListView4.SelectedIndices
        For Each item In selectedListViewItems
        Next
        cmbmaterial.Text = ListView4.Items(item).SubItems(0).Text
        cmbsubmaterial.Text = ListView4.Items(item).SubItems(1).Text
        Try
            ' Quantity is column 2 minus column 4 plus column 5. For example, 10 − 3 + 0.5 = 7.5
            ' is shown as "7.500" and stored in req_qnty. A non-numeric cell raises an error that
            ' is swallowed.
            txtqnty.Text = CDbl(ListView4.Items(item).SubItems(2).Text) - CDbl(ListView4.Items(item).SubItems(4).Text) + CDbl(ListView4.Items(item).SubItems(5).Text)
            txtqnty.Text = Format(Convert.ToDecimal(txtqnty.Text), "0.000")
            req_qnty = txtqnty.Text
        Catch ex As Exception
        End Try
        ' The remark is copied from column 6 only while CheckBox2 is checked.
        If CheckBox2.Checked = True Then
            txtremarks.Text = ListView4.Items(item).SubItems(6).Text
        End If
    End Sub

    ''' <summary>
    ''' Confirms an administrator login before a material line is added or updated in ListView1save.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Dim rs1 As MySqlDataReader
        Try
            Dim a1 As Integer = 0
            Dim mcmd1 As MySqlCommand
            Dim command As String = "select distinct(type) from users where username=@username and password=@password"
            mcmd1 = New MySqlCommand(command, con)
            mcmd1.Parameters.AddWithValue("@username", txtusername.Text)
            mcmd1.Parameters.AddWithValue("@password", txtpassword.Text)
            rs1 = mcmd1.ExecuteReader
            ' Only the first row is examined. a1 records that the username and password matched,
            ' and any user type other than ADMIN is turned away at once.
            While rs1.Read
                a1 = 1
                If rs1.GetString(0) <> "ADMIN" Then
                    rs1.Close()
                    MsgBox("You Are Not Authorized")
                    Exit Sub
                End If
                Exit While
            End While
            rs1.Close()
            ' a1 is still 0 when no user row matched the pair.
            If a1 = 0 Then
                MsgBox("Wrong Password or User Name")
                Exit Sub
            End If
        Catch ex As Exception
            If rs1 IsNot Nothing Then rs1.Close()
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Panel14.Visible = False
        ' The branch is chosen by the literal button caption, including the & mnemonic. "&Add"
        ' calls add_List, while "&Update" overwrites row index_s from the fields and resets the
        ' caption to "&Add".
        If btnAdd.Text = "&Add" Then
            add_List()
        ElseIf btnAdd.Text = "&Update" Then
            ListView1save.Items(index_s).Text = cmbmaterial.Text
            ListView1save.Items(index_s).SubItems(1).Text = cmbsubmaterial.Text
            ListView1save.Items(index_s).SubItems(2).Text = txtqnty.Text
            ListView1save.Items(index_s).SubItems(3).Text = txtremarks.Text
            btnAdd.Text = "&Add"
            Exit Sub
        End If
        cmbmaterial.Focus()
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Panel14.Visible = False
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Closes this form and shows a fresh Issuematerial modally, so every field starts from its
        ' initial state.
        Me.Close()
        Dim sss As New Issuematerial
        sss.ShowDialog()
        sss.Focus()
        sss.Dispose()
    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Asks for confirmation before closing this form and opening DebitCreditMaterials.
        ' Choosing No leaves the form untouched.
        Dim result As DialogResult = MsgBox("Are you sure to Go?", MsgBoxStyle.YesNo, "Conformation")
        If result = vbYes Then
            Me.Close()
            Dim frm As New DebitCreditMaterials
            frm.ShowDialog()
            frm.Focus()
            frm.Dispose()
        ElseIf result = vbNo Then
            Exit Sub

        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Same confirm-and-switch pattern, here opening Material_report.
        Dim result As DialogResult = MsgBox("Are you sure to Go?", MsgBoxStyle.YesNo, "Conformation")
        If result = vbYes Then
            Me.Close()
            Dim frm As New Material_report
            frm.ShowDialog()
            frm.Focus()
            frm.Dispose()
        ElseIf result = vbNo Then
            Exit Sub
        End If
    End Sub


    Private Sub txtinvoice_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtinvoice.KeyPress
    End Sub


    Private Sub txtinvoice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtinvoice.TextChanged
    End Sub

    ''' <summary>
    ''' Replaces the contents of ListView1save with the issued-material rows for one challan,
    ''' ordered by slip number.
    ''' </summary>
    Function load_chno_data(ByVal chno As String) As Object
        ListView1save.Items.Clear()
        Dim mcmd As MySqlCommand
        Dim i As Integer = 0
        Dim command As String = "select * from issuedmaterial where challan=@challan order by slipno"
        mcmd = New MySqlCommand(command, con)
        mcmd.Parameters.AddWithValue("@challan", chno)
        Dim rs As MySqlDataReader = mcmd.ExecuteReader
        Try
            While rs.Read
                ListView1save.Items.Add(rs.GetString(5))
                ' i is the index of the item just added, so its sub-items land on the same row.
                ' Columns 5 to 8 fill material, sub material, quantity and remark, the same four
                ' columns the update branch of Button17_Click writes.
                ListView1save.Items(i).SubItems.Add(rs.GetString(6))
                ListView1save.Items(i).SubItems.Add(rs.GetString(7))
                ListView1save.Items(i).SubItems.Add(rs.GetString(8))
                i = i + 1
            End While
        Catch ex As Exception
        Finally
            ' The reader is closed in Finally even when a read fails. Such read errors are
            ' swallowed, leaving any rows already added.
            rs.Close()
        End Try
    End Function

    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click

    End Sub

    Private Sub cmbsubmaterial_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsubmaterial.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Wired to CheckBox1 despite its name. When checked, the material fields are hidden and the
    ''' quality, design, colour and size fields take their place, with the shared labels renamed.
    ''' When unchecked, everything is restored.
    ''' </summary>
    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            TextBox1.Enabled = True
            butmap.Visible = True
            btnAdd.Visible = False
            txtqlty.Visible = True
            txtdesgn.Visible = True
            txtcolor.Visible = True
            txtsiz.Visible = True
            cmbmaterial.Visible = False
            cmbsubmaterial.Visible = False
            txtremarks.Visible = False
            txtqnty.Visible = False
            Label5.Text = "Quality"
            Label3.Text = "Design"
            Label10.Text = "Colour"
            Label1.Text = "Size"
            Panel3.Visible = True
        Else
            TextBox1.Enabled = False
            butmap.Visible = False
            btnAdd.Visible = True
            txtqlty.Visible = False
            txtdesgn.Visible = False
            txtcolor.Visible = False
            txtsiz.Visible = False
            cmbmaterial.Visible = True
            cmbsubmaterial.Visible = True
            txtremarks.Visible = True
            txtqnty.Visible = True
            Label5.Text = "Material"
            Label3.Text = "Sub Material"
            Label10.Text = "Remark"
            Label1.Text = "Quantity"
            Panel3.Visible = False
        End If
    End Sub

    Private Sub txtqnty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqnty.TextChanged
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Dim item As Integer
        Dim selectedListViewItems As ListView.SelectedIndexCollection = ListView1.SelectedIndices
        ' Same last-selected-index behaviour as ListView4. Any failure while copying the four
        ' cells is ignored.
        For Each item In selectedListViewItems
        Next
        Try
            txtqlty.Text = ListView1.Items(item).SubItems(0).Text
            txtdesgn.Text = ListView1.Items(item).SubItems(1).Text
            txtcolor.Text = ListView1.Items(item).SubItems(2).Text
            txtsiz.Text = ListView1.Items(item).SubItems(3).Text
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Saves one map record when the form is in map mode.
    ''' </summary>
    Private Sub butmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butmap.Click
        ' When check returns True, nothing is saved.
        If check() = True Then
            Exit Sub
        End If
        If CheckBox1.Checked = True Then
            Try
                Dim mcmd As MySqlCommand
                ' The VALUES list has no column names, so the eight values must match the column
                ' order of mapno.
                Dim c As String = "insert into mapno values(@mapdate,@slipno,@issueto,@mapno,@quality,@design,@colour,@size)"
                mcmd = New MySqlCommand(c, con)
                mcmd.Parameters.AddWithValue("@mapdate", cmbdate.Text)
                mcmd.Parameters.AddWithValue("@slipno", txtslipno.Text)
                mcmd.Parameters.AddWithValue("@issueto", txtissueto.Text)
                mcmd.Parameters.AddWithValue("@mapno", TextBox1.Text)
                mcmd.Parameters.AddWithValue("@quality", txtqlty.Text)
                mcmd.Parameters.AddWithValue("@design", txtdesgn.Text)
                mcmd.Parameters.AddWithValue("@colour", txtcolor.Text)
                mcmd.Parameters.AddWithValue("@size", txtsiz.Text)
                mcmd.ExecuteNonQuery()
                MsgBox("Map Record saved", MsgBoxStyle.Information, "Saved")
            Catch ex As Exception
                ' Every exception, whatever its cause, is reported as an already existing map
                ' number.
                MsgBox("This Map No allready Exist", MsgBoxStyle.Information, "errer")
            End Try
        End If
    End Sub

    Private Sub txtremarks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtremarks.TextChanged

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Opens the gate pass form modally and disposes it once it returns.
        Dim k As New Gatepass
        k.ShowDialog()
        k.Focus()
        k.Dispose()
    End Sub

    Private Sub txtrate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtrate.KeyDown
        ' Enter on the rate moves focus to the add button.
        If e.KeyCode = Keys.Enter Then
            btnAdd.Focus()
        End If
    End Sub

    Private Sub txtrate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrate.TextChanged

    End Sub

End Class
