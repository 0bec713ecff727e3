' Drives a data-entry form that records one finishing job for a carpet bale in a MySQL database
' through the shared connection con. On load it fills the lookup combo boxes, the collection list
' and a size list filtered by the checked unit radio button. Typing a collection number and
' pressing Enter fills ListView2 with that collection's items, and picking one copies quality,
' design, size, color and shape into the form. Save writes a carpetno row, then, inside one
' transaction, a row in a Finishing table chosen by finishing type and a rawstock row. Enter on
' each field moves focus to the next field in a fixed order.
Imports MySql.Data.MySqlClient

Public Class FinishingEntery
    ''' <summary>
    ''' Selected indices of ListView2. They are refreshed on each selection change and are only used
    ''' to set indxx.
    ''' </summary>
    Dim insxx As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Index of the last selected ListView2 row. The Click and Enter handlers read from this row.
    ''' </summary>
    Dim indxx As Integer

    Private Sub FinishingEntery_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each loader opens and closes its own reader on con before the next one starts.
        ' mtr_fet_lodsz reads the unit radio buttons as they stand at load, so the size list
        ' starts filtered by whichever unit is checked initially.
        load_Finishing()
        Call loadAll()
        Call loadCollection()
        Call mtr_fet_lodsz()
    End Sub

    Function loadAll() As Boolean
        'load ID
        Dim r9, r10, r11, r12, r13 As MySqlDataReader
        ' Each reader is closed before the next query runs, because a MySqlConnection allows only
        ' one open reader at a time. A failure stops the remaining lists from loading.
        Try
            txtid.Items.Clear()
            Dim sqlqry9 As String = "select fid from finisher order by fid "
            Dim mycmd9 As New MySqlCommand(sqlqry9, con)
            r9 = mycmd9.ExecuteReader
            While r9.Read
                txtid.Items.Add(r9.GetString(0))
            End While
            r9.Close()

            txtquality.Items.Clear()
            Dim sqlqry10 As String = "select quality from quality order by quality "
            Dim mycmd10 As New MySqlCommand(sqlqry10, con)
            r10 = mycmd10.ExecuteReader
            While r10.Read
                txtquality.Items.Add(r10.GetString(0))
            End While
            r10.Close()

            txtcolor.Items.Clear()
            Dim sqlqry11 As String = "select color from color order by color "
            Dim mycmd11 As New MySqlCommand(sqlqry11, con)
            r11 = mycmd11.ExecuteReader
            While r11.Read
                txtcolor.Items.Add(r11.GetString(0))
            End While
            r11.Close()

            txtdesign.Items.Clear()
            Dim sqlqry12 As String = "select design from design order by design "
            Dim mycmd12 As New MySqlCommand(sqlqry12, con)
            r12 = mycmd12.ExecuteReader
            While r12.Read
                txtdesign.Items.Add(r12.GetString(0))
            End While
            r12.Close()

            txtshape.Items.Clear()
            Dim sqlqry13 As String = "select shape from shape order by shape "
            Dim mycmd13 As New MySqlCommand(sqlqry13, con)
            r13 = mycmd13.ExecuteReader
            While r13.Read
                txtshape.Items.Add(r13.GetString(0))
            End While
            r13.Close()

        Catch ex As Exception
            ' After a failure one reader may still be open on con, and closing it here keeps later
            ' queries on the shared connection usable. Readers that were never assigned are
            ' Nothing and are skipped.
            For Each rd As MySqlDataReader In New MySqlDataReader() {r9, r10, r11, r12, r13}
                If rd IsNot Nothing AndAlso Not rd.IsClosed Then rd.Close()
            Next
            MsgBox("Error while loading lists: " & ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Fills the finishing-type combo. save_Data later maps the chosen name back to a table suffix,
    ''' so a typed name that is not in finishingtype makes the save fail.
    ''' </summary>
    Function load_Finishing() As Boolean
        cmbfinishingname.Items.Clear()
        Try
            Dim sqlqry As String = "select finishingname from finishingtype order by finishingname "
            Dim mycmd As New MySqlCommand(sqlqry, con)
            Dim r As MySqlDataReader = mycmd.ExecuteReader
            While r.Read
                cmbfinishingname.Items.Add(r.GetString(0))
            End While
            r.Close()
        Catch ex As Exception
            MsgBox("Error while loading finishing types: " & ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        FadeClose(Me)
    End Sub

    ''' <summary>
    ''' Saves one finishing entry: after the checks a carpetno row, then a row in the contractor's
    ''' Finishing table and a row in rawstock. The result is always Nothing; callers only rely on the message boxes it
    ''' shows.
    ''' </summary>
    Function save_Data() As Boolean
        ' In VB, comparing a String to Nothing treats Nothing as an empty string, so an empty
        ' finishing name or OS number counts as blank. Other fields, including the bale number,
        ' are not checked here.
        If cmbfinishingname.Text = Nothing Or txtosno.Text = Nothing Then
            MsgBox("There are some blank fields!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Blank Fields")
        ElseIf MsgBox("Are you to save data", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then
            GoTo x
        Else
            ' This insert runs outside the transaction opened below, so its row stays even if the
            ' Finishing or rawstock insert later rolls back.
            Try
                Dim sq As String = "insert into carpetno values(@bale)"
                Dim cmdxx As New MySqlCommand(sq, con)
                cmdxx.Parameters.AddWithValue("@bale", txtbale.Text)
                cmdxx.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Error while saving carpet No.")
            End Try
            Dim trans As MySqlTransaction = Nothing
            Try
                ' Finds which Finishing table receives the row: tablename is appended to
                ' "Finishing", so a tablename of 3 gives Finishing3. tbl is an Integer, so the
                ' value must convert to a number. If no row matches, Read returns False and
                ' GetString throws, which lands in the outer Catch before any transaction exists.
                Dim sql1 As String = "select tablename from finishingtype where finishingname=@finishingname"
                Dim mycmd1 As New MySqlCommand(sql1, con)
                mycmd1.Parameters.AddWithValue("@finishingname", cmbfinishingname.Text)
                Dim myrd1 As MySqlDataReader = mycmd1.ExecuteReader
                Dim tbl As Integer
                Try
                    myrd1.Read()
                    tbl = myrd1.GetString(0)
                Finally
                    myrd1.Close()
                End Try
                ' Begun only after the lookup reader is closed, since the connection cannot run
                ' other commands while a reader is open.
                trans = con.BeginTransaction()

                Dim STATUS As String = "1"
                Dim meter As String = "M"
                ' meter starts as "M", so when neither radmeter nor radfeet is checked (for
                ' instance with RadioButton1 checked) the row is still recorded with the unit code
                ' M.
                If radmeter.Checked = True Then
                    meter = "M"
                ElseIf radfeet.Checked = True Then
                    meter = "F"
                End If
                Dim type As String = "OE"
                ' Values are positional, so the column order of the Finishing table must match
                ' this list. @dat fills three date columns, and the quoted zeros fill the
                ' remaining columns.
                Dim sql As String = "insert into Finishing" & tbl & " values(@osno,@id,@bale,@status,@meter,@remarks,@dat,@challan,'0','0','0','0',@rate,'0',@dat,@penalty,@dat)"
                Dim mycmd As New MySqlCommand(sql, con)
                mycmd.Transaction = trans
                mycmd.Parameters.AddWithValue("@osno", txtosno.Text)
                mycmd.Parameters.AddWithValue("@id", txtid.Text)
                mycmd.Parameters.AddWithValue("@bale", txtbale.Text)
                mycmd.Parameters.AddWithValue("@status", STATUS)
                mycmd.Parameters.AddWithValue("@meter", meter)
                mycmd.Parameters.AddWithValue("@remarks", txtremarks.Text)
                mycmd.Parameters.AddWithValue("@dat", cmbdat.Text)
                mycmd.Parameters.AddWithValue("@challan", txtcahallan.Text)
                mycmd.Parameters.AddWithValue("@rate", txtrate.Text)
                mycmd.Parameters.AddWithValue("@penalty", txtpanlty.Text)
                ' The two inserts share one transaction. If the rawstock insert fails, the
                ' Finishing row is rolled back.
                mycmd.ExecuteNonQuery()

                ' rawstock gets the same OS number, bale, date, remarks and unit code. instock is
                ' set to the status "1" and rejected to the fixed "OE".
                Dim sql2 As String = "insert into rawstock(osno,baleno,quality,design,siz,color,shape,instock,len,rejected,remarks,recdat) values(@osno,@bale,@quality,@design,@size,@color,@shape,@status,@meter,@type,@remarks,@dat)"
                Dim mycmd2 As New MySqlCommand(sql2, con)
                mycmd2.Transaction = trans
                mycmd2.Parameters.AddWithValue("@osno", txtosno.Text)
                mycmd2.Parameters.AddWithValue("@bale", txtbale.Text)
                mycmd2.Parameters.AddWithValue("@quality", txtquality.Text)
                mycmd2.Parameters.AddWithValue("@design", txtdesign.Text)
                mycmd2.Parameters.AddWithValue("@size", txtsize.Text)
                mycmd2.Parameters.AddWithValue("@color", txtcolor.Text)
                mycmd2.Parameters.AddWithValue("@shape", txtshape.Text)
                mycmd2.Parameters.AddWithValue("@status", STATUS)
                mycmd2.Parameters.AddWithValue("@meter", meter)
                mycmd2.Parameters.AddWithValue("@type", type)
                mycmd2.Parameters.AddWithValue("@remarks", txtremarks.Text)
                mycmd2.Parameters.AddWithValue("@dat", cmbdat.Text)
                mycmd2.ExecuteNonQuery()
                trans.Commit()

                MsgBox("Date Saved successfully", MsgBoxStyle.Information, "Saved")
            Catch ex As Exception
                ' trans is still Nothing when the failure happened during the tablename lookup, so
                ' there is nothing to roll back then. Any error, not only a duplicate bale,
                ' produces this same message.
                If trans IsNot Nothing Then trans.Rollback()
                MsgBox("Error while insert data or Bale No is already exist", MsgBoxStyle.Critical, "Error")
            End Try
        End If
x:

    End Function

    ''' <summary>
    ''' save_Data inserts the carpetno row only after its blank check and Yes/No prompt. If that
    ''' insert fails, only a message is shown and the save still goes on.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' Focus returns to the bale field whether the save succeeded, failed or was declined,
        ' ready for the next entry.
        Call save_Data()
        txtbale.Focus()
    End Sub

    Private Sub txtsize_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        txtsize.Text = ValidateSize(txtsize.Text)
    End Sub

    Private Sub txtrate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtrate.KeyDown
        ' Enter advances focus along the entry order: rate, penalty, remarks, save, then back to
        ' the bale number.
        If e.KeyCode = Keys.Enter Then
            txtpanlty.Focus()
        End If
    End Sub

    Private Sub txtrate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrate.KeyPress
        ' Blocks letters only. Digits, punctuation such as "." and "-", and control keys such as
        ' Backspace still reach the box.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtsize_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsize.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtshape.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Runs whenever focus leaves the size box, so a size typed by hand or copied from ListView2 is
    ''' replaced by ValidateSize's result before Save reads it.
    ''' </summary>
    Private Sub txtsize_LostFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsize.LostFocus
        txtsize.Text = ValidateSize(txtsize.Text)
    End Sub

    Private Sub txtpanlty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpanlty.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtremarks.Focus()
        End If
    End Sub

    Private Sub txtpanlty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpanlty.KeyPress
        ' Same letter filter as the rate box.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    ''' <summary>
    ''' Adds each collection number both to the drop-down and to its autocomplete source. It does
    ''' not clear cmbcolectn first and is called once, from Load.
    ''' </summary>
    Function loadCollection() As Boolean
        Dim sql = "select distinct(collectionno) from collection order by collectionno "
        Dim cmd As New MySqlCommand(sql, con)
        ' The reader is opened before the Try, so a failing query leaves this method with an
        ' exception. Errors while reading are ignored, and Finally still closes the reader.
        Dim reader As MySqlDataReader = cmd.ExecuteReader
        Try
            While reader.Read
                cmbcolectn.Items.Add(reader.GetValue(0))
                cmbcolectn.AutoCompleteCustomSource.Add(reader.GetString(0))
            End While
            reader.Close()
        Catch ex As Exception
        Finally
            reader.Close()
        End Try

    End Function

    Private Sub cmbcolectn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcolectn.Click

    End Sub
    Private Sub cmbcolectn_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cmbcolectn.DragDrop

    End Sub

    Function colecsn_no()
        ' Empty text only shows a prompt, and ListView2 is left as it was.
        If cmbcolectn.Text = Nothing Then
            MsgBox("Please enter collection number", MsgBoxStyle.Information, "Blank collection")
        Else

            ' Cleared first so that the counter x below can address items starting from 0.
            ListView2.Items.Clear()
            Dim sql3 As String = "select * from collection where collectionno=@collectionno order by quality,design,color "
            Dim mycmd41 As New MySqlCommand(sql3, con)
            mycmd41.Parameters.AddWithValue("@collectionno", cmbcolectn.Text)
            Dim redr41 As MySqlDataReader = mycmd41.ExecuteReader

            Try

                ' x counts the rows actually added, so ListView2.Items(x) is the item just added
                ' even when earlier rows were filtered out.
                Dim x As Integer = 0
                While redr41.Read

                    Dim sizx As String = 0
                    Dim k1 As Integer = 0

                    ' Column 3 is the size text. Columns 1 to 5 become quality, design, size,
                    ' color and shape, the same order in which ListView2_Click copies them back.
                    Dim s = redr41.GetString(3)

                    ' A row with no size is listed whatever unit is checked.
                    If s = Nothing Or s = "" Then
                        ListView2.Items.Add(redr41.GetString(1))
                        ListView2.Items(x).SubItems.Add(redr41.GetString(2))
                        ListView2.Items(x).SubItems.Add(redr41.GetString(3))
                        ListView2.Items(x).SubItems.Add(redr41.GetString(4))
                        ListView2.Items(x).SubItems.Add(redr41.GetString(5))
                        x += 1
                    Else
                        ' sizx becomes the text before the last "x" or "X": for example, "5x8"
                        ' gives "5", and a size with no x keeps the starting "0".
                        For k As Integer = 1 To s.Length
                            If Mid(s, k, 1) = "x" Or Mid(s, k, 1) = "X" Then
                                sizx = Mid(s, 1, k - 1)
                            End If

                        Next
                        ' With RadioButton1 or radfeet checked, only rows whose leading part is at
                        ' most 28 are listed. Otherwise, including when no unit is checked, only
                        ' rows above 28 are listed. VB converts sizx to a number here: "5x8"
                        ' passes the first test and "140x200" the second. A prefix that is not
                        ' numeric throws, and the Catch below reports it as a missing collection.
                        If (RadioButton1.Checked = True Or radfeet.Checked = True) Then
                            If sizx <= 28 Then
                                ListView2.Items.Add(redr41.GetString(1))
                                ListView2.Items(x).SubItems.Add(redr41.GetString(2))
                                ListView2.Items(x).SubItems.Add(redr41.GetString(3))
                                ListView2.Items(x).SubItems.Add(redr41.GetString(4))
                                ListView2.Items(x).SubItems.Add(redr41.GetString(5))
                                x += 1
                            End If
                        Else
                            If sizx > 28 Then
                                ListView2.Items.Add(redr41.GetString(1))
                                ListView2.Items(x).SubItems.Add(redr41.GetString(2))
                                ListView2.Items(x).SubItems.Add(redr41.GetString(3))
                                ListView2.Items(x).SubItems.Add(redr41.GetString(4))
                                ListView2.Items(x).SubItems.Add(redr41.GetString(5))
                                x += 1
                            End If
                        End If
                    End If
                End While


                ' HasRows is True whenever the query returned rows, even if the unit filter added
                ' none, in which case an empty ListView2 is still shown.
                If Not redr41.HasRows Then
                    MsgBox("Collection No.'" & cmbcolectn.Text & "' does not exist.", MsgBoxStyle.Exclamation, "Not Exist")
                    cmbcolectn.Text = ""
                    redr41.Close()
                    ' Skips showing ListView2; the Finally block still closes the reader on the
                    ' way out.
                    GoTo rv
                End If
                redr41.Close()
                ListView2.Visible = True
                ListView2.Focus()

            Catch
                ' Reached on any read or conversion error, not just a missing collection. Focus
                ' then moves to the rate box.
                MsgBox("Collection No.'" & cmbcolectn.Text & "' does not exist.", MsgBoxStyle.Exclamation, "Not Exist")
                cmbcolectn.Text = ""
                txtrate.Focus()

            Finally
                redr41.Close()

            End Try
        End If
rv:

    End Function


    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbcolectn.KeyDown
        ' Enter is the only trigger for the collection lookup; picking from the drop-down alone
        ' does not run it.
        If e.KeyCode = Keys.Enter Then
            colecsn_no()
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcolectn.SelectedIndexChanged

    End Sub


    Private Sub ListView2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.Click
        Try
            ' Uses indxx as last set by SelectedIndexChanged. The empty Catch ignores an index
            ' that is no longer inside the list, leaving the fields unchanged.
            txtquality.Text = ListView2.Items(indxx).Text
            txtdesign.Text = ListView2.Items(indxx).SubItems(1).Text
            txtsize.Text = ListView2.Items(indxx).SubItems(2).Text
            txtcolor.Text = ListView2.Items(indxx).SubItems(3).Text
            txtshape.Text = ListView2.Items(indxx).SubItems(4).Text
        Catch ex As Exception
        End Try
    End Sub


    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        ' Double-click only hides the list and moves to the rate box; the fields themselves are
        ' filled by the Click handler.
        ListView2.Visible = False
        txtrate.Focus()
    End Sub

    Private Sub ListView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView2.KeyDown
        ' Escape hides the list without copying. Enter copies the row like Click does, then moves
        ' to the size box so the size passes through ValidateSize when focus leaves it.
        If e.KeyCode = Keys.Escape Then
            ListView2.Visible = False
        ElseIf e.KeyCode = Keys.Enter Then

            Try
                txtquality.Text = ListView2.Items(indxx).Text
                txtdesign.Text = ListView2.Items(indxx).SubItems(1).Text
                txtsize.Text = ListView2.Items(indxx).SubItems(2).Text
                txtcolor.Text = ListView2.Items(indxx).SubItems(3).Text
                txtshape.Text = ListView2.Items(indxx).SubItems(4).Text
            Catch ex As Exception

            End Try
            ListView2.Visible = False
            txtsize.Focus()
        End If
    End Sub

    Private Sub ListView2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.LostFocus
        ' Moving to any other control hides the list; only colecsn_no makes it visible again.
        ListView2.Visible = False
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        insxx = ListView2.SelectedIndices
        ' The loop variable is the field indxx itself, so after the empty loop it holds the last
        ' selected index. With no selection the loop does not run, and indxx keeps its previous
        ' value.
        For Each indxx In insxx

        Next
    End Sub

    Private Sub cmbfinishingname_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbfinishingname.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves through the header fields in order: finishing name, id, OS number,
            ' challan, bale, then collection number.
            txtid.Focus()
        End If
    End Sub

    Private Sub cmbfinishingname_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbfinishingname.SelectedIndexChanged

    End Sub

    Private Sub txtid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtid.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtosno.Focus()
        End If
    End Sub

    Private Sub txtid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtid.SelectedIndexChanged

    End Sub

    Private Sub txtosno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtosno.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtcahallan.Focus()
        End If
    End Sub

    Private Sub txtosno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtosno.TextChanged

    End Sub

    Private Sub txtcahallan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcahallan.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtbale.Focus()
        End If
    End Sub

    Private Sub txtcahallan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcahallan.TextChanged

    End Sub

    Private Sub txtbale_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbale.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbcolectn.Focus()
        End If
    End Sub

    Private Sub txtbale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtbale.TextChanged

    End Sub

    Private Sub txtrate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrate.TextChanged

    End Sub

    Private Sub txtpanlty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpanlty.TextChanged

    End Sub

    Private Sub txtremarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtremarks.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnsave.Focus()
        End If
    End Sub

    Private Sub txtremarks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtremarks.TextChanged

    End Sub

    Private Sub btnsave_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnsave.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtbale.Focus()
        End If
    End Sub

    Private Sub txtquality_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtquality.KeyDown
        ' Manual entry order for the item fields is quality, design, color, size, shape, then
        ' rate.
        If e.KeyCode = Keys.Enter Then
            txtdesign.Focus()
        End If
    End Sub

    Private Sub txtquality_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtquality.SelectedIndexChanged

    End Sub

    Private Sub txtdesign_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdesign.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtcolor.Focus()
        End If
    End Sub

    Private Sub txtdesign_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdesign.SelectedIndexChanged

    End Sub

    Private Sub txtcolor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcolor.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtsize.Focus()
        End If
    End Sub

    Private Sub txtcolor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcolor.SelectedIndexChanged

    End Sub

    Private Sub txtsize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsize.SelectedIndexChanged

    End Sub

    Private Sub txtshape_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtshape.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtrate.Focus()
        End If
    End Sub

    Private Sub txtshape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtshape.SelectedIndexChanged

    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    ''' <summary>
    ''' Rebuilds the size list from siz and clears the current size text. It keeps sizes whose part
    ''' before the last x is at most 28 when radfeet or RadioButton1 is checked, and above 28 when
    ''' radmeter is checked. With none checked, the list stays empty.
    ''' </summary>
    Function mtr_fet_lodsz()
        'load_size
        txtsize.Items.Clear()
        txtsize.Text = ""
        Dim sql4 = "select distinct(siz) from siz order by siz "
        Dim cmd4 As New MySqlCommand(sql4, con)
        Dim reader4 As MySqlDataReader = cmd4.ExecuteReader
        Dim s As String
        Dim t As String
        Do While reader4.Read
            Dim j As Integer = 0
            ' Reset for each row, so a size without an x compares as 0 and appears only in the
            ' at-most-28 list. For example, "140x200" gives s = "140" and appears only under
            ' radmeter.
            s = "0"
            Dim x = reader4.GetString(0)

            For k As Integer = 1 To x.Length
                If Mid(x, k, 1) = "x" Or Mid(x, k, 1) = "X" Then
                    s = Mid(x, 1, k - 1)
                    t = Mid(x, k + 1)
                End If
            Next
            If radfeet.Checked = True Or RadioButton1.Checked = True Then
                If s <= 28 Then
                    txtsize.Items.Add(x)
                    txtsize.AutoCompleteCustomSource.Add(x)
                End If
            End If
            If radmeter.Checked = True Then
                If s > 28 Then
                    txtsize.Items.Add(x)
                    txtsize.AutoCompleteCustomSource.Add(x)
                End If
            End If
        Loop
        reader4.Close()

    End Function

    Private Sub radmeter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radmeter.Click
        ' Each unit button reloads the size list, since the filter depends on which button is
        ' checked.
        Call mtr_fet_lodsz()
    End Sub

    Private Sub radfeet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radfeet.Click
        Call mtr_fet_lodsz()
    End Sub

    Private Sub RadioButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        Call mtr_fet_lodsz()
    End Sub

    Private Sub radmeter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radmeter.CheckedChanged

    End Sub
End Class
