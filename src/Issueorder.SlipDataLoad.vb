' Loads an issue-order slip, chosen by the number in txtSlipNo, into the list ListView, one line
' per carpet entry. Lines are built in separate passes over the same index: issueorder rows create
' each line and its placeholders, then sheetdetails, isudetails and isumasterrate fill the fixed
' sub-item slots left blank. Each pass relies on the one before it, since the rate lookup matches
' on the Quality and Design text already written into the line. show_Data groups the slip by
' distinct tno, while data() makes one line per issueorder row and then sets the form's controls
' for editing. All queries share the connection con, which is closed and reopened first, and each
' reader is closed before the next command runs. The remaining handlers filter keystrokes, rebuild
' a bale range from a quantity, and pass the contractor ID to a dialog.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components
Partial Public Class Issueorder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Groups the slip's issueorder rows by tno and writes one line per group, so list item b,
    ''' james(b) and txt(b) all refer to the same group in every loop below.
    ''' </summary>
    Function show_Data() As Boolean

        Dim l As String
        accSlipNo = True
        With list
            ' Clear on a ListView removes columns as well as items, so the Columns.Add calls below
            ' rebuild all 16 columns on every load instead of appending to old ones.
            .Clear()
            .Items.Clear()
            .Columns.Add("Quantity", 70)
            .Columns.Add("Bale Nos", 100)
            ' The zero-width columns at positions 2, 10 and 12 stay hidden but keep the sub-item
            ' indexes fixed: 0 Quantity, 1 Bale Nos, 3 Quality, 4 Design, 5 Color, 6 Size, 7 Ref
            ' No, 8 Area, 9 Rate, 11 Commission, 13 P.O.No, 14 Date, 15 Delv.Date.
            .Columns.Add("", 0)
            .Columns.Add("Quality", 100)
            .Columns.Add("Design", 100)
            .Columns.Add("Color", 100)
            .Columns.Add("Size", 100)
            .Columns.Add("Ref No", 100)
            .Columns.Add("Area", 70)
            .Columns.Add("Rate", 75)
            .Columns.Add("", 0)
            .Columns.Add("Commisson", 60)
            .Columns.Add("", 0)
            .Columns.Add("P.O.No", 100)
            .Columns.Add("Date", 100)
            .Columns.Add("Delv.Date", 100)
        End With

        Dim james As New List(Of String)
        ' Closing before opening makes sure con is in the open state whatever state the last
        ' caller left it in; Close on an already closed connection does nothing.
        con.Close()
        con.Open()

        Dim cselect As String
        cselect = "select osno,id,dat,dd from issueorder where slipno=@slipno"

        Dim cmd As New MySqlCommand(cselect, con)
        cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        Dim reader As MySqlDataReader = cmd.ExecuteReader()

        Try

            ' Only the first matching row is read. If the slip has no rows, GetString throws, the
            ' empty Catch swallows it, l stays Nothing and the three text boxes keep their old
            ' text.
            reader.Read()

            ' l keeps this first row's osno and is used as @osno for every line in the
            ' sheetdetails and rate passes, so all groups are looked up under that one osno.
            l = reader.GetString(0)
            txtdt.Text = reader.GetString(2)
            txtddt.Text = reader.GetString(3)
            txtId.Text = reader.GetString(1)
            reader.Close()
        Catch ex As Exception
        Finally
            reader.Close()
        End Try

        Dim fetchcar As String

        ' DISTINCT applies to the tno and osno pair, so a tno that appears with two osno values is
        ' returned twice. Only the tno column is kept in james.
        fetchcar = "select distinct (tno),osno from issueorder where slipno=@slipno"

        Dim cmd4 As New MySqlCommand(fetchcar, con)
        cmd4.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        ' The reader is closed in Finally because the connection can have only one open data
        ' reader, and the next ExecuteReader on con would fail while this one is open.
        Dim reader4 As MySqlDataReader = cmd4.ExecuteReader()
        Try
            While reader4.Read()
                james.Add(reader4.GetString(0))

            End While

            reader4.Close()
        Catch ex As Exception
        Finally
            reader4.Close()
        End Try

        Dim txt As List(Of String)
        txt = New List(Of String)
        Dim flag4 As Boolean = False


        'fetching product details

        For b = 0 To james.Count - 1

            Dim ecselect As String
            ' Every issueorder row of the slip with this tno is read, and the rows are merged into
            ' a single list line.
            ecselect = "select * from issueorder where slipno=@slipno and tno=@tno"

            Dim cmdec As New MySqlCommand(ecselect, con)
            cmdec.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmdec.Parameters.AddWithValue("@tno", james(b))
            Dim readerec As MySqlDataReader = cmdec.ExecuteReader()

            Dim flagc As Boolean = False
            Dim qnt As Integer = 0
            Dim k As Integer = 0
            Dim poNo, issueDat, delvDat As String

            Try
                While readerec.Read()
                    ' Column 6 is taken from the first row of the group only, so txt gets exactly
                    ' one entry per group and txt(b) stays aligned with james(b). It is the unit
                    ' letter tested in the area step.
                    If flagc = False Then txt.Add(readerec.GetString(6))


                    length.Add(readerec.GetString(6))
                    ' Column 3 is summed over the group; for example rows holding 2, 1 and 4 give
                    ' a quantity of 7.
                    qnt += readerec.GetValue(3)

                    If flagc = False Then
                        ' The start bale comes from the first row and the end bale from whichever
                        ' row the reader returns last, so Bale Nos reads like "101-110".
                        stbale = readerec.GetString(7)
                        flagc = True
                    End If
                    enbale = readerec.GetString(8)
                    poNo = readerec.GetString(1)
                    issueDat = readerec.GetString(2)
                    delvDat = readerec.GetString(9)
                    k += 1
                End While

                ' The new item's text is the summed quantity. Items are added in loop order, so
                ' this item gets index b.
                list.Items.Add(qnt)
                ReDim ArrUP(qnt, 2)

                listQnty.Add(qnt)

                ' After the bale range the item has sub-items 0 and 1. The twelve blanks that
                ' follow create slots 2 to 13, so the later passes can assign by index without
                ' having to add sub-items.
                list.Items.Item(b).SubItems.Add(stbale & "-" & enbale)
                list.Items(b).SubItems.Add("")
                list.Items(b).SubItems.Add("")
                list.Items(b).SubItems.Add("")
                list.Items(b).SubItems.Add("")
                list.Items(b).SubItems.Add("")
                list.Items(b).SubItems.Add("")
                list.Items(b).SubItems.Add("")
                list.Items(b).SubItems.Add("")
                list.Items(b).SubItems.Add("")
                list.Items(b).SubItems.Add("")
                list.Items(b).SubItems.Add("")
                list.Items(b).SubItems.Add("")

                ' Slot 13, the last blank, receives the P.O. number. The two Adds after it become
                ' slots 14 and 15, which gives 16 sub-items to match the 16 columns.
                list.Items(b).SubItems(13).Text = poNo
                list.Items(b).SubItems.Add(issueDat)
                list.Items(b).SubItems.Add(delvDat)
                readerec.Close()
            Catch ex As Exception
            Finally
                readerec.Close()
            End Try

        Next

        For b = 0 To james.Count - 1

            Dim ecex As String
            ecex = "select * from sheetdetails where osno=@osno and tno=@tno"

            Dim cmdex As New MySqlCommand(ecex, con)
            cmdex.Parameters.AddWithValue("@osno", l)
            cmdex.Parameters.AddWithValue("@tno", james(b))
            Dim readerex As MySqlDataReader = cmdex.ExecuteReader()

            ' If nothing matches, GetString inside the Try throws, the exception is swallowed, and
            ' this line keeps its blank product fields.
            readerex.Read()


            Try

                list.Items(b).SubItems(2).Text = ""
                ' The sheetdetails columns map to the line as follows: 14 to Quality, 2 to Design,
                ' 4 to Color, 1 to Size and 3 to Ref No.
                list.Items(b).SubItems(3).Text = readerex.GetString(14)
                list.Items(b).SubItems(4).Text = readerex.GetString(2)
                list.Items(b).SubItems(5).Text = readerex.GetString(4)
                list.Items(b).SubItems(6).Text = readerex.GetString(1)
                list.Items(b).SubItems(7).Text = readerex.GetString(3)

                If txt(b) = "M" Then
                    calculateArea(list.Items(b).SubItems(6).Text, "Meter")
                    list.Items(b).SubItems(8).Text = cAREA
                ElseIf txt(b) = "F" Then
                    calculateArea(list.Items(b).SubItems(6).Text, "Feet")
                    list.Items(b).SubItems(8).Text = cAREA
                ElseIf txt(b) = "Y" Then
                    calculateArea(list.Items(b).SubItems(6).Text, "Yard")
                    list.Items(b).SubItems(8).Text = cAREA
                ElseIf txt(b) = "I" Then
                    calculateArea(list.Items(b).SubItems(6).Text, "Inch")
                    list.Items(b).SubItems(8).Text = cAREA
                ElseIf txt(b) = "P" Then
                    calculateArea(list.Items(b).SubItems(6).Text, "Piece")
                    list.Items(b).SubItems(8).Text = cAREA
                End If

                ' The hidden slots 10 and 12 are blanked here. In data() the same slots hold the
                ' unit letter and the tno.
                list.Items(b).SubItems(10).Text = ""
                list.Items(b).SubItems(12).Text = ""

                readerex.Close()

            Catch ex As Exception
            Finally
                readerex.Close()
            End Try
        Next

        ' fetching rates

        For b = 0 To james.Count - 1


            Dim fetch As String
            ' Quality and design come from sub-items 3 and 4, filled by the sheetdetails loop
            ' above, so each line reads its own rate row.
            fetch = "select * from isumasterrate where osno=@osno and slipno=@slipno and qlty=@qlty and design=@design"

            Dim cmd3 As New MySqlCommand(fetch, con)
            cmd3.Parameters.AddWithValue("@osno", l)
            cmd3.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmd3.Parameters.AddWithValue("@qlty", list.Items(b).SubItems(3).Text)
            cmd3.Parameters.AddWithValue("@design", list.Items(b).SubItems(4).Text)
            Dim reader3 As MySqlDataReader = cmd3.ExecuteReader()
            ' Only the first matching rate row is used: column 3 fills Rate and column 5 fills
            ' Commisson. When no row matches, both stay blank.
            reader3.Read()
            Try

                list.Items(b).SubItems(9).Text = reader3.GetString(3)
                list.Items(b).SubItems(11).Text = reader3.GetString(5)

            Catch ex As Exception
            Finally
                reader3.Close()
            End Try
        Next

    End Function

    ''' <summary>
    ''' Unlike show_Data, this builds one line per issueorder row of the slip, keyed by osno, tno
    ''' and startbale, and then sets the form's controls for editing the slip. It adds two extra
    ''' hidden columns, Tno at slot 12 and Totqnt at slot 16.
    ''' </summary>
    Function data() As Object

        Dim i, j As Integer
        accSlipNo = True
        With list
            .Clear()
            .Items.Clear()
            .Columns.Add("Quantity", 70)
            .Columns.Add("Bale Nos", 100)
            .Columns.Add("", 1)
            .Columns.Add("Quality", 100)
            .Columns.Add("Design", 100)
            .Columns.Add("Color", 100)
            .Columns.Add("Size", 100)
            .Columns.Add("Ref No", 100)
            .Columns.Add("Area", 70)
            .Columns.Add("Rate", 75)
            .Columns.Add("", 1)
            .Columns.Add("Commisson", 60)
            .Columns.Add("Tno", 1)
            .Columns.Add("P.O.No", 100)
            .Columns.Add("Date", 100)
            .Columns.Add("Delv.Date", 100)
            .Columns.Add("Totqnt", 1)
        End With
        Dim flag As String = False
        Dim james As New List(Of String)
        Dim listTNo As New List(Of Integer)
        Dim payMode As List(Of String)
        Dim listOsno As List(Of String)
        listOsno = New List(Of String)

        con.Close()
        ' Headers for the second list, List1, are added only when it has no columns yet, so
        ' calling this on every load is harmless.
        CreateAddListHeaders()

        'USED FOR CHECKING THAT THERE EXIST CR NO IN TABLE OR NOT
        con.Open()

        Dim cselect As String
        cselect = "select osno,id,dat,dd from issueorder where slipno=@slipno"

        Dim cmd4 As New MySqlCommand(cselect, con)
        cmd4.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        Dim reader4 As MySqlDataReader = cmd4.ExecuteReader()

        Try
            ' All matching rows are read, so the date, delivery date and ID boxes end up holding
            ' the last row's values. flag turns True as soon as any row exists.
            While reader4.Read()

                flag = True
                txtdt.Text = reader4.GetString(2)
                txtddt.Text = reader4.GetString(3)
                txtId.Text = reader4.GetString(1)


            End While
            reader4.Close()
        Catch ex As Exception
        Finally
            reader4.Close()
        End Try
        ' An unknown slip number loads nothing beyond the empty headers and moves focus to the ID
        ' box.
        If flag = False Then
            txtId.Focus()

        Else

            Dim fetchcar As String
            Dim txt As List(Of String)
            payMode = New List(Of String)
            txt = New List(Of String)

            payMode.Clear()
            ' These five columns fill five parallel lists that share the index i: listOsno, james,
            ' txt, listTNo and payMode.
            fetchcar = "select osno,tno,len,startbale,paymode from issueorder where slipno=@slipno"

            Dim cmd2 As New MySqlCommand(fetchcar, con)
            cmd2.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            Dim reader As MySqlDataReader = cmd2.ExecuteReader()
            Try

                While reader.Read()

                    listOsno.Add(reader.GetString(0))
                    james.Add(reader.GetString(1))
                    txt.Add(reader.GetString(2))
                    ' listTNo holds Integers, so the start bale text is converted as it is added.
                    ' A non-numeric value throws, the message box reports it, and only the rows
                    ' read before that point are loaded.
                    listTNo.Add(reader.GetString(3))
                    payMode.Add(reader.GetString(4))


                End While


                reader.Close()
            Catch ex As Exception
                MsgBox("Some lines of this slip could not be read: " & ex.Message, MsgBoxStyle.Exclamation, "Incomplete slip")
            Finally
                reader.Close()
            End Try
            i = 0


            For i = 0 To james.Count - 1

                Dim ecselect As String
                ecselect = "select * from issueorder where slipno=@slipno and tno=@tno and osno=@osno and startbale=@startbale"

                Dim cmdec As New MySqlCommand(ecselect, con)
                cmdec.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                cmdec.Parameters.AddWithValue("@tno", james(i))
                cmdec.Parameters.AddWithValue("@osno", listOsno(i))
                cmdec.Parameters.AddWithValue("@startbale", CStr(listTNo(i)))
                Dim readerec As MySqlDataReader = cmdec.ExecuteReader()
                ' This Try has no Catch. If no row matches, the exception leaves data() after the
                ' reader is closed and is shown by the KeyDown handler, and the later passes do
                ' not run.
                Try
                readerec.Read()
                list.Items.Add(readerec.GetString(3))

                ' The start bale from the key list is joined with column 8 of the row to make the
                ' Bale Nos text.
                list.Items(i).SubItems.Add(listTNo(i) & "-" & readerec.GetString(8))
                list.Items(i).SubItems.Add("")
                list.Items(i).SubItems.Add("")
                list.Items(i).SubItems.Add("")
                list.Items(i).SubItems.Add("")
                list.Items(i).SubItems.Add(payMode(i))
                list.Items(i).SubItems.Add("")
                list.Items(i).SubItems.Add("")
                list.Items(i).SubItems.Add("")
                list.Items(i).SubItems.Add("")
                list.Items(i).SubItems.Add("")
                list.Items(i).SubItems.Add("")
                list.Items(i).SubItems.Add("")
                ' Slot 13 receives the P.O. number from column 1. The Adds that follow become slot
                ' 14 (Date, column 2), slot 15 (Delv.Date, column 9) and slot 16 (Totqnt, which
                ' repeats the column 3 quantity).
                list.Items(i).SubItems(13).Text = readerec.GetString(1)
                list.Items(i).SubItems.Add(readerec.GetString(2))
                list.Items(i).SubItems.Add(readerec.GetString(9))
                list.Items(i).SubItems.Add(readerec.GetString(3))
                readerec.Close()
                Finally
                    readerec.Close()
                End Try


            Next
            i = 0
            '' fetching product details


            For i = 0 To james.Count - 1

                Dim ecselect As String
                ' isudetails is matched on wf equal to the line's tno. Its columns 3, 4 and 5 fill
                ' Quality, Design and Color, which the rate pass then uses as its keys.
                ecselect = "select * from isudetails where osno=@osno and wf=@wf "


                Dim cmdec As New MySqlCommand(ecselect, con)
                cmdec.Parameters.AddWithValue("@osno", listOsno(i))
                cmdec.Parameters.AddWithValue("@wf", james(i))
                Dim readerec As MySqlDataReader = cmdec.ExecuteReader()
                readerec.Read()
                Try

                    list.Items(i).SubItems(3).Text = readerec.GetString(3)
                    list.Items(i).SubItems(4).Text = readerec.GetString(4)
                    list.Items(i).SubItems(5).Text = readerec.GetString(5)
                    readerec.Close()
                Catch ex As Exception
                Finally
                    readerec.Close()
                End Try

                Dim ecex As String
                ' This pass takes only Ref No from sheetdetails and then works out the area from
                ' the line's unit letter.
                ecex = "select * from sheetdetails where osno=@osno and tno=@tno "


                Dim cmdex As New MySqlCommand(ecex, con)
                cmdex.Parameters.AddWithValue("@osno", listOsno(i))
                cmdex.Parameters.AddWithValue("@tno", james(i))
                Dim readerex As MySqlDataReader = cmdex.ExecuteReader()
                readerex.Read()
                Try

                    list.Items(i).SubItems(2).Text = ""
                    list.Items(i).SubItems(7).Text = readerex.GetString(3)

                    If txt(i) = "M" Then
                        calculateArea(list.Items(i).SubItems(6).Text, "Meter")
                        list.Items(i).SubItems(8).Text = cAREA
                    ElseIf txt(i) = "F" Then
                        calculateArea(list.Items(i).SubItems(6).Text, "Feet")
                        list.Items(i).SubItems(8).Text = cAREA
                    ElseIf txt(i) = "Y" Then
                        calculateArea(list.Items(i).SubItems(6).Text, "Yard")
                        list.Items(i).SubItems(8).Text = cAREA
                    ElseIf txt(i) = "I" Then
                        calculateArea(list.Items(i).SubItems(6).Text, "Inch")
                        list.Items(i).SubItems(8).Text = cAREA
                    ElseIf txt(i) = "P" Then
                        calculateArea(list.Items(i).SubItems(6).Text, "Piece")
                        list.Items(i).SubItems(8).Text = cAREA
                    End If

                    ' The unit letter and tno are stored in the hidden slots 10 and 12, so each
                    ' line carries its own keys.
                    list.Items(i).SubItems(10).Text = txt(i)
                    list.Items(i).SubItems(12).Text = james(i)

                    readerex.Close()

                Catch ex As Exception
                Finally
                    readerex.Close()
                End Try
            Next
            ' fetching rates


            For j = 0 To james.Count - 1

                Dim fetch As String
                ' This is the same rate lookup as in show_Data, except that @osno is taken from
                ' the line's own osno.
                fetch = "select * from isumasterrate where osno=@osno and slipno=@slipno and qlty=@qlty and design=@design"

                Dim cmd3 As New MySqlCommand(fetch, con)
                cmd3.Parameters.AddWithValue("@osno", listOsno(j))
                cmd3.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                cmd3.Parameters.AddWithValue("@qlty", list.Items(j).SubItems(3).Text)
                cmd3.Parameters.AddWithValue("@design", list.Items(j).SubItems(4).Text)
                Dim reader3 As MySqlDataReader = cmd3.ExecuteReader()
                reader3.Read()
                Try

                    list.Items(j).SubItems(9).Text = reader3.GetString(3)
                    list.Items(j).SubItems(11).Text = reader3.GetString(5)

                Catch ex As Exception
                Finally
                    reader3.Close()
                End Try
            Next
            txtSlipNo.Focus()
            isSlipNo = True

            ' With the sub job order box unchecked, the slip is opened for updating: the date text
            ' boxes replace the dt and ddat pickers and the ID is locked. With it checked, the ID
            ' stays editable and Button2 is enabled in place of the update button.
            If cbSubJobOrder.Checked = False Then

                btnupdate.Enabled = True
                Button2.Enabled = False
                txtdt.Visible = True
                txtddt.Visible = True
                dt.Visible = False
                ddat.Visible = False
                txtId.Enabled = False
            Else
                txtId.Enabled = True
                Button2.Enabled = True
                btnupdate.Enabled = False
            End If
        End If


    End Function
    ''' <summary>
    ''' Pressing Enter loads the slip through data() unless CheckBox9 is checked, in which case
    ''' focus simply moves to the ID box. Any exception raised by data() is shown in a message box.
    ''' </summary>
    Private Sub txtSlipNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSlipNo.KeyDown

        If e.KeyCode = Keys.Enter Then


            If CheckBox9.Checked = False Then

                Try
                    data()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Information, "Slip")
                End Try

            Else

                txtId.Focus()
            End If

        End If
    End Sub
    ''' <summary>
    ''' The List1 headers are added only the first time, while the list has no columns. Later calls
    ''' change nothing.
    ''' </summary>
    Function CreateAddListHeaders() As Boolean
        If List1.Columns.Count = 0 Then
            List1.Columns.Add("Quantity", 60)
            List1.Columns.Add("Carpet No", 100)
            List1.Columns.Add("Collection", 80)
            List1.Columns.Add("Quality", 100)
            List1.Columns.Add("Design", 100)
            List1.Columns.Add("Color", 120)
            List1.Columns.Add("Size", 100)
            List1.Columns.Add("Ref No", 100)
            List1.Columns.Add("Area", 1)
            List1.Columns.Add("Rate", 100)
            List1.Columns.Add("Pay Mode", 100)
            List1.Columns.Add("Incentive", 100)
            List1.Columns.Add("", 0)
            List1.Columns.Add("", 0)
            List1.Columns.Add("OSNO", 60)
            List1.Columns.Add("Total Rate", 60)
            List1.Columns.Add("Lenth", 20)

        End If
    End Function

    Private Sub txtPqnty_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPqnty.KeyPress
        ' Only letter keys are rejected, so digits, punctuation and control keys such as backspace
        ' still reach the box.
        If Char.IsLetter(e.KeyChar()) = True Then
            e.Handled = True
        End If

    End Sub
    Private Sub txtPqnty_TextChanged(sender As Object, e As EventArgs) Handles txtPqnty.TextChanged
        Try
            Dim index As ListView.SelectedIndexCollection
            index = list.SelectedIndices
            Dim selectedValue As Integer
            ' The last bale is the first bale plus the quantity minus one; for example, first bale
            ' 101 and quantity 5 give "101-105". Empty or non-numeric text throws during the
            ' subtraction, and the empty Catch leaves txtpBale unchanged.
            Dim finalLastBale As Integer = listFirstBale + (txtPqnty.Text - 1)

            ' The same range is written once for each selected line, so if no line is selected
            ' txtpBale is not updated.
            For Each selectedValue In index
                txtpBale.Text = listFirstBale & "-" & finalLastBale


            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnfulldetails_Click(sender As Object, e As EventArgs) Handles btnfulldetails.Click
        If txtId.Text = vbNullString Then
            MsgBox("Please enter contractor ID", MsgBoxStyle.Information, "Blank field")
        Else
            ' The contractor flag and ID are placed in these fields before the Contractor dialog
            ' opens. ShowDialog blocks until the dialog closes, so Focus runs only afterwards.
            contractordetail = True
            contractor_IDdetails = txtId.Text
            Dim form As New Contractor
            form.ShowDialog()
            form.Focus()

        End If

    End Sub
    Private Sub txtquantity_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtquantity.KeyPress

        If Char.IsLetter(e.KeyChar()) = True Then
            e.Handled = True
        End If

    End Sub
    Private Sub txtrate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrate.KeyPress

        If Char.IsLetter(e.KeyChar()) = True Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtComission_KeyDown(sender As Object, e As KeyEventArgs) Handles txtComission.KeyDown
        ' Pressing Enter in the commission box moves focus to the add button.
        If e.KeyCode = Keys.Enter Then
            btnadd.Focus()
        End If
    End Sub
    Private Sub txtComission_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComission.KeyPress
        If Char.IsLetter(e.KeyChar()) = True Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtmastersize_LostFocus(sender As Object, e As EventArgs) Handles txtmastersize.LostFocus
        ' Empty text is left as it is. Any other text is replaced by whatever ValidateSize returns
        ' for it.
        If txtmastersize.Text = vbNullString Then
        ElseIf Not txtmastersize.Text = vbNullString Then
            txtmastersize.Text = ValidateSize(txtmastersize.Text)
        End If

    End Sub

    Private Sub txtissuesize_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtissuesize.KeyPress
        ' Only X or x, the decimal point, digits and backspace get through, so a size such as
        ' 5.2x8 can be typed and every other key is blocked.
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or IsNumeric(e.KeyChar) Or e.KeyChar = vbBack Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtissuesize_LostFocus(sender As Object, e As EventArgs) Handles txtissuesize.LostFocus

    End Sub
End Class
