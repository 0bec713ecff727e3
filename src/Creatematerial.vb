''' <summary>
''' Maintains the materials table through a form. On load it fills the list view with every material
''' row and fills the item and sub-item combo boxes with their distinct values. The save path checks
''' for an existing item/sub-item pair before inserting a new row, then reloads all three controls,
''' and choosing an item narrows both the sub-item list and the list view to that item. Every query
''' runs on the shared connection con, so each method closes its data reader before the next command
''' is issued. Enter in each input moves focus along a fixed chain ending on the save button, and
''' two buttons open other forms as modal dialogs.
''' </summary>
Public Class Creatematerial
    Private Sub Creatematerial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The three loads each clear their own control and query con in turn, which works because
        ' each closes its reader before returning.
        load_Data()
        load_MaterialData()
        load_SubMaterialData()

    End Sub


    ''' <summary>
    ''' Rebuilds ListView1 from every row of materials, ordered by material; the eight selected
    ''' columns map in order to the first column and seven sub-items, so the list view's columns
    ''' must follow that order.
    ''' </summary>
    Function load_Data() As Boolean

        ' Clearing first keeps i equal to the index of the item just added, which Items(i) relies
        ' on.
        ListView1.Items.Clear()
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader = Nothing

        Try
            Dim query As String
            query = "select material,submaterial,code,purrate,dyeingrate,type,hsn,gst from materials order by material"
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            cmd = New MySql.Data.MySqlClient.MySqlCommand(query, con)

            dr = cmd.ExecuteReader

            Dim i As Integer
            i = 0
            ' Each column is read with GetString, so a NULL in any of them throws; the empty Catch
            ' then ends loading and keeps the rows added so far.
            While dr.Read
                ListView1.Items.Add(dr.GetString(0))
                ListView1.Items(i).SubItems.Add(dr.GetString(1))
                ListView1.Items(i).SubItems.Add(dr.GetString(2))
                ListView1.Items(i).SubItems.Add(dr.GetString(3))
                ListView1.Items(i).SubItems.Add(dr.GetString(4))
                ListView1.Items(i).SubItems.Add(dr.GetString(5))
                ListView1.Items(i).SubItems.Add(dr.GetString(6))
                ListView1.Items(i).SubItems.Add(dr.GetString(7))

                i = i + 1
            End While
            dr.Close()

        Catch ex As Exception

        Finally
            ' Closes the reader even when an exception left it open; con serves one open reader at
            ' a time, so later commands on it would fail otherwise.
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Rejects the save if item, sub-item or type is blank. Otherwise it inserts a row unless one
    ''' with the same item and sub-item already exists, then clears the two combo texts and reloads
    ''' the list view and both combo lists.
    ''' </summary>
    Function save_Data() As Boolean

        ' In Visual Basic a string compared with Nothing equals it when empty, so these tests
        ' catch blank fields; Or evaluates all three tests.
        If cmbitm.Text = Nothing Or cmbsubitm.Text = Nothing Or cmbtype.Text = Nothing Then
            MsgBox("Please fill Item and Subitem field!", MsgBoxStyle.Information, "Blank Field")
            cmbitm.Focus()
        Else


            Dim itm As String
            ' The item is upper-cased, and the existence check uses the same value that is saved;
            ' the sub-item is used as typed. For example, typing cotton checks and saves COTTON.
            itm = cmbitm.Text.ToUpper

            Dim query As String
            query = "select * from materials where material=@material and submaterial=@submaterial"
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            cmd = New MySql.Data.MySqlClient.MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@material", itm)
            cmd.Parameters.AddWithValue("@submaterial", cmbsubitm.Text)

            Dim dr As MySql.Data.MySqlClient.MySqlDataReader
            dr = cmd.ExecuteReader
            Try
                ' Existence is decided by exception: if no row matches, Read returns False and
                ' GetValue throws, so the Catch branch performs the insert; if a row exists, the
                ' message is shown and nothing is written.
                dr.Read()
                Dim p As String
                p = dr.GetValue(0)
                MsgBox("Material already exist", MsgBoxStyle.Critical, "Already exist")
                dr.Close()

            Catch ex As Exception
                ' The reader must be closed here because the insert runs on the same connection.
                dr.Close()
                Dim pur As Integer
                pur = 0
                Dim sqlchk As String
                ' The insert names no columns, so the nine values bind by position to the table's
                ' columns in their defined order; a change to the table's column layout changes
                ' where each value lands.
                sqlchk = "insert into materials values(@material,@submaterial,@pur,@type,@colr,@prt,@qulty,@hsn,@gst)"

                Dim cmdchk As New MySql.Data.MySqlClient.MySqlCommand(sqlchk, con)
                cmdchk.Parameters.AddWithValue("@material", itm)
                cmdchk.Parameters.AddWithValue("@submaterial", cmbsubitm.Text)
                ' The purchase rate always starts at zero, sent as the text 0.
                cmdchk.Parameters.AddWithValue("@pur", CStr(pur))
                cmdchk.Parameters.AddWithValue("@type", cmbtype.Text)
                cmdchk.Parameters.AddWithValue("@colr", txtcolr.Text)
                cmdchk.Parameters.AddWithValue("@prt", txtprt.Text)
                cmdchk.Parameters.AddWithValue("@qulty", txtqulty.Text)
                cmdchk.Parameters.AddWithValue("@hsn", txthsn.Text)
                cmdchk.Parameters.AddWithValue("@gst", txtgst.Text)
                cmdchk.ExecuteNonQuery()
                ' Only the item and sub-item texts are cleared; the other inputs keep their values
                ' for the next entry.
                cmbitm.Text = ""
                cmbsubitm.Text = ""
                ' The list is reloaded before the message box, so the new row is already shown
                ' behind it. The combo lists are reloaded afterwards, so the new item and sub-item
                ' become choices.
                load_Data()
                MsgBox("Data saved successfully", MsgBoxStyle.Information, "Data Saved")
                load_MaterialData()
                load_SubMaterialData()
            End Try
        End If
    End Function
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        save_Data()
        cmbitm.Focus()
    End Sub

    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtnewcolor_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.Enter Then
            cmbsubitm.Focus()
        End If


    End Sub


    Private Sub cmbsummaterial_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbsubitm.KeyDown

        If e.KeyCode = Keys.Enter Then
            txtcolr.Focus()
        End If
    End Sub

    Private Sub cmbtype_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            btnsave.Focus()
        End If
    End Sub

    Private Sub btnsave_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.Enter Then
            cmbitm.Focus()
        End If

    End Sub


    ''' <summary>
    ''' Fills the item combo box with each distinct material and adds each one to the box's
    ''' autocomplete source as well.
    ''' </summary>
    Function load_MaterialData() As Boolean

        cmbitm.Items.Clear()
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader = Nothing

        Try
            Dim query As String
            query = "select distinct (material) from materials"
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            cmd = New MySql.Data.MySqlClient.MySqlCommand(query, con)
            dr = cmd.ExecuteReader
            Dim i As Integer
            i = 0
            While dr.Read
                cmbitm.Items.Add(dr.GetString(0))
                cmbitm.AutoCompleteCustomSource.Add(dr.GetString(0))
                i = i + 1
            End While
            dr.Close()

        Catch ex As Exception

        Finally
            If dr IsNot Nothing Then dr.Close()
        End Try


    End Function

    ''' <summary>
    ''' Same fill as load_Data, but limited to rows whose material equals the item combo box's
    ''' current text; an empty or unmatched text leaves the list view empty.
    ''' </summary>
    Function load_DataItm() As Boolean

        ListView1.Items.Clear()
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader = Nothing

        Try
            Dim query As String
            query = "select material,submaterial,code,purrate,dyeingrate,type,hsn,gst from materials where material=@material  order by material"
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            cmd = New MySql.Data.MySqlClient.MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@material", cmbitm.Text)

            dr = cmd.ExecuteReader

            Dim i As Integer
            i = 0
            While dr.Read
                ListView1.Items.Add(dr.GetString(0))
                ListView1.Items(i).SubItems.Add(dr.GetString(1))
                ListView1.Items(i).SubItems.Add(dr.GetString(2))
                ListView1.Items(i).SubItems.Add(dr.GetString(3))
                ListView1.Items(i).SubItems.Add(dr.GetString(4))
                ListView1.Items(i).SubItems.Add(dr.GetString(5))
                ListView1.Items(i).SubItems.Add(dr.GetString(6))
                ListView1.Items(i).SubItems.Add(dr.GetString(7))

                i = i + 1
            End While
            dr.Close()

        Catch ex As Exception

        Finally
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Fills the sub-item combo box with every distinct sub-item across all materials, whereas the
    ''' item-selection handler limits the list to one material.
    ''' </summary>
    Function load_SubMaterialData() As Boolean

        cmbsubitm.Items.Clear()
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader = Nothing

        Try
            Dim query As String
            query = "select distinct (submaterial) from materials"
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            cmd = New MySql.Data.MySqlClient.MySqlCommand(query, con)
            dr = cmd.ExecuteReader
            Dim i As Integer
            i = 0
            While dr.Read
                cmbsubitm.Items.Add(dr.GetString(0))
                cmbsubitm.AutoCompleteCustomSource.Add(dr.GetString(0))
                i = i + 1
            End While
            dr.Close()

        Catch ex As Exception

        Finally
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Enter on cmbitm moves to cmbsubitm, the first step of the Enter chain cmbitm, cmbsubitm,
    ''' txtcolr, txtprt, txtqulty, cmbtype, txthsn, txtgst, btnsave.
    ''' </summary>
    Private Sub txtnewcolor_KeyDown_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbitm.KeyDown

        If e.KeyCode = Keys.Enter Then
            cmbsubitm.Focus()
        End If

    End Sub

    ''' <summary>
    ''' On choosing an item, replaces the sub-item choices with those recorded for that item, then
    ''' narrows the list view to it through load_DataItm.
    ''' </summary>
    Private Sub txtnewcolor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbitm.SelectedIndexChanged
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        Try
            Dim query As String
            query = "select distinct (submaterial) from materials where material=@material"
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            cmd = New MySql.Data.MySqlClient.MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@material", cmbitm.Text)
            dr = cmd.ExecuteReader
            ' The old choices are cleared only after the query has run, so a failing query leaves
            ' them in place.
            cmbsubitm.Items.Clear()

            While dr.Read
                cmbsubitm.Items.Add(dr.GetString(0))
                cmbsubitm.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()

        Catch ex As Exception

        Finally
            If dr IsNot Nothing Then dr.Close()
        End Try
        ' load_DataItm catches its own errors; this outer Try only guards anything that escapes
        ' it.
        Try
            load_DataItm()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub cmbtype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmbsummaterial_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsubitm.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the Colorcode form closes; a form shown modally is not disposed on
    ''' closing, so Dispose releases it here.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim frm As Colorcode
        frm = New Colorcode
        frm.ShowDialog()
        frm.Focus()
        frm.Dispose()

    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub TextBox1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnattechimage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnattechimage.Click
        ' Only item and sub-item are required here; txtcolr may be empty.
        If cmbitm.Text = "" Or cmbsubitm.Text = "" Then
            cmbitm.Focus()
            MsgBox("Please Fill Item, Sub Item, Color", MsgBoxStyle.Exclamation, "Define Item")
            Exit Sub
        Else
            ' The three texts are trimmed and assigned to Aq, Ac and Ad before Form47 is opened,
            ' so they hold these values while the dialog is open.
            Aq = cmbitm.Text
            Ac = cmbsubitm.Text
            Ad = txtcolr.Text
            Aq = Trim(Aq)
            Ac = Trim(Ac)
            Ad = Trim(Ad)


            Dim frm As Form47
            frm = New Form47
            frm.ShowDialog()
            frm.Dispose()
        End If
    End Sub

    Private Sub txtcolr_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcolr.KeyDown

        If e.KeyCode = Keys.Enter Then
            txtprt.Focus()
        End If

    End Sub

    Private Sub txtcolr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcolr.TextChanged

    End Sub

    Private Sub txtprt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtprt.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtqulty.Focus()
        End If

    End Sub

    Private Sub txtprt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtprt.TextChanged

    End Sub

    Private Sub txtqulty_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqulty.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbtype.Focus()
        End If

    End Sub

    Private Sub txtqulty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqulty.TextChanged

    End Sub

    Private Sub cmbtype_KeyDown1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub cmbtype_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txthsn_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub txthsn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtgst_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub txtgst_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' This is the handler wired to btnsave.Click; it saves, then returns focus to the item box to
    ''' start the next entry.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        save_Data()
        cmbitm.Focus()
    End Sub

    ''' <summary>
    ''' Opens Editcreatematerial modally and disposes it once closed; this form's list view and
    ''' combo lists are not reloaded afterwards.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frm As Editcreatematerial
        frm = New Editcreatematerial
        frm.ShowDialog()
        frm.Focus()
        frm.Dispose()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        FadeClose(Me)
    End Sub

    ''' <summary>
    ''' Enter on cmbtype moves to txthsn.
    ''' </summary>
    Private Sub cmbtype_KeyDown2(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbtype.KeyDown
        If e.KeyCode = Keys.Enter Then
            txthsn.Focus()
        End If

    End Sub

    Private Sub cmbtype_SelectedIndexChanged_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtype.SelectedIndexChanged

    End Sub

    Private Sub txthsn_KeyDown1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txthsn.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtgst.Focus()
        End If

    End Sub

    Private Sub txthsn_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txthsn.TextChanged

    End Sub

    ''' <summary>
    ''' Enter on txtgst ends the chain on btnsave, where a further Enter activates the focused
    ''' button.
    ''' </summary>
    Private Sub txtgst_KeyDown1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtgst.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnsave.Focus()
        End If

    End Sub

    Private Sub txtgst_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtgst.TextChanged

    End Sub
End Class
