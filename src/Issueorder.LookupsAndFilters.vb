' Fills the form's combo boxes from MySQL lookup tables, switches the order-sheet combo between
' order numbers, colours and designs as check boxes change, checks typed sizes, picks a tno for a
' sheet and totals figures per issue-order id. Nearly every query runs on the shared connection
' con, and each reader is closed before the next query starts, because a MySqlConnection allows
' only one open reader at a time. For the same reason load_best_cont keeps its outer reader on
' con4 while its inner per-id reader uses con. The code relies on calculateArea setting cAREA for
' the total that follows it.
Imports MySql.Data.MySqlClient
Partial Public Class Issueorder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs six distinct-value queries one after another. Each one appends to a combo's Items and
    ''' its AutoCompleteCustomSource without clearing them, so a second call lists every value
    ''' twice. No Return statement assigns a value, so callers receive False.
    ''' </summary>
    Function loadAll() As Boolean

        Dim cmd1 As MySqlCommand
        Dim cmd2 As MySqlCommand
        Dim cmd3 As MySqlCommand
        Dim cmd4 As MySqlCommand
        Dim cmd5 As MySqlCommand
        Dim cmd6 As MySqlCommand
        Dim sql As Object
        sql = "select distinct(bcode) from buyer"
        cmd1 = New MySqlCommand(sql, con)
        ' ExecuteReader sits outside the Try, so a failing query goes to the caller, while errors
        ' during reading are swallowed.
        Dim dr As MySqlDataReader = cmd1.ExecuteReader
        Try
            While dr.Read
                txtbuyercode.Items.Add(dr.GetString(0))
                txtbuyercode.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
        Finally
            ' Closing again in Finally covers the case where a read throws before the Close in the
            ' Try, so con is free for the next query.
            dr.Close()
        End Try

       
        ' The buyer-code query above has no ORDER BY, so buyer codes appear in server order.
        ' Quality and the later lookups are sorted.
        sql = "select distinct(quality) from quality order by quality "
        cmd2 = New MySqlCommand(sql, con)
        Dim dr2 As MySqlDataReader = cmd2.ExecuteReader
        Try
            While dr2.Read
                txtquality.Items.Add(dr2.GetString(0))
                txtquality.AutoCompleteCustomSource.Add(dr2.GetString(0))
            End While
            dr2.Close()
        Catch ex As Exception
        Finally
            dr2.Close()
        End Try

        sql = "select distinct(design) from design order by design "
        cmd3 = New MySqlCommand(sql, con)
        Dim dr3 As MySqlDataReader = cmd3.ExecuteReader
        Try
            While dr3.Read
                txtdesign.Items.Add(dr3.GetString(0))
                txtdesign.AutoCompleteCustomSource.Add(dr3.GetString(0))
            End While
            dr3.Close()
        Catch ex As Exception
        Finally
            dr3.Close()
        End Try

        sql = "select distinct(siz) from siz order by siz "
        cmd4 = New MySqlCommand(sql, con)
        Dim dr4 As MySqlDataReader = cmd4.ExecuteReader
        Try
            While dr4.Read
                txtsize.Items.Add(dr4.GetString(0))
                txtsize.AutoCompleteCustomSource.Add(dr4.GetString(0))
            End While
            dr4.Close()
        Catch ex As Exception
        Finally
            dr4.Close()
        End Try

        sql = "select distinct(color) from color order by color "
        cmd5 = New MySqlCommand(sql, con)
        Dim dr5 As MySqlDataReader = cmd5.ExecuteReader
        Try
            While dr5.Read
                txtcolor.Items.Add(dr5.GetString(0))
                txtcolor.AutoCompleteCustomSource.Add(dr5.GetString(0))

            End While

        Catch ex As Exception
        Finally
            dr5.Close()
        End Try

        sql = "select distinct(shape) from shape order by shape "
        cmd6 = New MySqlCommand(sql, con)
        Dim dr6 As MySqlDataReader = cmd6.ExecuteReader
        Try
            While dr6.Read
                txtshape.Items.Add(dr6.GetString(0))
                txtshape.AutoCompleteCustomSource.Add(dr6.GetString(0))
            End While
            dr6.Close()
        Catch ex As Exception
        Finally
            dr6.Close()
        End Try
    End Function

    ''' <summary>
    ''' Both exits lead straight to the end, so as written a click runs no further code whether or
    ''' not either box is checked.
    ''' </summary>
    Private Sub RadioButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.Click
        If cbSubJobOrder.Checked = True Then
            Exit Sub
        End If
        If (CheckBox3.Checked = True) Then
            Exit Sub
        End If
    End Sub

    Private Sub rbPcs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPcs.Click
        If cbSubJobOrder.Checked = True Then
            Exit Sub
        End If
        If (CheckBox3.Checked = True) Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Shows the picture for a row. Double-clicking is refused while more than one row is checked.
    ''' </summary>
    Private Sub list_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles list.MouseDoubleClick
        Dim X As Integer = 0
        Dim J As Integer = 0
        For k As Integer = J To list.Items.Count - 1
            If list.Items(k).Checked = True Then X += 1
        Next
        If X > 1 Then
            MsgBox("At a Time only one item can be added.Please unmark the others.")
            Exit Sub
        End If
        Dim itm As Integer
        ' The empty loop leaves itm at the last selected index. If no row is selected, itm stays 0
        ' and the first row is used.
        For Each itm In list.SelectedIndices
        Next
        Dim mdno As String = list.Items(itm).SubItems(3).Text
        Dim design As String = list.Items(itm).SubItems(4).Text
        Dim color As String = list.Items(itm).SubItems(5).Text
        mdno = Trim(mdno)
        design = Trim(design)
        color = Trim(color)
        ' The slash would act as a path separator in the file name, so it becomes '@'.
        mdno = mdno.Replace("/", "@")

        Dim str As String = mdno & "_" & design & "_" & color

        ' A missing or unreadable picture is ignored and the previous image stays. A replaced
        ' picture is disposed, which frees its file.
        Try
            Dim oldImage As System.Drawing.Image = PictureBox2.Image
            PictureBox2.Image = System.Drawing.Image.FromFile(GetImageDir() + str & ".img")
            If oldImage IsNot Nothing Then oldImage.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This method has no Handles clause, so it runs only if wired elsewhere.
    ''' CheckBox3_CheckedChanged_1 below handles CheckBox3.CheckedChanged.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CheckBox3.Checked = True Then
            lblOsNo.Text = "Color"
            loadColor()
            txtordersheet.Text = ""
        Else
            lblOsNo.Text = "Order No"
            LoadOrders()
            txtordersheet.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Replaces the order-sheet combo items with the distinct colours in sheetdetails. Its
    ''' autocomplete source is not cleared, so entries build up over repeated calls. No value is
    ''' returned.
    ''' </summary>
    Public Function loadColor()
        Dim cmd As New MySqlCommand
        Dim dr As MySqlDataReader = Nothing
        Try
            Dim sql As String = "select distinct(color) from sheetdetails  order by color"
            cmd = New MySqlCommand(sql, con)

            dr = cmd.ExecuteReader()
            txtordersheet.Items.Clear()
            While dr.Read()
                txtordersheet.Items.Add(dr.GetString(0))
                txtordersheet.AutoCompleteCustomSource.Add(dr.GetString(0))

            End While
            dr.Close()
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Reloads the contractor ids for the chosen street into both txtId and cmbid, clearing each
    ''' one first. Items get the raw value from GetValue, while autocomplete needs GetString.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim dr5 As MySqlDataReader = Nothing
        Try
            txtId.Text = ""
            txtId.Items.Clear()
            cmbid.Text = ""
            cmbid.Items.Clear()
            Dim cmd As MySqlCommand
            Dim sql As Object = "select distinct(cid) from contractor where street=@street order by cid "
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@street", ComboBox1.Text)
            Try

                ' If ExecuteReader throws, dr5 stays Nothing and the Close in Finally throws too.
                ' The outer Try absorbs that, leaving both id lists empty.
                dr5 = cmd.ExecuteReader
                While dr5.Read
                    txtId.Items.Add(dr5.GetValue(0))
                    txtId.AutoCompleteCustomSource.Add(dr5.GetString(0))
                    cmbid.Items.Add(dr5.GetValue(0))
                    cmbid.AutoCompleteCustomSource.Add(dr5.GetString(0))

                End While

                dr5.Close()

            Catch ex As Exception
            Finally
                dr5.Close()
            End Try

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtBaleNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBaleNo.LostFocus
        txtBaleNo.Text = Trim(txtBaleNo.Text)
    End Sub


    ''' <summary>
    ''' Each keystroke writes the text into the colour column of every selected row.
    ''' list_MouseDoubleClick reads that column to build the picture file name.
    ''' </summary>
    Private Sub txtcolorchg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcolorchg.TextChanged
        For Each itm As Integer In list.SelectedIndices
            list.Items(itm).SubItems(5).Text = txtcolorchg.Text
        Next

    End Sub


    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged

    End Sub

    Private Sub txtSlipNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSlipNo.TextChanged

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' On Enter, sets ddat to dt plus the typed number of days. For example, "10" gives a date ten
    ''' days later and "-3" an earlier one.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBox1.Text = "" Then
                MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
                Exit Sub
            End If
            Dim days As Integer
            Try
                ' The implicit String-to-Integer conversion throws for text such as "abc", which
                ' leads to the prompt. A value such as "2.5" is rounded rather than rejected.
                days = TextBox1.Text
            Catch ex As Exception
                MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
                Exit Sub
            End Try
            ddat.Value = DateAdd(DateInterval.Day, days, dt.Value)

        End If
    End Sub

    ''' <summary>
    ''' While checked, the order-sheet combo offers distinct designs from sheetdetails. Unchecking
    ''' reloads order numbers.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then
            Dim cmd As New MySqlCommand
            Dim dr As MySqlDataReader = Nothing
            Try
                lblOsNo.Text = "Design"
                txtordersheet.Items.Clear()
                txtordersheet.Text = ""
                Dim sql As String = "select distinct(design) from sheetdetails order by design"
                cmd = New MySqlCommand(sql, con)

                dr = cmd.ExecuteReader()

                While dr.Read()
                    txtordersheet.Items.Add(dr.GetString(0))
                    txtordersheet.AutoCompleteCustomSource.Add(dr.GetString(0))

                End While
                dr.Close()
            Catch ex As Exception
                If dr IsNot Nothing Then dr.Close()
            End Try
        Else
            LoadOrders()
            lblOsNo.Text = "Order NO"
            txtordersheet.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Switches the order-sheet combo between colours and order numbers, and relabels it and clears
    ''' its text to match.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            loadColor()
            lblOsNo.Text = "Colour"
            txtordersheet.Text = ""
        Else
            LoadOrders()
            lblOsNo.Text = "Order NO"
            txtordersheet.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Panel11 is refilled on each check, so it shows current totals. Unchecking only hides it.
    ''' </summary>
    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        If CheckBox6.Checked = True Then
            load_best_cont()
            Panel11.Visible = True
        Else
            Panel11.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' For each distinct issueorder id, this sums the quantity and the area times quantity over the
    ''' rows whose column 2 passes both CheckGreaterMonth calls, between a fixed cutoff and today in
    ''' dd/MM/yyyy form. It adds one ListView1 row per id that has at least one such row: id, total
    ''' quantity, total area. For example, rows with quantities 2 and 3 and cAREA values 4.5 and 6
    ''' give 5 and 27.
    ''' </summary>
    Public Function load_best_cont()
        ListView1.Items.Clear()
        Dim cmd As New MySqlCommand
        Dim cmd1 As New MySqlCommand
        Dim cmd3 As New MySqlCommand
        Dim hg As New List(Of String)
        Dim hh As New List(Of Integer)
        Dim vd As New List(Of Decimal)
        Dim gt As Decimal = 0
        Dim tt As Integer = 0
        Dim u As String = ""
        Dim b As Decimal = 0
        Dim t As Integer = 0
        Dim sql As String
        Dim ea As String = ""
        Dim c As Boolean = False
        Dim rate As Decimal = 0
        Dim contId As String = ""
        Dim dr3 As MySqlDataReader = Nothing
        Dim dr As MySqlDataReader = Nothing


        t = 0
        Try
            ' The outer reader stays open on con4 for the whole loop, so the inner per-id queries
            ' must use the other connection, con.
            con4.Open()
            sql = "select distinct(id) from issueorder order by id "
            cmd3 = New MySqlCommand(sql, con4)
            dr3 = cmd3.ExecuteReader
            c = False
            While dr3.Read

                Dim sql1 As String = "select * from issueorder where id=@id "
                cmd = New MySqlCommand(sql1, con)
                cmd.Parameters.AddWithValue("@id", dr3.GetString(0))

                dr = cmd.ExecuteReader
                c = False
                While (dr.Read)
                    ' The And operator evaluates both checks for every row, not just until the
                    ' first one fails.
                    If CheckGreaterMonth("01/04/2010", dr.GetValue(2)) And CheckGreaterMonth(dr.GetValue(2), Format(Date.Today, "dd/MM/yyyy")) Then
                        u = dr.GetString(6)
                        u = u.Trim
                        c = True
                        contId = dr.GetString(0)
                        ' Single-letter unit codes become the unit names passed to calculateArea.
                        ' Any other code is passed through as stored.
                        If u = "M" Then
                            u = "Meter"
                        ElseIf u = "F" Then
                            u = "Feet"
                        ElseIf u = "I" Then
                            u = "Inch"
                        ElseIf u = "Y" Then
                            u = "Yard"
                        ElseIf u = "P" Then
                            u = "peice"

                        End If
                        ' The string quantity is converted implicitly. A non-numeric value throws
                        ' to the outer Catch, which ends the listing with only the rows added so
                        ' far.
                        tt += dr.GetString(3)

                        calculateArea(dr.GetString(10), u)
                        ' calculateArea leaves its result in cAREA, so it must run before this
                        ' line.
                        b += cAREA * dr.GetString(3)
                    End If
                End While
                If c = True Then
                    ListView1.Items.Add(contId)
                    ' t counts the rows added since ListView1 was cleared, so it indexes the row
                    ' just added.
                    ListView1.Items(t).SubItems.Add(tt)
                    ListView1.Items(t).SubItems.Add(b)
                    t += 1
                End If
                ' The totals and the flag are reset here so that each id starts from zero.
                dr.Close()
                c = False
                tt = 0
                b = 0
                u = ""
            End While
            dr3.Close()
            con4.Close()
        Catch ex As Exception
            ' The inner reader is closed first when still open, then the outer reader and con4, so
            ' both connections are released after a failure.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            If dr3 IsNot Nothing Then dr3.Close()
            con4.Close()
        End Try
    End Function

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Panel11.Visible = False
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        ' Toggles Panel4 between a 20-pixel strip and 200 pixels, and the arrow on the button
        ' shows which way it will move.
        If Panel4.Width > 20 Then
            Panel4.Width = 20
            Button19.Text = "<"
        Else
            Panel4.Width = 200
            Button19.Text = ">"
        End If

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Dim frm As New Order_and_Material_Report
        frm.ShowDialog()
        frm.Focus()

    End Sub

    ''' <summary>
    ''' Shows or hides the two labels and the two text boxes together.
    ''' </summary>
    Private Sub CheckBox10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckedChanged
        If CheckBox10.Checked Then
            Label34.Visible = True
            Label35.Visible = True
            txtnam.Visible = True
            txtslp.Visible = True
        Else
            Label34.Visible = False
            Label35.Visible = False
            txtnam.Visible = False
            txtslp.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Splits strSize at the first x or X into H and W. It rejects an empty side, a second x, or
    ''' more than one dot in H, then applies the final dot check. The empty test reads txtsize.Text,
    ''' not the argument. For example, "5.2x8" passes, while "5x", "5x8x2" and "5.2.1x8" fail.
    ''' </summary>
    Public Function check_size(ByVal strSize As String) As Boolean
        If txtsize.Text = "" Then
            MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
            Return False
        End If
        Dim c As Integer
        Dim H As String
        Dim W As String
        Dim T As Boolean = False

        ' Mid is 1-based, so i runs from 1 through the length, and Mid(strSize, 1, i - 1) is
        ' everything before the x.
        For i As Integer = 1 To strSize.Length
            If Mid(strSize, i, 1) = "x" Or Mid(strSize, i, 1) = "X" Then
                H = Trim(Mid(strSize, 1, i - 1))
                W = Trim(Mid(strSize, i + 1))

                T = True
                Exit For
            End If
        Next
        c = 0
        If T = True Then
            ' H and W are assigned only when an x was found, so they are read only inside this
            ' branch.
            If H = "" Or W = "" Then
                MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
                Return False
            End If


            For i As Integer = 1 To strSize.Length
                If Mid(strSize, i, 1) = "x" Or Mid(strSize, i, 1) = "X" Then
                    c = c + 1
                Else

                End If
            Next
            If c > 1 Then
                MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
                Return False
            End If
            c = 0
            For i As Integer = 1 To H.Length
                If Mid(H, i, 1) = "." Then
                    c = c + 1
                Else

                End If
            Next
            If c > 1 Then
                MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
                Return False
            End If
            c = 0
            For i As Integer = 1 To W.Length
                If Mid(W, i, 1) = "." Then
                    c = c + 1
                Else

                End If
            Next
        Else
            For i As Integer = 1 To strSize.Length
                If Mid(strSize, i, 1) = "." Then
                    c = c + 1
                End If
            Next
        End If


        ' Here c holds W's dot count, or the dot count of the whole size when there is no x, so a
        ' size with no x such as "58" is accepted and "5..8" is not.
        If c > 1 Then
            MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
            Return False
        Else
            Return True
        End If


    End Function

    ''' <summary>
    ''' While checked, the form is in issue-order mode. It shows Pnlissuorder and ListView1save,
    ''' builds headers, clears list, fills the bale number and tno, and hides or disables the normal
    ''' add controls. Unchecking restores only visibility and enablement.
    ''' </summary>
    Private Sub CheckBox9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged
        If CheckBox9.Checked = True Then


            Pnlissuorder.Visible = True
            CreateListHeaders()
            CreateAddListHeaders()
            list.Clear()
            CheckBox1.Checked = False
            CheckBox1.Enabled = False
            txtSlipNo.Focus()
            cretBaleNo()
            cmplt_tno()
            Button2.Enabled = False
            btnadd.Enabled = False
            Panel6.Visible = False
            Panel7.Visible = False
            list.Visible = False
            List1.Visible = False
            ListView1save.Visible = True

        Else
            CheckBox1.Enabled = True
            Pnlissuorder.Visible = False
            Button2.Enabled = True
            btnadd.Enabled = True
            Panel6.Visible = True
            Panel7.Visible = True
            list.Visible = True
            List1.Visible = True
            ListView1save.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Reuses the tno of existing sheetdetails rows that match order sheet, quality, design, colour
    ''' and size, taking the last one read. Otherwise it proposes max(tno) + 1. For example,
    ''' matching rows with tno 7 give 7, and no match with a maximum of 12 gives 13.
    ''' </summary>
    Public Function cmplt_tno() As Boolean

        Dim t As Integer = 0
        Dim quer As String
        Dim mycmd As MySqlCommand
        ' f is a String that holds "False" or "True". The If below converts it back to Boolean.
        Dim f As String = False
        Dim c As Integer = 0

        quer = "select distinct(tno) from sheetdetails where osno= @osno and quality= @quality and design= @design and color= @color and siz= @siz"
        mycmd = New MySqlCommand(quer, con)
        mycmd.Parameters.AddWithValue("@osno", txtordersheet2.Text)
        mycmd.Parameters.AddWithValue("@quality", txtquality.Text)
        mycmd.Parameters.AddWithValue("@design", txtdesign.Text)
        mycmd.Parameters.AddWithValue("@color", txtcolor.Text)
        mycmd.Parameters.AddWithValue("@siz", txtsize.Text)
        ' ExecuteReader is outside the Try, so a failing query goes to the caller.
        Dim mydr As MySqlDataReader = mycmd.ExecuteReader()
        Try
            While mydr.Read()
                t = mydr.GetValue(0)
                f = True
            End While
            mydr.Close()
        Catch ex As Exception
            mydr.Close()
            t = 1
        End Try
        If f Then
            txttno.Text = t
        Else
            Dim sql As String = "select max(tno) from sheetdetails"
            Dim cmd As New MySqlCommand(sql, con)
            Dim dr As MySqlDataReader = cmd.ExecuteReader
            Try
                While dr.Read()
                    ' On an empty table, max returns NULL. Assigning DBNull to the Integer throws,
                    ' so the Catch sets tno to 1.
                    t = dr.GetValue(0)
                    f = True
                End While
                dr.Close()
                txttno.Text = t + 1
            Catch ex As Exception
                dr.Close()
                txttno.Text = 1
            End Try
        End If
    End Function

    ''' <summary>
    ''' The panels are hidden before the form closes.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Pnlissuorder.Visible = False
        ListView1save.Visible = False
        Me.Close()
    End Sub

    Private Sub txtsize_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsize.KeyDown
        ' Enter moves straight on to the mapped-size combo.
        If e.KeyCode = Keys.Enter Then cmbmapsiz.Focus()
    End Sub

    Private Sub txtsize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsize.KeyPress
        ' Only digits, x, X, the dot and Backspace reach the box. Every other key is marked
        ' handled and dropped.
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or IsNumeric(e.KeyChar) Or e.KeyChar = Chr(Keys.Back) Then
            e.Handled = False

        Else
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' On leaving the size box, an empty entry gets a warning. check_size shows its own message for
    ''' a bad size, but its result is not used, so the text is copied to cmbmapsiz either way.
    ''' </summary>
    Private Sub txtsize_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsize.LostFocus
        If txtsize.Text = "" Then
            MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
            Exit Sub
        End If
        Try
            If txtsize.Text = "" Then

                Exit Sub
            End If
            If check_size(txtsize.Text) Then
            Else

            End If
        Catch ex As Exception
            Exit Sub
        End Try
        Try
            cmbmapsiz.Text = txtsize.Text
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Normalises the size with ValidateSize, then fills cmbmapsiz with the mapped sizes for it
    ''' from sizescale and selects the first one.
    ''' </summary>
    Public Function show_msize()
        Dim dr As MySqlDataReader = Nothing
        Try
            Dim frsiz As String = txtsize.Text
            frsiz = ValidateSize(frsiz)
            Dim sql = "select distinct(msize) from sizescale where fsize=@fsize"
            Dim cmd As New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@fsize", frsiz)
            dr = cmd.ExecuteReader
            cmbmapsiz.Items.Clear()
            cmbmapsiz.Text = ""
            While dr.Read
                cmbmapsiz.Items.Add(dr.GetString(0))
                cmbmapsiz.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            ' With no matching rows, Items(0) throws. The Catch then closes the reader and leaves
            ' the combo empty.
            cmbmapsiz.Text = cmbmapsiz.Items(0)
            dr.Close()
        Catch ex As Exception
            dr.Close()
        End Try
    End Function

   
End Class
