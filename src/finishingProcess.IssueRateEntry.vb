' Records finishing rates and manages the issue and receive carpet lists on the finishing form.
' The enter button validates input and calls sav_fin_rate, which stores a rate for the last
' ListView1 row's quality and finishing type if none exists. It then fills that row's columns,
' computes its area and recomputes the Label36 total. Rows leave ListView1 and ListView2 through
' remove_list and remove_rec_list, which keep the Label36, Label31 and Label32 counters in step.
' Load_pckqlt_dsgn fills paired combo boxes from lookup tables, and every query here runs on the
' shared con connection, one reader at a time.
Imports MySql.Data.MySqlClient

Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selected indices of ListView1 as read by remove_list; they are copied to an array before any
    ''' item is removed.
    ''' </summary>
    Private indexlistview1 As System.Windows.Forms.ListView.SelectedIndexCollection
    Private indexlistview2 As System.Windows.Forms.ListView.SelectedIndexCollection
    ''' <summary>
    ''' Loop variable of remove_list's For Each; being a field, it keeps the last removed index
    ''' after the call.
    ''' </summary>
    Private indexoflist As Integer
    ''' <summary>
    ''' Row index that show_to_issue_carpet_rec gives the new ListView2 row, taken as the item count
    ''' before the add.
    ''' </summary>
    Private irec As Integer
    ''' <summary>
    ''' Count of rows added by show_to_issue_carpet_rec; as a field it carries over between calls,
    ''' and Label32 shows it.
    ''' </summary>
    Private totalrec_count As Integer
    Private indexofreclist As Integer

    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox


#Region "rate insertion method"

    ''' <summary>
    ''' Saves the rate in txtRate1 for the last ListView1 row unless a rate for the same quality and
    ''' fi_type already exists. Every error is swallowed, so a failed save gives no message.
    ''' </summary>
    Public Function sav_fin_rate()

        Dim fil_rate As String
        Dim v1 As String
        Dim qulty, color, quty_type As String
        Dim sqls As String
        Dim Fofrcompt, fidtcompt, Fidrcompt As String
        Fofrcompt = 0
        Try
            ' Column 10 of the last row holds the unit, and full names are shortened to one
            ' letter, e.g. 'Feet' becomes 'F'; any other text passes through unchanged. An empty
            ' list throws here and the outer Catch ends the method with nothing saved.
            quty_type = Me.ListView1.Items(Me.ListView1.Items.Count - 1).SubItems(10).Text
            quty_type = Trim(quty_type)
            If quty_type = "Meter" Or quty_type = "M" Then
                quty_type = "M"
            ElseIf quty_type = "Feet" Or quty_type = "F" Then
                quty_type = "F"
            ElseIf quty_type = "Yard" Or quty_type = "Y" Then
                quty_type = "Y"
            ElseIf quty_type = "Peice" Or quty_type = "P" Then
                quty_type = "P"
            End If


            v1 = 0
            fidtcompt = ""
            color = 0
            Fidrcompt = 0
            ' Quality (column 2) and color (column 3) of the last row are read; only quality and
            ' fi_type are matched, and color is just stored.
            v1 = Me.ListView1.Items(Me.ListView1.Items.Count - 1).SubItems(2).Text
            color = Me.ListView1.Items(Me.ListView1.Items.Count - 1).SubItems(3).Text
            ' FinsgRat chooses the finishingrate table, otherwise finisherrate is searched; both
            ' are read in full and matched in code rather than by a WHERE clause.
            If Me.FinsgRat.Checked Then
                sqls = "select * from finishingrate "
                Dim cmdo As New MySqlCommand(sqls, con)
                Dim rdo As MySqlDataReader = cmdo.ExecuteReader
                Try
                While rdo.Read
                    qulty = rdo.GetString(1)
                    fil_rate = rdo.GetString(2)
                    fidtcompt = rdo.GetString(0)
                    ' Column 1 is quality and column 0 the finishing type; the first match sets
                    ' the flag and stops the scan.
                    If qulty = v1 And fidtcompt = fi_type Then
                        Fofrcompt = 1
                        Exit While
                    End If
                End While
                Finally
                ' Closing the reader frees the shared connection, which cannot run the insert
                ' below while a reader is open.
                rdo.Close()
                End Try
            Else
                sqls = "select * from finisherrate "
                Dim cmdo As New MySqlCommand(sqls, con)
                Dim rdo As MySqlDataReader = cmdo.ExecuteReader
                Try
                While rdo.Read
                    qulty = rdo.GetString(1)
                    fil_rate = rdo.GetString(2)
                    Try
                        ' Column 5 holds the finishing type in this table; if it cannot be read as
                        ' a string, fidtcompt keeps the previous row's value.
                        fidtcompt = rdo.GetString(5)
                    Catch ex As Exception
                    End Try
                    If qulty = v1 And fidtcompt = fi_type Then
                        Fidrcompt = 1
                        Exit While
                    End If
                End While
                Finally
                rdo.Close()
                End Try
            End If

            ' Inserts only when no match was found, with columns in the order type, quality,
            ' color, unit, rate.
            If Fofrcompt = 0 And Me.FinsgRat.Checked Then
                Try

                    Dim cmda As New MySqlCommand("insert into finishingrate values(@fintype,@qulty,@color,@qtype,@rate)", con)
                    cmda.Parameters.AddWithValue("@fintype", fi_type)
                    cmda.Parameters.AddWithValue("@qulty", v1)
                    cmda.Parameters.AddWithValue("@color", color)
                    cmda.Parameters.AddWithValue("@qtype", quty_type)
                    cmda.Parameters.AddWithValue("@rate", txtRate1.Text)
                    cmda.ExecuteNonQuery()
                Catch ex As Exception

                End Try
            End If
            ' The finisher rate also stores cmbFinId and needs FinsrRat checked; its column order
            ' puts rate before unit.
            If Fidrcompt = 0 And Me.FinsrRat.Checked Then
                Try

                    Dim cmda As New MySqlCommand("insert into finisherrate values(@finid,@qulty,@color,@rate,@qtype,@fintype)", con)
                    cmda.Parameters.AddWithValue("@finid", cmbFinId.Text)
                    cmda.Parameters.AddWithValue("@qulty", v1)
                    cmda.Parameters.AddWithValue("@color", color)
                    cmda.Parameters.AddWithValue("@rate", txtRate1.Text)
                    cmda.Parameters.AddWithValue("@qtype", quty_type)
                    cmda.Parameters.AddWithValue("@fintype", fi_type)
                    cmda.ExecuteNonQuery()
                Catch ex As Exception

                End Try
            End If


        Catch ex As Exception
        End Try

    End Function

#End Region

    '*********************************enter button for finishing in**********************

#Region "enter button"
    ''' <summary>
    ''' Commits the form inputs to the last ListView1 row. Order matters: the optional quantity fill
    ''' adds rows, the length type check can stop everything, and the rate is saved before the row's
    ''' columns are overwritten. The area total is recalculated last.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click


        If RadioButton7.Checked Then
            fill_rate = 0
            rate_found = False
            Dim qcount As Integer = 0
            Dim lcount As Integer

            ' A non-numeric entry leaves qcount at 0 and is rejected; the quantity must be between
            ' 1 and the number of rows in lishMain.
            Integer.TryParse(TextBox7.Text, qcount)

            If qcount <= 0 Then
                MsgBox("Check qnty", MsgBoxStyle.OkOnly, Nothing)
                Exit Sub
            End If

            lcount = Me.lishMain.Items.Count

            If qcount > lcount Then
                MsgBox("Qnty is greater than the list qnty", MsgBoxStyle.OkOnly, Nothing)
                Exit Sub
            End If
            fill_list()
        End If

        If Me.cmblenopt.Visible = True Then
            If Me.cmblenopt.Text = "" Then
                MsgBox("Please Select Length Type", vbInformation)
                Exit Sub
            End If
        End If

        sav_fin_rate()

        Dim ls_count As Integer
        ls_count = 0
        Try
            ' With an empty list ls_count is -1, so the indexing throws, the Catch swallows it and
            ' the check below exits.
            ls_count = Me.ListView1.Items.Count - 1
            Me.ListView1.Items(ls_count).SubItems(6).Text = Me.TextBox3.Text
            Me.ListView1.Items(ls_count).SubItems(8).Text = Me.txtRate1.Text
            Me.ListView1.Items(ls_count).SubItems(9).Text = Me.TextBox1.Text
        Catch ex As Exception

        End Try

        If ls_count < 0 Then Exit Sub

        ' BINDING and KHATTI record the length type in column 12. THOKAI and REPAIR take the typed
        ' Txtarea as column 7 and stop, skipping the computed area and totals. Other types get
        ' '-'.
        If fi_type = "BINDING" Then
            Me.ListView1.Items(ls_count).SubItems(12).Text = Me.cmblenopt.Text

        ElseIf fi_type = "KHATTI" Then
            Me.ListView1.Items(ls_count).SubItems(12).Text = Me.cmblenopt.Text
        ElseIf fi_type = "THOKAI" Then
            Me.ListView1.Items(ls_count).SubItems(7).Text = Me.Txtarea.Text
            Exit Sub

        ElseIf fi_type = "REPAIR" Then
            Me.ListView1.Items(ls_count).SubItems(7).Text = Me.Txtarea.Text
            Exit Sub

        Else
            Me.ListView1.Items(ls_count).SubItems(12).Text = "-"
        End If

        Try
            Dim lcnt, j As Integer
            lcnt = Me.ListView1.Items.Count
            Dim l2qli As String
            Dim sqlcmdm As Object
            Dim cmdm As MySqlCommand
            Dim l2rdr As MySqlDataReader
            Dim l2rate As Double


            ' ratein is looked up by quality and type, and with several matches the loop keeps the
            ' last. Its value goes through unitName for calculateArea and is also written into the
            ' unit column 10.
            sqlcmdm = "select ratein from finishingrate where qulty=@qulty and fintype=@fintype"
            cmdm = New MySqlCommand(sqlcmdm, con)
            cmdm.Parameters.AddWithValue("@qulty", Me.ListView1.Items(ls_count).SubItems(2).Text)
            cmdm.Parameters.AddWithValue("@fintype", Me.fi_type)
            l2rdr = cmdm.ExecuteReader()
            While l2rdr.Read()
                l2qli = l2rdr.GetString(0)
            End While
            l2rdr.Close()
            ' The area is only recomputed when a value was found; calculateArea leaves its result
            ' in cAREA, shown to two decimals, e.g. 12.5 becomes '12.50'.
            If l2qli <> Nothing Or l2qli <> "" Then

                calculateArea(Me.TextBox3.Text, unitName(l2qli))

                Me.ListView1.Items(lcnt - 1).SubItems(7).Text = Format(cAREA, "0.00")
                Me.ListView1.Items(lcnt - 1).SubItems(10).Text = l2qli
            End If


            ' Column 7 of every row is summed into Label36; a non-numeric cell throws and leaves
            ' Label36 unchanged.
            l2rate = 0
            For j = 0 To Me.ListView1.Items.Count - 1
                l2rate += Me.ListView1.Items(j).SubItems(7).Text
            Next

            Me.Label36.Text = Format(l2rate, "0.00")
        Catch ex As Exception

        End Try
        ' Length-based entries get their extra split and column sum from sprat_len_bre and
        ' sumColumn7.
        If Me.cmblenopt.Visible = True Then
            sprat_len_bre()
            sumColumn7()
        End If
        Me.ComboBox1.Focus()
    End Sub
#End Region

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        remove_list()
        Me.Button13.Enabled = False
    End Sub

    ''' <summary>
    ''' The empty For Each leaves i at the last selected index, or at 0 when nothing is selected.
    ''' </summary>
    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        Dim i As Integer
        Dim iCol As ListView.SelectedIndexCollection = ListView1.SelectedIndices
        For Each i In iCol
        Next
        Dim quality, color, design, picname As String
        quality = ListView1.Items(i).SubItems(2).Text
        color = ListView1.Items(i).SubItems(3).Text
        design = ListView1.Items(i).SubItems(4).Text

        quality = Trim(quality)
        color = Trim(color)
        design = Trim(design)
        quality = quality.Replace("/", "@")

        picname = quality & "_" & color & "_" & design
        Try
            ' The old image is disposed only after the new one is assigned; if the file cannot be
            ' loaded, the previous picture stays.
            Dim oldImg As Image = PictureBox2.Image
            PictureBox2.Image = Image.FromFile(GetImageDir() & picname & ".img")
            If oldImg IsNot Nothing Then oldImg.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Any selection enables the remove button, which disables itself again after removing.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Button13.Enabled = True
    End Sub

    ''' <summary>
    ''' Removes the selected ListView1 rows and takes each one out of the Label36 total and the
    ''' Label31 count.
    ''' </summary>
    Public Function remove_list() As Boolean
        indexlistview1 = ListView1.SelectedIndices
        Dim selidx(indexlistview1.Count - 1) As Integer
        indexlistview1.CopyTo(selidx, 0)
        ' Removing from the highest index down keeps lower indices valid, e.g. selected 1 and 3
        ' are removed as 3, then 1.
        Array.Reverse(selidx)
        For Each indexoflist In selidx
            If ListView1.Items.Item(indexoflist).Selected = True Then
                If ListView1.Items(indexoflist).SubItems(7).Text = Nothing Or ListView1.Items(indexoflist).SubItems(7).Text = "" Then
                Else
                    Try
                        ' The row's column 7 value is subtracted from the Label36 total; rows with
                        ' an empty column 7 leave it untouched.
                        Me.Label36.Text = Me.Label36.Text - ListView1.Items(indexoflist).SubItems(7).Text
                    Catch ex As Exception

                    End Try

                End If
                ListView1.Items.RemoveAt(indexoflist)
                Try
                    ' Label31 holds a row count and drops by one per removed row; if its text is
                    ' not numeric it is left as is.
                    Me.Label31.Text = Me.Label31.Text - 1
                Catch ex As Exception

                End Try

            End If
        Next

    End Function

    ''' <summary>
    ''' Enter confirms the carpet number, which is trimmed and upper-cased before load_data runs;
    ''' Label32 then shows the ListView2 row count.
    ''' </summary>
    Private Sub ComboBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.ComboBox1.Text = ""

            Try
                Me.ComboBox2.Text = Trim(Me.ComboBox2.Text).ToUpper
            Catch ex As Exception

            End Try
            load_data()
            Me.Label32.Text = ListView2.Items.Count
            Me.TextBox4.Focus()
        End If
    End Sub

    Private Sub ComboBox2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.Leave
        Try
            Me.ComboBox2.Text = Trim(Me.ComboBox2.Text).ToUpper
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Copies the listMainRec rows whose number matches ComboBox2 into ListView2, unless that
    ''' number is already listed there.
    ''' </summary>
    Public Function show_to_issue_carpet_rec() As Boolean
        Dim cno As Integer

        '*********************check if same carpet is already selected************
        Try
            ' A number already in ListView2 shows a message, and Exit Try skips the copy below.
            For n = 0 To ListView2.Items.Count - 1
                If ComboBox2.Text = ListView2.Items(n).Text Then
                    MsgBox("This Carpet already selected !", MsgBoxStyle.Exclamation, "Selection Error")
                    Exit Try
                End If
            Next
            irec = ListView2.Items.Count
            Label32.Text = ""
            ' Each matching listMainRec row is copied with its first ten columns, and
            ' totalrec_count rises by one per match.
            For cno = 0 To listMainRec.Items.Count - 1
                If ComboBox2.Text = listMainRec.Items(cno).Text Then
                    ListView2.Items.Add(listMainRec.Items(cno).Text)
                    ListView2.Items(irec).SubItems.Add(listMainRec.Items(cno).SubItems(1).Text)
                    ListView2.Items(irec).SubItems.Add(listMainRec.Items(cno).SubItems(2).Text)
                    ListView2.Items(irec).SubItems.Add(listMainRec.Items(cno).SubItems(3).Text)
                    ListView2.Items(irec).SubItems.Add(listMainRec.Items(cno).SubItems(4).Text)
                    ListView2.Items(irec).SubItems.Add(listMainRec.Items(cno).SubItems(5).Text)
                    ListView2.Items(irec).SubItems.Add(listMainRec.Items(cno).SubItems(6).Text)
                    ListView2.Items(irec).SubItems.Add(listMainRec.Items(cno).SubItems(7).Text)
                    ListView2.Items(irec).SubItems.Add(listMainRec.Items(cno).SubItems(8).Text)
                    ListView2.Items(irec).SubItems.Add(listMainRec.Items(cno).SubItems(9).Text)

                    totalrec_count = totalrec_count + 1
                    Label32.Text = totalrec_count
                End If
            Next

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Writes the typed details into the last ListView2 row, but only when TextBox4 is filled in.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Dim i, pick As Integer
        If Me.TextBox4.Text <> "" Then


            i = 0
            pick = 0

            pick = ListView2.Items.Count - 1
            If pick < 0 Then pick = 0
            ' TextBox4 goes to column 12, TextBox2 to column 8 and TextBox5 to column 10.
            ListView2.Items(pick).SubItems(12).Text = TextBox4.Text
            ListView2.Items(pick).SubItems(8).Text = TextBox2.Text
            ListView2.Items(pick).SubItems(10).Text = TextBox5.Text
            Try
                ' Column 11 holds the finishing type: the four named types take TextBox6 in column
                ' 7, while any other type, or a row without column 11, puts it in column 6.
                If ListView2.Items(pick).SubItems(11).Text = "BINDING" Then
                    ListView2.Items(pick).SubItems(7).Text = TextBox6.Text
                ElseIf ListView2.Items(pick).SubItems(11).Text = "KHATTI" Then
                    ListView2.Items(pick).SubItems(7).Text = TextBox6.Text
                ElseIf ListView2.Items(pick).SubItems(11).Text = "THOKAI" Then
                    ListView2.Items(pick).SubItems(7).Text = TextBox6.Text
                ElseIf ListView2.Items(pick).SubItems(11).Text = "REPAIR" Then
                    ListView2.Items(pick).SubItems(7).Text = TextBox6.Text
                Else
                    ListView2.Items(pick).SubItems(6).Text = TextBox6.Text
                End If
            Catch ex As Exception
                ListView2.Items(pick).SubItems(6).Text = TextBox6.Text
            End Try


            ComboBox2.Focus()
        End If
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        remove_rec_list()
        Me.Button14.Enabled = False
    End Sub

    ''' <summary>
    ''' Uses the same reverse-order removal as remove_list for ListView2 and lowers the Label32
    ''' count by one per removed row.
    ''' </summary>
    Public Function remove_rec_list() As Boolean
        indexlistview2 = ListView2.SelectedIndices
        Dim selrec(indexlistview2.Count - 1) As Integer
        indexlistview2.CopyTo(selrec, 0)
        Array.Reverse(selrec)
        For Each indexofreclist In selrec
            If ListView2.Items.Item(indexofreclist).Selected = True Then
                ListView2.Items.RemoveAt(indexofreclist)
                Label32.Text = Label32.Text - 1
            End If
        Next

    End Function

    ''' <summary>
    ''' Fills each pair of pick lists and their autocomplete sources from one lookup: quality,
    ''' design, color, size and order sheet numbers. Items are appended without clearing, so a
    ''' second call duplicates them. Each reader is closed before the next ExecuteReader, because
    ''' the shared connection allows only one open reader.
    ''' </summary>
    Public Function Load_pckqlt_dsgn()
        Dim quality_sql As String = "select distinct(quality) from quality order by quality "
        Dim cmdm As New MySqlCommand(quality_sql, con)
        Dim rdr As MySqlDataReader = cmdm.ExecuteReader
        Try
            While rdr.Read
                Me.ComboBox9.Items.Add(rdr.GetString(0))
                Me.ComboBox9.AutoCompleteCustomSource.Add(rdr.GetString(0))

                Me.ComboBox13.Items.Add(rdr.GetString(0))
                Me.ComboBox13.AutoCompleteCustomSource.Add(rdr.GetString(0))

            End While
            rdr.Close()
        Catch ex As Exception
        Finally
            rdr.Close()
        End Try


        Dim design_sql As String = "select distinct(design) from design order by design"
        Dim cmdm1 As New MySqlCommand(design_sql, con)
        Dim rdr1 As MySqlDataReader = cmdm1.ExecuteReader
        Try
            While rdr1.Read
                Me.ComboBox12.Items.Add(rdr1.GetString(0))
                Me.ComboBox12.AutoCompleteCustomSource.Add(rdr1.GetString(0))

                Me.ComboBox17.Items.Add(rdr1.GetString(0))
                Me.ComboBox17.AutoCompleteCustomSource.Add(rdr1.GetString(0))
            End While
            rdr1.Close()
        Catch ex As Exception
        Finally
            rdr1.Close()
        End Try

        Dim color_sql As String = "select distinct(color) from color order by color"
        Dim cmdm2 As New MySqlCommand(color_sql, con)
        Dim rdr2 As MySqlDataReader = cmdm2.ExecuteReader
        Try
            While rdr2.Read
                Me.ComboBox11.Items.Add(rdr2.GetString(0))
                Me.ComboBox11.AutoCompleteCustomSource.Add(rdr2.GetString(0))

                Me.ComboBox16.Items.Add(rdr2.GetString(0))
                Me.ComboBox16.AutoCompleteCustomSource.Add(rdr2.GetString(0))
            End While
            rdr2.Close()
        Catch ex As Exception
        Finally
            rdr2.Close()
        End Try

        Dim siz_sql As String = "select distinct(siz) from siz order by siz"
        Dim cmdm3 As New MySqlCommand(siz_sql, con)
        Dim rdr3 As MySqlDataReader = cmdm3.ExecuteReader
        Try
            While rdr3.Read
                Me.ComboBox10.Items.Add(rdr3.GetString(0))
                Me.ComboBox10.AutoCompleteCustomSource.Add(rdr3.GetString(0))

                Me.ComboBox15.Items.Add(rdr3.GetString(0))
                Me.ComboBox15.AutoCompleteCustomSource.Add(rdr3.GetString(0))
            End While
            rdr3.Close()
        Catch ex As Exception
        Finally
            rdr3.Close()
        End Try

        Dim odno_sql As String = "select distinct(osno) from ordersheet order by osno"
        Dim cmdm4 As New MySqlCommand(odno_sql, con)
        Dim rdr4 As MySqlDataReader = cmdm4.ExecuteReader
        Try
            While rdr4.Read
                Me.cmbOrderSheetNo.Items.Add(rdr4.GetString(0))
                Me.cmbOrderSheetNo.AutoCompleteCustomSource.Add(rdr4.GetString(0))

                Me.ComboBox14.Items.Add(rdr4.GetString(0))
                Me.ComboBox14.AutoCompleteCustomSource.Add(rdr4.GetString(0))
            End While
            rdr4.Close()
        Catch ex As Exception
        Finally
            rdr4.Close()
        End Try

    End Function

    ''' <summary>
    ''' Any selection enables the remove button, which disables itself again after removing.
    ''' </summary>
    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        Button14.Enabled = True
    End Sub

End Class
