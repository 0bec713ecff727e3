' Issues carpets to a contractor and writes issue changes back to MySQL. Rows checked in the list
' grid are copied into List1, with matching gucchi rows added to listGuchhiHidden. Checked rows
' can also be written back to the issueorder, isudetails, isumasterrate, sheetdetails and
' ordersheet tables. Adding goes through btnadd's handler, which validates the selection, calls
' AddToIssueList, then stores a master size in sizesetting and a quality/design pair in
' contractrate when they are missing. All database work runs on the shared connection con, which
' must be open. Form fields such as strqnty, strlc, ig and STORE_LC carry state between the
' methods.
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Imports TORVAVIK.components
Imports TORVAVIK.custom
Imports System.Data.OleDb

Partial Public Class Issueorder2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes each checked row of list back to the database after a Yes/No prompt. The columns are
    ''' read by fixed index: Text is the quantity, 1 the bale range, 3 quality, 4 design, 6 pay mode
    ''' and wp, 9 weaving rate and knots, 10 length, 11 commission and others, 12 tno, 13 osno, 14
    ''' dat and 15 dd. The slip number and contractor id come from txtSlipNo and txtId.
    ''' </summary>
    Public Function update_Data() As Boolean

        Dim ques As Boolean
        Dim str As String
        ' ques is True when the answer is No, so the exit below happens only on No and nothing is
        ' written.
        ques = MsgBox("Are you sure to Update This Carpet?", vbYesNo, "Delete Data") = vbNo

        If ques = True Then
            Exit Function
        End If
        Dim len As Integer = 0
        Dim s1 As String = ""
        Dim sb As String
        Dim eb As String
        Dim failed As Boolean = False


        For x As Integer = 0 To list.Items.Count - 1
            If list.Items(x).Checked = True Then
                len = list.Items(x).SubItems(1).Text.Length

                s1 = list.Items(x).SubItems(1).Text
                sb = Nothing
                eb = Nothing
                ' Splits the bale range at the first "-" or "X", so "12-15" gives sb "12" and eb
                ' "15". With neither character present, sb and eb stay Nothing, which is sent as "".
                For i = 1 To len
                    If Mid(list.Items(x).SubItems(1).Text, i, 1) = "-" Or Mid(list.Items(x).SubItems(1).Text, i, 1) = "X" Then
                        sb = Mid(list.Items(x).SubItems(1).Text, 1, i - 1)
                        eb = Mid(list.Items(x).SubItems(1).Text, i + 1)
                        GoTo nxt11
                    End If
                Next
nxt11:
                'update issue order table
                Try
                    ' Each table is updated in its own Try. A failure here skips the row's later
                    ' steps; any other failure shows a message and the loop goes on. Updates that
                    ' already ran stay applied.
                    Dim st As String = "update issueorder set quantity=@quantity,startbale=@startbale,endbale=@endbale,dat=@dat,dd=@dd,paymode=@paymode,len=@len where slipno=@slipno and tno=@tno and osno=@osno and id=@id"
                    Dim c As New MySqlCommand(st, con)
                    c.Parameters.AddWithValue("@quantity", list.Items(x).Text)
                    c.Parameters.AddWithValue("@startbale", If(sb, ""))
                    c.Parameters.AddWithValue("@endbale", If(eb, ""))
                    c.Parameters.AddWithValue("@dat", list.Items(x).SubItems(14).Text)
                    c.Parameters.AddWithValue("@dd", list.Items(x).SubItems(15).Text)
                    c.Parameters.AddWithValue("@paymode", list.Items(x).SubItems(6).Text)
                    c.Parameters.AddWithValue("@len", list.Items(x).SubItems(10).Text)
                    c.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                    c.Parameters.AddWithValue("@tno", list.Items(x).SubItems(12).Text)
                    c.Parameters.AddWithValue("@osno", list.Items(x).SubItems(13).Text)
                    c.Parameters.AddWithValue("@id", txtId.Text)
                    c.ExecuteNonQuery()

                    ' isudetails is matched on the same slip, osno and contractor, with wf
                    ' compared against the tno value from column 12.
                    Dim str4 As String = "update isudetails set wp=@wp,knots=@knots,others=@others where slipno=@slipno and wf=@wf and osno=@osno and id=@id"
                    Dim ss As New MySqlCommand(str4, con)
                    ss.Parameters.AddWithValue("@wp", list.Items(x).SubItems(6).Text)
                    ss.Parameters.AddWithValue("@knots", list.Items(x).SubItems(9).Text)
                    ss.Parameters.AddWithValue("@others", list.Items(x).SubItems(11).Text)
                    ss.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                    ss.Parameters.AddWithValue("@wf", list.Items(x).SubItems(12).Text)
                    ss.Parameters.AddWithValue("@osno", list.Items(x).SubItems(13).Text)
                    ss.Parameters.AddWithValue("@id", txtId.Text)
                    ss.ExecuteNonQuery()




                Catch ex As Exception
                    MsgBox("unable to save data in issue order", MsgBoxStyle.Information)
                    failed = True
                    Continue For


                End Try


                'update issue master rate table
                Try

                    ' The rate row is found by slip, osno, contractor, quality and design. A
                    ' failure here is reported, but the sheetdetails and ordersheet steps still
                    ' run for this row.
                    Dim st1 As String = "update isumasterrate set weavingrate=@weavingrate,comission=@comission where slipno=@slipno and osno=@osno and id=@id and qlty=@qlty and design=@design"
                    Dim c1 As New MySqlCommand(st1, con)
                    c1.Parameters.AddWithValue("@weavingrate", list.Items(x).SubItems(9).Text)
                    c1.Parameters.AddWithValue("@comission", list.Items(x).SubItems(11).Text)
                    c1.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                    c1.Parameters.AddWithValue("@osno", list.Items(x).SubItems(13).Text)
                    c1.Parameters.AddWithValue("@id", txtId.Text)
                    c1.Parameters.AddWithValue("@qlty", list.Items(x).SubItems(3).Text)
                    c1.Parameters.AddWithValue("@design", list.Items(x).SubItems(4).Text)
                    c1.ExecuteNonQuery()


                Catch ex As Exception
                    MsgBox("unable to save data in issue master rate", MsgBoxStyle.Information)
                    failed = True


                End Try

                'update in sheetdetail table
                Try
                    ' sheetdetails is matched on osno and tno without the slip, so it keeps
                    ' whichever quantity was written last for that pair.
                    Dim str1 As String = "update sheetdetails set isueqnty=@isueqnty where osno=@osno and tno=@tno"
                    Dim c2 As New MySqlCommand(str1, con)
                    c2.Parameters.AddWithValue("@isueqnty", list.Items(x).Text)
                    c2.Parameters.AddWithValue("@osno", list.Items(x).SubItems(13).Text)
                    c2.Parameters.AddWithValue("@tno", list.Items(x).SubItems(12).Text)
                    c2.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("unable to save data in sheetdetails", MsgBoxStyle.Information)
                    failed = True


                End Try
                '-------------issue qty from issueorder store in ordersheet-------------
                Dim sum As Integer = 0
                ' Sums quantity over every issueorder row for this osno across all tno and slips,
                ' so ordersheet receives the total issued, not just this slip's share.
                Dim str2 As String = "select quantity from issueorder where osno=@osno"
                ' This reader runs outside any Try, so a failed query or a non-numeric quantity
                ' ends update_Data with an exception instead of setting failed. Each quantity
                ' string is converted as it is added; for example, rows holding 3 and 5 give a sum
                ' of 8.
                Dim d1 As New MySqlCommand(str2, con)
                d1.Parameters.AddWithValue("@osno", list.Items(x).SubItems(13).Text)
                d1.Parameters.AddWithValue("@tno", list.Items(x).SubItems(12).Text)
                Dim rd As MySqlDataReader
                rd = d1.ExecuteReader
                While rd.Read
                    sum = sum + rd.GetString(0)
                End While
                ' The reader must be closed before the next command runs on con, because the
                ' connection allows only one open reader at a time.
                rd.Close()

                Try
                    ' ordersheet is matched on osno only. When several checked rows share an osno,
                    ' each writes the same total for that osno.
                    Dim str3 As String = "update ordersheet set issueqnty=@issueqnty where osno=@osno"
                    Dim c3 As New MySqlCommand(str3, con)
                    c3.Parameters.AddWithValue("@issueqnty", CStr(sum))
                    c3.Parameters.AddWithValue("@osno", list.Items(x).SubItems(13).Text)
                    c3.ExecuteNonQuery()

                Catch ex As Exception
                    MsgBox("unable to save data in ordersheet", MsgBoxStyle.Information)
                    failed = True
                End Try
            End If


        Next

        ' This is shown after the loop only when no table update failed, and the list is then
        ' cleared. Otherwise the list is kept so the rows can be updated again.
        If Not failed Then
            MsgBox("Stock Updated Successfully.", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Update")
            list.Items.Clear()
        End If
    End Function

    Private Sub btnupdate_Click(sender As System.Object, e As System.EventArgs) Handles btnupdate.Click
        ' The Boolean result is ignored here; all feedback comes from update_Data's own message
        ' boxes.
        update_Data()

    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim r As New issueorderReport
        ' ShowDialog opens the report modally and returns only after it has been closed.
        r.ShowDialog()
        r.Focus()
    End Sub

    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click


        ' Only makes panelprint visible; nothing is printed here.
        panelprint.Visible = True

    End Sub

    Private Sub list_ItemChecked(sender As System.Object, e As System.Windows.Forms.ItemCheckedEventArgs) Handles list.ItemChecked

        ' Runs on each change of a row's check state in list.
        ValidateGuchi()

    End Sub

    Private Sub DateTimePicker2_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles ddat.KeyDown
        ' Pressing Enter in the date picker ddat moves focus on to the order sheet box.
        If e.KeyCode = Keys.Enter Then
            txtordersheet.Focus()
        End If

    End Sub

    Private Sub txtComission_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtComission.TextChanged

        ' Copies the commission text into column 11 of each selected row (selected, not checked)
        ' on every keystroke. update_Data later writes that column as both comission and others.
        For Each cin As Integer In list.SelectedIndices
            list.Items(cin).SubItems(11).Text = txtComission.Text
        Next

    End Sub

    ''' <summary>
    ''' Adds one checked carpet to the issue list, then stores lookup data: the master size in
    ''' sizesetting and the contractor's quality/design pair in contractrate. Each guard below exits
    ''' before anything is added.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles btnadd.Click
        Dim a As Integer = 0
        Dim strsz As String
        For i As Integer = 0 To list.Items.Count - 1
            If list.Items(i).Checked = True Then
                a = a + 1
            End If
        Next

        ' Allowing only one checked row keeps AddToIssueList's fixed new-row index valid.
        If a > 1 Then
            MsgBox("At a Time only one item can be added.Please unmark the others.")
            Exit Sub
        End If

        If txtquantity.Text = "" Then
            MsgBox("please fill quantity text.")
            Exit Sub
        End If

        If CheckBox8.Checked = True Then
            If check_orderStatus() = False Then
                Exit Sub
            End If
        End If

        ' strqnty and strlc are form fields that auto_lc reads, so they are set before the add.
        strqnty = txtquantity.Text
        strlc = txtLcno.Text

        If rdbtnNew.Checked = True Then
            If CHK_CNO() = False Then

                Exit Sub
            ElseIf cno_exst = 1 Then
                Exit Sub
            End If

        End If


        ' If AddToIssueList rejects the row, nothing below runs, so no size or rate row is stored.
        If AddToIssueList() = False Then
            Exit Sub
        End If

        list.Focus()

        If txtmastersize.Text <> "" Then
            Dim fullmstrST As String
            Dim found = 0
            Dim maststr As String = 0
            Dim str As String = "select ms from sizesetting where ms=@ms"
            Dim cmd As New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@ms", txtmastersize.Text)
            Dim dr As MySqlDataReader

            dr = cmd.ExecuteReader
            ' str starts as the query text and is replaced by each ms value read. If no rows are
            ' returned it still holds the query text, so found stays 0 and a new size row is
            ' inserted.
            While dr.Read = True

                str = dr.GetString(0)

            End While
            maststr = txtmastersize.Text
            If str = maststr Then
                found = 1
            End If
            dr.Close()
            ' The unit name follows the same radio buttons as the one-letter unit in
            ' AddToIssueList. With none of them checked, fullmstrST stays Nothing and is stored as
            ' an empty string.
            If RadioButton1.Checked = True Then
                fullmstrST = "Meter"
            ElseIf RadioButton2.Checked = True Then
                fullmstrST = "Feet"
            ElseIf RadioButton5.Checked = True Then
                fullmstrST = "Yard"
            ElseIf RadioButton4.Checked = True Then
                fullmstrST = "Inch"
            ElseIf rbPcs.Checked = True Then
                fullmstrST = "Piece"
            End If
            If found = 0 Then

                Try
                    ' The master and issue sizes are each written twice, filling the five values
                    ' in column order. Any insert error is ignored.
                    strsz = "insert into sizesetting values(@ms1,@is1,@ms2,@is2,@unit)"
                    Dim cmdnst2 As New MySqlCommand(strsz, con)
                    cmdnst2.Parameters.AddWithValue("@ms1", txtmastersize.Text)
                    cmdnst2.Parameters.AddWithValue("@is1", txtissuesize.Text)
                    cmdnst2.Parameters.AddWithValue("@ms2", txtmastersize.Text)
                    cmdnst2.Parameters.AddWithValue("@is2", txtissuesize.Text)
                    cmdnst2.Parameters.AddWithValue("@unit", If(fullmstrST, ""))
                    cmdnst2.ExecuteNonQuery()
                Catch ex As Exception

                End Try
            End If
        End If


        If txtId.Text <> "" Then
            Dim i As String = 0
            Dim c As String = 0
            Dim qtl As String = 0
            Dim st As String = 0
            ' Rows for this contractor are scanned for one whose quality and design equal
            ' txtqltchng and txtdsgnchng. c holds the quality column and qtl the design column.
            Dim str3 As String = "select cid,quality,design from contractrate where cid=@cid"
            Dim cmd2 As New MySqlCommand(str3, con)
            cmd2.Parameters.AddWithValue("@cid", txtId.Text)

            Dim rd As MySqlDataReader = cmd2.ExecuteReader
            While rd.Read
                i = rd.GetString(0)
                c = rd.GetString(1)
                qtl = rd.GetString(2)
                Dim findddid = txtId.Text
                Dim fndsort = txtqltchng.Text
                Dim fnddname = txtdsgnchng.Text
                If (i = findddid And c = fndsort And qtl = fnddname) Then
                    st = 1
                    ' The jump leaves the loop at the first match; the reader is still closed at
                    ' readcid.
                    GoTo readcid
                End If

            End While
readcid:
            rd.Close()
            If st = 0 Then

                Try
                    ' A new contractrate row gets the typed quality, design, rate and commission,
                    ' with a fixed string literal in the fifth position. An insert error is
                    ' ignored.
                    Dim str4 As String = "insert into contractrate values(@cid, @quality, @design, @rate,'""',@comission)"

                    Dim cmnd2 As New MySqlCommand(str4, con)
                    cmnd2.Parameters.AddWithValue("@cid", txtId.Text)
                    cmnd2.Parameters.AddWithValue("@quality", txtqltchng.Text)
                    cmnd2.Parameters.AddWithValue("@design", txtdsgnchng.Text)
                    cmnd2.Parameters.AddWithValue("@rate", txtrate.Text)
                    cmnd2.Parameters.AddWithValue("@comission", txtComission.Text)
                    cmnd2.ExecuteNonQuery()
                Catch ex As Exception

                End Try
            End If
        End If


    End Sub

    ''' <summary>
    ''' Builds STORE_LC from the range in strlc, shifted by strqnty, and clears txtLcno first. At a
    ''' "-", the digits before it are read as one number and the last non-space, non-digit character
    ''' as a prefix; the text after the dash is read the same way. For "A 10-A 14" this gives prefix
    ''' A with 10 and prefix A with 14. Each number is combined with strqnty and joined as prefix,
    ''' space, value.
    ''' </summary>
    Public Function auto_lc()
        txtLcno.Text = ""
        Dim rangefirst As String = 0
        Dim rsecond As String
        Dim al As Integer
        Dim n As String
        Dim rfirst As String = ""
        Dim lcfirst As String
        al = strlc.Length
        For i As Integer = 1 To al
            If Mid(strlc, i, 1) = "-" Then


                For j = 1 To i - 1
                    If IsNumeric(Mid(strlc, j, 1)) Then
                        ' Each digit is appended by multiplying by 10 and adding, with the String
                        ' variable converted to a number and back at each step. Digits separated
                        ' by letters still join, so "A1B2" gives 12.
                        rangefirst = rangefirst * 10 + Mid(strlc, j, 1)
                    ElseIf Mid(strlc, j, 1) <> " " Then
                        rfirst = Mid(strlc, j, 1)
                    End If
                Next
                lcfirst = rfirst + " " + CStr(rangefirst + strqnty)
                n = ""
                rangefirst = 0
                For k = i + 1 To al
                    If IsNumeric(Mid(strlc, k, 1)) Then
                        rangefirst = rangefirst * 10 + Mid(strlc, k, 1)
                    ElseIf Mid(strlc, k, 1) <> " " Then
                        n = Mid(strlc, k, 1)
                    End If
                Next
                rsecond = n + " " + CStr(rangefirst + strqnty)

            End If

        Next
        ' With no "-" in strlc both halves stay Nothing, so STORE_LC becomes just "-".
        STORE_LC = lcfirst + "-" + rsecond

    End Function

    ''' <summary>
    ''' Copies the checked row of list into List1, adds its gucchi rows to listGuchhiHidden, then
    ''' removes the row from list. Each failed check exits with the default result False; only a
    ''' completed copy returns True.
    ''' </summary>
    Public Function AddToIssueList() As Boolean

        If list.CheckedItems.Count = 0 Then
            MsgBox("Please Select Any Record To Issue.", vbExclamation, "Select Record")
            Exit Function
        End If
        If txtId.Text = "" Then
            MsgBox("Please Enter Contractor Id.", vbExclamation, "Contractor Id")
            Exit Function
        End If
        If txtSlipNo.Text = "" Then
            MsgBox("Please Enter Slip No.", vbExclamation, "Slip No.")
            Exit Function
        End If

        Dim ques As Boolean

        Dim str As String
        Dim strChk As String

        'Verify that carpet is not already issued.
        Dim found As Boolean = False
        ' First duplicate check: for each issued row, the trimmed text after the first "-" in
        ' column 1 is compared with txtBaleNo. For "12-15" that text is "15". Rows without a "-"
        ' are skipped.
        For at = 0 To List1.Items.Count - 1
            found = False
            str = ""
            str = Me.List1.Items(at).SubItems(1).Text
            For i = 1 To str.Length

                If Mid(str, i, 1) = "-" Then
                    str = Mid(str, i + 1)
                    str = Trim(str)
                    found = True
                    GoTo nxtr1wr
                End If
            Next i
nxtr1wr:
            If found = True Then
                If txtBaleNo.Text = str Then
                    MsgBox("This Carpet already selected !", vbExclamation, "Selection Error")
                    Return False
                End If
            End If
        Next

        ' Only the exact text "0.00" counts as an unset rate. Answering No sends focus back to the
        ' rate box.
        If txtrate.Text = "0.00" Then
            ques = MsgBox("Rate is not Set? Without setting the Rate do you want to Continue", MsgBoxStyle.YesNo) = vbNo
            If ques = True Then
                txtrate.Focus()
                Exit Function
            End If
        End If

        If CheckBox4.Checked = True Then
            pre_CarpetNo = Trim(pre_CarpetNo)
        End If

        strChk = Trim(txtBaleNo.Text)

        ' Second duplicate check: the full column 1 text of each checked row is compared with
        ' every issued row's column 1.
        For y = 0 To List1.Items.Count - 1
            For z = 0 To list.Items.Count - 1

                If list.Items(z).Checked = True And list.Items(z).SubItems(1).Text = List1.Items(y).SubItems(1).Text Then
                    MsgBox("This Carpet already selected !", vbExclamation, "Selection Error")
                    Exit Function
                End If
            Next
        Next


        Dim totalRate As Decimal
        ' The total rate must parse here because it is converted with Convert.ToDecimal below,
        ' which would throw on text that is not a number.
        If Not Decimal.TryParse(txtTotalRate.Text, totalRate) Then
            MsgBox("Please Enter Total Rate.", vbExclamation, "Total Rate")
            txtTotalRate.Focus()
            Exit Function
        End If

        ' id is the index the new List1 row will take. It is not advanced inside the loop, and it
        ' stays correct because btnadd's handler allows only one checked row.
        Dim id As Integer = List1.Items.Count

        For i = 0 To list.Items.Count - 1
            If list.Items(i).Checked = True Then

                List1.Items.Add(Me.list.Items(i).Text)

                ' With CheckBox4 checked, column 1 becomes pre_CarpetNo, a "-", then the trimmed
                ' bale number. This is the form the first duplicate check reads back.
                If CheckBox4.Checked = True Then
                    List1.Items(id).SubItems.Add(pre_CarpetNo + "-" + strChk)
                Else
                    List1.Items(id).SubItems.Add(Me.list.Items(i).SubItems(1).Text)
                End If

                List1.Items(id).SubItems.Add(Me.list.Items(i).SubItems(2).Text)
                List1.Items(id).SubItems.Add(Me.list.Items(i).SubItems(3).Text)
                List1.Items(id).SubItems.Add(Me.list.Items(i).SubItems(4).Text)
                List1.Items(id).SubItems.Add(Me.list.Items(i).SubItems(5).Text)
                List1.Items(id).SubItems.Add(Me.list.Items(i).SubItems(6).Text)
                List1.Items(id).SubItems.Add(Me.list.Items(i).SubItems(7).Text)
                List1.Items(id).SubItems.Add(Me.list.Items(i).SubItems(8).Text)
                ' Columns 9 and 11 are reformatted to two decimals, so "45" becomes "45.00".
                ' Non-numeric text throws here.
                List1.Items(id).SubItems.Add(Format(Convert.ToDecimal(Me.list.Items(i).SubItems(9).Text), "0.00"))
                List1.Items(id).SubItems.Add(Me.list.Items(i).SubItems(10).Text)
                List1.Items(id).SubItems.Add(Format(Convert.ToDecimal(Me.list.Items(i).SubItems(11).Text), "0.00"))
                List1.Items(id).SubItems.Add(Me.list.Items(i).SubItems(12).Text)
                ' The next column is the row's column 12 with cbSubJobOrder checked, otherwise
                ' column 13. The column after that is column 14 with CheckBox3, column 13 with
                ' cbSubJobOrder, column 14 with CheckBox5, otherwise txtordersheet.
                If cbSubJobOrder.Checked = True Then
                    List1.Items(id).SubItems.Add(Me.list.Items(i).SubItems(12).Text)
                Else
                    List1.Items(id).SubItems.Add(Me.list.Items(i).SubItems(13).Text)
                End If

                If CheckBox3.Checked = True Then
                    List1.Items(id).SubItems.Add(Me.list.Items(i).SubItems(14).Text)
                ElseIf cbSubJobOrder.Checked = True Then
                    List1.Items(id).SubItems.Add(Me.list.Items(i).SubItems(13).Text)
                ElseIf CheckBox5.Checked = True Then
                    List1.Items(id).SubItems.Add(Me.list.Items(i).SubItems(14).Text)
                Else
                    List1.Items(id).SubItems.Add(txtordersheet.Text)
                End If
                List1.Items(id).SubItems.Add(Format(Convert.ToDecimal(txtTotalRate.Text), "0.00"))
                '-------selected mesurt
                Dim Onlystr As String = ""
                ' A one-letter unit code that matches the unit names stored in sizesetting.
                If RadioButton1.Checked = True Then
                    Onlystr = "M"
                ElseIf RadioButton2.Checked = True Then
                    Onlystr = "F"
                ElseIf RadioButton5.Checked = True Then
                    Onlystr = "Y"
                ElseIf RadioButton4.Checked = True Then
                    Onlystr = "I"
                ElseIf rbPcs.Checked = True Then
                    Onlystr = "P"
                End If
                List1.Items(id).SubItems.Add(Onlystr)

                Dim u As Integer
                Dim guchhirate As Decimal
                ' Every gucchi row is copied for this carpet and tagged with its bale range,
                ' contractor, slip and order sheet. A rate of Nothing is stored as 0.
                For u = 0 To listGucchi.Items.Count - 1
                    If listGucchi.Items(u).SubItems(1).Text = Nothing Then
                        guchhirate = "0.00"
                    Else
                        guchhirate = listGucchi.Items(u).SubItems(1).Text
                    End If
                    If listGucchi.Items.Count = 0 Then
                        Continue For
                    Else
                        ' ig is a form-level row counter and must equal listGuchhiHidden's row
                        ' count, because each new row is addressed by it.
                        listGuchhiHidden.Items.Add(listGucchi.Items(u).Text)
                        listGuchhiHidden.Items(ig).SubItems.Add(listGucchi.Items(u).Text)
                        listGuchhiHidden.Items(ig).SubItems.Add(guchhirate)
                        listGuchhiHidden.Items(ig).SubItems.Add(list.Items(i).SubItems(1).Text)
                        listGuchhiHidden.Items(ig).SubItems.Add(txtId.Text)
                        listGuchhiHidden.Items(ig).SubItems.Add(txtSlipNo.Text)
                        listGuchhiHidden.Items(ig).SubItems.Add(txtordersheet.Text)
                        ig = ig + 1
                    End If
                Next
            End If
        Next
        ' Only the first checked row is removed. The loop then stops, since removing a row shifts
        ' the indices of the rows after it.
        For i As Integer = 0 To list.Items.Count - 1
            If list.Items(i).Checked = True Then
                list.Items.RemoveAt(i)
                Exit For
            End If
        Next
        ' txtLcno shows the bale number just issued.
        txtLcno.Text = txtBaleNo.Text
        Return True
    End Function

    Private Sub List1_MouseDoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles List1.MouseDoubleClick
        ' The gucchi list is hidden on a double-click in List1.
        listGuchhiHidden.Visible = False
    End Sub

    Private Sub List1_MouseHover(sender As System.Object, e As System.EventArgs) Handles List1.MouseHover
        ' The gucchi list appears while the mouse rests over List1.
        listGuchhiHidden.Visible = True
    End Sub

    Private Sub List1_MouseLeave(sender As System.Object, e As System.EventArgs) Handles List1.MouseLeave
        ' The gucchi list is hidden again when the mouse leaves List1.
        listGuchhiHidden.Visible = False
    End Sub

End Class
