' Drives the receiving step of a carpet receive form. Selecting a pending row in ListView1 fills
' the entry boxes. Button1 checks the quantity, carpet number and size, then moves the single
' checked row into ListView2. Carpet and LC numbers come from the cno table in MySQL over the
' shared connection con, and CHK_CNO looks carpet numbers up in the carpetno table. Button1 must
' store strqnty and strlc before auto_lc can move the LC range forward into STORE_LC, and readers
' on con are closed once read because the MySQL connector allows only one open reader per
' connection at a time.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds a second copy of the selected row's size (column 5), filled alongside txtSize.
    ''' </summary>
    Friend WithEvents Txtsiz2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' When checked, tags the remarks column of the selected ListView1 row as Incentive Pay.
    ''' </summary>
    Friend WithEvents rbincntv As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Shown only while RadioButton4 is checked; RadioButton3 and RadioButton5 hide it.
    ''' </summary>
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

#Region "Inubj"
    ''' <summary>
    ''' Bale number (column 1) of the last row selected in ListView1.
    ''' </summary>
    Dim updatebaleno As String
    ''' <summary>
    ''' Quantity copied from txtQnty by Button1; auto_lc adds it to both ends of the LC range.
    ''' </summary>
    Dim strqnty As Integer
    ''' <summary>
    ''' LC range text copied from txtLcno by Button1 for auto_lc to parse, e.g. A 42-A 42.
    ''' </summary>
    Dim strlc As String
    ''' <summary>
    ''' Result of auto_lc: the LC range moved forward by strqnty.
    ''' </summary>
    Dim STORE_LC As String

#End Region


#Region "FuncH"

    ''' <summary>
    ''' Scans every cno value, reads its digits in order as one number and its other characters as a
    ''' prefix, then proposes the next number. For rows A41 then B7 the digits give 41 and 7, so
    ''' txtcno and txtcno2 become 42 and txtLcno becomes B 42-B 42. The prefix comes from the last
    ''' row read, not from the largest, because it is rebuilt for each row. With no rows the number
    ''' proposed is 1 and the prefix is empty.
    ''' </summary>
    Public Function auto_crptno()
        Dim maxcno As Integer = 0
        Dim sstr As String = ""
        Dim strcno As String
        Dim sql As String = "select cno from cno"
        Dim cmd As New MySqlCommand(sql, con)
        Dim dr As MySqlDataReader
        dr = cmd.ExecuteReader
        While dr.Read
            Dim temcino As Integer = 0
            sstr = ""
            strcno = dr.GetValue(0)
            Dim length As Integer = Len(strcno)
            For x As Integer = 1 To length
                Dim ch As String
                Dim ch2 As Integer
                ch = Mid(strcno, x, 1)
                If ch = Nothing Then
                Else
                    If IsNumeric(ch) Then
                        ch2 = CInt(ch)
                        Try
                            ' Digits are joined by position, so A-12B3 yields 123; an overflow on
                            ' a very long digit run is swallowed and that digit is skipped.
                            temcino = temcino * 10 + ch2
                        Catch ex As Exception
                        End Try

                    Else

                    End If
                End If
                If (Not IsNumeric(ch)) Then
                    If (Mid(strcno, x, 1) <> "") Then
                        ' Every non-digit character, hyphens and inner spaces included, is kept in
                        ' order as the prefix; Trim below strips only its ends.
                        sstr = sstr + ch
                    End If
                End If
            Next
            If (temcino > maxcno) Then
                maxcno = temcino
            End If
        End While
        dr.Close()
        ' & binds looser than +, so this is (prefix + space) & (maxcno + 1): a numeric add, then a
        ' join.
        txtLcno.Text = Trim(sstr) + " " & maxcno + 1
        ' Sets both ends of the LC range to the same start value; auto_lc later moves each end by
        ' the quantity.
        txtLcno.Text = txtLcno.Text + "-" + txtLcno.Text
        txtcno.Text = CStr(maxcno + 1)
        txtcno2.Text = CStr(maxcno + 1)
    End Function

    Private Sub txtId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtSlipNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtOrderSheet_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOrderSheet.KeyDown
        ' Enter runs load_infoid and moves to the item list, unless CheckBox9 is checked, in which
        ' case focus goes to the buyer code instead.
        If e.KeyCode = Keys.Enter Then
            If CheckBox9.Checked = False Then
                load_infoid()
                ListView1.Focus()
            Else
                txtbuyercode.Focus()
            End If

        End If
    End Sub

    Private Sub txtOrderSheet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtQnty.Focus()
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged_1(sender As System.Object, e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' With several rows selected, the boxes end up holding the last one's values. Columns used
        ' are 0 quantity, 1 bale no, 5 size, 7 length unit, 8 weight, 9 penalty, 10 remarks, 14
        ' rejects and 18 rate, with column 19 going to txtcomm.
        indexes = ListView1.SelectedIndices
        i = 0
        For Each i In indexes
            txtQnty.Text = ListView1.Items(i).Text
            TextBox4.Text = ListView1.Items(i).Text
            txtBaleNo.Text = ListView1.Items(i).SubItems(1).Text
            txtSize.Text = ListView1.Items(i).SubItems(5).Text
            Txtsiz2.Text = ListView1.Items(i).SubItems(5).Text
            txtRecievedWt.Text = ListView1.Items(i).SubItems(8).Text
            txtPenalty.Text = ListView1.Items(i).SubItems(9).Text
            txtRemarks.Text = ListView1.Items(i).SubItems(10).Text
            txtRejectCarpet.Text = ListView1.Items(i).SubItems(14).Text
            txtrat.Text = ListView1.Items(i).SubItems(18).Text
            txtcomm.Text = ListView1.Items(i).SubItems(19).Text
            selectLen = ListView1.Items(i).SubItems(7).Text
            updatebaleno = ListView1.Items(i).SubItems(1).Text
        Next
        ' Turns the one-letter unit code into its word; any other code is left unchanged in
        ' selectLen.
        If selectLen = "M" Then
            selectLen = "Meter"
        ElseIf selectLen = "F" Then
            selectLen = "Feet"
        ElseIf selectLen = "Y" Then
            selectLen = "Yard"
        ElseIf selectLen = "I" Then
            selectLen = "Inch"
        ElseIf selectLen = "P" Then
            selectLen = "Piece"
        End If

        Try
            Dim firstBalchar() As String
            ' The carpet number box takes the part of the bale number before the first hyphen, so
            ' 105-110 gives 105. CInt throws for a non-numeric start, which skips the assignment
            ' and leaves txtcno2 as it was. An empty bale number gives an empty txtcno2.
            firstBalchar = txtBaleNo.Text.Split("-")
            firstBal = firstBalchar(0)
            Dim x As Boolean = False
            For i As Integer = 1 To firstBal.Length()
                int_firstBal = CInt(firstBal)

            Next
            txtcno2.Text = firstBal

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Returns False when the previous carpet number already exists in carpetno; that number is the
    ''' code prefix plus txtcno2 minus one, so code A with 42 looks for A41. Any error, such as a
    ''' non-numeric txtcno2, is caught, and the function then returns its default False.
    ''' </summary>
    Public Function CHK_CNO() As Boolean
        Try
            Dim length As Integer = Len(txtBaleNo.Text)
            For i As Integer = 1 To length

            Next

            Dim strcod2 As String
            Dim strcno As String
            Dim realcno As String

            strcod2 = txtcod2.Text
            ' The round trip through Double normalises the number, so 042 looks up 41, not 041.
            strcno = CStr(CDbl(txtcno2.Text) - 1)
            realcno = strcod2 + "" + strcno
            ' cno_exst is reset to 0 on each check and set to 1 when a duplicate is found.
            cno_exst = 0

            Dim sql As String = "select carpetno from  carpetno"
            Dim cmd As New MySqlCommand(sql, con)
            Dim dr As MySqlDataReader
            dr = cmd.ExecuteReader
            While dr.Read
                If dr.GetString(0) = realcno Then
                    cno_exst = 1
                    MsgBox("This carpetno already Exists!")
                    txtcno2.Focus()
                    ' The reader is closed before returning so later commands on con can open
                    ' their own.
                    dr.Close()
                    Return False
                End If
            End While
            dr.Close()
            Return True
        Catch ex As Exception

        End Try
    End Function

    ' the size is expected as 5.5x6.2

    Public Function check_size(ByVal strSize As String) As Boolean
        ' Checks only the shape of a size: at most one x or X, both sides non-empty when x is
        ' present, and at most one dot in each side, or in the whole value when there is no x. The
        ' parts are not checked to be numbers. So 5.5x6.2 and 7.5 pass, while 5x, 5.5.5x6 and
        ' 5x6x7 fail with a message, and an empty value passes.
        Dim len As Integer
        Dim feet As String
        Dim inch As String
        Dim modified As Boolean = False

        ''''''''find x value in strsize"
        For i As Integer = 1 To strSize.Length()
            If (Mid(strSize, i, 1) = "x" Or Mid(strSize, i, 1) = "X") Then
                ' Mid is one-based, so the parts are the trimmed text before and after the first
                ' x.
                feet = Trim(Mid(strSize, 1, i - 1))
                inch = Trim(Mid(strSize, i + 1))
                modified = True
                Exit For
            End If
        Next

        len = 0
        ''''''''check_x_value is correct
        If (modified = True) Then
            If feet = "" Or inch = "" Then
                MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
                Return False
            End If

            For j As Integer = 1 To strSize.Length()
                If (Mid(strSize, j, 1) = "x" Or Mid(strSize, j, 1) = "X") Then
                    ' Counts every x, so a second one anywhere fails, even though only the first
                    ' was used to split.
                    len = len + 1
                End If
            Next

            If (len > 1) Then
                MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
                Return False
            End If

            ''''''''check_". value is correct in feet"
            len = 0
            For k As Integer = 1 To feet.Length()
                If (Mid(feet, k, 1) = ".") Then
                    len = len + 1
                End If
            Next
            If (len > 1) Then
                MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
                Return False
            End If

            ''''''''check_". value is correct in inch"
            len = 0
            For e As Integer = 1 To inch.Length()
                If (Mid(inch, e, 1) = ".") Then
                    len = len + 1
                End If
            Next
        Else
            For e As Integer = 1 To strSize.Length()
                If (Mid(strSize, e, 1) = ".") Then
                    len = len + 1
                End If
            Next
        End If

        ' This also applies the inch dot count, since the check sits outside the If block. A size
        ' with no x may hold one dot at most.
        If (len > 1) Then
            MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
            Return False
        End If
        Return True
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' creatcno and strqnty below need a number in txtQnty.
        If Not IsNumeric(txtQnty.Text) Then
            MsgBox("Please Enter Valid Quantity!")
            Exit Sub
        End If
        ' Only a single space counts as blank here; other non-numbers are caught by the conversion
        ' below.
        If txtcno2.Text = " " Then
            txtcno2.Text = InputBox("Please Enter Carpet No")
        End If
        Try
            ' Round-trips through Double to normalise the number, e.g. 042 becomes 42; on failure
            ' the user is asked again, and the new text is not checked here.
            txtcno2.Text = CDbl(txtcno2.Text) + 1 - 1
        Catch ex As Exception
            txtcno2.Text = InputBox("Please Enter Carpet No")
        End Try

        If creatcno() = False Then
            Exit Sub
        End If

        If check_size(txtSize.Text) = False Then
            Exit Sub
        End If
        strqnty = 0
        strlc = ""

        Dim chcke As Boolean = False

        ' Exactly one checked row is required: none or several stop the add with a message. The
        ' row moved is the checked one, which need not be the row selected to fill the text boxes.
        For it As Integer = 0 To ListView1.Items.Count - 1

            If ListView1.Items(it).Checked = True Then
                chcke = True
                Exit For
            End If
        Next

        If chcke = False Then
            MsgBox("Please checked the checkbox!")
            Exit Sub
        End If
        Dim checkedcount As Integer = 0
        For it As Integer = 0 To ListView1.Items.Count - 1
            If ListView1.Items(it).Checked = True Then
                checkedcount = checkedcount + 1
            End If
        Next
        If checkedcount > 1 Then
            MsgBox("At a Time only one item can be added.Please unmark the others.")
            Exit Sub
        End If

        ' strqnty and strlc are the inputs auto_lc later works from.
        strqnty = txtQnty.Text
        strlc = txtLcno.Text

        AddListForreceive()

        ListView1.Focus()
    End Sub

    ''' <summary>
    ''' Parses strlc around the hyphen: on each side the digits form a number and the last
    ''' non-space, non-digit character is kept as the prefix, then strqnty is added to each number.
    ''' With strlc A 42-A 42 and strqnty 3, both sides become A 45, so STORE_LC is A 45-A 45.
    ''' Without a hyphen nothing is built and STORE_LC is just a hyphen; txtLcno is cleared and not
    ''' refilled here.
    ''' </summary>
    Public Function auto_lc()
        txtLcno.Text = ""
        ' maxcno is a String, but with one numeric operand VB adds numerically, so the digits
        ' still build up as a number.
        Dim maxcno As String = 0
        Dim length As Integer
        Dim sstr As String = ""
        Dim tem, lastlc As String

        Dim strExpectedno As String
        length = Len(strlc)
        For x As Integer = 1 To length
            If (Mid(strlc, x, 1) = "-") Then
                For y As Integer = 1 To x - 1

                    If IsNumeric(Mid(strlc, y, 1)) Then

                        maxcno = maxcno * 10 + Mid(strlc, y, 1)
                    Else
                        If Mid(strlc, y, 1) <> " " Then
                            sstr = Mid(strlc, y, 1)
                        End If

                    End If
                Next
                lastlc = sstr + " " + CStr(maxcno + strqnty)
                tem = ""
                ' Reset so the digits after the hyphen start a fresh number.
                maxcno = 0
                For z As Integer = (x + 1) To length

                    If IsNumeric(Mid(strlc, z, 1)) Then

                        maxcno = maxcno * 10 + Mid(strlc, z, 1)
                    Else
                        If Mid(strlc, z, 1) <> " " Then
                            tem = Mid(strlc, z, 1)
                        End If

                    End If
                Next

                strExpectedno = tem + " " + CStr(maxcno + strqnty)
            End If
        Next

        STORE_LC = lastlc + "-" + strExpectedno
    End Function

    ''' <summary>
    ''' Copies each checked ListView1 row to the end of ListView2, then removes only the first
    ''' checked row from ListView1; Button1 makes sure there is exactly one. ListView2 takes columns
    ''' 0 to 12 in order, then 17, 14, 15, 21, 20, 18 and 19, so its layout differs from ListView1
    ''' past column 12 and source rows need at least 22 columns. It returns no value, so its result
    ''' is False.
    ''' </summary>
    Public Function AddListForreceive() As Boolean

        Dim itemcount As Integer
        Dim itemadded As Integer = 0
        For i As Integer = 0 To ListView1.Items.Count - 1
            ' The new row's index is the count before the add, so the subitems go on the row just
            ' appended.
            itemcount = ListView2.Items.Count
            If ListView1.Items(i).Checked = True Then
                ListView2.Items.Add(ListView1.Items(i).Text)
                ListView2.Items(itemcount).SubItems.Add(ListView1.Items(i).SubItems(1).Text) 'Baleno
                ListView2.Items(itemcount).SubItems.Add(ListView1.Items(i).SubItems(2).Text)
                ListView2.Items(itemcount).SubItems.Add(ListView1.Items(i).SubItems(3).Text)
                ListView2.Items(itemcount).SubItems.Add(ListView1.Items(i).SubItems(4).Text)
                ListView2.Items(itemcount).SubItems.Add(ListView1.Items(i).SubItems(5).Text) 'size
                ListView2.Items(itemcount).SubItems.Add(ListView1.Items(i).SubItems(6).Text)
                ListView2.Items(itemcount).SubItems.Add(ListView1.Items(i).SubItems(7).Text) 'recievedlen
                ListView2.Items(itemcount).SubItems.Add(ListView1.Items(i).SubItems(8).Text) 'recievedwt
                ListView2.Items(itemcount).SubItems.Add(ListView1.Items(i).SubItems(9).Text) 'penalty
                ListView2.Items(itemcount).SubItems.Add(ListView1.Items(i).SubItems(10).Text) 'remarks
                ListView2.Items(itemcount).SubItems.Add(ListView1.Items(i).SubItems(11).Text)
                ListView2.Items(itemcount).SubItems.Add(ListView1.Items(i).SubItems(12).Text)
                ListView2.Items(itemcount).SubItems.Add(ListView1.Items(i).SubItems(17).Text)
                ListView2.Items(itemcount).SubItems.Add(ListView1.Items(i).SubItems(14).Text)
                ListView2.Items(itemcount).SubItems.Add(ListView1.Items(i).SubItems(15).Text)

                ListView2.Items(itemcount).SubItems.Add(ListView1.Items(i).SubItems(21).Text)
                ListView2.Items(itemcount).SubItems.Add(ListView1.Items(i).SubItems(20).Text)
                ListView2.Items(itemcount).SubItems.Add(ListView1.Items(i).SubItems(18).Text) 'rate
                ListView2.Items(itemcount).SubItems.Add(ListView1.Items(i).SubItems(19).Text)
            End If
        Next

        For i As Integer = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Checked = True Then
                ' Exit For stops after one removal, since the indexes shift once a row is removed.
                ListView1.Items.RemoveAt(i)
                Exit For
            End If
        Next
    End Function
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        auto_lc()

    End Sub

#End Region

    Private Sub txtLcno_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtLcno.TextChanged

    End Sub

    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click
        Dim l As New Form101
        ' ShowDialog blocks until Form101 closes, so the Focus call runs only after that.
        l.ShowDialog()
        l.Focus()
    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton4.CheckedChanged
        CheckBox1.Visible = True
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton3.CheckedChanged
        CheckBox1.Visible = False

    End Sub

    Private Sub RadioButton5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton5.CheckedChanged
        CheckBox1.Visible = False
    End Sub

    Private Sub RadioButton4_Click(sender As System.Object, e As System.EventArgs) Handles RadioButton4.Click

    End Sub

    Private Sub RadioButton5_Click(sender As System.Object, e As System.EventArgs) Handles RadioButton5.Click

    End Sub

    Private Sub RadioButton3_Click(sender As System.Object, e As System.EventArgs) Handles RadioButton3.Click
    End Sub


    Private Sub listOrdersheet_Click(sender As System.Object, e As System.EventArgs)

    End Sub
    Private Sub listOrdersheet_DoubleClick1(ByVal sender As Object, ByVal e As EventArgs) Handles listOrdersheet.DoubleClick
        panelOrdersheet.Visible = False

        ''''''''OrderSheet
        Dim osread As MySqlDataReader
        ' Fills the order sheet box with each distinct osno issued for this id and slip number,
        ' passed as parameters rather than joined into the text.
        Dim ossql = "select Distinct(osno) from Issueorder where id=@id and slipno=@slipno"
        Dim oscmd As New MySqlCommand(ossql, con)
        oscmd.Parameters.AddWithValue("@id", txtId.Text)
        oscmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        ' ExecuteReader sits outside the Try, so a query failure reaches the caller; once reading
        ' starts, the Finally closes the reader whether reading ends or fails.
        osread = oscmd.ExecuteReader
        txtOrderSheet.Items.Clear()
        Try
            While osread.Read
                txtOrderSheet.Items.Add(osread.GetValue(0))
            End While
            osread.Close()
        Catch ex As Exception
            osread.Close()
        Finally
            osread.Close()
        End Try

    End Sub


    Private Sub listOrdersheet_KeyDown1(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' Enter or Escape closes the panel and returns the form to receive mode: Receive enabled,
        ' Update disabled.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Then
            panelOrdersheet.Visible = False
            btnRecieve.Enabled = True
            btnUpdate.Enabled = False
        End If

    End Sub

    Private Sub listOrdersheet_SelectedIndexChanged_1(sender As System.Object, e As System.EventArgs) Handles listOrdersheet.SelectedIndexChanged

        Try
            ' For the selected row, sets the slip number and lists the order sheet (column 2) of
            ' every row with the same slip number (column 1). For example, rows S1/OS1, S1/OS2 and
            ' S2/OS3 give OS1 and OS2 when S1 is picked. Any error is swallowed.
            indexes = listOrdersheet.SelectedIndices
            i = 0
            For Each i In indexes
                txtSlipNo.Text = listOrdersheet.Items(i).SubItems(1).Text


                txtOrderSheet.Items.Clear()
                For j As Integer = 0 To listOrdersheet.Items.Count - 1
                    If listOrdersheet.Items(j).SubItems(1).Text = listOrdersheet.Items(i).SubItems(1).Text Then
                        txtOrderSheet.Items.Add(listOrdersheet.Items(j).SubItems(2).Text)
                    End If
                Next

            Next

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Label5_Click(sender As System.Object, e As System.EventArgs) Handles Label5.Click

    End Sub

    Private Sub rbincntv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbincntv.CheckedChanged
        If rbincntv.Checked = True Then
            Try
                indexes = ListView1.SelectedIndices
                i = 0
                ' The empty loop only leaves i on the last selected index, which the next line
                ' edits; column 10 is the remarks column shown in txtRemarks.
                For Each i In indexes

                Next


                If ListView1.SelectedIndices.Count > 0 Then
                    ListView1.Items(i).SubItems(10).Text = "Incentive Pay"
                End If
            Catch
            End Try

        End If
    End Sub


End Class
