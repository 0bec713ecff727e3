' Works out material requirements and received quantities with MySQL queries, in two modes picked
' by radio buttons. When Enter is pressed in ComboBox1 with RadioButton1 checked, LoadSlipData
' reads sheetdetails rows for the entered number into ListView4, one row per tno with area times
' quantity. Calculate then expands each row into material lines in ListView3 and totals per
' material in ListView2. Otherwise ComboBox1 loads one gate pass from dyngissumaster into
' ListView2 and stores its number in mat_gpno, and a later Enter in TextBox5 splits the TextBox5
' amount across those rows through set_rec_qnty. Every query runs on the shared connection con,
' which this code never opens, and con1 is opened only for the nested size lookup.
Imports MySql.Data.MySqlClient
Partial Public Class Form5
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ListView3 As System.Windows.Forms.ListView

    ''' <summary>
    ''' These lists run in parallel and are indexed by position in tno_list. LoadSlipData clears
    ''' them for each osno pass, fills them, and then reads them back by the same index to build
    ''' ListView4.
    ''' </summary>
    Dim tno_list As New List(Of String)
    Dim isu_qnty As New List(Of String)
    Dim quality_list As New List(Of String)
    Dim design_list As New List(Of String)
    Dim color_list As New List(Of String)
    Dim size_list As New List(Of String)
    Dim area_list As New List(Of String)
    ''' <summary>
    ''' Set by ComboBox1_KeyDown in gate pass mode and read by set_rec_qnty, so that Enter must come
    ''' before the TextBox5 Enter that distributes quantities.
    ''' </summary>
    Dim mat_gpno As String
    ''' <summary>
    ''' Shows the unissued balance of the chosen material for the pchno and dyer name, minus the
    ''' amount in TextBox4, and then reloads ComboBox2 with that material's submaterials. The outer
    ''' Catch swallows every error, so a failure while reading the balance also skips the
    ''' submaterial load.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        Try
            Labquantity.Text = ""
            Labbalance.Text = ""
            Dim Arcq As Decimal

            Dim selectque1 As String = "select quantity,issueqnty" & _
                " from dyrrawmaterial where pchno=@pchno" & _
                " and dyrname=@dyrname and material=@material"

            Dim Command1 As New MySqlCommand(selectque1, con)
            Command1.Parameters.AddWithValue("@pchno", Me.ComboBox3.Text)
            Command1.Parameters.AddWithValue("@dyrname", Me.TextBox2.Text)
            Command1.Parameters.AddWithValue("@material", Me.ComboBox4.Text)
            Dim Cmdread1 As MySqlDataReader
            Cmdread1 = Command1.ExecuteReader()
            Try

            While Cmdread1.Read()
                ' Multiplying by 1 turns both column values into numbers. If several rows match,
                ' only the last row's difference is kept, and with no rows Arcq stays 0. For
                ' example, quantity 50 and issueqnty 20 give 30.
                Arcq = (Cmdread1.GetValue(0) * 1) - (Cmdread1.GetValue(1) * 1)
            End While

            Labquantity.Text = Arcq
            ' TextBox4 is never left empty, because its TextChanged handler puts 0 back in, so
            ' CDbl has a value to convert. For example, 30 minus 5 shows 25.
            Labbalance.Text = CDbl(Labquantity.Text) - CDbl(TextBox4.Text)
            Finally
                ' The reader has to be closed before the next command can run on the same
                ' connection con.
                Cmdread1.Close()
            End Try

            ComboBox2.Items.Clear()

            Dim sel As String
            Dim sel1 As Int32 = 0
            Try
                ComboBox2.Text = ""
                sel = "select distinct (submaterial) from materials where material=@material"
                Dim vcmd As MySqlCommand
                Dim vcmd1 As MySqlDataReader
                vcmd = New MySqlCommand(sel, con)
                vcmd.Parameters.AddWithValue("@material", ComboBox4.Text)

                vcmd1 = vcmd.ExecuteReader()
                While vcmd1.Read
                    ComboBox2.Items.Add(vcmd1.GetString(0))
                    ComboBox2.AutoCompleteCustomSource.Add(vcmd1.GetString(0))
                End While
                vcmd1.Close()

            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try




    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1.Focus()
        End If
    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        ' Only letters are rejected, so digits, the decimal point and other symbols can still be
        ' typed.
        If (Char.IsLetter(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        Labbalance.Text = ""
        ' An emptied box gets 0 written back. Setting Text raises TextChanged again, but then the
        ' text is not empty, so the handler stops after one extra pass. The balance label is
        ' cleared because it no longer matches the amount.
        If TextBox4.Text = Nothing Then
            TextBox4.Text = 0.0
        End If

    End Sub

    ''' <summary>
    ''' This handler and the next have no Handles clause, so nothing in this class attaches them to
    ''' TextBox3.
    ''' </summary>
    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ComboBox3.Focus()
        End If
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Enter moves focus in a loop: ComboBox2 to TextBox4, TextBox4 to Button1, and Button1 back to
    ''' ComboBox2.
    ''' </summary>
    Private Sub ComboBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBox4.Focus()
        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged

    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click

    End Sub

    Private Sub Button1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ComboBox2.Focus()
        End If
    End Sub

    Private Sub Button2_Click_1(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim objAddBarcodeDataZAE214 As New Form6

        ' ShowDialog blocks until Form6 closes, so Focus runs only after that.
        objAddBarcodeDataZAE214.ShowDialog()
        objAddBarcodeDataZAE214.Focus()
    End Sub
    ''' <summary>
    ''' The function never sets a return value, so it returns False. The first query can give at
    ''' most one osno, the one typed in ComboBox1, because of the equality filter, so osno_list is
    ''' either empty or holds exactly that value. ListView3 is cleared here and not in Calculate, so
    ''' this clearing must come before Calculate appends to it.
    ''' </summary>
    Public Function LoadSlipData() As Boolean
        ListView3.Items.Clear()
        ListView4.Items.Clear()
        Dim Command As MySqlCommand
        Dim i As Integer
        Dim i1 As Integer
        Dim osno_list As New List(Of String)
        osno_list.Clear()


        Dim sel As String
        Dim Cmdread As MySqlDataReader
        sel = "select distinct(osno) from sheetdetails where osno=@osno"
        Command = New MySqlCommand(sel, con)
        Command.Parameters.AddWithValue("@osno", Me.ComboBox1.Text)
        Cmdread = Command.ExecuteReader()

        While Cmdread.Read
            osno_list.Add(Cmdread.GetString(0))
        End While
        Cmdread.Close()
        '----------------------------

        Dim CommandInner As MySqlCommand
        Dim CmdreadInner As MySqlDataReader

        i = 0
        For i = 0 To osno_list.Count - 1
            '*************************************************
            sel = "select distinct(tno) from sheetdetails where osno=@osno"
            Command = New MySqlCommand(sel, con)
            Command.Parameters.AddWithValue("@osno", osno_list(i))
            Cmdread = Command.ExecuteReader()
            tno_list.Clear()
            isu_qnty.Clear()
            quality_list.Clear()
            design_list.Clear()
            size_list.Clear()
            color_list.Clear()
            area_list.Clear()

            While Cmdread.Read
                ' Each distinct tno becomes one output row, and its index lines up with every
                ' other list filled below.
                tno_list.Add(Cmdread.GetValue(0))
            End While
            Cmdread.Close()
            '-----------------------------------
            For i1 = 0 To tno_list.Count - 1
                sel = "select quantity from sheetdetails where  tno=@tno and osno=@osno"
                Command = New MySqlCommand(sel, con)
                Command.Parameters.AddWithValue("@tno", tno_list(i1))
                Command.Parameters.AddWithValue("@osno", osno_list(i))
                Cmdread = Command.ExecuteReader()
                ' Every row for the tno is added into an Integer, so the total is kept as a whole
                ' number. For example, rows of 3 and 5 give 8, which is then stored as text in
                ' isu_qnty.
                Dim tot_qnty As Integer = 0
                While Cmdread.Read()
                    tot_qnty = tot_qnty + Cmdread.GetString(0)
                End While
                Cmdread.Close()
                isu_qnty.Add(tot_qnty)
            Next

            '*********************************************
            'start calulation of area
            Dim Tcq As String = ""
            Dim Arcq As String = ""
            For i1 = 0 To tno_list.Count - 1

                sel = "select quality,design,color,siz from sheetdetails where osno=@osno and tno=@tno"
                Command = New MySqlCommand(sel, con)
                Command.Parameters.AddWithValue("@osno", osno_list(i))
                Command.Parameters.AddWithValue("@tno", tno_list(i1))
                Cmdread = Command.ExecuteReader()
                ' Read is called only once, so only the first matching row supplies quality,
                ' design, color and size.
                Cmdread.Read()
                quality_list.Add(Cmdread.GetValue(0))
                design_list.Add(Cmdread.GetValue(1))
                color_list.Add(Cmdread.GetValue(2))
                Arcq = Cmdread.GetValue(3)
                If CheckBox3.Checked = True Then
                    Dim ifsizesetting As Boolean = False
                    Dim fsize As String = ""
                    ' con1 is needed because Cmdread is still open on con, and the MySQL client
                    ' does not allow a second open reader on the same connection. con1 is opened
                    ' and closed around this single lookup.
                    con1.Open()
                    sel = "select finishing from sizesetting where ms=@ms"
                    CommandInner = New MySqlCommand(sel, con1)
                    CommandInner.Parameters.AddWithValue("@ms", Cmdread.GetValue(3))
                    CmdreadInner = CommandInner.ExecuteReader()
                    Try
                        While CmdreadInner.Read()
                            ifsizesetting = True
                            fsize = CmdreadInner.GetString(0)
                        End While
                    Catch ex As Exception

                    Finally
                        CmdreadInner.Close()
                        con1.Close()

                    End Try

                    ' When sizesetting has a row for this size, the finishing value (the last row
                    ' read) replaces the raw size in size_list. Otherwise the raw size is kept.
                    If ifsizesetting = True Then
                        size_list.Add(fsize)
                    Else
                        size_list.Add(Cmdread.GetValue(3))
                    End If
                Else
                    size_list.Add(Cmdread.GetValue(3))
                End If


                ' Tcq becomes the text before the first '.', 'X' or 'x' in the size. For example,
                ' "5.6x8.0" gives "5" and "30x40" gives "30". A size with none of these keeps its
                ' whole trimmed text.
                Tcq = Trim(Arcq)
                For ival As Integer = 1 To Arcq.Length
                    If Mid(Arcq, ival, 1) = "." Or Mid(Arcq, ival, 1) = "X" Or Mid(Arcq, ival, 1) = "x" Then
                        Tcq = Trim(Mid(Arcq, 1, ival - 1))
                        Exit For
                    End If
                Next
                ' A leading number up to 28 picks "Feet" and a larger one picks "Meter", so 5
                ' takes Feet and 30 takes Meter. Val of text with no number is 0, which takes
                ' Feet. The area is always worked out from the raw size Arcq, even when a
                ' finishing size was put into size_list.
                If Val(Tcq) <= 28 Then
                    TORVAVIK.components.calculateArea(Arcq, "Feet")
                Else
                    TORVAVIK.components.calculateArea(Arcq, "Meter")
                End If
                ' cAREA is read after calculateArea has run, so these two statements must stay in
                ' this order.
                area_list.Add(TORVAVIK.components.cAREA)

                Cmdread.Close()
            Next
            '*************************************************
            For i1 = 0 To tno_list.Count - 1
                'start listview4 fill data
                ListView4.Items.Add(quality_list(i1))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(design_list(i1))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(color_list(i1))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(size_list(i1))
                ' Column 4 holds area times total quantity, for example area 20 times 8 pieces
                ' gives 160. Calculate reads this column as the requirement for the row.
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add((area_list(i1)) * (isu_qnty(i1)))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(isu_qnty(i1))
            Next
        Next
        ' Calculate runs once, after every osno pass, and appends to the ListView3 that was
        ' cleared at the start.
        Calculate()
    End Function

    ''' <summary>
    ''' For each ListView4 row, writes a blue header row to ListView3, then one line for each
    ''' material setting row, giving material, submaterial, and the factor in column 4 times the
    ''' row's required area. RadioButton3 chooses materialsetting2 over materialsetting. Each
    ''' distinct material and submaterial pair seen is kept once in material_list, and the second
    ''' stage totals each pair over ListView3 into green TOTAL rows and into ListView2.
    ''' </summary>
    Public Function Calculate() As Boolean
        Dim i As Integer
        Dim Total As Decimal
        Total = 0
        Dim sel As String
        ListView2.Items.Clear()
        Dim issued As Boolean = False
        Dim material_list As New List(Of String)
        material_list.Clear()

        Dim cnt As Integer = 0
        Dim j As Integer = 0
        Dim quant As Decimal = 0
        Dim command As New MySqlCommand
        Dim set_material As String = ""
        Dim Cmdread As MySqlDataReader
        Dim fet_quan As Boolean = False

        For i = 0 To ListView4.Items.Count - 1

            'Start lisview3 filling
            quant = "0"
            fet_quan = False
            ListView3.Items.Add(ListView4.Items(i).SubItems.Item(0).Text)
            ListView3.Items(ListView3.Items.Count - 1).BackColor = Color.LightSkyBlue
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(ListView4.Items(i).SubItems.Item(1).Text)
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(ListView4.Items(i).SubItems.Item(2).Text)
            ' Column 4 of ListView4 is the area times quantity value from LoadSlipData. It is
            ' converted to Decimal and shown with two decimals.
            quant = CDec(ListView4.Items(i).SubItems.Item(4).Text)
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(quant, "0.00"))
            'End listview3 filling

            If RadioButton3.Checked = True Then
                set_material = "select * from materialsetting2 where quality=@quality and design=@design" & " and color=@color"
            Else
                set_material = "select * from materialsetting where quality=@quality and design=@design" & " and color=@color"
            End If

            command = New MySqlCommand(set_material, con)
            command.Parameters.AddWithValue("@quality", ListView4.Items(i).Text)
            command.Parameters.AddWithValue("@design", ListView4.Items(i).SubItems.Item(1).Text)
            command.Parameters.AddWithValue("@color", ListView4.Items(i).SubItems.Item(3).Text)
            Cmdread = command.ExecuteReader()
            While Cmdread.Read()
                fet_quan = True
                'start lisview3 filling
                ListView3.Items.Add(Cmdread.GetValue(2))
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Cmdread.GetValue(3))
                ' The line's requirement is the factor from column 4 times the row's area. For
                ' example, a factor of 0.25 and an area of 160 show 40.000.
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(Cmdread.GetValue(4) * ListView4.Items(i).SubItems.Item(4).Text, "0.000"))
                'End listview3 filling
                issued = False
                ' cnt only tells the first insertion apart. Later pairs are added after a linear
                ' search finds no equal key, so material_list holds each pair once, in first-seen
                ' order.
                If cnt = 0 Then
                    ' The key is material & a null character & submaterial, and it is later split at
                    ' the first null character.
                    material_list.Add(Cmdread.GetString(2) & vbNullChar & Cmdread.GetString(3))
                    cnt = cnt + 1
                Else
                    For j = 0 To material_list.Count - 1
                        If material_list(j) = (Cmdread.GetString(2) & vbNullChar & Cmdread.GetString(3)) Then
                            issued = True
                            Exit For
                        End If
                    Next
                    If issued = False Then
                        material_list.Add(Cmdread.GetString(2) & vbNullChar & Cmdread.GetString(3))
                    End If

                End If
            End While
            If fet_quan = False Then
                Cmdread.Close()
                fet_quan = False

                If RadioButton3.Checked = True Then
                    set_material = "select * from materialsetting2 where quality=@quality and design=@design" & " and color=@color"
                Else
                    set_material = "select * from materialsetting where quality=@quality and design=@design" & " and color=@color"
                End If

                command = New MySqlCommand(set_material, con)
                command.Parameters.AddWithValue("@quality", ListView4.Items(i).Text)
                command.Parameters.AddWithValue("@design", ListView4.Items(i).SubItems.Item(1).Text)
                command.Parameters.AddWithValue("@color", ListView4.Items(i).SubItems.Item(3).Text)
                Cmdread = command.ExecuteReader()
                While Cmdread.Read()

                    'start lisview3 filling
                    ListView3.Items.Add(Cmdread.GetValue(2))
                    ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Cmdread.GetValue(3))
                    ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(Cmdread.GetValue(4) * ListView4.Items(i).SubItems.Item(4).Text, "0.000"))
                    'End listview3 filling
                    issued = False
                    If cnt = 0 Then
                        material_list.Add(Cmdread.GetString(2) & vbNullChar & Cmdread.GetString(3))
                        cnt = cnt + 1
                    Else
                        For j = 0 To material_list.Count - 1
                            If material_list(j) = (Cmdread.GetString(2) & vbNullChar & Cmdread.GetString(3)) Then
                                issued = True
                                Exit For
                            End If
                        Next
                        If issued = False Then
                            material_list.Add(Cmdread.GetString(2) & vbNullChar & Cmdread.GetString(3))
                        End If

                    End If
                End While
            End If
            Cmdread.Close()
            ' A dashed row separates the blocks for each ListView4 row in ListView3.
            ListView3.Items.Add("--------")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("--------")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("--------")
        Next
        'start proccessing of listview3

        Dim st_material2 As String
        Dim st_material1 As String
        Dim x As Integer = 0
        Dim x2 As Integer = 0
        Dim x1 As Integer = 0
        Dim x5 As Decimal = 0

        ' Each key is split back into material and submaterial, and column 2 of every ListView3
        ' row whose first two columns match is summed. For example, lines of 40.000 and 12.500 for
        ' the same pair give a TOTAL of 52.500.
        For x1 = 0 To material_list.Count - 1
            For x = 1 To material_list(x1).Length

                If Mid(material_list(x1), x, 1) = vbNullChar Then
                    st_material1 = Mid(material_list(x1), 1, x - 1)
                    st_material2 = Mid(material_list(x1), x + 1)
                    Exit For
                End If
            Next
            For x2 = 0 To ListView3.Items.Count - 1
                If st_material1 = ListView3.Items(x2).SubItems.Item(0).Text And st_material2 = ListView3.Items(x2).SubItems.Item(1).Text Then
                    x5 = x5 + ListView3.Items(x2).SubItems.Item(2).Text
                End If
            Next
            Total = 0
            Total = x5
            ListView3.Items.Add("TOTAL  " & st_material1 & " " & st_material2)
            ListView3.Items(ListView3.Items.Count - 1).BackColor = Color.LightGreen
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(Total, "0.000"))
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("")

            'start fill data in listview2 
            ListView2.Items.Add(st_material1)
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(st_material2)
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("")

            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(Format(Total, "0.000"))
            'End fill data in listview2 
            'Start add returnable color column to listview2
            Dim vcmd1 As MySqlDataReader = Nothing
            Try

                If RadioButton3.Checked = True Then
                    sel = "select distinct(make_color) from materialsetting2 where material=@material" & " and submaterial=@submaterial"
                Else
                    sel = "select distinct(make_color) from materialsetting where material=@material" & " and submaterial=@submaterial"
                End If
                Dim vcmd As MySqlCommand
                vcmd = New MySqlCommand(sel, con)
                vcmd.Parameters.AddWithValue("@material", st_material1)
                vcmd.Parameters.AddWithValue("@submaterial", st_material2)

                vcmd1 = vcmd.ExecuteReader()

                While vcmd1.Read

                    Try
                        ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(vcmd1.GetString(0))
                    Catch ex As Exception

                    End Try

                End While
                vcmd1.Close()
            Catch ex As Exception
                If vcmd1 IsNot Nothing Then vcmd1.Close()
                ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("")
            End Try

            'End Add returnable color column to listview2
            x5 = 0

        Next
    End Function

    ''' <summary>
    ''' Enter runs one of two modes. With RadioButton1 checked it loads slip data. Otherwise it
    ''' loads a gate pass for the address typed in ComboBox1.
    ''' </summary>
    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        If e.KeyCode = Keys.Enter Then

            If RadioButton1.Checked = True Then
                LoadSlipData()

            Else
                CheckBox1.Enabled = True
                ListView2.Items.Clear()
                Dim gpno As Integer = 0
                TextBox5.Focus()
                Dim reccommand As New MySqlCommand
                Dim readcmd As MySqlDataReader
                Dim c As Integer = 0
                Dim gatepass As String
                gatepass = "select distinct(gpno) from dyngissumaster where address=@address"
                reccommand = New MySqlCommand(gatepass, con)
                reccommand.Parameters.AddWithValue("@address", ComboBox1.Text)
                readcmd = reccommand.ExecuteReader()

                ' Only the first gpno returned is used, and Exit While leaves after that row. With
                ' no rows gpno stays 0.
                While readcmd.Read
                    gpno = readcmd.GetString(0)
                    Exit While
                End While
                readcmd.Close()
                mat_gpno = gpno
                gatepass = "select item,color,quantity,address,delvdat from dyngissumaster where address=@address and gpno=@gpno"
                reccommand = New MySqlCommand(gatepass, con)
                reccommand.Parameters.AddWithValue("@address", ComboBox1.Text)
                reccommand.Parameters.AddWithValue("@gpno", CStr(gpno))
                readcmd = reccommand.ExecuteReader()
                While readcmd.Read
                    ListView2.Items.Add(readcmd.GetString(0))
                    ' ListView2 was cleared above, and c counts the rows added, so Items(c) is
                    ' always the row just added.
                    ListView2.Items(c).SubItems.Add(readcmd.GetString(1))
                    ListView2.Items(c).SubItems.Add(readcmd.GetString(2))
                    ' Column 3 starts at 0.0 and is replaced by the distributed received quantity
                    ' when Enter is pressed in TextBox5.
                    ListView2.Items(c).SubItems.Add(0.0)
                    ListView2.Items(c).SubItems.Add(readcmd.GetString(3))
                    ListView2.Items(c).SubItems.Add(readcmd.GetString(4))
                    c = c + 1
                End While
                readcmd.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds up every quantity of the gate pass in mat_gpno for the address, then returns the given
    ''' item quantity's share of the amount in TextBox5, which works out to num times TextBox5
    ''' divided by the total. The Decimal comes back as Object. TextBox5 is read with CDec, so it
    ''' must hold a number, which the caller checks before calling.
    ''' </summary>
    Public Function set_rec_qnty(ByVal num As Decimal) As Object
        Dim reccommand As New MySqlCommand
        Dim readcmd As MySqlDataReader
        Dim gatepass As String = ""
        Dim Total As Decimal = 0
        Dim Per_Third As Decimal = 0
        Dim Third_qntiy As Decimal = 0
        Dim tuler As Decimal = 0
        gatepass = "select quantity " & " from dyngissumaster where address=@address and gpno=@gpno"
        reccommand = New MySqlCommand(gatepass, con)
        reccommand.Parameters.AddWithValue("@address", ComboBox1.Text)
        reccommand.Parameters.AddWithValue("@gpno", mat_gpno)
        readcmd = reccommand.ExecuteReader()

        Do While readcmd.Read()
            Total = Total + readcmd.GetString(0)
        Loop
        readcmd.Close()
        ' For example, items of 40 and 60 give a total of 100, and a received 90 splits into 36
        ' and 54. A total of zero gives a share of zero.
        If Total = 0 Then
            Return Third_qntiy
        End If
        Per_Third = ((num * 100) / Total)
        tuler = CDec(TextBox5.Text)
        Third_qntiy = Per_Third * tuler / 100
        Return Third_qntiy
    End Function

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyCode = Keys.Enter Then
            If RadioButton2.Checked = True Then
                ' The numeric check is done only in gate pass mode, which is also the only mode
                ' that reads TextBox5.
                If Not IsNumeric(TextBox5.Text) Then
                    MsgBox("Enter Numeric Number Only !", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If

            If RadioButton2.Checked = True Then
                If Not TextBox5.Text = "" Then
                    Dim qntity As Decimal = 0
                    Dim x As Integer = 0
                    For x = 0 To ListView2.Items.Count - 1

                        ' Column 2 is the item's own quantity, and its share is rounded to three
                        ' decimals by Format before being written to column 3.
                        qntity = set_rec_qnty(ListView2.Items(x).SubItems.Item(2).Text)
                        qntity = Format(qntity, "0.000")
                        ListView2.Items(x).SubItems.Item(3).Text = qntity
                        qntity = 0
                    Next
                End If
                ' CheckBox1 is checked once the quantities have been spread across the rows. It
                ' was enabled when the gate pass was loaded.
                CheckBox1.Checked = True
            End If


        End If
    End Sub
    Private Sub TextBox5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged

    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        Dim printlist As Object
        printlist = ListView1.Items.Count
        ' Both branches make panelprint visible, so the panel appears whether or not ListView1 has
        ' items.
        If printlist = 0 Then
            panelprint.Visible = True
            Exit Sub
        Else
            panelprint.Visible = True

        End If
    End Sub
End Class
