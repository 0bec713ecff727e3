' Handles the issue side of the Issueorder form: it moves checked carpets from the candidate list
' into the issue list, reverses an issued carpet in the database, and checks a contractor's
' earlier orders. AddToIssueList validates the form, rejects carpets already in List1, copies the
' checked rows of list into List1 along with the form's rate, unit and order-sheet choices,
' records gucchi rows in listGuchhiHidden, and then removes the checked rows from list.
' btnPdelete_Click works from the row at ind in list and the slip and id boxes, and runs all its
' queries and writes through the shared connection con. check_orderStatus uses con1 for its inner
' query because a reader on con is still open at that point. The remaining handlers move focus,
' copy edited text into selected rows, show or hide listGuchhiHidden, and open other forms
' modally.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports Microsoft.Reporting.WinForms
Partial Public Class Issueorder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when rows were copied. Each early Exit Function leaves the result at its
    ''' default of False, so a caller can tell that validation stopped the add.
    ''' </summary>
    Public Function AddToIssueList() As Boolean
        If list.CheckedItems.Count = 0 Then
            MsgBox("Please Select Any Record To Issue.", MsgBoxStyle.Exclamation, "Select Record")
            Exit Function
        End If
        If txtId.Text = "" Then
            MsgBox("Please Enter Contractor Id.", MsgBoxStyle.Exclamation, "Contractor Id")
            Exit Function
        End If
        If txtSlipNo.Text = "" Then
            MsgBox("Please Enter Slip No.", MsgBoxStyle.Exclamation, "Slip No.")
            Exit Function
        End If
        Dim blDblMatch As Boolean = False
        Dim f As String
        Dim slipno1 As String
        ' First duplicate check: the carpet column of each List1 row is split at its first "-",
        ' and the trimmed rest is compared with txtBaleNo. For example, "A12- 305" yields "305",
        ' which matches a bale number of 305. Rows without a "-" are never compared.
        For j As Integer = 0 To List1.Items.Count - 1
            blDblMatch = False
            f = ""
            f = List1.Items(j).SubItems(1).Text
            For i = 1 To f.Length
                If Mid(f, i, 1) = "-" Then
                    f = Mid(f, i + 1)
                    f = Trim(f)
                    blDblMatch = True
                    Exit For
                End If
            Next
            If blDblMatch = True Then
                If txtBaleNo.Text = f Then
                    MsgBox("This Carpet already selected !", MsgBoxStyle.Exclamation, "Selection Error")
                    Return False
                End If
            End If
        Next
        ' The check is an exact text match, so a rate box holding "0" or "" passes without the
        ' prompt.
        If txtrate.Text = "0.00" Then
            If MsgBox("Rate is not Set? Without setting the Rate do you want to Continue", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                txtrate.Focus()
                Exit Function
            End If
        End If
        If CheckBox4.Checked Then
            pre_CarpetNo = Trim(pre_CarpetNo)
        End If
        slipno1 = Trim(txtBaleNo.Text)
        ' Second duplicate check: any checked row of list whose carpet column text equals the
        ' carpet column of any existing List1 row stops the add.
        For g As Integer = 0 To List1.Items.Count - 1
            For p As Integer = 0 To list.Items.Count - 1
                If list.Items(p).Checked = True And list.Items(p).SubItems(1).Text = List1.Items(g).SubItems(1).Text Then
                    MsgBox("This Carpet already selected !", MsgBoxStyle.Exclamation, "Selection Error")
                    Exit Function
                End If
            Next
        Next
        Dim totalRate As Decimal
        ' TryParse runs before any copying, so the Convert.ToDecimal of the same text further down
        ' cannot fail on this box.
        If Not Decimal.TryParse(txtTotalRate.Text, totalRate) Then
            MsgBox("Please Enter Total Rate.", MsgBoxStyle.Exclamation, "Total Rate")
            txtTotalRate.Focus()
            Exit Function
        End If
        Dim index1 As Integer
        ' index1 is taken from List1's count before anything is added, so it points at the row
        ' that Items.Add creates next.
        index1 = List1.Items.Count
        For i = 0 To list.Items.Count - 1
            If list.Items(i).Checked Then
                List1.Items.Add(list.Items(i).Text)
                ' With CheckBox4 set, the carpet column is built as pre_CarpetNo & "-" & bale
                ' number. That is the same shape the first duplicate check splits apart, so a
                ' later add with the same bale number is refused.
                If CheckBox4.Checked Then
                    List1.Items(index1).SubItems.Add(pre_CarpetNo & "-" & slipno1)
                Else
                    List1.Items(index1).SubItems.Add(list.Items(i).SubItems(1).Text)
                End If
                List1.Items(index1).SubItems.Add(list.Items(i).SubItems(2).Text)
                List1.Items(index1).SubItems.Add(list.Items(i).SubItems(3).Text)
                List1.Items(index1).SubItems.Add(list.Items(i).SubItems(4).Text)
                List1.Items(index1).SubItems.Add(list.Items(i).SubItems(5).Text)
                List1.Items(index1).SubItems.Add(list.Items(i).SubItems(6).Text)
                List1.Items(index1).SubItems.Add(list.Items(i).SubItems(7).Text)
                List1.Items(index1).SubItems.Add(list.Items(i).SubItems(8).Text)
                ' Columns 9 and 11 are reformatted to two decimals; for example, "12.5" becomes
                ' "12.50". Text that is not numeric makes Convert.ToDecimal throw, and the row is
                ' then left partly filled.
                List1.Items(index1).SubItems.Add(Format(Convert.ToDecimal(list.Items(i).SubItems(9).Text), "0.00"))
                List1.Items(index1).SubItems.Add(list.Items(i).SubItems(10).Text)
                List1.Items(index1).SubItems.Add(Format(Convert.ToDecimal(list.Items(i).SubItems(11).Text), "0.00"))
                List1.Items(index1).SubItems.Add(list.Items(i).SubItems(12).Text)
                ' Which source column fills List1's column 13 depends on cbSubJobOrder: with it
                ' set, source column 12 is used twice; otherwise source column 13 is used.
                If cbSubJobOrder.Checked Then
                    List1.Items(index1).SubItems.Add(list.Items(i).SubItems(12).Text)
                Else
                    List1.Items(index1).SubItems.Add(list.Items(i).SubItems(13).Text)
                End If
                ' The next column is chosen in this order: CheckBox3, then cbSubJobOrder, then
                ' CheckBox5, with the order-sheet box as the fallback. When several boxes are
                ' checked, the first match wins.
                If CheckBox3.Checked Then
                    List1.Items(index1).SubItems.Add(list.Items(i).SubItems(14).Text)
                ElseIf cbSubJobOrder.Checked Then
                    List1.Items(index1).SubItems.Add(list.Items(i).SubItems(13).Text)
                ElseIf CheckBox5.Checked = True Then
                    List1.Items(index1).SubItems.Add(list.Items(i).SubItems(14).Text)
                Else
                    List1.Items(index1).SubItems.Add(txtordersheet.Text)
                End If
                List1.Items(index1).SubItems.Add(Format(Convert.ToDecimal(txtTotalRate.Text), "0.00"))
                Dim x As String = ""
                ' Unit letter from the radio buttons. If none of the five is checked, an empty
                ' string is added, so the column still exists.
                If RadioButton1.Checked = True Then
                    x = "M"
                ElseIf RadioButton2.Checked = True Then
                    x = "F"
                ElseIf RadioButton5.Checked = True Then
                    x = "Y"
                ElseIf RadioButton4.Checked = True Then
                    x = "I"
                ElseIf rbPcs.Checked = True Then
                    x = "P"
                End If
                List1.Items(index1).SubItems.Add(x)
                Dim gucchi As Decimal
                For k As Integer = 0 To listGucchi.Items.Count - 1
                    ' In VB, comparing a string with Nothing also treats "" as equal, so both an
                    ' empty and a missing gucchi value give 0. Any other text is converted
                    ' implicitly to Decimal and throws if it is not numeric.
                    If listGucchi.Items(k).SubItems(1).Text = Nothing Then
                        gucchi = "0.00"
                    Else
                        gucchi = listGucchi.Items(k).SubItems(1).Text
                    End If
                    If Not listGucchi.Items.Count = 0 Then
                        ' ig must equal the index of the row just added to listGuchhiHidden for
                        ' the SubItems calls below to reach that row. It is therefore advanced
                        ' once for each added row, and it carries over between calls.
                        listGuchhiHidden.Items.Add(listGucchi.Items(k).Text)
                        listGuchhiHidden.Items(ig).SubItems.Add(listGucchi.Items(k).Text)
                        listGuchhiHidden.Items(ig).SubItems.Add(gucchi)
                        ' Each hidden gucchi row records the source carpet column plus the
                        ' contractor id, slip number and order sheet, which ties it to this issue.
                        listGuchhiHidden.Items(ig).SubItems.Add(list.Items(i).SubItems(1).Text)
                        listGuchhiHidden.Items(ig).SubItems.Add(txtId.Text)
                        listGuchhiHidden.Items(ig).SubItems.Add(txtSlipNo.Text)
                        listGuchhiHidden.Items(ig).SubItems.Add(txtordersheet.Text)
                        ig += 1
                    Else
                    End If
                Next
            End If
        Next
        ' The loop counts down: RemoveAt shifts later rows, while the loop bound was fixed at the
        ' start.
        For k As Integer = list.Items.Count - 1 To 0 Step -1
            If list.Items(k).Checked Then
                list.Items.RemoveAt(k)
            End If

        Next
        ' txtLcno is set to the bale number only after a successful add.
        txtLcno.Text = txtBaleNo.Text
        Return True
    End Function

    ''' <summary>
    ''' listGuchhiHidden is shown only while the pointer rests over List1; a double-click or leaving
    ''' List1 hides it again.
    ''' </summary>
    Private Sub List1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles List1.MouseDoubleClick
        listGuchhiHidden.Visible = False
    End Sub

    Private Sub List1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles List1.MouseHover

        listGuchhiHidden.Visible = True

    End Sub

    Private Sub List1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles List1.MouseLeave
        listGuchhiHidden.Visible = False

    End Sub

    ''' <summary>
    ''' Reverses an issued carpet, but only while nothing has been received for it. It checks issued
    ''' material, then received quantity, then lowers sheetdetails, deletes the issueorder row, the
    ''' trackbale and carpetno rows and the isudetails row, and lowers ordersheet. Each write has
    ''' its own Try. A failed sheetdetails or issueorder step stops the delete; a later failed
    ''' step does not stop the ones after it. Steps already run stay applied.
    ''' </summary>
    Private Sub btnPdelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPdelete.Click


        ' Answering No does nothing; all the work sits in the Else branch.
        If MsgBox("Are you sure to Delete This Carpet?", MsgBoxStyle.YesNo, "Delete Data") = MsgBoxResult.No Then
        Else
            ' The message shows when either field is blank; both must be filled to go on.
            If txtSlipNo.Text = "" Or txtId.Text = "" Then
                MsgBox("SlipNo or Id is blank,please select it")
            Else
                Dim fond As Boolean = False
                Dim quy As String
                Dim scmd As MySqlCommand
                Dim scmd2 As MySqlCommand
                Dim sdr As MySqlDataReader
                quy = "select * from issuedmaterial where id=@id and slipno=@slipno"

                scmd2 = New MySqlCommand(quy, con)
                scmd2.Parameters.AddWithValue("@id", txtId.Text)
                scmd2.Parameters.AddWithValue("@slipno", txtSlipNo.Text)


                ' This reader is only used to check whether any issuedmaterial row exists for the
                ' id and slip. The first row is enough, so the loop exits at once.
                sdr = scmd2.ExecuteReader()

                While sdr.Read()
                    fond = True
                    Exit While

                End While
                sdr.Close()
                If fond = True Then
                    If MsgBox("Material already issued to this Slip No,do you want to continue Deleting Data ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Exit Sub
                    End If

                End If
                Dim youo As Integer = 0
                Dim i3 As Integer = 0
                Dim qr5 As String
                Dim scmd11 As MySqlCommand
                Dim sdr11 As MySqlDataReader
                ' Received quantities are summed over every matching recieved row, keyed by the
                ' row's column 12, column 13, the slip number and column 15. Any nonzero total
                ' refuses the delete with "Carpet Already Received".
                qr5 = "select quantity from recieved where tno=@tno and osno=@osno and slipno=@slipno and ddat=@ddat"
                scmd11 = New MySqlCommand(qr5, con)
                scmd11.Parameters.AddWithValue("@tno", list.Items(ind).SubItems(12).Text)
                scmd11.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
                scmd11.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                scmd11.Parameters.AddWithValue("@ddat", list.Items(ind).SubItems(15).Text)
                sdr11 = scmd11.ExecuteReader
                While sdr11.Read()
                    youo = youo + sdr11.GetValue(0)
                End While
                sdr11.Close()
                If youo = 0 Then
                    i3 = 0
                    Dim qr4 As String
                    Dim scmd9 As MySqlCommand
                    Dim sdr7 As MySqlDataReader
                    qr4 = "select quantity from issueorder where slipno=@slipno and tno=@tno and osno=@osno and dd=@dd"
                    scmd9 = New MySqlCommand(qr4, con)
                    scmd9.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                    scmd9.Parameters.AddWithValue("@tno", list.Items(ind).SubItems(12).Text)
                    scmd9.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
                    scmd9.Parameters.AddWithValue("@dd", list.Items(ind).SubItems(15).Text)
                    sdr7 = scmd9.ExecuteReader
                    While sdr7.Read()
                        i3 = i3 + sdr7.GetString(0)
                    End While
                    sdr7.Close()
                    i3 = 0
                    Try
                        Dim qrst As String
                        Dim cmdd As MySqlCommand
                        Dim st As String
                        Dim scqq As MySqlCommand
                        Dim sdrq As MySqlDataReader
                        i3 = 0
                        ' If several sheetdetails rows match, the last one read supplies i3. With
                        ' no match, i3 stays 0 and the update below writes a negative value.
                        qrst = "select isueqnty from sheetdetails where osno=@osno and tno=@tno"
                        scqq = New MySqlCommand(qrst, con)
                        scqq.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
                        scqq.Parameters.AddWithValue("@tno", list.Items(ind).SubItems(12).Text)
                        sdrq = scqq.ExecuteReader
                        Try
                            While sdrq.Read()
                                i3 = sdrq.GetString(0)
                            End While
                        Finally
                            ' The reader is closed in Finally because the connector allows only
                            ' one open reader per connection, and the update on con follows
                            ' immediately.
                            sdrq.Close()
                        End Try
                        st = "update sheetdetails set isueqnty=@qnty where osno=@osno and tno=@tno"

                        cmdd = New MySqlCommand(st, con)
                        ' The new issued quantity is the stored value minus the row's first
                        ' column. For example, isueqnty "10" with row text "2" gives "8". Both
                        ' strings are converted implicitly for the subtraction.
                        cmdd.Parameters.AddWithValue("@qnty", CStr(i3 - list.Items(ind).Text))
                        cmdd.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
                        cmdd.Parameters.AddWithValue("@tno", list.Items(ind).SubItems(12).Text)

                        cmdd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("unable to Delete data in sheetdetails", MsgBoxStyle.Information)
                        ' Stopping here leaves the row in list and skips every later step.
                        Exit Sub
                    End Try
                    Try
                        Dim qr10 As String
                        Dim scmd16 As MySqlCommand

                        qr10 = "delete from issueorder where slipno=@slipno and tno=@tno and osno=@osno and dd=@dd"

                        scmd16 = New MySqlCommand(qr10, con)
                        scmd16.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                        scmd16.Parameters.AddWithValue("@tno", list.Items(ind).SubItems(12).Text)
                        scmd16.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
                        scmd16.Parameters.AddWithValue("@dd", list.Items(ind).SubItems(15).Text)

                        scmd16.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("unable to Delete data in issue order", MsgBoxStyle.Information)
                        Exit Sub
                    End Try
                    Dim j1, j2 As Integer
                    Try

                        ' txtpBale holds "changed-original". Text before the first "-" goes to j2
                        ' and text after it to j1, e.g. "105-87" gives j2 = 105 and j1 = 87. Both
                        ' parts must convert to Integer, otherwise a message is shown and neither
                        ' delete runs. Without a "-", the deletes are skipped.
                        Dim cbrr As String = txtpBale.Text
                        If InStr(cbrr, "-") = 0 Then Exit Try
                        For i = 1 To cbrr.Length
                            If Mid(cbrr, i, 1) = "-" Then
                                j2 = Mid(cbrr, 1, i - 1)
                                j1 = Mid(cbrr, i + 1)
                                j2 = Trim(j2)
                                j1 = Trim(j1)
                                Exit For
                            End If
                        Next

                        Dim sta13 As String
                        Dim cmd19 As MySqlCommand

                        Dim stra As String
                        Dim cmd6 As MySqlCommand
                        sta13 = "delete from trackbale where changed=@changed and orignial=@orignial "

                        cmd19 = New MySqlCommand(sta13, con)
                        ' The parts are sent as the text of the Integers, so a part written "007"
                        ' is matched as "7".
                        cmd19.Parameters.AddWithValue("@changed", CStr(j2))
                        cmd19.Parameters.AddWithValue("@orignial", CStr(j1))
                        cmd19.ExecuteNonQuery()
                        ' Only the original part (j1) keys the carpetno delete; the changed part
                        ' is used only for trackbale.
                        stra = "delete from carpetno where carpetno=@carpetno"
                        cmd6 = New MySqlCommand(stra, con)
                        cmd6.Parameters.AddWithValue("@carpetno", CStr(j1))
                        cmd6.ExecuteNonQuery()

                    Catch ex As Exception
                        MsgBox("unable to Delete data in trackbale", MsgBoxStyle.Information)
                    End Try

                    Try
                        Dim qr11 As String
                        Dim scmd17 As MySqlCommand

                        qr11 = "delete from isudetails where slipno=@slipno and wf=@wf and osno=@osno"

                        scmd17 = New MySqlCommand(qr11, con)
                        scmd17.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                        ' The wf column is matched against the same list column that supplies tno
                        ' elsewhere in this method.
                        scmd17.Parameters.AddWithValue("@wf", list.Items(ind).SubItems(12).Text)
                        scmd17.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)

                        scmd17.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("unable to Delete data in isudetails", MsgBoxStyle.Information)
                    End Try

                    Dim osRead As Boolean = False
                    Try
                        Dim qr12 As String
                        Dim scmd18 As MySqlCommand
                        Dim sdr8 As MySqlDataReader

                        ' i3 is reset here; the update below runs only when this read succeeds.
                        i3 = 0
                        ' As with sheetdetails, the last matching ordersheet row supplies i3.
                        qr12 = "select issueqnty from ordersheet where osno=@osno"
                        scmd18 = New MySqlCommand(qr12, con)
                        scmd18.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
                        sdr8 = scmd18.ExecuteReader
                        While sdr8.Read()
                            i3 = sdr8.GetString(0)
                        End While
                        sdr8.Close()
                        osRead = True
                    Catch ex As Exception
                        MsgBox("unable to read data in ordersheet", MsgBoxStyle.Information)
                    End Try

                    Try

                        Dim sta13 As String
                        Dim cmd19 As MySqlCommand

                        sta13 = "update ordersheet set issueqnty=@qnty where osno=@osno "
                        cmd19 = New MySqlCommand(sta13, con)
                        ' The new order-sheet quantity is the stored value minus txtPqnty. For
                        ' example, "50" minus "3" gives "47". Non-numeric text in txtPqnty throws
                        ' here, and the catch below then reports it.
                        cmd19.Parameters.AddWithValue("@qnty", CStr(i3 - txtPqnty.Text))
                        cmd19.Parameters.AddWithValue("@osno", list.Items(ind).SubItems(13).Text)
                        If osRead Then cmd19.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("unable to Delete data in ordersheet", MsgBoxStyle.Information)
                    End Try
                    ' The list row is removed and success is reported even when the trackbale,
                    ' isudetails or ordersheet step showed an error.
                    list.Items.RemoveAt(ind)
                    Panel19.Visible = False
                    MsgBox("Data Deleted Successfully ", MsgBoxStyle.Information)
                Else
                    MsgBox("Carpet Already Received", MsgBoxStyle.Information)
                End If
            End If
        End If

    End Sub

    Private Sub DateTimePicker1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dt.KeyDown
        ' Enter in the date picker moves focus to ddat instead of being handled by the picker.
        If e.KeyCode = Keys.Enter Then
            ddat.Focus()
        End If

    End Sub

    Private Sub btnadd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnadd.KeyDown
        If e.KeyCode = Keys.Enter Then
            list.Focus()
        End If
    End Sub

    Private Sub txtissuesize_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtissuesize.MouseDoubleClick

        Dim codlike As New Sizesetting
        ' The dialog is modal, so Focus runs only after Sizesetting has closed.
        codlike.ShowDialog()
        codlike.Focus()
    End Sub

    Private Sub txtissuesize_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtissuesize.TextChanged

        ' Each keystroke copies the box text into column 6 of every selected row in list.
        For Each index As Integer In list.SelectedIndices
            list.Items(index).SubItems(6).Text = txtissuesize.Text
        Next

    End Sub

    Private Sub RadioButton5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton5.Click
        If cbSubJobOrder.Checked Then
        ElseIf CheckBox3.Checked Then

        End If

    End Sub

    Private Sub RadioButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        If cbSubJobOrder.Checked Then

        ElseIf CheckBox3.Checked Then

        End If

    End Sub

    Private Sub RadioButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        If cbSubJobOrder.Checked Then

        ElseIf CheckBox3.Checked Then

        End If

    End Sub

    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim codlike As New DebitCreditMaterials
        codlike.ShowDialog()
        codlike.Focus()
    End Sub

    ''' <summary>
    ''' Walks every issueorder row for the contractor id, and for each row that passes both
    ''' CheckGreaterMonth tests on its date column, looks for a matching recieved row. The user is
    ''' asked whether to continue when none is found. The method returns True after the loop and
    ''' False when the user answers No; after an exception it shows the message and falls through to
    ''' the default False.
    ''' </summary>
    Function check_orderStatus() As Boolean
        Dim cmd, cmd2 As New MySqlCommand
        Dim sdr, sdr2 As MySqlDataReader
        Dim status As String
        Dim listitem As Integer = Me.list.Items.Count
        If listitem < 0 Then
            listitem = 0
        End If
        Dim found As Boolean
        Dim quy, quy2 As String
        found = False
        Try
            quy = "select * from  issueorder where id=@id"

            cmd = New MySqlCommand(quy, con)
            cmd.Parameters.AddWithValue("@id", txtId.Text)
            sdr = cmd.ExecuteReader()

            While sdr.Read()
                ' Column 9 is passed to CheckGreaterMonth twice, once as the later and once as the
                ' earlier value, which bounds it between a fixed start and today formatted as
                ' dd/MM/yyyy.
                If CheckGreaterMonth("01/04/2010", sdr.GetValue(9)) And CheckGreaterMonth(sdr.GetValue(9), Format(Date.Today, "dd/MM/yyyy")) Then
                    status = sdr.GetString(7) & "-" & sdr.GetString(8)
                    found = False

                    Try
                        ' con1 is used because sdr still holds con open. It is opened and closed
                        ' for each qualifying row, and the Catch closes it as well, so it is not
                        ' left open after a failure.
                        con1.Open()
                        quy2 = "select * from  recieved where osno=@osno and tno=@tno and ddat=@ddat "
                        cmd2 = New MySqlCommand(quy2, con1)
                        cmd2.Parameters.AddWithValue("@osno", sdr.GetString(1))
                        cmd2.Parameters.AddWithValue("@tno", sdr.GetString(4))
                        cmd2.Parameters.AddWithValue("@ddat", sdr.GetString(9))
                        sdr2 = cmd2.ExecuteReader()
                        ' A single matching recieved row (osno, tno and date) is enough to count
                        ' the order as deposited.
                        While sdr2.Read()
                            found = True
                            Exit While
                        End While
                        sdr2.Close()
                        con1.Close()
                    Catch ex As Exception
                        If sdr2 IsNot Nothing Then sdr2.Close()
                        con1.Close()
                    End Try
                    If found = False Then
                        If MsgBox("Previous Order No. " & sdr.GetString(1) & "  Is Not Deposit on Due Date do you want to Continue", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            ' The outer reader is closed before returning, since the early Return
                            ' skips the Close after the loop.
                            sdr.Close()
                            Return False
                        End If
                    End If
                End If
            End While
            sdr.Close()
            Return True
        Catch ex As Exception
            If sdr IsNot Nothing Then sdr.Close()
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function

    Private Sub txtqltchng_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqltchng.TextChanged
        For Each index As Integer In list.SelectedIndices
            ' Like the size box, this copies the quality text into column 3 of every selected row
            ' as it is typed; the design box below writes column 4.
            list.Items(index).SubItems(3).Text = txtqltchng.Text
        Next

    End Sub

    Private Sub txtdsgnchng_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdsgnchng.TextChanged
        For Each index As Integer In list.SelectedIndices
            list.Items(index).SubItems(4).Text = txtdsgnchng.Text
        Next

    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Closing does not end this handler, so a new Issueorder opens modally with every field in
        ' its initial state.
        Me.Close()
        Dim g As New Issueorder
        g.ShowDialog()
        g.Focus()
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click


        Dim codlike As New Edit_Credit_Mat
        codlike.ShowDialog()
        codlike.Focus()

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click


        Dim codlike As New Editissuematerials
        codlike.ShowDialog()
        codlike.Focus()


    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' The MsgBoxResult is stored as a DialogResult; the two enums share the numeric value for
        ' Yes, so the comparison holds.
        Dim resutl As DialogResult = MsgBox("Are you sure to Go?", MsgBoxStyle.YesNo, "Conformation")
        If resutl = DialogResult.Yes Then
            Dim code As New ReportMode
            code.ShowDialog()
            code.Focus()
        End If

    End Sub

End Class
