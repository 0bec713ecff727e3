' Loads a stored order sheet into the form and handles keyboard navigation and lookups on its
' entry fields. Pressing Enter in the order sheet number box runs details. It fills the list view
' and parallel lists from sheetdetails rows, adds a value from the collection table to each row,
' then fills the header fields from ordersheet. The handler then shows the date controls that
' details filled, and editing the number hides them again. Enter in the collection number box
' lists that collection's rows in ListView1, filtered by the part of the size before the x and by
' the unit radio buttons.
Imports MySql.Data.MySqlClient
Partial Public Class ordersheet
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim listRow As Integer


    ''' <summary>
    ''' Rebuilds the list view and every parallel list from scratch for the number in txtordersheet,
    ''' so entries at the same index in list, qualityvar, designvar, colorvar, sizvar, shape and
    ''' tnov describe the same sheet row.
    ''' </summary>
    Public Function details() As Boolean
        list.Items.Clear()
        qualityvar.Clear()
        designvar.Clear()
        colorvar.Clear()
        sizvar.Clear()
        shape.Clear()
        tnov.Clear()
        Dim cmd As MySqlCommand
        Dim qry As String
        Dim read As MySqlDataReader
        Dim reads As MySqlCommand
        Dim cmds1 As MySqlCommand
        Dim reads1 As MySqlDataReader = Nothing


        qry = "select * from sheetdetails where osno=@osno"
        cmd = New MySqlCommand(qry, con)
        cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
        ' con must already be open, since this method never opens or closes it, and this reader
        ' must be closed (at 78) before con runs the ordersheet query, because a MySqlConnection
        ' allows one open reader at a time.
        read = cmd.ExecuteReader


        Dim co As Integer
        Dim y As String

        Try
            co = 0
            Do While read.Read()
                ' Column 14 becomes the item text, so it is SubItems(0), used below as quality in
                ' the collection lookup; columns 2 and 4 become SubItems(1) and (2), design and
                ' color.
                list.Items.Add(read.GetString(14))
                ' Even rows (co = 0, 2, ...) are blue and odd rows pink; co matches the item index
                ' because the list was cleared first.
                If (co Mod 2 = 0) Then
                    list.Items(co).BackColor = System.Drawing.Color.LightSkyBlue
                Else
                    list.Items(co).BackColor = System.Drawing.Color.LightPink
                End If
                list.Items(co).SubItems.Add(read.GetString(2))
                list.Items(co).SubItems.Add(read.GetString(4))
                list.Items(co).SubItems.Add(read.GetString(1))
                list.Items(co).SubItems.Add(read.GetString(3))
                list.Items(co).SubItems.Add(read.GetString(5))
                list.Items(co).SubItems.Add(read.GetString(6))
                ' Columns 9 and 10 are joined with a hyphen, so 5 and 8 show as "5-8".
                list.Items(co).SubItems.Add(read.GetString(9) & "-" & read.GetString(10))
                list.Items(co).SubItems.Add(read.GetString(12))

                ' Placeholder at SubItems(9), filled by the collection lookup below; it stays
                ' blank when no collection row matches.
                list.Items(co).SubItems.Add("")


                ' Column 15 can be NULL, which makes GetString throw, so an empty cell is added
                ' instead and the later columns keep their indexes.
                Try


                    list.Items(co).SubItems.Add(read.GetString(15))
                Catch ex As Exception
                    list.Items(co).SubItems.Add("")
                End Try


                ' Column 8 is added twice, as SubItems(11) from GetValue and SubItems(12) as a
                ' string.
                list.Items(co).SubItems.Add(read.GetValue(8))
                list.Items(co).SubItems.Add(read.GetString(8))
                co += 1
                ' The parallel lists are filled in the same order as the list items, one entry per
                ' row.
                qualityvar.Add(read.GetString(14))
                designvar.Add(read.GetString(2))
                colorvar.Add(read.GetString(4))
                sizvar.Add(read.GetString(1))
                shape.Add(read.GetString(3))
                tnov.Add(read.GetString(8))
                ' Set when any row is found; txtordersheet_TextChanged clears it when the box is
                ' emptied.
                OSNO_Bool = True

            Loop
            read.Close()
            Dim idx As Integer

            idx = 0
            ' Runs one query per list item, opening and closing con1 each time; with no rows the
            ' body never runs.
            For idx = 0 To (list.Items.Count - 1)

                con1.Open()
                y = "select * from collection  where quality=@quality and design=@design and  color=@color"
                reads = New MySqlCommand(y, con1)
                reads.Parameters.AddWithValue("@quality", list.Items(idx).SubItems(0).Text)
                reads.Parameters.AddWithValue("@design", list.Items(idx).SubItems(1).Text)
                reads.Parameters.AddWithValue("@color", list.Items(idx).SubItems(2).Text)
                Dim reader As MySqlDataReader = reads.ExecuteReader
                Try
                    While reader.Read()


                        ' Only the first matching collection row is used, and its column 0 goes
                        ' into SubItems(9).
                        list.Items(idx).SubItems(9).Text = reader.GetString(0)
                        Exit While
                    End While
                    reader.Close()
                    con1.Close()
                Catch ex As Exception

                    ' A failed read marks the cell "-" instead of stopping the load, and con1 is
                    ' still closed so the next item can reopen it.
                    list.Items(idx).SubItems(9).Text = "-"

                    reader.Close()
                    con1.Close()
                End Try

            Next
            ' listRow is the last item index, or -1 for an empty sheet; count holds the number of
            ' rows loaded.
            listRow = list.Items.Count() - 1
            count = co
            ' After this message the method still goes on to query the header.
            If list.Items.Count = 0 Then
                MsgBox("'" + txtordersheet.Text + "' order sheet number is not exist", MsgBoxStyle.Information, "Not exist")

            End If

            qry = "select * from ordersheet where osno=@osno"

            cmds1 = New MySqlCommand(qry, con)
            cmds1.Parameters.AddWithValue("@osno", txtordersheet.Text)
            reads1 = cmds1.ExecuteReader
            ' The result of Read is not checked. With no header row, the GetValue calls throw, and
            ' the Catch leaves the header fields as they were. It shows the error unless the sheet
            ' was already reported missing above.
            reads1.Read()

            txtpono.Text = reads1.GetValue(6)
            txtbuyercode.Text = reads1.GetValue(2)
            dt.Text = reads1.GetString(1)
            ddt.Text = reads1.GetString(9)
            ordstrtdt.Text = reads1.GetString(10)
            odcmpdt.Text = reads1.GetString(11)
        Catch ex As Exception
            ' reads1 is still Nothing only when the failure came before the header query, so such
            ' an error is shown even for an empty sheet.
            If list.Items.Count > 0 OrElse reads1 Is Nothing Then MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        Finally
            read.Close()
            If reads1 IsNot Nothing Then reads1.Close()
            ' con1 stays open only if something between its Open and the inner Try threw, such as
            ' ExecuteReader at 90.
            If con1.State = System.Data.ConnectionState.Open Then con1.Close()
        End Try
    End Function

    ''' <summary>
    ''' details must run before dt_visble so the shown date controls already hold the loaded values;
    ''' Button7 and CheckBox1 appear even when no sheet was found.
    ''' </summary>
    Private Sub txtordersheet_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtordersheet.KeyDown
        If e.KeyCode = Keys.Enter Then
            details()
            dt_visble()
            Button7.Visible = True
            CheckBox1.Checked = True
            CheckBox1.Visible = True
        End If
    End Sub

    Private Sub btnPdelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPdelete.Click
        del()
    End Sub

    Private Sub txtPqnty_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPqnty.KeyDown
        If e.KeyCode = Keys.Enter Then
            nam()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus in a fixed order: quality, design, size; color also goes to size; shape,
    ''' quantity, rate, weight, gross weight.
    ''' </summary>
    Private Sub txtquality_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtquality.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtdesign.Focus()
        End If
    End Sub

    Private Sub txtdesign_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdesign.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtsize.Focus()
        End If
    End Sub

    Private Sub txtquantity_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtquantity.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRate.Focus()
        End If
    End Sub

    Private Sub txtRate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRate.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtweight.Focus()
        End If
    End Sub

    Private Sub txtcolor_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcolor.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtsize.Focus()
        End If
    End Sub

    Private Sub txtweight_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtweight.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtgrswt.Focus()
        End If
    End Sub

    Private Sub txtshape_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtshape.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtquantity.Focus()
        End If
    End Sub

    Private Sub txtCollectionNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCollectionNo.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' In VB a String equals Nothing when it is empty, so an empty box is rejected before
            ' any query.
            If txtCollectionNo.Text = Nothing Then
                MsgBox("Please enter collection number", MsgBoxStyle.Information, "Blank collection")
                Exit Sub
            End If
            ListView1.Items.Clear()
            Dim cmd As MySqlCommand
            Dim read As MySqlDataReader
            Dim qry, metlen, getlen As String
            Dim i, len, t As Integer

            ' Rows come sorted by quality; ListView1 gets columns 1 to 5, and column 3, the size,
            ' drives the filter.
            qry = "select * from collection where collectionno=@collectionno order by quality "
            cmd = New MySqlCommand(qry, con)
            cmd.Parameters.AddWithValue("@collectionno", txtCollectionNo.Text)
            read = cmd.ExecuteReader
            Try

                t = 0
                Do While read.Read
                    ' metlen is a String, so 0 becomes "0"; a size with no x keeps "0" and counts
                    ' as 28 or less.
                    metlen = 0
                    i = 0
                    getlen = read.GetString(3)


                    ' Rows with no size are listed whichever radio button is set.
                    If getlen = Nothing Or getlen = "" Then
                        ListView1.Items.Add(read.GetString(1))
                        ListView1.Items(t).SubItems.Add(read.GetString(2))
                        ListView1.Items(t).SubItems.Add(read.GetString(3))
                        ListView1.Items(t).SubItems.Add(read.GetString(4))
                        ListView1.Items(t).SubItems.Add(read.GetString(5))
                        t += 1
                    Else
                        ' Every character is checked, so the text before the last x or X is kept;
                        ' "24x36" gives "24".
                        For len = 1 To (getlen).Length
                            If Mid(getlen, len, 1) = "x" Or Mid(getlen, len, 1) = "X" Then
                                metlen = Mid(getlen, 1, len - 1)
                            End If
                        Next


                        ' With RadioButton1, RadioButton2 or rdFeet checked, only sizes whose
                        ' first part converts to at most 28 are listed, otherwise only those over
                        ' 28: "24x36" shows in the first case, "30x40" in the second.
                        If RadioButton1.Checked = True Or RadioButton2.Checked = True Or rdFeet.Checked = True Then
                            If metlen <= 28 Then
                                ListView1.Items.Add(read.GetString(1))
                                ListView1.Items(t).SubItems.Add(read.GetString(2))
                                ListView1.Items(t).SubItems.Add(read.GetString(3))
                                ListView1.Items(t).SubItems.Add(read.GetString(4))
                                ListView1.Items(t).SubItems.Add(read.GetString(5))
                                t += 1
                            End If

                        Else
                            If metlen > 28 Then
                                ListView1.Items.Add(read.GetString(1))
                                ListView1.Items(t).SubItems.Add(read.GetString(2))
                                ListView1.Items(t).SubItems.Add(read.GetString(3))
                                ListView1.Items(t).SubItems.Add(read.GetString(4))
                                ListView1.Items(t).SubItems.Add(read.GetString(5))
                                t += 1
                            End If

                        End If
                    End If

                Loop

                If read.GetString(1) = Nothing Then
                    MsgBox("Collection No.'" + txtCollectionNo.Text + "' does not exist.", MsgBoxStyle.Exclamation, "Not Exist")
                    txtquantity.Focus()
                    read.Close()
                    Exit Sub
                End If
                read.Close()
                ListView1.Visible = True
                ListView1.Focus()
            Catch ex As Exception
                MsgBox("Collection No.'" + txtCollectionNo.Text + "' does not exist.", MsgBoxStyle.Exclamation, "Not Exist")
                txtquantity.Focus()


            Finally
                read.Close()
            End Try
        End If
    End Sub

    Private Sub txtBales_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBales.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtremarks.Focus()
        End If
    End Sub

    Private Sub txtremarks_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtremarks.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtWarp.Focus()
        End If
    End Sub

    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick

        ' BuyerDetails opens only when a buyer code is present.
        If txtbuyercode.Text = "" Then
            MsgBox("There are no Buyer code selected Please select perticular buyer code", MsgBoxStyle.Information, "Blank fields")
        Else

            ' Buyer_Cod and Buyer_Boolean are set before the dialog is created, so they are
            ' already in place when it opens.
            Buyer_Cod = txtbuyercode.Text
            Buyer_Boolean = True
            Dim buyer As New BuyerDetails
            buyer.ShowDialog()
            ' ShowDialog blocks until the dialog closes, so this Focus call runs only after it is
            ' closed.
            buyer.Focus()

        End If
    End Sub

    Private Sub txtordersheet_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtordersheet.TextChanged

        Try

            ' Runs on every change, including typing a new number after a load, so the loaded date
            ' controls are hidden until Enter reloads; any exception is ignored.
            If txtordersheet.Text = Nothing Then
                OSNO_Bool = False
            End If


            dt_visbletr()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows the four date controls that details fills from the ordersheet header and hides the
    ''' matching entry controls; dt_visbletr does the exact opposite.
    ''' </summary>
    Function dt_visble()
        dt.Visible = True
        ddt.Visible = True
        ordstrtdt.Visible = True
        odcmpdt.Visible = True
        txtdate.Visible = False
        txtdd.Visible = False
        ostart.Visible = False
        ocomp.Visible = False
    End Function
    Function dt_visbletr()
        dt.Visible = False
        ddt.Visible = False
        ordstrtdt.Visible = False
        odcmpdt.Visible = False
        txtdate.Visible = True
        txtdd.Visible = True
        ostart.Visible = True
        ocomp.Visible = True
    End Function

End Class
