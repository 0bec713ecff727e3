' Builds material-requirement and slip views for the issue form from MySQL tables. Calculateshade
' expands each requested item in ListView1 into component materials scaled by its quantity. It
' then totals each distinct material, submaterial and remarks combination and appends issued,
' credited and lot quantities to ListView4. by_slpno lists the slip's issued and credited rows
' with totals in ListView3, and show_mat_req clears the grids, calls LoadSlipData and by_slpno,
' then refreshes ListView4 stock quantities. All queries share the connection con, and each reader
' is closed before another command runs on it.
Imports MySql.Data.MySqlClient

Partial Public Class Issuematerial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in two passes: first it rebuilds ListView2 and collects distinct (material,
    ''' submaterial, remarks) keys, then it totals each key from ListView2 and adds one row per key
    ''' to ListView4. ListView4 is not cleared here, so each call appends rows to whatever it
    ''' already holds.
    ''' </summary>
    Public Function Calculateshade() As Boolean
        Dim ref As String
        Dim re As String
        Dim re_weight As String
        Dim countstk As Decimal

        Dim charlie As Decimal
        Dim f_total As Decimal
        f_total = 0
        Dim c As Boolean
        ListView2.Items.Clear()

        ' m and weight are parallel lists: m(i) holds material and submaterial joined by a NUL
        ' character, and weight(i) holds the remarks value read with them; together they form one
        ' distinct key.
        Dim mainrefno As New List(Of String)
        Dim m As New List(Of String)
        Dim weight As New List(Of String)
        mainrefno.Clear()
        Dim chk As Boolean = False
        ' mini first marks whether any key has been recorded yet, then is reused in the second
        ' pass as a 1-based character position.
        Dim mini As Integer = 0
        Dim maxi As Integer = 0
        countstk = 0
        Dim code As String

        Dim cmdstk As MySqlCommand = New MySqlCommand()
        Dim rdrstk As MySqlDataReader
        c = False

        ' Each ListView1 row produces a blue header row, one row per matching setting record and a
        ' dashed separator row.
        For index As Integer = 0 To ListView1.Items.Count - 1
            countstk = "0"
            c = False

            ListView2.Items.Add(ListView1.Items(index).SubItems(0).Text)
            ListView2.Items(ListView2.Items.Count - 1).BackColor = Color.LightSkyBlue
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(ListView1.Items(index).SubItems(1).Text)
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(ListView1.Items(index).SubItems(2).Text)
            ' The quantity text in subitem 4 is converted implicitly, so non-numeric text raises
            ' an exception here.
            countstk = ListView1.Items(index).SubItems(4).Text
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add((Format(countstk, "0.00")))
            ' With RadioButton1 checked, settings match on quality and design only; otherwise the
            ' color in subitem 3 is also required and the second table is used.
            If RadioButton1.Checked Then
                code = "select * from materialsetting where quality=@quality and design=@design"
            Else
                code = "select * from materialsetting2 where quality=@quality and design=@design and color=@color"
            End If
            cmdstk = New MySqlCommand(code, con)
            cmdstk.Parameters.AddWithValue("@quality", ListView1.Items(index).Text)
            cmdstk.Parameters.AddWithValue("@design", ListView1.Items(index).SubItems(1).Text)
            If Not RadioButton1.Checked Then
                cmdstk.Parameters.AddWithValue("@color", ListView1.Items(index).SubItems(3).Text)
            End If
            rdrstk = cmdstk.ExecuteReader

            Do While rdrstk.Read
                c = True
                ListView2.Items.Add(rdrstk.GetValue(2))
                ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(rdrstk.GetValue(3))
                ' Component quantity is the setting's factor multiplied by the requested quantity,
                ' e.g. 0.25 × 40 gives "10.000". The blank subitem 3 puts the remarks in subitem
                ' 4, which is the column the totals pass compares against.
                ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(Format(rdrstk.GetValue(4) * ListView1.Items(index).SubItems(4).Text, "0.000"))
                ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("")
                ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(rdrstk.GetString(7))
                chk = False

                ' The first key is stored unconditionally; later keys are stored only if no
                ' existing entry matches both the joined name and the remarks, so each key appears
                ' once, in first-seen order.
                If mini = 0 Then
                    m.Add(rdrstk.GetString(2) & vbNullChar & rdrstk.GetString(3))
                    weight.Add(rdrstk.GetString(7))
                    mini = mini + 1
                Else
                    chk = False

                    For mx As Integer = 0 To m.Count - 1
                        If m(mx) = rdrstk.GetString(2) & vbNullChar & rdrstk.GetString(3) Then
                            If weight(mx) = rdrstk.GetString(7) Then
                                chk = True
                                Exit For
                            End If
                        End If
                    Next

                    If chk = False Then
                        m.Add(rdrstk.GetString(2) & vbNullChar & rdrstk.GetString(3))
                        weight.Add(rdrstk.GetString(7))
                    End If
                    chk = False
                End If
            Loop
            rdrstk.Close()
            ' The separator row gets five cells, so it has a subitem 4 but holds only dashes in
            ' every column.
            ListView2.Items.Add("--------")

            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("--------")
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("--------")
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("--------")
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("--------")
        Next

        mini = 0
        Dim l As Integer = 0
        maxi = 0

        ' Second pass: each distinct key is totalled and looked up once.
        For y = 0 To m.Count - 1
            Dim len As Integer = m(y).Length
            ' Splits at the NUL separator using 1-based Mid: for "A" & NUL & "BC" (length 4) the
            ' NUL is at position 2, so ref is "A" and re is "BC".
            For mini = 1 To len
                If Mid(m(y), mini, 1) = vbNullChar Then
                    ref = Mid(m(y), 1, mini - 1)
                    re = Mid(m(y), mini + 1)
                    re_weight = weight(y)
                    Exit For
                End If
            Next

            ' Header and total rows have no subitem 4, so reading it throws and the empty Catch
            ' skips them; only component rows matching all three parts add their subitem 2 to
            ' f_total.
            For l = 0 To ListView2.Items.Count - 1
                Try
                    If ref = ListView2.Items(l).SubItems(0).Text And re = ListView2.Items(l).SubItems(1).Text And re_weight = ListView2.Items(l).SubItems(4).Text Then
                        f_total = f_total + ListView2.Items(l).SubItems(2).Text

                    End If
                Catch
                End Try
            Next
            charlie = "0"
            charlie = f_total
            ' The green total row shows the key's summed quantity and its remarks; it lacks
            ' subitem 4, so later keys' scans skip it.
            ListView2.Items.Add("TOTAL  " & ref & " " & re)
            ListView2.Items(ListView2.Items.Count - 1).BackColor = Color.LightGreen
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(Format(charlie, "0.000"))
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(re_weight)


            Dim Issued_qty_m As Decimal = 0
            Dim creditted_qty_m As Decimal = 0
            Dim Purchase_lot_qty_m As Decimal = 0
            Try
                Issued_qty_m = 0
                creditted_qty_m = 0
                Purchase_lot_qty_m = 0


                ' An order number other than "-" or empty filters by slip and order; otherwise a
                ' non-empty slip filters by slip; otherwise only material, remarks and issue-to id
                ' apply. Parameters not named in the chosen query are still added.
                If txtordno.Text <> "-" And txtordno.Text <> "" Then
                    code = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and remarks=@remarks and slipno =@slipno and osno=@osno and id=@id"
                Else
                    If txtslipno.Text <> "" Then
                        code = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and remarks=@remarks and slipno =@slipno and id=@id"
                    Else
                        code = "select quantity from issuedmaterial where material=@material and submaterial=@submaterial and remarks=@remarks and id=@id"
                    End If
                End If

                cmdstk = New MySqlCommand(code, con)
                cmdstk.Parameters.AddWithValue("@material", ref)
                cmdstk.Parameters.AddWithValue("@submaterial", re)
                cmdstk.Parameters.AddWithValue("@remarks", re_weight)
                cmdstk.Parameters.AddWithValue("@slipno", txtslipno.Text)
                cmdstk.Parameters.AddWithValue("@osno", txtordno.Text)
                cmdstk.Parameters.AddWithValue("@id", txtissueto.Text)

                rdrstk = cmdstk.ExecuteReader

                ' Each quantity arrives as a string and is summed via implicit conversion, then
                ' rounded to two decimals through Format.
                Do While rdrstk.Read
                    Issued_qty_m = Issued_qty_m + rdrstk.GetString(0)
                Loop
                rdrstk.Close()
                Issued_qty_m = Format(Issued_qty_m, "0.00")
            Catch ex As Exception
                ' On any failure the reader is closed if still open so later commands can run; the
                ' issued total keeps whatever was summed before the error.
                If rdrstk IsNot Nothing AndAlso Not rdrstk.IsClosed Then rdrstk.Close()
            End Try


            Try

                ' Same filter choice as the issued query, except that the slip-only case matches
                ' the credit table's challan column.
                If txtordno.Text <> "-" And txtordno.Text <> "" Then
                    code = "select quantity from creditmaterial where material=@material and submaterial=@submaterial and remarks=@remarks and slipno =@slipno and osno=@osno and id=@id"
                Else
                    If txtslipno.Text <> "" Then
                        code = "select quantity from creditmaterial where material=@material and submaterial=@submaterial and remarks=@remarks and challan =@slipno and id=@id"
                    Else
                        code = "select quantity from creditmaterial where material=@material and submaterial=@submaterial and remarks=@remarks and id=@id"
                    End If
                End If

                cmdstk = New MySqlCommand(code, con)
                cmdstk.Parameters.AddWithValue("@material", ref)
                cmdstk.Parameters.AddWithValue("@submaterial", re)
                cmdstk.Parameters.AddWithValue("@remarks", re_weight)
                cmdstk.Parameters.AddWithValue("@slipno", txtslipno.Text)
                cmdstk.Parameters.AddWithValue("@osno", txtordno.Text)
                cmdstk.Parameters.AddWithValue("@id", txtissueto.Text)

                rdrstk = cmdstk.ExecuteReader

                Do While rdrstk.Read
                    creditted_qty_m = creditted_qty_m + rdrstk.GetString(0)
                Loop
                rdrstk.Close()
                creditted_qty_m = Format(creditted_qty_m, "0.00")
            Catch ex As Exception
                If rdrstk IsNot Nothing AndAlso Not rdrstk.IsClosed Then rdrstk.Close()
            End Try
            Dim command As New MySqlCommand
            Dim rd As MySqlDataReader

            Try
                ' The lot quantity is matched by lot number equal to the remarks value; if several
                ' distinct quantities exist the last one read wins, and 0 remains when none match.
                code = "select distinct(quantity) from materials2 where material=@material and submaterial=@submaterial and lotno=@lotno"
                command = New MySqlCommand(code, con)
                command.Parameters.AddWithValue("@material", ref)
                command.Parameters.AddWithValue("@submaterial", re)
                command.Parameters.AddWithValue("@lotno", re_weight)
                rd = command.ExecuteReader
                Do While rd.Read
                    Purchase_lot_qty_m = rd.GetString(0)
                Loop
                rd.Close()
            Catch ex As Exception
                If rd IsNot Nothing Then rd.Close()
            End Try
            ' Both branches add the same row: material, submaterial, calculated total, lot
            ' quantity, issued, credited and remarks; the first addresses index 0 because it is
            ' then the only row.
            If ListView4.Items.Count = 0 Then
                ListView4.Items.Add(ref)
                ListView4.Items(0).SubItems.Add(re)
                ListView4.Items(0).SubItems.Add(Format(charlie, "0.00"))
                ListView4.Items(0).SubItems.Add(Format(Purchase_lot_qty_m, "0.00"))
                ListView4.Items(0).SubItems.Add(Format(Issued_qty_m, "0.00"))
                ListView4.Items(0).SubItems.Add(Format(creditted_qty_m, "0.00"))

                ListView4.Items(0).SubItems.Add(re_weight)

            Else
                ListView4.Items.Add(ref)
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(re)
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(Format(charlie, "0.00"))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(Format(Purchase_lot_qty_m, "0.00"))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(Format(Issued_qty_m, "0.00"))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(Format(creditted_qty_m, "0.00"))

                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(re_weight)

            End If
            ' Reset so the next key's total starts from zero.
            f_total = 0
        Next
    End Function
    ''' <summary>
    ''' Fills ListView3 with the slip's issued rows and a total row, then the credit rows whose
    ''' challan equals the slip, with their own total row. in_rec tracks the index of the row being
    ''' filled, which works because ListView3 is cleared first. The form-level counters count_iss
    ''' and count_rec are reset here and count each section's rows.
    ''' </summary>
    Public Function by_slpno()

        ListView3.Items.Clear()

        count_iss = 0
        count_rec = 0

        Dim s As String = "select * from issuedmaterial where slipno=@slipno"
        Dim cmds As MySqlCommand = New MySqlCommand(s, con)
        cmds.Parameters.AddWithValue("@slipno", txtslipno.Text)
        Dim rdr As MySqlDataReader = cmds.ExecuteReader
        Dim cmd2 As MySqlCommand
        Dim item As Integer = 0

        Dim quantity As Decimal = 0
        Dim in_rec As Integer = 0
        Do While rdr.Read
            ' Issued rows put their quantity (column 7) in subitem 4 and "0.00" in subitem 5;
            ' credit rows swap these. The two sections thus keep quantities in separate columns,
            ' and each total row sums into its section's column.
            ListView3.Items.Add(rdr.GetString(3))
            ListView3.Items(in_rec).SubItems.Add(rdr.GetString(4))
            ListView3.Items(in_rec).SubItems.Add(rdr.GetString(5))
            ListView3.Items(in_rec).SubItems.Add(rdr.GetString(6))
            ListView3.Items(in_rec).SubItems.Add(rdr.GetString(7))
            ListView3.Items(in_rec).SubItems.Add("0.00")
            ListView3.Items(in_rec).SubItems.Add(rdr.GetString(1))
            ListView3.Items(in_rec).SubItems.Add(rdr.GetString(0))
            ListView3.Items(in_rec).SubItems.Add(rdr.GetString(2))
            item = item + 1
            ' String-to-Decimal conversion here throws if a stored quantity is not numeric.
            quantity = quantity + rdr.GetString(7)
            count_iss = count_iss + 1
            in_rec = in_rec + 1
        Loop
        rdr.Close()
        ListView3.Items.Add("Total.")
        ListView3.Items(in_rec).BackColor = Color.LightSkyBlue
        ListView3.Items(in_rec).SubItems.Add(item & "  Items")
        ListView3.Items(in_rec).SubItems.Add("")
        ListView3.Items(in_rec).SubItems.Add("")
        ListView3.Items(in_rec).SubItems.Add(Format(quantity, "0.00"))
        ListView3.Items(in_rec).SubItems.Add("")
        ListView3.Items(in_rec).SubItems.Add("")
        ListView3.Items(in_rec).SubItems.Add("")
        ListView3.Items(in_rec).SubItems.Add("")
        in_rec = in_rec + 1
        item = 0
        quantity = 0

        s = "select * from creditmaterial where challan=@challan"
        cmd2 = New MySqlCommand(s, con)
        cmd2.Parameters.AddWithValue("@challan", txtslipno.Text)
        Dim rdr2 As MySqlDataReader = cmd2.ExecuteReader
        Do While rdr2.Read

            ' Credit rows take the first cell from column 8 and the quantity from column 5, and
            ' show "-" where issued rows show column 1.
            ListView3.Items.Add(rdr2.GetString(8))
            ListView3.Items(in_rec).SubItems.Add(rdr2.GetString(2))
            ListView3.Items(in_rec).SubItems.Add(rdr2.GetString(3))
            ListView3.Items(in_rec).SubItems.Add(rdr2.GetString(4))
            ListView3.Items(in_rec).SubItems.Add("0.00")
            ListView3.Items(in_rec).SubItems.Add(rdr2.GetString(5))
            ListView3.Items(in_rec).SubItems.Add("-")
            ListView3.Items(in_rec).SubItems.Add(rdr2.GetString(0))
            ListView3.Items(in_rec).SubItems.Add(rdr2.GetString(1))
            item = item + 1
            quantity = quantity + rdr2.GetString(5)
            in_rec = in_rec + 1
            count_rec = count_rec + 1
        Loop
        rdr2.Close()
        ListView3.Items.Add("Total.")
        ListView3.Items(in_rec).BackColor = Color.LightSkyBlue
        ListView3.Items(in_rec).SubItems.Add(item & "  Items")
        ListView3.Items(in_rec).SubItems.Add("")
        ListView3.Items(in_rec).SubItems.Add("")
        ListView3.Items(in_rec).SubItems.Add("")
        ListView3.Items(in_rec).SubItems.Add(Format(quantity, "0.00"))
        ListView3.Items(in_rec).SubItems.Add("")
        ListView3.Items(in_rec).SubItems.Add("")
        ListView3.Items(in_rec).SubItems.Add("")

    End Function
    ''' <summary>
    ''' After clearing all four grids and reloading, replaces subitem 3 of every ListView4 row with
    ''' the stock quantity from the materials table for that material and submaterial. The last
    ''' distinct value read wins, and a row keeps its value when nothing matches or the query fails.
    ''' </summary>
    Public Function show_mat_req()
        ListView1.Items.Clear()
        ListView2.Items.Clear()
        ListView3.Items.Clear()
        ListView4.Items.Clear()
        LoadSlipData()
        by_slpno()
        Dim command As New MySqlCommand


        Dim cnt As Integer = 0
        command = New MySqlCommand

        Dim query As String
        Dim rd As MySqlDataReader
        For cnt = 0 To ListView4.Items.Count - 1


            Try
                query = "select distinct(quantity) from materials where material=@material and submaterial=@submaterial"
                command = New MySqlCommand(query, con)
                command.Parameters.AddWithValue("@material", ListView4.Items(cnt).SubItems(0).Text)
                command.Parameters.AddWithValue("@submaterial", ListView4.Items(cnt).SubItems(1).Text)
                rd = command.ExecuteReader
                Do While rd.Read
                    ListView4.Items(cnt).SubItems(3).Text = rd.GetString(0)
                Loop
                rd.Close()
            Catch ex As Exception
                If rd IsNot Nothing Then rd.Close()

            End Try
        Next

    End Function
    ''' <summary>
    ''' With several selected rows, the last selected one sets the slip number; with none, the text
    ''' box is unchanged.
    ''' </summary>
    Private Sub ListViewslipno_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewslipno.SelectedIndexChanged
        indexs = ListViewslipno.SelectedIndices
        For Each indx In indexs
            txtslipno.Text = ListViewslipno.Items(indx).Text 'listview index starts from 0
        Next
    End Sub

    ''' <summary>
    ''' Enter or Escape closes the ID panel and moves on to the order field for contractors or the
    ''' invoice field for finishers; any other issTo value leaves the panel open.
    ''' </summary>
    Private Sub list2ID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles list2ID.KeyDown
        If (e.KeyCode = Keys.Enter) Or (e.KeyCode = Keys.Escape) Then
            If issTo = "contractor" Then
                panelid.Visible = False

                txtordno.Focus()
            ElseIf issTo = "finisher" Then
                panelid.Visible = False
                txtinvoice.Focus()
            End If

        End If
    End Sub

    Private Sub txtordno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub listvieworderno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles listvieworderno.KeyDown
    End Sub

    Private Sub txtslipno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Enter or Escape closes the slip list and moves focus to the date field.
    ''' </summary>
    Private Sub ListViewslipno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListViewslipno.KeyDown
        If (e.KeyCode = Keys.Enter) Or (e.KeyCode = Keys.Escape) Then
            panelslip.Visible = False
            cmbdate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Challan data is loaded only for a non-empty invoice, but focus moves to the material field
    ''' either way.
    ''' </summary>
    Private Sub txtinvoice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtinvoice.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            If txtinvoice.Text <> "" Then

                load_chno_data(txtinvoice.Text)
            End If
            cmbmaterial.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus from material to submaterial.
    ''' </summary>
    Private Sub cmbmaterial_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbmaterial.KeyDown

        If e.KeyCode = Keys.Enter Then
            cmbsubmaterial.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Enter moves focus from quantity to rate, after remarks moved it to quantity.
    ''' </summary>
    Private Sub txtqnty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqnty.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtrate.Focus()
        End If
    End Sub

    Private Sub txtremarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtremarks.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtqnty.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Checks material, submaterial and quantity in that order and reports only the first blank
    ''' one. Otherwise it appends an entry to ListView1save, adds the quantity to Label14's running
    ''' total, and makes sure the materials table has the material/submaterial pair.
    ''' </summary>
    Public Function add_List() As Boolean

        If cmbmaterial.Text = Nothing Then
            MsgBox("Please fill Material fields", MsgBoxStyle.Information, "Blank fields")
            cmbmaterial.Focus()
        ElseIf cmbsubmaterial.Text = "" Then
            MsgBox("Please fill Submaterial field", MsgBoxStyle.Information, "Blank fields")
            cmbsubmaterial.Focus()
        ElseIf txtqnty.Text = Nothing Then
            MsgBox("Please fill txtqnty field", MsgBoxStyle.Information, "Blank fields")
            txtqnty.Focus()
        Else
            Try
                ' Rows are addressed through the form-level counter i, which must equal the index
                ' of the row just added.
                ListView1save.Items.Add(cmbmaterial.Text)
                ListView1save.Items(i).SubItems.Add(cmbsubmaterial.Text)
                ListView1save.Items(i).SubItems.Add(txtqnty.Text)
                ListView1save.Items(i).SubItems.Add(txtremarks.Text)
                ListView1save.Items(i).SubItems.Add(txtrate.Text)
                i += 1
            Catch ex As Exception
            End Try
            Try
                ' Multiplying by 1 forces numeric conversion of both texts; if either is not
                ' numeric the total is left unchanged.
                Label14.Text = Label14.Text * 1 + txtqnty.Text * 1
            Catch ex As Exception
            End Try
            If cmbmaterial.Text <> "" And cmbsubmaterial.Text <> "" Then
                Dim searchstk, stkmatstk As String

                Dim existstk As String = 0
                stkmatstk = 0
                searchstk = 0

                stkmatstk = cmbmaterial.Text
                searchstk = cmbsubmaterial.Text

                ' Every materials row is read and compared in code on its first two columns,
                ' stopping at the first match.
                Dim query1 As String = "select * from materials "

                Dim command1 As New MySqlCommand(query1, con)
                Dim reader1 As MySqlDataReader
                reader1 = command1.ExecuteReader
                Do While reader1.Read
                    Dim datastk As String = reader1.GetString(0)
                    Dim datasubstk As String = reader1.GetString(1)
                    If datastk = stkmatstk And datasubstk = searchstk Then
                        existstk = 1
                        Exit Do
                    End If
                Loop
                reader1.Close()

                ' A new pair is inserted with quantity '0' and type 'Kg. '; any insert error is
                ' ignored.
                If existstk = 0 Then
                    Dim cmd As MySqlCommand
                    Dim query As String
                    Try
                        query = "insert into materials(material,submaterial,quantity,type) values(@material,@submaterial,'0','Kg. ')"
                        cmd = New MySqlCommand(query, con)
                        cmd.Parameters.AddWithValue("@material", cmbmaterial.Text)
                        cmd.Parameters.AddWithValue("@submaterial", cmbsubmaterial.Text)
                        cmd.ExecuteNonQuery()

                    Catch ex As Exception
                    End Try
                End If
            End If
        End If
    End Function
End Class
