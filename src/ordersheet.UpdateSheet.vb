' Saves edits from an order sheet form back to MySQL and handles the form's input events.
' update_Data first walks the list rows already stored, indices 0 to listRow - counter. It
' rewrites their sheetdetails rows and adjusts the ordersheet header once. It then inserts every
' row after listRow as new sheetdetails and orderoptions lines. listRow is the boundary between
' stored and unsaved list rows, and del also uses it and lowers it when a stored row is removed.
' The other handlers rebuild bale ranges as a quantity is edited, copy a picked item into the
' inputs, load autocomplete and size lists, and reject letters in numeric boxes.
Imports MySql.Data.MySqlClient

Partial Public Class ordersheet
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Function update_Data() As Boolean
        ' Works in three passes over the list: it reads every stored quantity, then updates each
        ' stored row against that snapshot, then inserts the rows beyond listRow. All queries run
        ' on the shared connection con, one reader at a time.
        Dim sql As String
        Dim cmd As New MySqlCommand
        Dim dr As MySqlDataReader
        Dim qty As New List(Of Integer)
        ' Stored quantities are all read before anything is written, so the comparison below sees
        ' the values as they were on load. qty(i) lines up with list row i because both loops use
        ' the same bounds. tno is taken from column 12 of the row.
        For i = 0 To listRow - counter
            sql = "select quantity from sheetdetails where osno=@osno and tno=@tno"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmd.Parameters.AddWithValue("@tno", list.Items(i).SubItems(12).Text)
            dr = cmd.ExecuteReader
            dr.Read()
            qty.Add(dr.GetValue(0))
            dr.Close()
        Next
        ' flg makes sure the ordersheet header is written at most once per call. The first stored
        ' row sets it, whichever branch that row takes.
        Dim flg = 0
        For i = 0 To listRow - counter
            ' The list text is compared with the stored quantity. If they are equal, only the
            ' descriptive columns of that line are rewritten and its quantity and bales stay as
            ' stored. If they differ, the quantity and end bale are rewritten as well.
            If CDbl(list.Items(i).SubItems(5).Text) = qty(i) Then
                If flg = 0 Then
                    Dim val As Object = SeperateBales(list.Items(i).SubItems(7).Text, 1) * 1 + CDbl(list.Items(i).SubItems(5).Text) * 1
                    Dim slsQnty As Integer = 0
                    Dim comqty1 As MySqlCommand
                    Dim qty1 As Double
                    Dim sql3 As String
                    Dim total As Double = 0

                    sql3 = "select distinct(endbale) from ordersheet where osno=@osno and pono=@pono"
                    comqty1 = New MySqlCommand(sql3, con)
                    comqty1.Parameters.AddWithValue("@osno", txtordersheet.Text)
                    comqty1.Parameters.AddWithValue("@pono", txtpono.Text)
                    Dim dr2 As MySqlDataReader
                    dr2 = comqty1.ExecuteReader
                    dr2.Read()
                    slsQnty = dr2.GetString(0)
                    dr2.Close()
                    ' The new header end bale is the stored end bale plus the form-level totqnty.
                    ' For example, a stored end bale of 500 and a totqnty of 20 give 520.
                    slsQnty = slsQnty + totqnty
                    Dim sql2 As String
                    sql2 = "select distinct(totqnty) from ordersheet where osno=@osno and pono=@pono"
                    comqty1 = New MySqlCommand(sql2, con)
                    comqty1.Parameters.AddWithValue("@osno", txtordersheet.Text)
                    comqty1.Parameters.AddWithValue("@pono", txtpono.Text)
                    dr2 = comqty1.ExecuteReader
                    dr2.Read()
                    qty1 = dr2.GetString(0)
                    dr2.Close()
                    ' The header total is raised by the same totqnty. A stored totqnty of 300
                    ' becomes 320 in the example above.
                    total = qty1 + totqnty
                    ' With Byrcodchng checked, the header also takes a new pono, buyercode and
                    ' osno from TextBox1, TextBox3 and TextBox2. The WHERE clause still matches
                    ' the old osno and pono shown in txtordersheet and txtpono.
                    If Byrcodchng.Checked = True Then
                        Dim sql2buyer As String
                        sql2buyer = "update ordersheet set  pono=@newpono, " & _
                                         "buyercode=@buyercode," & _
                                         "osno=@newosno," & _
                                         "dd=@dd," & _
                                         "dat=@dat," & _
                                         "issuedat=@issuedat," & _
                                         "recievedat=@recievedat," & _
                                         "totqnty=@totqnty," & _
                                         "endbale=@endbale" & _
                                         " where osno=@osno and pono=@pono"
                        Dim cmdbuyer As New MySqlCommand(sql2buyer, con)
                        cmdbuyer.Parameters.AddWithValue("@newpono", TextBox1.Text)
                        cmdbuyer.Parameters.AddWithValue("@buyercode", TextBox3.Text)
                        cmdbuyer.Parameters.AddWithValue("@newosno", TextBox2.Text)
                        cmdbuyer.Parameters.AddWithValue("@dd", ddt.Text)
                        cmdbuyer.Parameters.AddWithValue("@dat", dt.Text)
                        cmdbuyer.Parameters.AddWithValue("@issuedat", ordstrtdt.Text)
                        cmdbuyer.Parameters.AddWithValue("@recievedat", odcmpdt.Text)
                        cmdbuyer.Parameters.AddWithValue("@totqnty", total)
                        cmdbuyer.Parameters.AddWithValue("@endbale", slsQnty)
                        cmdbuyer.Parameters.AddWithValue("@osno", txtordersheet.Text)
                        cmdbuyer.Parameters.AddWithValue("@pono", txtpono.Text)
                        cmdbuyer.ExecuteNonQuery()
                    Else
                        Dim sql2n As String
                        ' Without the buyer change, only the dates and the two running totals in
                        ' the header are replaced.
                        sql2n = "update ordersheet set  dd=@dd," & _
                                 "dat=@dat," & _
                                "issuedat=@issuedat," & _
                         "recievedat=@recievedat," & _
                         "totqnty=@totqnty," & _
                         "endbale=@endbale" & _
                         " where osno=@osno and pono=@pono"
                        Dim cmd2 As New MySqlCommand(sql2n, con)
                        cmd2.Parameters.AddWithValue("@dd", ddt.Text)
                        cmd2.Parameters.AddWithValue("@dat", dt.Text)
                        cmd2.Parameters.AddWithValue("@issuedat", ordstrtdt.Text)
                        cmd2.Parameters.AddWithValue("@recievedat", odcmpdt.Text)
                        cmd2.Parameters.AddWithValue("@totqnty", total)
                        cmd2.Parameters.AddWithValue("@endbale", slsQnty)
                        cmd2.Parameters.AddWithValue("@osno", txtordersheet.Text)
                        cmd2.Parameters.AddWithValue("@pono", txtpono.Text)
                        cmd2.ExecuteNonQuery()
                    End If
                    flg = 1
                End If
                ' Each line is still found by the old osno from txtordersheet. Lines not yet
                ' reached in this loop still carry that osno even after an earlier line was moved,
                ' so the WHERE keeps matching. With Byrcodchng checked, each line is moved to
                ' TextBox2's osno as it is updated.
                If Byrcodchng.Checked = False Then
                    sql = "update sheetdetails set quality=@quality,design=@design,color=@color,siz=@siz,shape=@shape,avgwt=@avgwt, rate=@rate, remarks=@remarks where osno=@osno and tno=@tno"
                Else
                    sql = "update sheetdetails set osno=@newosno, quality=@quality,design=@design,color=@color,siz=@siz,shape=@shape,avgwt=@avgwt, rate=@rate, remarks=@remarks where osno=@osno and tno=@tno"
                End If
                cmd = New MySqlCommand(sql, con)
                If Byrcodchng.Checked = True Then
                    cmd.Parameters.AddWithValue("@newosno", TextBox2.Text)
                End If
                cmd.Parameters.AddWithValue("@quality", list.Items(i).Text)
                cmd.Parameters.AddWithValue("@design", list.Items(i).SubItems(1).Text)
                cmd.Parameters.AddWithValue("@color", list.Items(i).SubItems(2).Text)
                cmd.Parameters.AddWithValue("@siz", list.Items(i).SubItems(3).Text)
                cmd.Parameters.AddWithValue("@shape", list.Items(i).SubItems(4).Text)
                cmd.Parameters.AddWithValue("@avgwt", list.Items(i).SubItems(8).Text)
                cmd.Parameters.AddWithValue("@rate", list.Items(i).SubItems(10).Text)
                cmd.Parameters.AddWithValue("@remarks", list.Items(i).SubItems(6).Text)
                cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
                cmd.Parameters.AddWithValue("@tno", list.Items(i).SubItems(12).Text)
                cmd.ExecuteNonQuery()
            Else
                ' When the first stored row has a changed quantity, the header gets the same end
                ' bale and total arithmetic as the unchanged branch. The dates and buyer fields
                ' are not touched here.
                If flg = 0 Then
                    Dim total As Double
                    Dim pquty As Integer
                    Dim comqty3 As MySqlCommand
                    Dim sub4 As String
                    Dim dr4 As MySqlDataReader
                    sub4 = "select distinct(endbale) from ordersheet where osno=@osno and pono=@pono"
                    comqty3 = New MySqlCommand(sub4, con)
                    comqty3.Parameters.AddWithValue("@osno", txtordersheet.Text)
                    comqty3.Parameters.AddWithValue("@pono", txtpono.Text)
                    dr4 = comqty3.ExecuteReader
                    dr4.Read()
                    pquty = dr4.GetString(0)
                    dr4.Close()
                    ' Same rule as the other branch: the stored end bale plus totqnty, for example
                    ' 500 + 20 = 520.
                    pquty = pquty + totqnty
                    '-------------------------------------------------------
                    Dim sub5 As String
                    Dim comqty4 As MySqlCommand
                    Dim dr5 As MySqlDataReader
                    Dim qty1 As Double
                    sub5 = "select distinct(totqnty) from ordersheet where osno=@osno and pono=@pono"
                    comqty4 = New MySqlCommand(sub5, con)
                    comqty4.Parameters.AddWithValue("@osno", txtordersheet.Text)
                    comqty4.Parameters.AddWithValue("@pono", txtpono.Text)
                    dr5 = comqty4.ExecuteReader
                    dr5.Read()
                    qty1 = dr5.GetString(0)
                    dr5.Close()
                    total = qty1 + totqnty
                    Dim sql5 As String
                    sql5 = "update ordersheet set totqnty=@totqnty,endbale=@endbale where osno=@osno and pono=@pono"
                    Dim cmd99 As New MySqlCommand(sql5, con)
                    cmd99.Parameters.AddWithValue("@totqnty", total)
                    cmd99.Parameters.AddWithValue("@endbale", pquty)
                    cmd99.Parameters.AddWithValue("@osno", txtordersheet.Text)
                    cmd99.Parameters.AddWithValue("@pono", txtpono.Text)
                    cmd99.ExecuteNonQuery()
                    flg = 1
                End If
                ' Quantity lowered or raised: val is the start bale plus the new quantity, and the
                ' end bale stored is val - 1. For example, a range of 101-150 cut to 30 gives 130.
                Dim val As Object = SeperateBales(list.Items(i).SubItems(7).Text, 1) * 1 + CDbl(list.Items(i).SubItems(5).Text) * 1
                ' In this branch osno is always set from strosno.Text, whether or not Byrcodchng
                ' is checked.
                sql = "update sheetdetails set osno=@newosno,quality=@quality,design=@design,color=@color,siz=@siz,shape=@shape,quantity=@quantity, endbale=@endbale,avgwt=@avgwt,remarks=@remarks, rate=@rate where osno=@osno and tno=@tno"
                cmd = New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@newosno", strosno.Text)
                cmd.Parameters.AddWithValue("@quality", list.Items(i).Text)
                cmd.Parameters.AddWithValue("@design", list.Items(i).SubItems(1).Text)
                cmd.Parameters.AddWithValue("@color", list.Items(i).SubItems(2).Text)
                cmd.Parameters.AddWithValue("@siz", list.Items(i).SubItems(3).Text)
                cmd.Parameters.AddWithValue("@shape", list.Items(i).SubItems(4).Text)
                cmd.Parameters.AddWithValue("@quantity", list.Items(i).SubItems(5).Text)
                cmd.Parameters.AddWithValue("@endbale", val - 1)
                cmd.Parameters.AddWithValue("@avgwt", list.Items(i).SubItems(8).Text)
                cmd.Parameters.AddWithValue("@remarks", list.Items(i).SubItems(6).Text)
                cmd.Parameters.AddWithValue("@rate", list.Items(i).SubItems(10).Text)
                cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
                cmd.Parameters.AddWithValue("@tno", list.Items(i).SubItems(12).Text)
                cmd.ExecuteNonQuery()
            End If
        Next
        ' Rows after listRow exist only in the list. When listRow already points at the last row,
        ' there is nothing to insert.
        If listRow <> list.Items.Count - 1 Then
            For i As Integer = listRow + 1 To list.Items.Count - 1

                ' tno is numbered within each order sheet as the current maximum plus one. It is
                ' re-read on every pass, so consecutive inserts get consecutive numbers. With
                ' Byrcodchng checked the lines go under the new osno from TextBox2, as the header did.
                sql = "select max(tno) from sheetdetails where osno=@osno"
                cmd = New MySqlCommand(sql, con)
                ' The same osno choice is used for the max(tno) query and both inserts, so the new
                ' line and its options share one key.
                cmd.Parameters.AddWithValue("@osno", If(Byrcodchng.Checked, TextBox2.Text, txtordersheet.Text))
                Dim dr6 As MySqlDataReader = cmd.ExecuteReader
                dr6.Read()
                Dim maxOrdsheetno As Integer = dr6.GetValue(0)
                dr6.Close()
                Dim maxEndbale As Integer = 0
                Dim dbEndbale As Integer
                sql = "select endbale from sheetdetails"
                cmd = New MySqlCommand(sql, con)
                Dim dr7 As MySqlDataReader = cmd.ExecuteReader
                While dr7.Read()
                    ' A line saved without a numeric end bale (empty or NULL) is passed over.
                    If IsNumeric(dr7.GetValue(0)) Then dbEndbale = dr7.GetValue(0)
                    If dbEndbale > maxEndbale Then
                        maxEndbale = dbEndbale
                    End If
                End While
                dr7.Close()
                maxEndbale = maxEndbale + 1
                ' The average weight is converted to Decimal from the cell text. Text that is not
                ' numeric raises an exception at this point, before any insert for this row.
                Dim avgwt As Decimal = list.Items(i).SubItems(8).Text
                ' The values are positional, so their order has to match the sheetdetails column
                ' order. The literal 0 and '0' slots are written as constants for every new line.
                sql = "insert into sheetdetails values(@osno,@siz,@design,@shape,@color,@quantity,@remarks,0,@tno,@startbale,@endbale,'0',@avgwt,0,@quality, @rate)"
                cmd = New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@osno", If(Byrcodchng.Checked, TextBox2.Text, txtordersheet.Text))
                cmd.Parameters.AddWithValue("@siz", list.Items(i).SubItems(3).Text)
                cmd.Parameters.AddWithValue("@design", list.Items(i).SubItems(1).Text)
                cmd.Parameters.AddWithValue("@shape", list.Items(i).SubItems(4).Text)
                cmd.Parameters.AddWithValue("@color", list.Items(i).SubItems(2).Text)
                cmd.Parameters.AddWithValue("@quantity", list.Items(i).SubItems(5).Text)
                cmd.Parameters.AddWithValue("@remarks", list.Items(i).SubItems(6).Text)
                cmd.Parameters.AddWithValue("@tno", maxOrdsheetno + 1)
                ' Start and end bale come from the row's bale text in column 7. SeperateBales is
                ' called with 1 for the start and 2 for the end, the same selector 1 that the
                ' update branch uses for the start.
                cmd.Parameters.AddWithValue("@startbale", SeperateBales(list.Items(i).SubItems(7).Text, 1))
                cmd.Parameters.AddWithValue("@endbale", SeperateBales(list.Items(i).SubItems(7).Text, 2))
                cmd.Parameters.AddWithValue("@avgwt", avgwt)
                cmd.Parameters.AddWithValue("@quality", list.Items(i).Text)
                cmd.Parameters.AddWithValue("@rate", list.Items(i).SubItems(10).Text)
                cmd.ExecuteNonQuery()
                ' The orderoptions row takes the same osno and tno as the sheetdetails line just
                ' inserted, which lets del remove both by one key. Columns 12 to 16 of the row and
                ' cmbprodmangr fill the rest.
                sql = "insert into orderoptions values(@osno,@tno,@sub12,@sub13,@sub14,@sub15,@prodmangr,@sub16)"
                cmd = New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@osno", If(Byrcodchng.Checked, TextBox2.Text, txtordersheet.Text))
                cmd.Parameters.AddWithValue("@tno", maxOrdsheetno + 1)
                cmd.Parameters.AddWithValue("@sub12", list.Items(i).SubItems(12).Text)
                cmd.Parameters.AddWithValue("@sub13", list.Items(i).SubItems(13).Text)
                cmd.Parameters.AddWithValue("@sub14", list.Items(i).SubItems(14).Text)
                cmd.Parameters.AddWithValue("@sub15", list.Items(i).SubItems(15).Text)
                cmd.Parameters.AddWithValue("@prodmangr", cmbprodmangr.Text)
                cmd.Parameters.AddWithValue("@sub16", list.Items(i).SubItems(16).Text)
                cmd.ExecuteNonQuery()
            Next
        End If
        MsgBox("Data Updated Successfully.", MsgBoxStyle.Information, "Update")
        ' totqnty is cleared after a save, so the next call does not add the same amount to the
        ' header a second time.
        totqnty = 0
    End Function
    ''' <summary>
    ''' Rebuilds the bale range text in cmbPbale whenever the planned quantity changes. It compares
    ''' the new quantity with gloQnty, and nothing is rewritten when the two are equal.
    ''' </summary>
    Private Sub txtPqnty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPqnty.TextChanged
        Dim txtval As Integer
        Try
            ' Text that does not convert to a number turns the box maroon and stops here. Valid
            ' text restores the white background.
            txtval = CDbl(txtPqnty.Text) * 1
            txtPqnty.BackColor = Color.White
        Catch ex As Exception
            txtPqnty.BackColor = Color.Maroon
            Exit Sub
        End Try
        Try
            If gloQnty > CDbl(txtPqnty.Text) Then
                ' The quantity was lowered, so the range is cut from its start. The & operator
                ' binds looser than + and -, so the end is computed before concatenation: start
                ' 101 with quantity 30 gives "101-130".
                cmbPbale.Text = strAltBale(0) & "-" & CDbl(strAltBale(0)) * 1 + CDbl(txtPqnty.Text) * 1 - 1
            ElseIf gloQnty < CDbl(txtPqnty.Text) Then
                ' The quantity was raised. The old range is kept and an extra range of exs bales
                ' starting at SBale is appended, with SBale read after createBaleNo runs. For
                ' example, gloQnty 50, new quantity 60, old range 101-150 and SBale 900 give
                ' "101-150, 900-909".
                createBaleNo()
                Dim exs As Integer
                exs = CDbl(txtPqnty.Text) - gloQnty
                cmbPbale.Text = strAltBale(0) & "-" & strAltBale(1) & ", " & SBale & "-" & SBale + exs - 1
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txtquality_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtquality.SelectedIndexChanged


    End Sub

    Private Sub txtdesign_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdesign.SelectedIndexChanged


    End Sub

    Private Sub txtcolor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcolor.SelectedIndexChanged

    End Sub

    Private Sub txtsize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsize.SelectedIndexChanged

    End Sub

    Private Sub txtshape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtshape.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Only letters are rejected. Digits, punctuation and spaces still reach the box, and pasted
    ''' text does not raise KeyPress at all. The other numeric boxes below use the same rule.
    ''' </summary>
    Private Sub txtquantity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtquantity.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRate.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtweight_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtweight.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub



    Private Sub txtPqnty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPqnty.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtPwaight_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPwaight.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtPrate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrate.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim newPOscrin As New printOrderSheet2()
        newPOscrin.ShowDialog()
    End Sub

    Private Sub ListView1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.LostFocus
        ListView1.Visible = False
    End Sub


    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' The empty loop leaves indxx holding the last selected index, and the Click and KeyDown
        ' handlers read it. When the selection is cleared, the loop does not run and indxx keeps
        ' its previous value.
        insxx = ListView1.SelectedIndices
        For Each indxx In insxx
        Next
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ListView1.Visible = False
    End Sub

    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click

        Try
            ' The picker's columns map to quality, design, size, color and shape in that order. An
            ' out-of-range indxx is swallowed by the empty Catch, which leaves the inputs partly
            ' filled.
            txtquality.Text = ListView1.Items.Item(indxx).Text
            txtdesign.Text = ListView1.Items.Item(indxx).SubItems(1).Text
            txtsize.Text = ListView1.Items.Item(indxx).SubItems(2).Text
            txtcolor.Text = ListView1.Items.Item(indxx).SubItems(3).Text
            txtshape.Text = ListView1.Items.Item(indxx).SubItems(4).Text
            txtsize.Focus()
        Catch ex As Exception
        End Try

    End Sub
    Private Sub ListView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        ' Escape only hides the picker. Enter copies the indxx item the same way Click does, then
        ' hides the picker and moves to txtsize.
        If e.KeyCode = Keys.Escape Then
            ListView1.Visible = False
        ElseIf e.KeyCode = Keys.Enter Then
            Try
                txtquality.Text = ListView1.Items.Item(indxx).Text
                txtdesign.Text = ListView1.Items.Item(indxx).SubItems(1).Text
                txtsize.Text = ListView1.Items.Item(indxx).SubItems(2).Text
                txtcolor.Text = ListView1.Items.Item(indxx).SubItems(3).Text
                txtshape.Text = ListView1.Items.Item(indxx).SubItems(4).Text
            Catch ex As Exception
            End Try
            ListView1.Visible = False
            txtsize.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Loads autocomplete lists for order sheet numbers and PO numbers, and shows the largest
    ''' numeric pono in txtpono.
    ''' </summary>
    Function cmplt_ordsht() As Boolean
        Dim sql As String
        sql = "select distinct(osno) from ordersheet"
        Dim fde As New MySqlCommand(sql, con)
        Dim dr1 As MySqlDataReader
        dr1 = fde.ExecuteReader
        While dr1.Read()
            txtordersheet.AutoCompleteCustomSource.Add(dr1.GetString(0))
        End While
        dr1.Close()
        Dim millid As Integer
        Dim count As Integer = 0
        Dim sql1 As String
        Dim fdg As MySqlCommand
        Dim dr2 As MySqlDataReader

        sql1 = "select distinct(pono) from ordersheet"
        fdg = New MySqlCommand(sql1, con)
        dr2 = fdg.ExecuteReader
        Try

            ' Each non-empty pono is converted to Integer, so the maximum is numeric, not textual:
            ' "7", "12" and "30" give 30. A pono that does not convert jumps to the Catch, which
            ' closes the reader and resets the displayed value to 0. Entries added before the
            ' failure stay in the autocomplete list.
            While dr2.Read()
                If dr2.GetString(0) <> "" Then
                    millid = dr2.GetString(0)
                    txtpono.AutoCompleteCustomSource.Add(dr2.GetString(0))
                    If millid > count Then
                        count = millid
                    End If
                End If
            End While
            dr2.Close()
        Catch ex As Exception
            dr2.Close()
            millid = 0
            count = 0
        End Try
        ' The largest existing pono is displayed as is, without being incremented.
        txtpono.Text = count
    End Function

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim newBuTransr As New BuyerList()
        newBuTransr.ShowDialog()
        ' ShowDialog is modal, so this Focus call runs only after the buyer list has been closed.
        newBuTransr.Focus()
    End Sub
    Private Sub txtRate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRate.TextChanged

    End Sub

    Private Sub txtremarks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtremarks.TextChanged

    End Sub

    Private Sub list_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles list.KeyDown

    End Sub

    Private Sub list_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles list.SelectedIndexChanged

    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged

    End Sub

    Private Sub btnCreateCollection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateCollection.Click
        Dim newCollection As New createCollection()
        newCollection.ShowDialog()
        newCollection.Focus()
    End Sub

    ''' <summary>
    ''' Refills txtsize with the sizes from the siz table that fall on the side of the 28 threshold
    ''' chosen by the radio buttons. Each size's first dimension is compared against that threshold.
    ''' </summary>
    Function mtr_fet_lodsz()
        Dim strmtr As String
        Dim Strfet As String
        txtsize.Items.Clear()
        Dim sql As Object = "select distinct(siz) from siz"
        Dim cmd As New MySqlCommand(sql, con)
        Dim dr As MySqlDataReader
        dr = cmd.ExecuteReader
        While dr.Read()
            Dim count As Integer = 0
            Dim sizes As String = dr.GetString(0)
            Dim len = sizes.Length
            ' The scan runs to the end of the string, so the split happens at the last x or X. The
            ' part before it is the first dimension: "9x12" gives 9.
            For i As Integer = 1 To len
                If Mid(sizes, i, 1) = "x" Or Mid(sizes, i, 1) = "X" Then
                    strmtr = Mid(sizes, 1, i - 1)
                    Strfet = Mid(sizes, i + 1)
                End If
            Next
            ' The feet option and RadioButton1 keep sizes whose first dimension is at most 28. The
            ' meter option keeps those above 28, so "200x300" is listed only under meter.
            If rdFeet.Checked = True Or RadioButton1.Checked = True Then
                If CDbl(strmtr) <= 28 Then
                    txtsize.Items.Add(sizes)
                    txtsize.AutoCompleteCustomSource.Add(sizes)
                End If

            End If
            If rdMeter.Checked = True Then
                If CDbl(strmtr) > 28 Then
                    txtsize.Items.Add(sizes)
                    txtsize.AutoCompleteCustomSource.Add(sizes)
                End If
            End If
        End While
        dr.Close()
    End Function
    Private Sub txtpono_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpono.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtbuyercode.Focus()
        End If
    End Sub
    Private Sub Button1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button1.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtCollectionNo.Focus()
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        mtr_fet_lodsz()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        del()

    End Sub

    ''' <summary>
    ''' Setup runs in a fixed order. cmplt_ordsht runs after createBaleNo and sets txtpono before
    ''' loadTemp and dt_visbletr run.
    ''' </summary>
    Private Sub ordersheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadAll()
        createBaleNo()
        cmplt_ordsht()
        loadTemp()
        dt_visbletr()
    End Sub

    ''' <summary>
    ''' Deletes the selected line. A saved line (up to listRow) leaves sheetdetails and orderoptions
    ''' and the header total, unless some of it is already issued.
    ''' </summary>
    Function del() As Boolean
        ' Only the first selected row is considered, and nothing happens when no row is selected.
        If list.SelectedIndices.Count = 0 Then Exit Function
        Dim i As Integer = list.SelectedIndices(0)
        If MsgBox("Are you sure to Delete This Carpet?", MsgBoxStyle.YesNo, "Delete Data") = MsgBoxResult.No Then Exit Function
        ' Rows at or below listRow are stored, so they are checked and deleted in the database.
        ' Rows above it are only removed from the list.
        If i <= listRow Then
            Dim cmd As New MySqlCommand("select isueqnty from sheetdetails where osno=@osno and tno=@tno", con)
            cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmd.Parameters.AddWithValue("@tno", list.Items(i).SubItems(12).Text)
            ' Appending "" turns a missing or NULL result into an empty string, which Val reads as
            ' 0. A line with no stored issue quantity therefore counts as not issued.
            If Val(cmd.ExecuteScalar & "") > 0 Then
                MsgBox("This Order Already Issued,You Can't Delete.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Not Allow")
                Exit Function
            End If
            ' The three statements share one parameter set: the line's two rows are removed and
            ' its quantity is taken off the header total. The header update matches osno only, so
            ' every ordersheet row with that osno is reduced.
            For Each sql As String In {"delete from sheetdetails where osno=@osno and tno=@tno", "delete from orderoptions where osno=@osno and tno=@tno", "update ordersheet set totqnty=totqnty-@qty where osno=@osno"}
                cmd = New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
                cmd.Parameters.AddWithValue("@tno", list.Items(i).SubItems(12).Text)
                cmd.Parameters.AddWithValue("@qty", list.Items(i).SubItems(5).Text)
                cmd.ExecuteNonQuery()
            Next
            ' Removing a stored row shifts the later rows up by one, so listRow is lowered to keep
            ' the stored/unsaved boundary. For example, with rows 0 to 4 stored, deleting row 2
            ' leaves rows 0 to 3 stored.
            listRow = listRow - 1
        End If
        list.Items.RemoveAt(i)
        Panel12.Visible = False
    End Function

    ''' <summary>
    ''' Removes a line not yet saved from the list (and from the sheet total).
    ''' </summary>
    Private Sub Btnpdelt2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnpdelt2.Click
        ' ind is set elsewhere and has to point at an existing row. Subtracting the cell text
        ' relies on it converting to a number.
        TotQuantity = TotQuantity - list.Items(ind).SubItems(5).Text
        list.Items.RemoveAt(ind)
        Panel12.Visible = False
    End Sub

    Private Sub txtPqnty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPqnty.LostFocus
        ' Re-running the TextChanged logic on leaving the box rechecks the value and the bale
        ' range once more.
        txtPqnty_TextChanged(sender, e)
    End Sub

    Private Sub txtsize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsize.KeyPress
        ' Size keystrokes get exactly the same filtering as cmbPsize.
        cmbPsize_KeyPress(sender, e)
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub Panel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel4.Paint, Panel6.Paint, Panel12.Paint

    End Sub

    Private Sub cmbPsize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPsize.SelectedIndexChanged

    End Sub

    Private Sub txtpono_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpono.TextChanged

    End Sub
End Class
