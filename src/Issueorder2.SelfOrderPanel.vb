' Runs a self-entered order panel on the issue form, using the shared MySQL connection con.
' Ticking CheckBox11 shows the panel and sets the order sheet to "SELF". It then fills the next
' start and end bale and the next tno from sheetdetails, and recomputes them whenever the quantity
' box loses focus. Pressing Enter moves focus along quality, design, colour, size, shape,
' quantity, rate and then the save button. The save button checks the required boxes, asks for
' confirmation and calls SaveDataorder. check_size checks the size text, and savQDSCS stores the
' five attribute texts in their own tables.
Imports MySql.Data.MySqlClient
Partial Public Class Issueorder2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs five single-value inserts, for quality, design, size, colour and shape. Each insert has
    ''' its own Try, so an exception in one is discarded and the remaining inserts still run. No
    ''' caller sees an error.
    ''' </summary>
    Public Function savQDSCS() As Boolean

        Try

            Dim strsav As Object
            Dim insert As MySqlCommand

            ' With no column list, the insert only succeeds when the quality table has exactly one
            ' column. The same holds for the design, siz, color and shape inserts below.
            strsav = "insert into quality values(@value)"


            insert = New MySqlCommand(strsav, con)
            ' The text goes in as a bound parameter, so quotes or other SQL characters in the box
            ' are stored as plain data.
            insert.Parameters.AddWithValue("@value", txtquality.Text)
            insert.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try


            Dim strsav As Object
            Dim insert As MySqlCommand

            strsav = "insert into design values(@value)"


            insert = New MySqlCommand(strsav, con)
            insert.Parameters.AddWithValue("@value", txtdesign.Text)
            insert.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try


            Dim strsav As Object
            Dim insert As MySqlCommand

            strsav = "insert into siz values(@value)"


            insert = New MySqlCommand(strsav, con)
            insert.Parameters.AddWithValue("@value", txtsize.Text)
            insert.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try


            Dim strsav As Object
            Dim insert As MySqlCommand

            strsav = "insert into color values(@value)"


            insert = New MySqlCommand(strsav, con)
            insert.Parameters.AddWithValue("@value", txtcolor.Text)
            insert.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try


            Dim strsav As Object
            Dim insert As MySqlCommand

            strsav = "insert into shape values(@value)"


            insert = New MySqlCommand(strsav, con)
            insert.Parameters.AddWithValue("@value", txtshape.Text)
            insert.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Checks the required boxes in a fixed order. The first empty one gets a message and focus,
    ''' and the handler exits, so each click shows at most one message. Shape and rate are not
    ''' checked. A box holding only spaces is not equal to "" and passes.
    ''' </summary>
    Private Sub btnsav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim msgRet As DialogResult

        Try
            If (txtquality.Text = "") Then
                MsgBox("Please Enter Quality Field ." & "", MsgBoxStyle.Exclamation, "Required")
                txtquality.Focus()
                Exit Sub
            End If
            If (txtdesign.Text = "") Then
                MsgBox("Please Enter Design Field ." & "", MsgBoxStyle.Exclamation, "Required")
                txtdesign.Focus()
                Exit Sub
            End If
            If (txtcolor.Text = "") Then
                MsgBox("Please Enter Colour Field ." & "", MsgBoxStyle.Exclamation, "Required")
                txtcolor.Focus()
                Exit Sub
            End If
            If (txtsize.Text = "") Then
                MsgBox("Please Enter Size Field ." & "", MsgBoxStyle.Exclamation, "Required")
                txtsize.Focus()
                Exit Sub
            End If

            If (txtqunt.Text = "") Then
                MsgBox("Please Enter Quantity Field ." & "", MsgBoxStyle.Exclamation, "Required")
                txtqunt.Focus()
                Exit Sub
            End If
            If (txtId.Text = "") Then
                MsgBox("Please Enter Issue to Weaver ." & "", MsgBoxStyle.Exclamation, "Required")
                txtId.Focus()
                Exit Sub
            End If
            If (txtSlipNo.Text = "") Then
                MsgBox("Please Enter Slip No." & "", MsgBoxStyle.Exclamation, "Required")
                txtSlipNo.Focus()
                Exit Sub
            End If
            If (txtordersheet.Text = "") Then
                MsgBox("Please Enter Order Sheet No." & "", MsgBoxStyle.Exclamation, "Required")
                txtordersheet.Focus()
                Exit Sub
            End If
            If (txtbuyercode.Text = "") Then
                MsgBox("Please Enter Buyer Code!", MsgBoxStyle.Exclamation, "Required")
                txtbuyercode.Focus()
                Exit Sub
            End If

            msgRet = MsgBox("Are you sure to save data?", MsgBoxStyle.YesNo, "Conformation")
            ' Nothing is saved unless the user answers Yes. Errors from SaveDataorder are
            ' shown by the Catch.
            If msgRet = MsgBoxResult.Yes Then
                Call SaveDataorder()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Save Error")
        End Try
    End Sub

    ''' <summary>
    ''' Finds the next tno for the current order sheet and writes it to txttno. Each distinct tno is
    ''' read as a string and converted with CInt.
    ''' </summary>
    Public Function cmplt_tno() As Boolean
        Dim temp As Integer
        Dim temp2 As Integer
        temp = 0
        temp2 = 0
        Dim str As String
        Dim cmd As MySqlCommand
        Dim rdr As MySqlDataReader
        ' The filter uses txtordersheet, which is "SELF" in self-order mode, so tno numbering runs
        ' separately for each order sheet.
        str = "select distinct(tno) from sheetdetails where osno= @osno"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
        ' The reader is opened before the Try, so an error from the query itself reaches the
        ' caller instead of the Catch below.
        rdr = cmd.ExecuteReader
        Try
            While rdr.Read
                ' temp keeps the highest value read, whatever order the rows arrive in. A
                ' non-numeric value throws, is caught, and resets temp to 0.
                temp = Math.Max(temp, CInt(rdr.GetString(0)))

            End While
            rdr.Close()
        Catch ex As Exception
            rdr.Close()
            temp = 0
        End Try
        ' No rows or a failed conversion gives 0, so txttno becomes 1; a highest tno of 7 gives 8.
        temp2 = temp + 1
        ' Assigning the Integer to Text relies on an implicit conversion to String.
        txttno.Text = temp2
    End Function
    ''' <summary>
    ''' Sets the start and end bale boxes to one past the highest endbale. Unlike cmplt_tno, the
    ''' query has no filter, so bale numbers continue across every order sheet in sheetdetails.
    ''' </summary>
    Public Function cretBaleNo() As Boolean
        Dim maxnum As Integer
        Dim qr As Object
        Dim temp As Integer

        maxnum = 0
        qr = "select endbale from sheetdetails"
        Dim cmd As MySqlCommand
        cmd = New MySqlCommand(qr, con)
        Dim rdr As MySqlDataReader
        rdr = cmd.ExecuteReader
        Try
            While rdr.Read
                ' maxnum keeps the highest value read. If a row fails to convert, the highest value
                ' read before it is kept.
                maxnum = Math.Max(maxnum, CInt(rdr.GetString(0)))
            End While
            rdr.Close()
        Catch ex As Exception

        Finally
            rdr.Close()
        End Try
        ' For example, a highest endbale of 120 puts 121 in both boxes, and an empty table gives 1.
        ' txtqunt_LostFocus then moves endbal to the last of the quantity's bales.
        temp = maxnum + 1
        strtbal.Text = temp
        endbal.Text = temp
    End Function
    ''' <summary>
    ''' Ticking the box turns on self-order mode. It shows Pnlissuorder, hides Panel7, rebuilds both
    ''' list headers, clears list, and locks CheckBox1 off. Unticking restores the panels, buttons
    ''' and RadioButton1 but leaves txtordersheet as it is.
    ''' </summary>
    Private Sub CheckBox11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If CheckBox11.Checked = True Then
            Pnlissuorder.Visible = True
            Panel7.Visible = False
            Call CreateListHeaders()
            Call CreateAddListHeaders()
            ' This must come before cmplt_tno is called below, because that query filters on
            ' txtordersheet.
            txtordersheet.Text = "SELF"
            list.Clear()
            CheckBox1.Checked = False
            CheckBox1.Enabled = False
            txtSlipNo.Focus()
            Call cretBaleNo()
            Call cmplt_tno()
            Button2.Enabled = False
            btnadd.Enabled = False
            RadioButton2.Checked = True
        Else

            Panel7.Visible = True
            CheckBox1.Enabled = True
            Pnlissuorder.Visible = False
            Button2.Enabled = True
            btnadd.Enabled = True
            RadioButton1.Checked = True
        End If

    End Sub

    Private Sub txtqunt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            txtratt.Focus()
        End If
    End Sub

    Private Sub txtqunt_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' cretBaleNo must run before the addition below, because it resets endbal to the start
        ' bale. If focus leaves the box several times, the end bale is rebuilt each time instead
        ' of growing.
        Call cretBaleNo()
        Call cmplt_tno()

        Try
            ' For example, start bale 121 and quantity 5 give end bale 125. A quantity that isn't
            ' numeric throws here, and endbal stays equal to strtbal.
            endbal.Text = (CDbl(endbal.Text) * 1 + CDbl(txtqunt.Text) - 1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtqunt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Closes the self-order panel, clears CheckBox11 and selects RadioButton1.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Pnlissuorder.Visible = False
        CheckBox11.Checked = False
        RadioButton1.Checked = True
    End Sub

    Private Sub txtsize_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            txtshape.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Lets through only digits, x, X, the dot and backspace, and swallows every other typed key.
    ''' For example, "5.2x7.6" can be typed, but an apostrophe or a space is dropped.
    ''' </summary>
    Private Sub txtsize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' check_size shows its own error message. Nothing here acts on the returned state, so focus
    ''' still moves on after a bad size.
    ''' </summary>
    Private Sub txtsize_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim state As Boolean
        Try
            state = check_size(txtsize.Text)
            If state = False Then

            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtsize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtquality_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            txtdesign.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Quality can only be picked after an order sheet is set. In self-order mode the sheet is
    ''' already "SELF", so this check passes.
    ''' </summary>
    Private Sub txtquality_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If txtordersheet.Text = "" Then
            txtordersheet.Focus()
            MsgBox("Please Select Order No Field ", MsgBoxStyle.Information)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Accepts a size as one number or as two numbers joined by a single x or X, with at most one
    ''' dot in each number. For example, "5.2x7.6" passes. "5x6x7" fails the x count, "5.2.1x7"
    ''' fails on its first side, and "5x" fails on an empty side. Digits are not checked here; the
    ''' KeyPress filter limits what can be typed.
    ''' </summary>
    Public Function check_size(ByVal strSize As String) As Boolean
        Dim first_size As String
        Dim second_size As String
        Dim temp As Integer
        Dim find_x As Boolean
        Dim i As Integer
        If txtsize.Text = "" Then
            MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
            Return False
        End If
        find_x = False

        ' Mid is 1-based. The loop stops at the first x, so first_size and second_size split the
        ' entry around that x.
        For i = 1 To strSize.Length
            If Mid(strSize, i, 1) = "x" Or Mid(strSize, i, 1) = "X" Then
                ' An x at the very start or end gives an empty side, and empty sides are
                ' rejected below.
                first_size = Trim(Mid(strSize, 1, i - 1))
                second_size = Trim(Mid(strSize, i + 1))
                find_x = True
                Exit For
            End If
        Next
        temp = 0
        If find_x = True Then
            ' Trim is applied first, so a side made only of spaces, as in "5x ", also counts as
            ' empty.
            If first_size = "" Or second_size = "" Then
                MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
                Return False
            End If

            ' This count covers the whole string, so a second x anywhere fails, even though the
            ' split above used only the first x.
            For i = 1 To strSize.Length
                If Mid(strSize, i, 1) = "x" Or Mid(strSize, i, 1) = "X" Then
                    temp = temp + 1
                Else
                End If
            Next
            If temp > 1 Then
                MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
                Return False
            End If
            temp = 0
            ' temp is reset before each count, so the dots on one side don't add to the other
            ' side's count.
            For i = 1 To first_size.Length
                If Mid(first_size, i, 1) = "." Then
                    temp = temp + 1
                End If
            Next
            If temp > 1 Then
                MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
                Return False
            End If
            temp = 0
            For i = 1 To second_size.Length
                If Mid(second_size, i, 1) = "." Then
                    temp = temp + 1
                End If
            Next
        Else
            For i = 1 To strSize.Length
                If Mid(strSize, i, 1) = "." Then
                    temp = temp + 1
                End If
            Next
        End If
        ' temp holds the dot count of the second side here. Without an x it holds the dot count
        ' of the whole entry.
        If temp > 1 Then
            MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Uses the same order-sheet check as the mouse click, so picking quality with the keyboard is
    ''' guarded as well.
    ''' </summary>
    Private Sub txtquality_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If txtordersheet.Text = "" Then
            txtordersheet.Focus()
            MsgBox("Please Select Order No Field ", MsgBoxStyle.Information)
            Exit Sub
        End If
    End Sub

    Private Sub txtdesign_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            txtcolor.Focus()
        End If
    End Sub

    Private Sub txtdesign_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtcolor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            txtsize.Focus()
        End If
    End Sub

    Private Sub txtcolor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub txtshape_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            txtqunt.Focus()
        End If
    End Sub

    Private Sub txtshape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Enter on the rate box ends the keyboard chain on the save button.
    ''' </summary>
    Private Sub txtratt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            btnsav.Focus()
        End If
    End Sub

    Private Sub txtratt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
