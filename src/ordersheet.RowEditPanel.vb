' Drives the order-sheet form's buyer summary, the area readout and the panel that edits one row
' of the order ListView. Double-clicking a row copies its columns into the panel controls and
' records the row index in ind and its quantity in gloQnty. The update button then calls
' Update_List, which reads those same values. Update_List checks sheetdetails for quantities
' already issued before it rewrites the row or appends a quantity-difference row. TextBox1 to
' TextBox3 hold the PO number, order-sheet number and buyer code from the double-click, and
' Update_List restores them only when nothing for the row has been issued.
Partial Public Class ordersheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Quantity the edited row had when it was double-clicked; the comma-bale branch of Update_List
    ''' subtracts it from the new quantity.
    ''' </summary>
    Dim gloQnty As Integer

    ''' <summary>
    ''' Buyer columns are read by position: 1 is the name, 2 to 5 the address lines, 6 and 8 the
    ''' phones. If no buyer matches, Read returns False, GetValue throws, and the catch leaves the
    ''' labels and the summary unchanged.
    ''' </summary>
    Private Sub txtbuyercode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtbuyercode.SelectedIndexChanged
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim str As String = "select * from buyer where bcode=@bcode"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@bcode", txtbuyercode.Text)
        Try

            Dim dr As MySql.Data.MySqlClient.MySqlDataReader
            dr = cmd.ExecuteReader
            dr.Read()


            lblBuyerName.Text = "Buyer Name : " & dr.GetValue(1)
            lblAddress.Text = "Address : " & dr.GetValue(2) & "," & vbCr & "              " & dr.GetValue(3) & ", " & dr.GetValue(4) & ", " & vbCr & "              " & dr.GetValue(5)
            lblContact.Text = "Contact : " & dr.GetValue(6) & " (Off), " & dr.GetValue(8) & " (mob)"
            dr.Close()

            ListView2.Items.Clear()

            Dim cmday As MySql.Data.MySqlClient.MySqlCommand
            Dim drty As MySql.Data.MySqlClient.MySqlDataReader
            Dim str22 As String = "select osno,totqnty from ordersheet where buyercode=@buyercode"
            cmday = New MySql.Data.MySqlClient.MySqlCommand(str22, con)
            cmday.Parameters.AddWithValue("@buyercode", txtbuyercode.Text)
            drty = cmday.ExecuteReader
            ' Counts the buyer's order sheets and sums their totqnty. For example, two sheets of
            ' 100 and 250 show "No of Order : 2" and "Total Pcs. of order : 350", and Tot_pcs gets
            ' 350.
            Dim count As Integer = 0
            Dim qtysum As Integer = 0
            While drty.Read
                count = count + 1

                qtysum = qtysum + drty.GetValue(1)
            End While
            drty.Close()
            Tot_pcs = qtysum
            ListView2.Items.Add("No of Order : " & count)
            ListView2.Items.Add("Total Pcs. of order : " & qtysum)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Passes the buyer code through Buyer_bool and Buyer_Code and opens Buyer modally, so Focus
    ''' runs only after that dialog closes.
    ''' </summary>
    Function show_DataBuy() As Boolean

        Buyer_bool = True
        Buyer_Code = txtbuyercode.Text
        Dim f As Buyer = New Buyer()
        f.ShowDialog()
        f.Focus()
    End Function
    Private Sub btnBuyerFullDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuyerFullDetails.Click
        show_DataBuy()
    End Sub
    ''' <summary>
    ''' The radio buttons are tested in a fixed order and the first checked one picks the unit. If
    ''' none is checked, calculateArea is not called and the label shows whatever cAREA already
    ''' held.
    ''' </summary>
    Private Sub txtsize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsize.TextChanged
        Try
            If rdFeet.Checked = True Then
                calculateArea(txtsize.Text, "Feet")
            ElseIf rdMeter.Checked = True Then
                calculateArea(txtsize.Text, "Meter")
            ElseIf RadioButton1.Checked = True Then
                calculateArea(txtsize.Text, "Yard")
            ElseIf RadioButton2.Checked = True Then
                calculateArea(txtsize.Text, "Inch")
            ElseIf RadioButton3.Checked = True Then
                calculateArea(txtsize.Text, "Piece")
            End If

            lblArea.Text = "Area : " & cAREA
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' WinForms raises CheckedChanged on both the button being cleared and the one being checked,
    ''' so a unit switch recomputes twice. Unlike the size handler, this one also calls
    ''' mtr_fet_lodsz.
    ''' </summary>
    Private Sub rdMeter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdMeter.CheckedChanged
        Try
            If rdFeet.Checked = True Then
                calculateArea(txtsize.Text, "Feet")
            ElseIf rdMeter.Checked = True Then
                calculateArea(txtsize.Text, "Meter")
            ElseIf RadioButton1.Checked = True Then
                calculateArea(txtsize.Text, "Yard")
            ElseIf RadioButton2.Checked = True Then
                calculateArea(txtsize.Text, "Inch")
            ElseIf RadioButton3.Checked = True Then
                calculateArea(txtsize.Text, "Piece")
            End If

            lblArea.Text = "Area : " & cAREA
            mtr_fet_lodsz()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txtCollectionNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCollectionNo.KeyPress

    End Sub
    
    Private Sub txtCollectionNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCollectionNo.SelectedIndexChanged

    End Sub

    Private Sub rdFeet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdFeet.CheckedChanged
        Try
            If rdFeet.Checked = True Then
                calculateArea(txtsize.Text, "Feet")
            ElseIf rdMeter.Checked = True Then
                calculateArea(txtsize.Text, "Meter")
            ElseIf RadioButton1.Checked = True Then
                calculateArea(txtsize.Text, "Yard")
            ElseIf RadioButton2.Checked = True Then
                calculateArea(txtsize.Text, "Inch")
            ElseIf RadioButton3.Checked = True Then
                calculateArea(txtsize.Text, "Piece")
            End If

            lblArea.Text = "Area : " & cAREA
            mtr_fet_lodsz()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Does nothing for an empty order-sheet number. If the number exists and the user answers No,
    ''' it clears the number and the list and sets OSNO_Bool to False. If the number is not found,
    ''' GetString throws and the catch leaves OSNO_Bool as it was.
    ''' </summary>
    Function Check_OSNO() As Boolean

        If txtordersheet.Text = Nothing Then

            Exit Function
        End If
        Dim descri As String
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim str As String = "select osno from ordersheet where osno=@osno "
        cmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
        ' The shared connection is closed and reopened so the reader starts on a freshly opened
        ' connection whatever state earlier code left it in.
        con.Close()
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        con.Open()
        dr = cmd.ExecuteReader
        Try
            dr.Read()
            descri = dr.GetString(0)


            If txtordersheet.Text = descri Then


                Dim choice As Integer
                choice = MsgBox("Are you want Update this Order sheet no. '" & txtordersheet.Text & "' This is alresdy exist", MsgBoxStyle.YesNo, "Confirmation")
                If choice = vbNo Then
                    txtordersheet.Text = ""
                    list.Items.Clear()
                    OSNO_Bool = False
                End If

            ElseIf txtordersheet.Text <> descri Then

                OSNO_Bool = True

            End If
            dr.Close()
        Catch ex As Exception

        Finally
            dr.Close()

        End Try
    End Function
    Private Sub txtordersheet_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtordersheet.LostFocus


    End Sub

    Private Sub list_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles list.DoubleClick
        ' Which delete button is shown depends on whether ddt is visible.
        If ddt.Visible = True Then
            Btnpdelt2.Visible = False
            btnPdelete.Visible = True

        Else
            Btnpdelt2.Visible = True
            btnPdelete.Visible = False

        End If
        Panel12.Visible = True
        Panel12.Enabled = True

        ' With several rows selected, each pass overwrites the panel, so the last selected index
        ' ends up in ind.
        Dim a As ListView.SelectedIndexCollection = list.SelectedIndices
        For Each i As Integer In a

            ind = i
            Me.cmbPquality.Text = list.Items(i).Text

            Me.cmbPdesign.Text = list.Items(i).SubItems(1).Text

            Me.cmbPcolor.Text = list.Items(i).SubItems(2).Text
            Me.cmbPsize.Text = list.Items(i).SubItems(3).Text


            Me.cmbPshape.Text = list.Items(i).SubItems(4).Text
            Me.txtPqnty.Text = list.Items(i).SubItems(5).Text

            TextBox4.Text = list.Items(i).SubItems(5).Text

            lenth.Text = list.Items(i).SubItems(5).Text
            ' The quantity text is converted implicitly to Integer; this is the baseline that
            ' Update_List subtracts in its comma-bale branch.
            gloQnty = list.Items(i).SubItems(5).Text


            TextBox1.Text = txtpono.Text
            TextBox2.Text = txtordersheet.Text
            TextBox3.Text = txtbuyercode.Text
            ' Columns 6 to 10 (remarks, bale, weight, collection, rate) may not exist on shorter
            ' rows. Each is read in its own Try so a missing one only blanks its own control.
            Try
                txtPwaight.Text = list.Items(i).SubItems(8).Text
            Catch ex As Exception
                txtPwaight.Text = ""
            End Try
            Try
                Me.cmbPbale.Text = list.Items(i).SubItems(7).Text

                ' The bale text is split on "-" into its range ends, for example "101-150" becomes
                ' "101" and "150".
                strAltBale = list.Items(i).SubItems(7).Text.Split("-")
            Catch ex As Exception
                cmbPbale.Text = ""
            End Try
            Try

                Me.cmbPcollection.Text = list.Items(i).SubItems(9).Text

            Catch ex As Exception
                cmbPcollection.Text = ""
            End Try
            Try


                Me.txtPrate.Text = list.Items(i).SubItems(10).Text

            Catch ex As Exception
                txtPrate.Text = ""
            End Try
            Try


                Me.txtPremarks.Text = list.Items(i).SubItems(6).Text

            Catch ex As Exception
                txtPremarks.Text = ""
            End Try

        Next
    End Sub

    Public Function Clear() As Boolean
        txtPqnty.Text = ""
        cmbPquality.Text = ""
        cmbPdesign.Text = ""
        cmbPcolor.Text = ""
        cmbPcollection.Text = ""
        cmbPshape.Text = ""
        cmbPsize.Text = ""
        txtPrate.Text = ""
        txtPremarks.Text = ""
        cmbPbale.Text = ""
        txtPwaight.Text = ""
    End Function


    Private Sub btnPclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPclose.Click
        Panel12.Visible = False
        Clear()
    End Sub
    ''' <summary>
    ''' Relies on list_DoubleClick having set ind. Its tno lookups use RowTno, so rows without a
    ''' thirteenth column query with an empty tno.
    ''' </summary>
    Public Function Update_List() As Boolean

        Dim s As ListView.SelectedIndexCollection = list.SelectedIndices
        Dim i As Integer
        ' The empty loop only leaves i at the last selected index, or 0 when nothing is selected.
        ' i is then set to ind, so every tno lookup below uses the row being edited.
        For Each i In s
        Next
        i = ind
        Dim tot As Integer = 0

        ' Looks at the first distinct issued quantity only. If it is above zero, the edit is
        ' refused. Any database error here is swallowed, and the method goes on.
        Try
            Dim isscmd As MySql.Data.MySqlClient.MySqlCommand
            Dim issdr As MySql.Data.MySqlClient.MySqlDataReader
            Dim str As String = "select distinct(isueqnty) from sheetdetails where osno=@osno and tno=@tno"
            isscmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
            isscmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
            isscmd.Parameters.AddWithValue("@tno", RowTno(i))
            issdr = isscmd.ExecuteReader
            While issdr.Read
                If Not issdr.IsDBNull(0) Then tot = issdr.GetString(0)
                Exit While
            End While
            issdr.Close()
            If tot > 0 Then
                MsgBox("This Order Already Issued,You Can't Update.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Not Allow")
                Exit Function
            End If
        Catch ex As Exception

        End Try

        con1.Open()
        ' editmode becomes True when at least one sheetdetails row exists for this order sheet and
        ' tno, meaning the row is already saved.
        Dim editmode As Boolean = False
        Dim modecmd As MySql.Data.MySqlClient.MySqlCommand
        Dim moderdr As MySql.Data.MySqlClient.MySqlDataReader
        Dim strmode As String = "select * from sheetdetails where osno=@osno and tno=@tno"


        modecmd = New MySql.Data.MySqlClient.MySqlCommand(strmode, con1)
        modecmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
        modecmd.Parameters.AddWithValue("@tno", RowTno(i))
        moderdr = modecmd.ExecuteReader

        While moderdr.Read
            editmode = True
        End While
        moderdr.Close()
        con1.Close()
        If editmode = True Then

            Dim isscmd As MySql.Data.MySqlClient.MySqlCommand
            Dim issdr As MySql.Data.MySqlClient.MySqlDataReader
            Dim str As String = "select isueqnty from sheetdetails where osno=@osno and tno=@tno"
            isscmd = New MySql.Data.MySqlClient.MySqlCommand(str, con)
            isscmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
            isscmd.Parameters.AddWithValue("@tno", RowTno(i))
            issdr = isscmd.ExecuteReader
            Try

                issdr.Read()
                ' The comparisons convert the quantity text to a number. For example, with 40
                ' already issued, entering 30 is refused, while 40 or more passes. The Finally
                ' closes the reader even on Exit Function.
                If txtPqnty.Text < 0 Then
                    MsgBox("You are enter less then 0 Quantity!", MsgBoxStyle.Exclamation, "Quantity not valid")
                    Exit Function
                End If
                If txtPqnty.Text < issdr.GetValue(0) Then
                    MsgBox("In selected stock's '" & issdr.GetValue(0) & "'carpets is already issued." & vbCr & "You can't change quantity less then '" & issdr.GetValue(0) & "'", MsgBoxStyle.Information, "Not valid issue quantity")
                    issdr.Close()
                    Exit Function
                End If
                issdr.Close()
            Catch ex As Exception

            Finally
                issdr.Close()
            End Try
        End If

        ' mk records whether the bale text contains a comma, and it decides between appending a
        ' new row and overwriting row ind in place.
        Dim smt As Char() = cmbPbale.Text.ToCharArray()
        Dim mk As Boolean = False
        For z As Integer = 0 To smt.Length - 1
            If smt(z) = "," Then
                mk = True
            End If
        Next


        ' Both labels start blank and are refilled only when the issue check below finds nothing
        ' issued.
        strosno.Text = ""
        strpono.Text = ""


        If mk = True Then
            Dim s1 As Integer = list.Items.Count
            list.Items.Add(cmbPquality.Text)


            ' Rows alternate colours by index: a new row at index 4 is LightSkyBlue and one at
            ' index 5 is LightPink.
            If s1 Mod 2 = 0 Then
                list.Items(s1).BackColor = Color.LightSkyBlue
            Else
                list.Items(s1).BackColor = Color.LightPink

            End If
            list.Items(s1).SubItems.Add(cmbPdesign.Text)


            list.Items(s1).SubItems.Add(cmbPcolor.Text)
            list.Items(s1).SubItems.Add(cmbPsize.Text)
            list.Items(s1).SubItems.Add(cmbPshape.Text)
            ' The appended row carries only the change in quantity. For example, a row
            ' double-clicked at 100 and updated to 150 adds a row with 50.
            Dim minusqnty = CDbl(txtPqnty.Text) - gloQnty

            list.Items(s1).SubItems.Add(minusqnty)


            list.Items(s1).SubItems.Add(txtPremarks.Text)

            ' Only the text after the first comma becomes the bale column, so "12-20, 21-30"
            ' stores "21-30". The new row has eleven columns and no tno, so RowTno returns "" for
            ' it.
            Dim s2 As String = cmbPbale.Text
            Dim s333 As String() = s2.Split(",")
            list.Items(s1).SubItems.Add(s333(1).Trim)
            list.Items(s1).SubItems.Add(txtPwaight.Text)
            list.Items(s1).SubItems.Add(cmbPcollection.Text)
            list.Items(s1).SubItems.Add(txtPrate.Text)
            Dim updateIsssueBalanceQty As Integer = 1


            Dim balancecmd As MySql.Data.MySqlClient.MySqlCommand
            Dim balancedr As MySql.Data.MySqlClient.MySqlDataReader
            Dim balancestr As String = "select isueqnty from sheetdetails where osno=@osno and tno=@tno"
            balancecmd = New MySql.Data.MySqlClient.MySqlCommand(balancestr, con)
            balancecmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
            balancecmd.Parameters.AddWithValue("@tno", RowTno(i))
            balancedr = balancecmd.ExecuteReader
            ' Any row with a non-null issued quantity above zero shows a message and keeps the
            ' order and PO labels blank.
            While balancedr.Read
                If Not balancedr.IsDBNull(0) AndAlso balancedr.GetString(0) > 0 Then
                    MsgBox("You can't change the O.S.No. because this is already issued")
                    updateIsssueBalanceQty = 0
                End If
            End While
            balancedr.Close()
            If updateIsssueBalanceQty <> 0 Then

                ' These values come from the snapshot taken at double-click, so changes made to
                ' the form's fields since then are overwritten.
                strpono.Text = TextBox1.Text
                strosno.Text = TextBox2.Text

                txtbuyercode.Text = TextBox3.Text
            End If


        Else

            ' Overwrites every column of the edited row in place, in the same column layout
            ' list_DoubleClick reads.
            Me.list.Items(ind).Text = Me.cmbPquality.Text
            Me.list.Items(ind).SubItems(1).Text = cmbPdesign.Text
            Me.list.Items(ind).SubItems(2).Text = cmbPcolor.Text
            Me.list.Items(ind).SubItems(3).Text = cmbPsize.Text
            Me.list.Items(ind).SubItems(4).Text = cmbPshape.Text
            Me.list.Items(ind).SubItems(5).Text = txtPqnty.Text
            Me.list.Items(ind).SubItems(8).Text = txtPwaight.Text
            Me.list.Items(ind).SubItems(7).Text = cmbPbale.Text
            Me.list.Items(ind).SubItems(9).Text = cmbPcollection.Text
            Me.list.Items(ind).SubItems(10).Text = txtPrate.Text
            Me.list.Items(ind).SubItems(6).Text = txtPremarks.Text
            Dim updateIsssueBalanceQty As Integer = 1

            Dim balancecmd As MySql.Data.MySqlClient.MySqlCommand
            Dim balancedr As MySql.Data.MySqlClient.MySqlDataReader
            Dim balancestr As String = "select isueqnty from sheetdetails where osno=@osno and tno=@tno"
            balancecmd = New MySql.Data.MySqlClient.MySqlCommand(balancestr, con)
            balancecmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
            balancecmd.Parameters.AddWithValue("@tno", RowTno(i))
            balancedr = balancecmd.ExecuteReader
            While balancedr.Read
                If Not balancedr.IsDBNull(0) AndAlso balancedr.GetString(0) > 0 Then
                    MsgBox("You can't change the O.S.No. because this is already issued")
                    updateIsssueBalanceQty = 0
                End If
            End While
            balancedr.Close()
            If updateIsssueBalanceQty <> 0 Then

                strpono.Text = TextBox1.Text
                strosno.Text = TextBox2.Text

                txtbuyercode.Text = TextBox3.Text
            End If


        End If
    End Function

    ''' <summary>
    ''' Column 12 holds the row's tno; Count must exceed 12 for that index to exist, otherwise an
    ''' empty string is returned.
    ''' </summary>
    Private Function RowTno(ByVal r As Integer) As String
        If list.Items(r).SubItems.Count > 12 Then Return list.Items(r).SubItems(12).Text
        Return ""
    End Function

    Private Sub btnPupdate_AutoSizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPupdate.AutoSizeChanged

    End Sub

    ''' <summary>
    ''' The panel is hidden and the form switched to update mode even when Update_List refused the
    ''' change.
    ''' </summary>
    Private Sub btnPupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPupdate.Click
        Update_List()
        Panel12.Visible = False
        CheckBox1.Checked = True
        Button2.Text = "Update"
    End Sub

    Private Sub cmbPsize_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPsize.KeyPress
        ' Only digits, X or x, a decimal point and backspace can be typed, which allows sizes such
        ' as "5x8" or "5.6x7.9".
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or IsNumeric(e.KeyChar) Or e.KeyChar = vbBack Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub cmbPsize_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPsize.LostFocus
        Try

            ' Only warns; focus still moves on and the empty size stays.
            If cmbPsize.Text = "" Then
                MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the bale range as start-(start plus quantity). For example, "101-150" with quantity
    ''' 50 becomes "101-151". Without "-", the whole text is taken as the start. Non-numeric text
    ''' throws, and the catch leaves the bale unchanged.
    ''' </summary>
    Public Function nam() As Boolean
        Try
            Dim spt(1) As String

            spt = cmbPbale.Text.Split("-")
            Dim num1 As Integer
            Dim num3 As Integer
            num1 = spt(0)
            num3 = spt(0)

            Dim num5 As Integer
            num5 = num1 + CDbl(txtPqnty.Text)

            cmbPbale.Text = num3 & "-" & num5
        Catch ex As Exception

        End Try
    End Function
End Class
