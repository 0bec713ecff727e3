' Records goods received back against issued challans in two modes. RadioButton1 (dyeing) works on
' the dyngissu2 issue table and the dyngrec2 receipt table; otherwise dyngissuprog and dyngrec are
' used. Choosing a challan in ComboBox1 and pressing Button1 fills ListView1 with one row per
' item, color and address, showing issued, already received and balance weights. A selected row is
' copied into the edit boxes and written back by Button7. Button2 saves the checked rows as
' receipt rows and adds the received weight to the materials and materials2 stock tables. Queries
' run on the shared connection con, while con1 is opened and closed around each nested receipt
' lookup.
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel

Public Class Form6
    Dim qntt As String
    ''' <summary>
    ''' Holds ListView1's selected indices as of the last selection change; the loop in
    ''' ListView1_SelectedIndexChanged walks this collection.
    ''' </summary>
    Dim indexes As System.Windows.Forms.ListView.SelectedIndexCollection
    ''' <summary>
    ''' Index of the ListView1 row last visited by the selection loop; Button7 writes the edit boxes
    ''' back into that row. loadData, loadDatadyng and PrinttoExcel declare their own local j, so
    ''' running them does not move this value.
    ''' </summary>
    Dim j As Integer
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub
    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown

    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Prepares the form: fills the challan list, proposes the next gate pass number in TextBox1,
    ''' and loads distinct dyer names from the current mode's issue table as autocomplete entries
    ''' for TextBox2.
    ''' </summary>
    Private Sub Form6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'fill challan no combo box with twsting data
        load_challan()
        qntt = ""
        autogenerate()
        'for name or id autocomplete text
        Dim rdr As MySqlDataReader
        Dim s As String
        ' Dyeing mode (RadioButton1) reads dyngissu2 and anything else reads dyngissuprog, the
        ' same split that load_challan uses.
        If RadioButton1.Checked = True Then
            s = "select distinct(dyrname) from dyngissu2 "
        Else
            s = "select distinct(dyrname) from dyngissuprog "
        End If
        Dim cmd_ As MySqlCommand = New MySqlCommand(s, con)
        rdr = cmd_.ExecuteReader
        Try
            While rdr.Read
                Me.TextBox2.AutoCompleteCustomSource.Add(rdr.GetString(0))
            End While

            ' The reader has to be closed before con runs another command, because the connector
            ' allows one open reader per connection; the Finally block closes it again on the
            ' error path.
            rdr.Close()
        Catch ex As Exception
        Finally
            rdr.Close()
        End Try
        ' TextBox7 stays hidden until a ListView1 row is selected, which both fills it and makes
        ' it visible.
        TextBox7.Visible = False

    End Sub
    'auto generte gp no
    Public Function autogenerate() As Boolean
        Dim rdr As MySqlDataReader = Nothing
        Dim s As String
        Dim chno As Integer
        ' chno ends as the highest gpno the server returns, and the next number is shown. With no
        ' rows it shows 1, and any error, such as a gpno that is not an integer, shows 1 as well.
        If RadioButton1.Checked = True Then
            s = "select distinct(gpno) from dyngrec2"
        Else
            s = "select distinct(gpno) from dyngrec"

        End If
        Dim cmd_ As MySqlCommand = New MySqlCommand(s, con)
        Try
            rdr = cmd_.ExecuteReader
            While rdr.Read
                ' chno starts at 0, so if every stored gpno is zero or negative the result is
                ' still 1. Example: gpno values 3, 7 and 5 leave chno at 7.
                If CInt(rdr.GetValue(0)) > chno Then chno = CInt(rdr.GetValue(0))
            End While
            rdr.Close()
            ' The Integer sum converts to text on assignment, so the values 3, 7 and 5 from the
            ' example above show "8".
            TextBox1.Text = chno + 1
        Catch ex As Exception
            TextBox1.Text = "1"
        Finally
            If rdr IsNot Nothing Then rdr.Close()
        End Try

    End Function
    'auto load challan no
    Public Function load_challan() As Boolean
        ComboBox1.Items.Clear()
        Dim rdr As MySqlDataReader
        Dim s As String
        ' This test is on RadioButton2, so twisting reads dyngissuprog and any other state reads
        ' dyngissu2.
        If RadioButton2.Checked = True Then
            s = "select distinct(gpno) from dyngissuprog "
        Else
            s = "select distinct(gpno) from dyngissu2 "

        End If


        Dim cmd_ As MySqlCommand = New MySqlCommand(s, con)
        rdr = cmd_.ExecuteReader
        Try

            While rdr.Read

                ComboBox1.Items.Add(rdr.GetString(0))

            End While


            rdr.Close()

        Catch ex As Exception
        Finally
            rdr.Close()

        End Try


    End Function
    ' close the receive form
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    'when select to lsit view box item go to text box 
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown

        ' Any key pressed in the list moves focus to TextBox4, so the received weight can be typed
        ' straight after picking a row.
        TextBox4.Focus()
    End Sub

    ''' <summary>
    ''' Reveals the edit boxes and copies the chosen row's column 4 into TextBox4 and its column 6
    ''' into TextBox7. It then lists in ListView2 the dyngissumaster lines whose address equals
    ''' TextBox7; save_data later splits the entered weights across those lines.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        TextBox4.Visible = True
        TextBox6.Visible = True
        TextBox7.Visible = True
        Label6.Visible = True
        Label7.Visible = True
        Label10.Visible = True


        indexes = ListView1.SelectedIndices

        ' For Each assigns the form field j, so after the loop j holds the last index enumerated,
        ' and with several rows selected the boxes show that row's values. When the selection is
        ' emptied the loop does not run and the boxes keep their old text.
        For Each j In indexes

            ' A failure while reading column 4 is ignored and leaves TextBox4 unchanged.
            Try
                TextBox4.Text = ListView1.Items(j).SubItems(4).Text
            Catch ex As Exception

            End Try
            TextBox7.Text = ListView1.Items(j).SubItems(6).Text
        Next
        Dim cmd_ As New MySqlCommand
        Dim rdr_ As MySqlDataReader
        Dim Str_ As String
        Dim co As Integer

        Try
            ' The lookup runs even when the loop above did not, so with no selection it repeats
            ' the query for the TextBox7 text left over from before.
            Str_ = "select * from dyngissumaster where address=@address "
            cmd_ = New MySqlCommand(Str_, con)
            cmd_.Parameters.AddWithValue("@address", TextBox7.Text)
            rdr_ = cmd_.ExecuteReader
            ListView2.Items.Clear()
            co = 0
            ' co is the index of the item just added, so its sub-items land on the same row.
            ' Master column 3 becomes the item text and columns 4 and 5 its two sub-items;
            ' save_data reads these as material, color and line quantity.
            While rdr_.Read
                ListView2.Items.Add(rdr_.GetString(3))
                ListView2.Items(co).SubItems.Add(rdr_.GetString(4))
                ListView2.Items(co).SubItems.Add(rdr_.GetString(5))

                co += 1
            End While
            rdr_.Close()

        Catch ex As Exception
            ' Close is wrapped because rdr_ is still Nothing when ExecuteReader itself failed. In
            ' either case ListView2 is emptied, so lines from an earlier address are not split by
            ' save_data.
            Try
                rdr_.Close()
            Catch ex1 As Exception
            End Try
            ListView2.Items.Clear()
            MsgBox("Error while loading item lines '" & ex.Message & "'")
        End Try
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Overwrites the row picked last in ListView1_SelectedIndexChanged and checks it so the
        ' save includes it. Nothing is written while no row is selected.
        If ListView1.SelectedIndices.Count = 0 OrElse j >= ListView1.Items.Count Then
            MsgBox("Please select list item !")
            Exit Sub
        End If
        ' Column 4 takes the received weight from TextBox4 and column 5 the TextBox6 weight that
        ' the save routines add to stock. Column 6 takes the TextBox7 text, which is saved as
        ' loss.
        ListView1.Items(j).SubItems(4).Text = TextBox4.Text
        ListView1.Items(j).SubItems(5).Text = TextBox6.Text
        ListView1.Items(j).SubItems(6).Text = TextBox7.Text
        ListView1.Items(j).Checked = True

    End Sub

    ''' <summary>
    ''' Saves a twisting receipt (Button2 calls this when RadioButton1 is not checked). It needs a
    ''' P. challan number and at least one checked ListView1 row, then takes one of two paths
    ''' depending on chboxreturne. Both paths write dyngrec rows and raise stock in materials and
    ''' materials2.
    ''' </summary>
    Public Function save_data() As Boolean
        Try
            ' Comparing a string to Nothing with = in VB is also true for an empty string, so a
            ' blank TextBox5 fails this check.
            If TextBox5.Text = Nothing Then
                MsgBox("Please Enter P. Challan No.")
            Else


                Dim checked As Boolean = False
                Dim yes As Boolean = False
                Dim cmd As New MySqlCommand
                Dim cmd1 As New MySqlCommand
                ' This loop only detects whether any row is checked; which rows are actually
                ' written depends on the branch below.
                For i = 0 To ListView1.Items.Count - 1 Step 1
                    checked = ListView1.Items(i).Checked
                    If checked = True Then
                        yes = True
                    End If

                Next
                ' Exit Function skips the success message and leaves the list intact, so the user
                ' can check rows and retry.
                If yes = False Then
                    MsgBox("Please check checked box list item !")
                    Exit Function
                End If
                Dim ty As String
                If RadioButton2.Checked = True Then
                    ty = "Twisting"
                Else
                    ty = "Dyeing"
                End If

                Dim rdr As MySqlDataReader
                Dim Str, str2 As String
                Dim rec_qty As Decimal = 0, act_rec As Decimal = 0
                ' Without the return box, the checked ListView1 rows only gate the save. The rows
                ' written come from ListView2, the dyngissumaster lines for the TextBox7 address,
                ' and the TextBox4 and TextBox6 totals are shared among them in proportion to each
                ' line's quantity.
                If chboxreturne.Checked = False Then
                    For i = 0 To ListView2.Items.Count - 1 Step 1

                        Dim TB3, TB6 As String
                        TB3 = DateTimePicker1.Text
                        ' rec_qty is this line's share of TextBox4 and act_rec its share of
                        ' TextBox6. Format returns a string that is assigned back to Decimal,
                        ' which rounds to three places: 12.3456 becomes 12.346.
                        rec_qty = set_rec_qnty(CDec(ListView2.Items(i).SubItems(2).Text))
                        rec_qty = Format(rec_qty, "0.000")
                        act_rec = set_rec_act_qnty(CDec(ListView2.Items(i).SubItems(2).Text)) 'actual received quantity
                        act_rec = Format(act_rec, "0.000")
                        Dim Str_saving As String
                        ' The VALUES list names no columns, so the ten values must follow the
                        ' table's column order. TextBox1_KeyDown reads them back by the same
                        ' positions: item 5, color 6, loss 7, received 8 and balance 9.
                        Str_saving = "insert into dyngrec values(@dyrname,@gpno,@recdate,@chno,@pchno,@item,@color,@loss,@recweight,@balweight)"
                        Dim com_sav As MySqlCommand = New MySqlCommand(Str_saving, con)
                        com_sav.Parameters.AddWithValue("@dyrname", TextBox2.Text)
                        com_sav.Parameters.AddWithValue("@gpno", TextBox1.Text)
                        com_sav.Parameters.AddWithValue("@recdate", TB3)
                        com_sav.Parameters.AddWithValue("@chno", ComboBox1.Text)
                        com_sav.Parameters.AddWithValue("@pchno", TextBox5.Text)
                        com_sav.Parameters.AddWithValue("@item", ListView2.Items(i).Text)
                        com_sav.Parameters.AddWithValue("@color", ListView2.Items(i).SubItems(1).Text)
                        ' In this branch the TextBox7 text is stored as loss and is also the
                        ' submaterial key for both stock tables, where the return branch uses the
                        ' line's color instead.
                        com_sav.Parameters.AddWithValue("@loss", TextBox7.Text)
                        com_sav.Parameters.AddWithValue("@recweight", CStr(rec_qty))
                        com_sav.Parameters.AddWithValue("@balweight", CStr(act_rec))
                        com_sav.ExecuteNonQuery()


                        ' Stock is raised by update-or-insert. If no row matches, Read returns
                        ' False and GetString throws, so the Catch closes the reader and inserts a
                        ' new row holding just act_rec.
                        Str = "select quantity from materials where material=@material and submaterial=@submaterial"

                        cmd = New MySqlCommand(Str, con)
                        cmd.Parameters.AddWithValue("@material", ListView2.Items(i).Text)
                        cmd.Parameters.AddWithValue("@submaterial", TextBox7.Text)
                        rdr = cmd.ExecuteReader
                        Try

                            Dim iss_qnty, avl_qnty As Decimal

                            rdr.Read()

                            ' Appending "" yields a string, which VB converts to Decimal on
                            ' assignment; text that does not parse also throws and takes the
                            ' insert path.
                            iss_qnty = rdr.GetString(0) & ""
                            rdr.Close()

                            ' Example: a stock of 100.5 plus an act_rec of 12.250 writes 112.750
                            ' back as text.
                            avl_qnty = iss_qnty * 1 + act_rec * 1
                            str2 = "update materials set quantity=@quantity where material=@material and submaterial=@submaterial"
                            cmd1 = New MySqlCommand(str2, con)
                            cmd1.Parameters.AddWithValue("@quantity", CStr(avl_qnty))
                            cmd1.Parameters.AddWithValue("@material", ListView2.Items(i).Text)
                            cmd1.Parameters.AddWithValue("@submaterial", TextBox7.Text)
                            cmd1.ExecuteNonQuery()

                        Catch ex As Exception
                            rdr.Close()
                            ' The new materials row gets the unit 'Kg.' and the received weight as
                            ' its starting quantity.
                            str2 = "insert into materials(material,submaterial,quantity,type) values(@material,@submaterial,@quantity,'Kg.')"
                            cmd1 = New MySqlCommand(str2, con)
                            cmd1.Parameters.AddWithValue("@material", ListView2.Items(i).Text)
                            cmd1.Parameters.AddWithValue("@submaterial", TextBox7.Text)
                            cmd1.Parameters.AddWithValue("@quantity", CStr(act_rec))
                            cmd1.ExecuteNonQuery()


                        End Try
                        ' materials2 is updated the same way. distinct collapses rows with equal
                        ' quantities, and only the first row read is used.
                        Str = "select distinct(quantity) from materials2 where material=@material and submaterial=@submaterial "
                        cmd = New MySqlCommand(Str, con)
                        cmd.Parameters.AddWithValue("@material", ListView2.Items(i).Text)
                        cmd.Parameters.AddWithValue("@submaterial", TextBox7.Text)
                        rdr = cmd.ExecuteReader
                        Try

                            Dim iss_qnty As Decimal
                            Dim avl_qnty As Decimal
                            rdr.Read()
                            iss_qnty = rdr.GetString(0) & ""
                            rdr.Close()


                            avl_qnty = (iss_qnty * 1) + (act_rec * 1)

                            str2 = "update materials2 set quantity=@quantity where material=@material and submaterial=@submaterial"
                            cmd1 = New MySqlCommand(str2, con)
                            cmd1.Parameters.AddWithValue("@quantity", CStr(avl_qnty))
                            cmd1.Parameters.AddWithValue("@material", ListView2.Items(i).Text)
                            cmd1.Parameters.AddWithValue("@submaterial", TextBox7.Text)
                            cmd1.ExecuteNonQuery()
                        Catch ex As Exception
                            rdr.Close()
                            ' This insert also names no columns, so its seven values must match
                            ' materials2's column order: material, submaterial, the text '-', the
                            ' quantity, two zeros, and the text '0' built by concatenation.
                            str2 = "insert into materials2 values(@material,@submaterial,'-',@quantity,0,0,'" & 0 & "')"
                            cmd1 = New MySqlCommand(str2, con)
                            cmd1.Parameters.AddWithValue("@material", ListView2.Items(i).Text)
                            cmd1.Parameters.AddWithValue("@submaterial", TextBox7.Text)
                            cmd1.Parameters.AddWithValue("@quantity", CStr(act_rec))
                            cmd1.ExecuteNonQuery()

                        End Try


                    Next
                Else
                    ' With the return box checked, each checked ListView1 row is written as it
                    ' stands: columns 4, 5 and 6 as received, balance and loss. The row's color
                    ' (column 1) is the submaterial key for both stock tables.
                    For i = 0 To ListView1.Items.Count - 1 Step 1

                        If ListView1.Items(i).Checked = True Then

                            Dim TB3, TB6 As String

                            TB3 = DateTimePicker1.Text
                            Dim Str_saving As String
                            Str_saving = "insert into dyngrec values(@dyrname,@gpno,@recdate,@chno,@pchno,@item,@color,@loss,@recweight,@balweight)"
                            Dim com_sav As MySqlCommand = New MySqlCommand(Str_saving, con)
                            com_sav.Parameters.AddWithValue("@dyrname", TextBox2.Text)
                            com_sav.Parameters.AddWithValue("@gpno", TextBox1.Text)
                            com_sav.Parameters.AddWithValue("@recdate", TB3)
                            com_sav.Parameters.AddWithValue("@chno", ComboBox1.Text)
                            com_sav.Parameters.AddWithValue("@pchno", TextBox5.Text)
                            com_sav.Parameters.AddWithValue("@item", ListView1.Items(i).Text)
                            com_sav.Parameters.AddWithValue("@color", ListView1.Items(i).SubItems(1).Text)
                            com_sav.Parameters.AddWithValue("@loss", ListView1.Items(i).SubItems(6).Text)
                            com_sav.Parameters.AddWithValue("@recweight", ListView1.Items(i).SubItems(4).Text)
                            com_sav.Parameters.AddWithValue("@balweight", ListView1.Items(i).SubItems(5).Text)
                            com_sav.ExecuteNonQuery()


                            Str = "select quantity from materials where material=@material and submaterial=@submaterial"

                            cmd = New MySqlCommand(Str, con)
                            cmd.Parameters.AddWithValue("@material", ListView1.Items(i).Text)
                            cmd.Parameters.AddWithValue("@submaterial", ListView1.Items(i).SubItems(1).Text)
                            rdr = cmd.ExecuteReader
                            Try

                                Dim iss_qnty, avl_qnty As Decimal

                                rdr.Read()

                                iss_qnty = rdr.GetString(0) & ""
                                rdr.Close()

                                ' The column 5 text times 1 becomes a Double and the sum is stored
                                ' as Decimal. For example, a stock of 40 and a column 5 text of
                                ' 7.500 give 47.5.
                                avl_qnty = iss_qnty * 1 + ListView1.Items(i).SubItems(5).Text * 1
                                str2 = "update materials set quantity=@quantity where material=@material and submaterial=@submaterial"
                                cmd1 = New MySqlCommand(str2, con)
                                cmd1.Parameters.AddWithValue("@quantity", CStr(avl_qnty))
                                cmd1.Parameters.AddWithValue("@material", ListView1.Items(i).Text)
                                cmd1.Parameters.AddWithValue("@submaterial", ListView1.Items(i).SubItems(1).Text)
                                cmd1.ExecuteNonQuery()



                            Catch ex As Exception
                                rdr.Close()
                                str2 = "insert into materials(material,submaterial,quantity,type) values(@material,@submaterial,@quantity,'Kg.')"
                                cmd1 = New MySqlCommand(str2, con)
                                cmd1.Parameters.AddWithValue("@material", ListView1.Items(i).Text)
                                cmd1.Parameters.AddWithValue("@submaterial", ListView1.Items(i).SubItems(1).Text)
                                ' The insert stores the column 5 text unchanged as the starting
                                ' quantity.
                                cmd1.Parameters.AddWithValue("@quantity", ListView1.Items(i).SubItems(5).Text)
                                cmd1.ExecuteNonQuery()
                            End Try

                            Str = "select distinct(quantity) from materials2 where material=@material and submaterial=@submaterial "
                            cmd = New MySqlCommand(Str, con)
                            cmd.Parameters.AddWithValue("@material", ListView1.Items(i).Text)
                            cmd.Parameters.AddWithValue("@submaterial", ListView1.Items(i).SubItems(1).Text)
                            rdr = cmd.ExecuteReader
                            Try

                                Dim iss_qnty As Decimal
                                Dim avl_qnty As Decimal
                                rdr.Read()
                                iss_qnty = rdr.GetString(0) & ""
                                rdr.Close()
                                avl_qnty = (ListView1.Items(i).SubItems(5).Text * 1) + (iss_qnty * 1)

                                str2 = "update materials2 set quantity=@quantity where material=@material and submaterial=@submaterial"
                                cmd1 = New MySqlCommand(str2, con)
                                cmd1.Parameters.AddWithValue("@quantity", CStr(avl_qnty))
                                cmd1.Parameters.AddWithValue("@material", ListView1.Items(i).Text)
                                cmd1.Parameters.AddWithValue("@submaterial", ListView1.Items(i).SubItems(1).Text)
                                cmd1.ExecuteNonQuery()
                            Catch ex As Exception
                                rdr.Close()
                                str2 = "insert into materials2 values(@material,@submaterial,'-',@quantity,0,0,'" & 0 & "')"
                                cmd1 = New MySqlCommand(str2, con)
                                cmd1.Parameters.AddWithValue("@material", ListView1.Items(i).Text)
                                cmd1.Parameters.AddWithValue("@submaterial", ListView1.Items(i).SubItems(1).Text)
                                cmd1.Parameters.AddWithValue("@quantity", ListView1.Items(i).SubItems(5).Text)
                                cmd1.ExecuteNonQuery()

                            End Try
                        End If
                    Next


                End If
                ' Success clears ListView1 and TextBox6, so saving again needs the challan
                ' reloaded. TextBox4, TextBox7 and ListView2 keep their values.
                MsgBox("Record saved successfully", MsgBoxStyle.Information, "Saved")
                ListView1.Items.Clear()
                TextBox6.Clear()
            End If
        Catch ex As Exception
            ' Any failure lands here with the full exception text, including a blank or
            ' non-numeric weight and a zero master total in set_rec_qnty. Receipt and stock rows
            ' written before the failure stay written, because the loop runs without a
            ' transaction.
            MsgBox("Error while save data or Gate Pass '" & ex.ToString & "'")
        End Try
    End Function
    ''' <summary>
    ''' Saves a dyeing receipt. After checking the challan, dyer name and P. challan number, each
    ''' checked ListView1 row becomes one receipt row. Its column 5 weight is added to materials and
    ''' materials2, keyed by item and the column 6 text.
    ''' </summary>
    Public Function save_data_dyng() As Boolean
        Try
            ' Either blank box stops the save, and = Nothing also matches empty text.
            If ComboBox1.Text = Nothing Or TextBox2.Text = Nothing Then
                MsgBox("There are blank some fields", MsgBoxStyle.Information, "Blank Fields")
            ElseIf TextBox5.Text = Nothing Then
                MsgBox("Please Enter P. Challan No.")

            Else

                Dim checked As Boolean = False
                Dim yes As Boolean = False
                Dim cmd As New MySqlCommand
                Dim cmd1 As New MySqlCommand
                For i = 0 To ListView1.Items.Count - 1 Step 1
                    checked = ListView1.Items(i).Checked
                    If checked = True Then
                        yes = True
                    End If

                Next
                If yes = False Then
                    MsgBox("Please check checked box list item !")
                    Exit Function
                End If
                Dim ty As String
                If RadioButton2.Checked = True Then
                    ty = "Twisting"
                Else
                    ty = "Dyeing"
                End If

                Dim rdr As MySqlDataReader
                Dim Str, str2 As String
                For i = 0 To ListView1.Items.Count - 1 Step 1

                    If ListView1.Items(i).Checked = True Then

                        Dim TB3, TB6 As String

                        TB3 = DateTimePicker1.Text
                        Dim st As String
                        ' Button2 calls this only with RadioButton1 checked, so from there the
                        ' rows go to dyngrec2.
                        If RadioButton1.Checked = True Then
                            st = "insert into dyngrec2 values(@dyrname,@gpno,@recdate,@chno,@pchno,@item,@color,@loss,@recweight,@balweight)"
                        Else
                            st = "insert into dyngrec values(@dyrname,@gpno,@recdate,@chno,@pchno,@item,@color,@loss,@recweight,@balweight)"

                        End If

                        Dim com_sav As MySqlCommand = New MySqlCommand(st, con)
                        com_sav.Parameters.AddWithValue("@dyrname", TextBox2.Text)
                        com_sav.Parameters.AddWithValue("@gpno", TextBox1.Text)
                        com_sav.Parameters.AddWithValue("@recdate", TB3)
                        com_sav.Parameters.AddWithValue("@chno", ComboBox1.Text)
                        com_sav.Parameters.AddWithValue("@pchno", TextBox5.Text)
                        com_sav.Parameters.AddWithValue("@item", ListView1.Items(i).Text)
                        com_sav.Parameters.AddWithValue("@color", ListView1.Items(i).SubItems(1).Text)
                        com_sav.Parameters.AddWithValue("@loss", ListView1.Items(i).SubItems(6).Text)
                        com_sav.Parameters.AddWithValue("@recweight", ListView1.Items(i).SubItems(4).Text)
                        com_sav.Parameters.AddWithValue("@balweight", ListView1.Items(i).SubItems(5).Text)
                        com_sav.ExecuteNonQuery()


                        Str = "select quantity from materials where material=@material and submaterial=@submaterial"

                        cmd = New MySqlCommand(Str, con)
                        cmd.Parameters.AddWithValue("@material", ListView1.Items(i).Text)
                        ' Here the submaterial key is the column 6 text, which loadDatadyng fills
                        ' with the issue address rather than the color.
                        cmd.Parameters.AddWithValue("@submaterial", ListView1.Items(i).SubItems(6).Text)
                        rdr = cmd.ExecuteReader
                        ' Any exception inside this Try, not only a missing stock row, leads to
                        ' the insert in the Catch.
                        Try

                            Dim iss_qnty, avl_qnty As Decimal

                            rdr.Read()

                            iss_qnty = rdr.GetString(0) & ""
                            rdr.Close()

                            ' Example: a stock of 12.25 and a column 5 text of 3 write 15.25.
                            avl_qnty = iss_qnty * 1 + ListView1.Items(i).SubItems(5).Text * 1
                            str2 = "update materials set quantity=@quantity where material=@material and submaterial=@submaterial"
                            cmd1 = New MySqlCommand(str2, con)
                            cmd1.Parameters.AddWithValue("@quantity", CStr(avl_qnty))
                            cmd1.Parameters.AddWithValue("@material", ListView1.Items(i).Text)
                            cmd1.Parameters.AddWithValue("@submaterial", ListView1.Items(i).SubItems(6).Text)
                            cmd1.ExecuteNonQuery()



                        Catch ex As Exception
                            rdr.Close()
                            str2 = "insert into materials(material,submaterial,quantity,type) values(@material,@submaterial,@quantity,'Kg.')"
                            cmd1 = New MySqlCommand(str2, con)
                            cmd1.Parameters.AddWithValue("@material", ListView1.Items(i).Text)
                            cmd1.Parameters.AddWithValue("@submaterial", ListView1.Items(i).SubItems(6).Text)
                            cmd1.Parameters.AddWithValue("@quantity", ListView1.Items(i).SubItems(5).Text)
                            cmd1.ExecuteNonQuery()
                        End Try

                        Str = "select distinct(quantity) from materials2 where material=@material and submaterial=@submaterial "
                        cmd = New MySqlCommand(Str, con)
                        cmd.Parameters.AddWithValue("@material", ListView1.Items(i).Text)
                        cmd.Parameters.AddWithValue("@submaterial", ListView1.Items(i).SubItems(6).Text)
                        rdr = cmd.ExecuteReader
                        Try

                            Dim iss_qnty As Decimal
                            Dim avl_qnty As Decimal
                            rdr.Read()
                            iss_qnty = rdr.GetString(0) & ""
                            rdr.Close()
                            avl_qnty = (ListView1.Items(i).SubItems(5).Text * 1) + (iss_qnty * 1)

                            str2 = "update materials2 set quantity=@quantity where material=@material and submaterial=@submaterial"
                            cmd1 = New MySqlCommand(str2, con)
                            cmd1.Parameters.AddWithValue("@quantity", CStr(avl_qnty))
                            cmd1.Parameters.AddWithValue("@material", ListView1.Items(i).Text)
                            cmd1.Parameters.AddWithValue("@submaterial", ListView1.Items(i).SubItems(6).Text)
                            cmd1.ExecuteNonQuery()
                        Catch ex As Exception
                            rdr.Close()
                            str2 = "insert into materials2 values(@material,@submaterial,'-',@quantity,0,0,'" & 0 & "')"
                            cmd1 = New MySqlCommand(str2, con)
                            cmd1.Parameters.AddWithValue("@material", ListView1.Items(i).Text)
                            cmd1.Parameters.AddWithValue("@submaterial", ListView1.Items(i).SubItems(6).Text)
                            cmd1.Parameters.AddWithValue("@quantity", ListView1.Items(i).SubItems(5).Text)
                            cmd1.ExecuteNonQuery()

                        End Try
                    End If


                Next
                ' Clearing the list and TextBox6 after success matches save_data, so both modes
                ' leave the form in the same state.
                MsgBox("Record saved successfully", MsgBoxStyle.Information, "Saved")
                ListView1.Items.Clear()
                TextBox6.Clear()
            End If
        Catch ex As Exception
            MsgBox("Error while save data or Gate Pass '" & ex.ToString & "'")
        End Try
    End Function
    ''' <summary>
    ''' Dispatches by mode: dyeing goes to save_data_dyng and anything else to save_data. Focus then
    ''' returns to Button1 so the next challan can be loaded.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If RadioButton1.Checked = True Then
            save_data_dyng()
        Else
            'for twisting

            save_data()
        End If

        Button1.Focus()
    End Sub


    ''' <summary>
    ''' Loads the chosen challan's issued lines. ListView1 is cleared first, so with neither mode
    ''' checked the list stays empty.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComboBox1.Text = Nothing Then
            MsgBox("Please enter Challan No", MsgBoxStyle.Information, "Blank Challan No")
        Else
            ListView1.Items.Clear()


            'load data for twisting
            If RadioButton2.Checked = True Then
                loadData()
            Else

                If RadioButton1.Checked = True Then
                    loadDatadyng()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds ListView1 for a twisting challan from dyngissuprog in passes: distinct items, then
    ''' each item's distinct color and address pairs, then the summed issued quantity per pair. A
    ''' final pass adds one row per pair together with the receipts already in dyngrec. Columns are
    ''' 0 item, 1 color, 2 issued, 3 received so far, 4 balance, 5 summed balance weight and 6
    ''' address.
    ''' </summary>
    Public Function loadData()
        Dim cmd_ As New MySqlCommand
        Dim Lstitm, lstadd As New List(Of String)
        Dim x As Integer = 0
        Dim Str_ As String
        Dim Lstcolor2 As New List(Of String)
        Dim lstitm2 As New List(Of String)
        ' This local j hides the form field, so loading does not move the row that Button7 edits.
        Dim j As Integer = 0
        Dim totQty As New List(Of Decimal)
        Dim isQty As Decimal
        Dim rdr_ As MySqlDataReader
        Lstitm.Clear()
        lstcolor2.Clear()
        lstitm2.Clear()
        lstadd.Clear()


        Try
        Str_ = "select distinct(item) from dyngissuprog where gpno=@gpno"
        cmd_ = New MySqlCommand(Str_, con)
        cmd_.Parameters.AddWithValue("@gpno", ComboBox1.Text)
        rdr_ = cmd_.ExecuteReader
        While rdr_.Read
            lstitm2.Add(rdr_.GetString(0))
        End While
        rdr_.Close()

        For j = 0 To lstitm2.Count - 1 Step 1


            Str_ = "select distinct(color),address from dyngissuprog where item=@item and  gpno=@gpno"
            cmd_ = New MySqlCommand(Str_, con)
            cmd_.Parameters.AddWithValue("@item", lstitm2(j))
            cmd_.Parameters.AddWithValue("@gpno", ComboBox1.Text)
            rdr_ = cmd_.ExecuteReader


            While rdr_.Read

                ' Lstitm, lstcolor2 and lstadd grow together, one entry per color and address
                ' pair, so index j addresses the same pair in all three lists and later in totQty.
                lstcolor2.Add(rdr_.GetString(0))
                Lstitm.Add(lstitm2(j))
                lstadd.Add(rdr_.GetString(1))


            End While
            rdr_.Close()
        Next j

        'taking total qty
        isQty = 0
        For j = 0 To Lstitm.Count - 1 Step 1

            Str_ = "select quantity from dyngissuprog where item=@item AND address=@address  and color=@color and  gpno=@gpno"

            cmd_ = New MySqlCommand(Str_, con)
            cmd_.Parameters.AddWithValue("@item", Lstitm(j))
            cmd_.Parameters.AddWithValue("@address", lstadd(j))
            cmd_.Parameters.AddWithValue("@color", lstcolor2(j))
            cmd_.Parameters.AddWithValue("@gpno", ComboBox1.Text)
            rdr_ = cmd_.ExecuteReader

            While rdr_.Read()

                ' Each quantity text converts to Decimal as it is added. For example, 20.5 and
                ' 29.5 for the same pair total 50.0, which is shown as 50.000.
                isQty += rdr_.GetString(0) & ""
            End While
            rdr_.Close()
            totQty.Add(isQty)
            ' isQty is reset so the next pair starts from zero.
            isQty = 0
        Next j
        ListView1.Items.Clear()
        Dim recqnty As Double

        x = 0
        j = 0

        For j = 0 To Lstitm.Count - 1 Step 1


            ' The Exit While below keeps only the first row this query returns, so each pair
            ' yields one ListView1 row even if its dyer names or quantities differ.
            Str_ = "select distinct(dyrname),address,item,quantity,color from dyngissuprog where item=@item and color=@color and address=@address and gpno=@gpno"
            cmd_ = New MySqlCommand(Str_, con)
            cmd_.Parameters.AddWithValue("@item", Lstitm(j))
            cmd_.Parameters.AddWithValue("@color", lstcolor2(j))
            cmd_.Parameters.AddWithValue("@address", lstadd(j))
            cmd_.Parameters.AddWithValue("@gpno", ComboBox1.Text)
            rdr_ = cmd_.ExecuteReader


            While rdr_.Read

                ListView1.Items.Add(rdr_.GetString(2))
                ListView1.Items(x).SubItems.Add(rdr_.GetString(4)) ' material sub-type
                recqnty = 0

                ' TextBox2 ends up with the dyer name of the last row added.
                TextBox2.Text = rdr_.GetString(0) ' dyer's name
                recqnty = totQty(j)
                ListView1.Items(x).SubItems.Add(Format(recqnty, "0.000"))
                ' con is still busy with rdr_, so the receipt lookup runs on the second connection
                ' con1, which is opened and closed around it.
                con1.Open()

                ' The save routines bind @loss from column 6, which holds the address, so matching
                ' loss to the issue address finds this pair's earlier receipts.
                Str_ = "select recweight,balweight from dyngrec where chno=@chno and item=@item and color=@color and loss=@loss"
                Dim cmd2 As New MySqlCommand(Str_, con1)
                cmd2.Parameters.AddWithValue("@chno", ComboBox1.Text)
                cmd2.Parameters.AddWithValue("@item", rdr_.GetString(2))
                cmd2.Parameters.AddWithValue("@color", rdr_.GetString(4))
                cmd2.Parameters.AddWithValue("@loss", rdr_.GetString(1))
                Dim rdr2_ As MySqlDataReader = cmd2.ExecuteReader
                Dim sumrec As Double = 0
                Dim sumBal As Decimal = 0
                While rdr2_.Read

                    ' GetValue returns an Object that VB adds implicitly: received weights sum
                    ' into a Double and balance weights into a Decimal.
                    sumrec += rdr2_.GetValue(0)
                    sumBal += rdr2_.GetValue(1)
                End While
                rdr2_.Close()

                con1.Close()

                ' Received shows 0 and balance the full issued quantity when no receipt exists.
                ' Otherwise balance is issued minus received, e.g. 50.000 issued and 20.000
                ' received gives 30.000.
                If (sumrec = 0) Then

                    ListView1.Items(x).SubItems.Add(0.0)
                    ListView1.Items(x).SubItems.Add(Format(recqnty, "0.000"))
                Else
                    ListView1.Items(x).SubItems.Add(Format(sumrec, "0.000"))
                    ListView1.Items(x).SubItems.Add(Format(recqnty - sumrec, "0.000"))
                End If


                ' Column 5 shows the summed balance weights of earlier receipts. Column 6 shows
                ' the address, which ListView1_SelectedIndexChanged copies into TextBox7.
                ListView1.Items(x).SubItems.Add(Format(sumBal, "0.000"))
                ListView1.Items(x).SubItems.Add(rdr_.GetString(1))
                x = x + 1
                recqnty = 0
                sumrec = 0
                sumBal = 0
                Exit While

            End While
            rdr_.Close()
        Next j
        Finally
            ' With no Catch, an error still reaches the caller, but the Finally block first closes
            ' any open reader and con1 so later queries can run.
            If rdr_ IsNot Nothing AndAlso Not rdr_.IsClosed Then rdr_.Close()
            If con1.State = System.Data.ConnectionState.Open Then con1.Close()
        End Try

        ListView1.Visible = True
        ListView1.Focus()

    End Function
    'function for dyeing
    Public Function loadDatadyng()
        ' Performs the same passes as loadData for a dyeing challan, reading dyngissu2 for issues
        ' and dyngrec2 for earlier receipts. The column layout and the one-row-per-pair rule are
        ' identical, so the save and edit code sees ListView1 the same way in both modes.
        Dim cmd_ As New MySqlCommand
        Dim Lstitm, lstadd As New List(Of String)
        Dim x As Integer = 0
        Dim Str_ As String
        Dim Lstcolor2 As New List(Of String)
        Dim lstitm2 As New List(Of String)
        Dim j As Integer = 0
        Dim totQty As New List(Of Decimal)
        Dim isQty As Decimal
        Dim rdr_ As MySqlDataReader
        Lstitm.Clear()
        lstcolor2.Clear()
        lstitm2.Clear()
        lstadd.Clear()


        Try
        Str_ = "select distinct(item) from dyngissu2 where gpno=@gpno"
        cmd_ = New MySqlCommand(Str_, con)
        cmd_.Parameters.AddWithValue("@gpno", ComboBox1.Text)
        rdr_ = cmd_.ExecuteReader
        While rdr_.Read
            lstitm2.Add(rdr_.GetString(0))
        End While
        rdr_.Close()

        For j = 0 To lstitm2.Count - 1 Step 1


            Str_ = "select distinct(color),address from dyngissu2 where item=@item and  gpno=@gpno"
            cmd_ = New MySqlCommand(Str_, con)
            cmd_.Parameters.AddWithValue("@item", lstitm2(j))
            cmd_.Parameters.AddWithValue("@gpno", ComboBox1.Text)
            rdr_ = cmd_.ExecuteReader


            While rdr_.Read

                lstcolor2.Add(rdr_.GetString(0))
                Lstitm.Add(lstitm2(j))
                lstadd.Add(rdr_.GetString(1))


            End While
            rdr_.Close()
        Next j

        'taking total qty
        isQty = 0
        For j = 0 To Lstitm.Count - 1 Step 1

            Str_ = "select quantity from dyngissu2 where item=@item and address=@address  and color=@color and  gpno=@gpno"

            cmd_ = New MySqlCommand(Str_, con)
            cmd_.Parameters.AddWithValue("@item", Lstitm(j))
            cmd_.Parameters.AddWithValue("@address", lstadd(j))
            cmd_.Parameters.AddWithValue("@color", lstcolor2(j))
            cmd_.Parameters.AddWithValue("@gpno", ComboBox1.Text)
            rdr_ = cmd_.ExecuteReader

            While rdr_.Read()

                isQty += rdr_.GetString(0) & ""
            End While
            rdr_.Close()
            totQty.Add(isQty)
            isQty = 0
        Next j
        ListView1.Items.Clear()
        Dim recqnty As Double

        x = 0
        j = 0

        For j = 0 To Lstitm.Count - 1 Step 1


            Str_ = "select distinct(dyrname),address,item,quantity,color from dyngissu2 where item=@item and color=@color and address=@address and gpno=@gpno"
            cmd_ = New MySqlCommand(Str_, con)
            cmd_.Parameters.AddWithValue("@item", Lstitm(j))
            cmd_.Parameters.AddWithValue("@color", lstcolor2(j))
            cmd_.Parameters.AddWithValue("@address", lstadd(j))
            cmd_.Parameters.AddWithValue("@gpno", ComboBox1.Text)
            rdr_ = cmd_.ExecuteReader


            While rdr_.Read

                ListView1.Items.Add(rdr_.GetString(2))
                ListView1.Items(x).SubItems.Add(rdr_.GetString(4)) ' material sub-type
                recqnty = 0

                TextBox2.Text = rdr_.GetString(0) ' dyer's name
                recqnty = totQty(j)
                ListView1.Items(x).SubItems.Add(Format(recqnty, "0.000"))
                con1.Open()

                ' As in loadData, earlier receipts are matched on their loss column, which holds
                ' the address.
                Str_ = "select recweight,balweight from dyngrec2 where chno=@chno and item=@item and color=@color and loss=@loss"
                Dim cmd2 As New MySqlCommand(Str_, con1)
                cmd2.Parameters.AddWithValue("@chno", ComboBox1.Text)
                cmd2.Parameters.AddWithValue("@item", rdr_.GetString(2))
                cmd2.Parameters.AddWithValue("@color", rdr_.GetString(4))
                cmd2.Parameters.AddWithValue("@loss", rdr_.GetString(1))
                Dim rdr2_ As MySqlDataReader = cmd2.ExecuteReader
                Dim sumrec As Double = 0
                Dim sumBal As Decimal = 0
                While rdr2_.Read

                    sumrec += rdr2_.GetValue(0)
                    sumBal += rdr2_.GetValue(1)
                End While
                rdr2_.Close()

                con1.Close()

                If (sumrec = 0) Then

                    ListView1.Items(x).SubItems.Add(0.0)
                    ListView1.Items(x).SubItems.Add(Format(recqnty, "0.000"))
                Else
                    ListView1.Items(x).SubItems.Add(Format(sumrec, "0.000"))
                    ListView1.Items(x).SubItems.Add(Format(recqnty - sumrec, "0.000"))
                End If


                ListView1.Items(x).SubItems.Add(Format(sumBal, "0.000"))
                ListView1.Items(x).SubItems.Add(rdr_.GetString(1))
                x = x + 1
                recqnty = 0
                sumrec = 0
                sumBal = 0
                Exit While

            End While
            rdr_.Close()
        Next j
        Finally
            If rdr_ IsNot Nothing AndAlso Not rdr_.IsClosed Then rdr_.Close()
            If con1.State = System.Data.ConnectionState.Open Then con1.Close()
        End Try

        ListView1.Visible = True
        ListView1.Focus()
    End Function
    ''' <summary>
    ''' Returns this master line's share of the TextBox4 weight: num times TextBox4, divided by the
    ''' total quantity of all dyngissumaster lines for the TextBox7 address, computed through a
    ''' percentage. Example: lines of 30 and 70 total 100, so num 30 is 30 percent, and a TextBox4
    ''' of 50 yields 15.0000.
    ''' </summary>
    Public Function set_rec_qnty(ByVal num As Decimal)
        Dim cmd_ As New MySqlCommand
        Dim Str_ As String
        Dim rdr_ As MySqlDataReader
        Dim tot_qty, per, per_qty As Decimal

        Dim rec_qty As Decimal = 0

        tot_qty = 0
        per = 0
        per_qty = 0

        Str_ = "select quantity  from dyngissumaster where address=@address"
        cmd_ = New MySqlCommand(Str_, con)
        cmd_.Parameters.AddWithValue("@address", TextBox7.Text)
        rdr_ = cmd_.ExecuteReader


        While rdr_.Read()

            tot_qty += rdr_.GetString(0) & ""
        End While
        rdr_.Close()

        ' A total of zero, as when no master line matches, makes the Decimal division throw;
        ' save_data's outer Catch then reports it.
        per = (num * 100) / tot_qty 'number out of 100

        ' CDec throws on a blank or non-numeric TextBox4, which also ends the save through
        ' save_data's Catch.
        per_qty = CDec(TextBox4.Text) ' total sir has given us
        ' The Format result is a four-place string turned back into Decimal, so the share is
        ' rounded to 0.0001 here before save_data rounds it again to three places.
        rec_qty = Format(((per * per_qty) / 100), "0.0000") ' total sir has given us for each
        Return rec_qty
    End Function


    ''' <summary>
    ''' Identical to set_rec_qnty except that the shared weight comes from TextBox6; save_data adds
    ''' this share to stock. Both functions rerun the master total query for every line they are
    ''' called for.
    ''' </summary>
    Public Function set_rec_act_qnty(ByVal num As Decimal)
        Dim cmd_ As New MySqlCommand
        Dim Str_ As String
        Dim rdr_ As MySqlDataReader
        Dim tot_qty, per As Decimal
        Dim per_qty As Decimal
        Dim rec_qty As Decimal = 0

        tot_qty = 0
        per = 0
        per_qty = 0

        Str_ = "select quantity  from dyngissumaster where address=@address"
        cmd_ = New MySqlCommand(Str_, con)
        cmd_.Parameters.AddWithValue("@address", TextBox7.Text)
        rdr_ = cmd_.ExecuteReader


        While rdr_.Read()

            tot_qty += rdr_.GetString(0) & ""
        End While
        rdr_.Close()

        per = (num * 100) / tot_qty 'number out of 100

        per_qty = CDec(TextBox6.Text) ' total sir has given us
        rec_qty = Format(((per * per_qty) / 100), "0.0000") ' total sir has given us for each
        Return rec_qty
    End Function




    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' On Enter, the full list that load_challan filled is replaced by the gate passes
            ' issued to the dyer typed in TextBox2, and focus then moves to ComboBox1.
            ComboBox1.Items.Clear()
            Dim rdr As MySqlDataReader
            ' Searches the issue table of the selected mode.
            Dim s As String = "select distinct(gpno) from dyngissuprog where dyrname=@dyrname "
            If RadioButton1.Checked = True Then
                s = "select distinct(gpno) from dyngissu2 where dyrname=@dyrname "
            End If
            Dim cmd_ As MySqlCommand = New MySqlCommand(s, con)
            cmd_.Parameters.AddWithValue("@dyrname", TextBox2.Text)
            rdr = cmd_.ExecuteReader
            Try

                While rdr.Read

                    ComboBox1.Items.Add(rdr.GetString(0))

                End While

                rdr.Close()

            Catch ex As Exception
            Finally
                rdr.Close()

            End Try
            ComboBox1.Focus()
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' The export needs at least one row, since PrinttoExcel writes one sheet row per ListView1
        ' row.
        If ListView1.Items.Count = 0 Then
            MsgBox("List is Empty", MsgBoxStyle.Information, "Error")
            Exit Sub
        Else
            PrinttoExcel()
        End If
    End Sub

    ''' <summary>
    ''' ReleaseComObject lowers the runtime wrapper's reference count so Excel can shut down once
    ''' nothing else holds it. Setting obj to Nothing only clears the ByVal copy, and GC.Collect
    ''' gathers wrappers left unreachable.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Fills the Print_Dyeing.xls template from ListView1. The header cells take the dyer name,
    ''' TextBox3 and the date, and from row 9 each list row fills sheet columns 1 to 7. The workbook
    ''' is then saved under a time-stamped name in XL_report and left open in the visible Excel
    ''' window.
    ''' </summary>
    Public Function PrinttoExcel() As Boolean
        Dim xlApp As Excel.Application = Nothing
        Try
            xlApp = New Excel.Application
            Dim xlWorkBook As Excel.Workbook
            Dim xlWorkSheet As Excel.Worksheet
            xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Print_Dyeing.xls")
            xlWorkSheet = xlWorkBook.Worksheets("sheet1")
            xlApp.Visible = True
            'values just filled according to their indexes
            Dim j As Integer = 9
            xlWorkSheet.Cells(5, 1) = "Name: " & TextBox2.Text
            xlWorkSheet.Cells(6, 1) = "Address: " & TextBox3.Text
            xlWorkSheet.Cells(5, 5) = "Date: " & DateTimePicker1.Text
            For i = 0 To ListView1.Items.Count - 1 Step 1
                xlWorkSheet.Cells(j, 1) = ListView1.Items(i).SubItems(0).Text
                xlWorkSheet.Cells(j, 2) = ("" & ListView1.Items(i).SubItems(1).Text)
                xlWorkSheet.Cells(j, 3) = ListView1.Items(i).SubItems(2).Text
                ' Sheet columns 4 and 5 take list columns 5 and 4, in that crossed order.
                xlWorkSheet.Cells(j, 4) = ListView1.Items(i).SubItems(5).Text
                xlWorkSheet.Cells(j, 5) = ListView1.Items(i).SubItems(4).Text
                ' Sheet column 6 is issued minus both weights: issued 50.000, column 5 10.000 and
                ' column 4 20.000 give 20. CDbl throws on a blank cell, which ends the export in
                ' the outer Catch.
                Dim bal_ As Decimal = CDbl(ListView1.Items(i).SubItems(2).Text) - CDbl(ListView1.Items(i).SubItems(5).Text) - CDbl(ListView1.Items(i).SubItems(4).Text)
                xlWorkSheet.Cells(j, 6) = bal_
                xlWorkSheet.Cells(j, 7) = ListView1.Items(i).SubItems(6).Text
                j += 1
            Next
            ' An error while saving is ignored and skips the releases, leaving the workbook open
            ' for the user.
            Try
                ' The file name carries the current time down to the second on a 24-hour clock.
                xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & "Print_" & "Print_Dyeing_" & Format(DateTime.Now, "d_M_yyyy_H_m_s"))
                releaseObject(xlApp)
                releaseObject(xlWorkBook)
                releaseObject(xlWorkSheet)
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ' On failure, alerts are turned off so Quit does not stop on a save prompt, and the
            ' application reference is then released.
            If xlApp IsNot Nothing Then
                Try
                    xlApp.DisplayAlerts = False
                    xlApp.Quit()
                Catch
                End Try
                releaseObject(xlApp)
            End If
            MsgBox("Error in Transfarring data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try
    End Function

    'find challan with gpno
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' On Enter, shows the saved dyngrec rows of the typed gate pass. List columns follow the
        ' insert order: item from field 5, color from 6, received (8) in column 3, balance (9) in
        ' column 5, loss (7) in column 6, and zeros in columns 2 and 4. This differs from the
        ' loadData layout, where column 4 holds the balance.
        If e.KeyCode = Keys.Enter Then

            If TextBox1.Text = "" Then
                MsgBox("Please select Gpno.")
                Exit Sub
            End If

            Dim cmd_ As New MySqlCommand
            Dim rdr_ As MySqlDataReader = Nothing
            Dim Str_ As String
            Dim x As Integer = 0
            ListView1.Items.Clear()
            Try
                ' Only dyngrec is searched, whichever mode is selected.
                Str_ = "select * from dyngrec where gpno=@gpno"
                cmd_ = New MySqlCommand(Str_, con)
                cmd_.Parameters.AddWithValue("@gpno", Me.TextBox1.Text)
                rdr_ = cmd_.ExecuteReader
                While rdr_.Read

                    ListView1.Items.Add(rdr_.GetString(5))
                    ListView1.Items(x).SubItems.Add(rdr_.GetString(6))
                    ListView1.Items(x).SubItems.Add(0)
                    ListView1.Items(x).SubItems.Add(rdr_.GetString(8))
                    ListView1.Items(x).SubItems.Add(0)
                    ListView1.Items(x).SubItems.Add(rdr_.GetString(9))

                    ListView1.Items(x).SubItems.Add(rdr_.GetString(7))
                    x = x + 1

                End While
                rdr_.Close()
            Catch ex As Exception
                ' Errors are swallowed after the reader is closed, leaving whatever rows were
                ' added before the failure.
                If rdr_ IsNot Nothing Then rdr_.Close()
            End Try
            TextBox2.Focus()
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    ''' <summary>
    ''' Shows the same view as TextBox1_KeyDown, filtered by P. challan number instead. In return
    ''' mode the box is locked to Returne, so this lists the rows saved with that text.
    ''' </summary>
    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyCode = Keys.Enter Then

            If TextBox5.Text = "" Then
                MsgBox("Please select P.Challan no.")
                Exit Sub
            End If

            Dim cmd_ As New MySqlCommand
            Dim rdr_ As MySqlDataReader = Nothing
            Dim Str_ As String
            Dim x As Integer = 0
            ListView1.Items.Clear()
            Try
                Str_ = "select * from dyngrec where pchno=@pchno"
                cmd_ = New MySqlCommand(Str_, con)
                cmd_.Parameters.AddWithValue("@pchno", Me.TextBox5.Text)
                rdr_ = cmd_.ExecuteReader
                While rdr_.Read

                    ListView1.Items.Add(rdr_.GetString(5))
                    ListView1.Items(x).SubItems.Add(rdr_.GetString(6))
                    ListView1.Items(x).SubItems.Add(0)
                    ListView1.Items(x).SubItems.Add(rdr_.GetString(8))
                    ListView1.Items(x).SubItems.Add(0)
                    ListView1.Items(x).SubItems.Add(rdr_.GetString(9))

                    ListView1.Items(x).SubItems.Add(rdr_.GetString(7))
                    x = x + 1

                End While
                rdr_.Close()
            Catch ex As Exception
                If rdr_ IsNot Nothing Then rdr_.Close()
            End Try
            TextBox2.Focus()
        End If
    End Sub

    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged

    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Opens the report form modally; this form waits until it closes.
        Dim twst_rep As New twistng_dyng_report
        twst_rep.ShowDialog()
        twst_rep.Focus()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub


    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        ' On a mode switch, the gate pass number is regenerated for the new receipt table. The
        ' challan list reloads when twisting is chosen, and Button7 is hidden in twisting mode and
        ' shown otherwise.
        autogenerate()
        If RadioButton2.Checked = True Then
            load_challan()
            Button7.Visible = False

        Else
            Button7.Visible = True
        End If

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Regenerates the gate pass number and reloads the challans for the mode that RadioButton1
        ' now reflects.
        autogenerate()
        load_challan()
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click

    End Sub

    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click

    End Sub

    Private Sub Panel4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel4.Paint

    End Sub

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click

    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown

        ' Enter moves focus from TextBox4 to TextBox6, and from there to Button2, so a receipt can
        ' be keyed without the mouse.
        If e.KeyCode = Keys.Enter Then
            TextBox6.Focus()

        End If

    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        ' Only letters are blocked; digits, separators, symbols and pasted text still get through,
        ' so the CDec calls at save time can still throw.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged

    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click

    End Sub

    Private Sub TextBox6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown

        If e.KeyCode = Keys.Enter Then
            Button2.Focus()

        End If

    End Sub

    Private Sub TextBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged

    End Sub

    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint

    End Sub

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click

    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Opens the edit form modally, so this form waits until it closes.
        Dim edt_dyg_rec As New EDIT_DYG_REC
        edt_dyg_rec.ShowDialog()
        edt_dyg_rec.Focus()
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Resets the form by closing it and showing a fresh Form6 modally; the new instance runs
        ' Form6_Load again, so every field and list starts over.
        Me.Close()
        Dim Frm6 As New Form6
        Frm6.ShowDialog()
        Frm6.Focus()

    End Sub

    Private Sub chboxreturne_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chboxreturne.CheckedChanged
        ' Return mode locks TextBox5 to the text Returne, so the P. challan check in save_data
        ' passes. It also shows Button7 for editing rows and makes save_data write the checked
        ' ListView1 rows instead of splitting weights across ListView2. Unchecking clears and
        ' unlocks the box and hides Button7.
        If chboxreturne.Checked = True Then
            Button7.Visible = True
            TextBox5.Text = "Returne"
            TextBox5.Enabled = False
        Else
            Button7.Visible = False
            TextBox5.Text = ""
            TextBox5.Enabled = True
        End If
    End Sub

    Private Sub TextBox7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyDown

    End Sub

    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged

    End Sub
End Class
