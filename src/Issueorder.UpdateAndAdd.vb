' Handles the issue-order form's list rows and buttons. Updating writes every checked row to four
' tables in turn: issueorder, isumasterrate, sheetdetails and ordersheet. Adding accepts at most
' one checked row and runs several checks first. Once the row is added, it stores the master size
' and the contract rate when no matching record exists yet. All queries share the connection held
' in Global.TORVAVIK.components.con, so each data reader is closed before the next command runs.
' auto_lc reads the strlc and strqnty fields that the add handler fills, and it writes the
' STORE_LC field.
Imports MySql.Data.MySqlClient
Partial Public Class Issueorder
    Inherits System.Windows.Forms.Form

    Public Function update_Data() As Boolean
        ' Answering No leaves before any row is read, so nothing is written and the list keeps its
        ' rows.
        If MsgBox("Are you sure to Update This Carpet?", MsgBoxStyle.YesNo, "Delete Data") = MsgBoxResult.No Then
            Exit Function
        End If
        Dim rows As Integer = 0
        Dim sstr As String = ""
        Dim failed As Boolean = False
        ' Only checked rows are written. Columns are read by position: the item text is the
        ' quantity, and SubItems 12 and 13 are the tno and osno that key every later statement.
        For II As Integer = 0 To Me.list.Items.Count - 1
            If Me.list.Items(II).Checked = True Then
                rows = list.Items(II).SubItems(1).Text.Length
                sstr = list.Items(II).SubItems(1).Text
                ' Each step below runs as its own statement with no shared transaction. A failed
                ' issue order update skips the row's later steps; any other failed step shows a
                ' message and the later steps for the same row still run.
                Dim startstr As String = Nothing
                Dim endstr As String = Nothing
                ' Splits the bale text at its first "-" or "X". For example, "12-20" gives
                ' startstr "12" and endstr "20", and "5X9" gives "5" and "9". Text with neither
                ' character leaves both Nothing, and they are then sent as empty strings.
                For i = 1 To rows
                    If Mid(list.Items(II).SubItems(1).Text, i, 1) = "-" Or Mid(list.Items(II).SubItems(1).Text, i, 1) = "X" Then
                        startstr = Mid(list.Items(II).SubItems(1).Text, 1, i - 1)
                        endstr = Mid(list.Items(II).SubItems(1).Text, i + 1)
                        Exit For
                    End If
                Next
                Dim str As String
                Try
                    ' The row is matched on the slip number and id from the form's text boxes
                    ' together with the row's tno and osno. A row whose keys match nothing updates
                    ' no record and raises no error.
                    str = "update issueorder set quantity=@quantity,startbale=@startbale,endbale=@endbale ,dat=@dat,dd=@dd,paymode=@paymode,len=@len where slipno=@slipno and tno=@tno  and osno=@osno and  id=@id"
                    Dim cmd As MySqlCommand
                    cmd = New MySqlCommand(str, Global.TORVAVIK.components.con)
                    cmd.Parameters.AddWithValue("@quantity", list.Items(II).Text)
                    cmd.Parameters.AddWithValue("@startbale", If(startstr, ""))
                    cmd.Parameters.AddWithValue("@endbale", If(endstr, ""))
                    cmd.Parameters.AddWithValue("@dat", list.Items(II).SubItems(14).Text)
                    cmd.Parameters.AddWithValue("@dd", list.Items(II).SubItems(15).Text)
                    cmd.Parameters.AddWithValue("@paymode", list.Items(II).SubItems(6).Text)
                    cmd.Parameters.AddWithValue("@len", list.Items(II).SubItems(10).Text)
                    cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                    cmd.Parameters.AddWithValue("@tno", list.Items(II).SubItems(12).Text)
                    cmd.Parameters.AddWithValue("@osno", list.Items(II).SubItems(13).Text)
                    cmd.Parameters.AddWithValue("@id", txtId.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("unable to save data in issue order", MsgBoxStyle.Information)
                    failed = True
                    Continue For
                End Try
                Try
                    ' Rates are matched by quality (SubItems 3) and design (SubItems 4). The
                    ' weaving rate comes from SubItems 9 and the commission from SubItems 11,
                    ' which txtComission_TextChanged can overwrite.
                    str = "update isumasterrate set weavingrate=@weavingrate,comission=@comission where slipno=@slipno and osno=@osno and  id=@id and qlty=@qlty and design=@design "
                    Dim cmd As MySqlCommand
                    cmd = New MySqlCommand(str, Global.TORVAVIK.components.con)
                    cmd.Parameters.AddWithValue("@weavingrate", list.Items(II).SubItems(9).Text)
                    cmd.Parameters.AddWithValue("@comission", list.Items(II).SubItems(11).Text)
                    cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                    cmd.Parameters.AddWithValue("@osno", list.Items(II).SubItems(13).Text)
                    cmd.Parameters.AddWithValue("@id", txtId.Text)
                    cmd.Parameters.AddWithValue("@qlty", list.Items(II).SubItems(3).Text)
                    cmd.Parameters.AddWithValue("@design", list.Items(II).SubItems(4).Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("unable to save data in issue master rate", MsgBoxStyle.Information)
                    failed = True
                End Try
                ' These reads and the Integer conversions that follow sit outside any Try. An
                ' error here therefore leaves update_Data before the list is cleared. Only the
                ' first matching sheetdetails row is used.
                Dim str1 As String = "select isueqnty from sheetdetails where tno=@tno and osno=@osno"
                Dim peilist As Integer = 0
                Dim presentlist As Integer = 0
                Dim nowqnty As Integer = 0
                Dim cmd1 As MySqlCommand
                Dim dr1 As MySqlDataReader
                cmd1 = New MySqlCommand(str1, Global.TORVAVIK.components.con)
                cmd1.Parameters.AddWithValue("@tno", list.Items(II).SubItems(12).Text)
                cmd1.Parameters.AddWithValue("@osno", list.Items(II).SubItems(13).Text)
                dr1 = cmd1.ExecuteReader
                dr1.Read()
                peilist = dr1.GetValue(0)
                dr1.Close()
                presentlist = list.Items(II).SubItems(16).Text
                ' Shifts the stored issued quantity by the change in this row, with SubItems 16
                ' holding the quantity the row had before editing. For example, stored 30, old 10
                ' and new 12 give 30 + 12 - 10 = 32. The string operands are converted to numbers
                ' implicitly.
                nowqnty = list.Items(II).Text + peilist - presentlist
                Try
                    str = "update sheetdetails set isueqnty=@isueqnty where osno=@osno and tno=@tno"
                    Dim cmd As MySqlCommand
                    cmd = New MySqlCommand(str, Global.TORVAVIK.components.con)
                    cmd.Parameters.AddWithValue("@isueqnty", CStr(nowqnty))
                    cmd.Parameters.AddWithValue("@osno", list.Items(II).SubItems(13).Text)
                    cmd.Parameters.AddWithValue("@tno", list.Items(II).SubItems(12).Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("unable to save data in sheetdetails", MsgBoxStyle.Information)
                    failed = True
                End Try
                Dim st As Integer = 0

                ' Recounts from every issueorder row for this sheet rather than adjusting,
                ' so the order sheet total is rebuilt from the rows written above. Each quantity
                ' string is converted to Integer when added.
                Dim str8 As String = "select quantity from issueorder where osno=@osno"
                Dim cmd3 As MySqlCommand
                Dim dr3 As MySqlDataReader
                cmd3 = New MySqlCommand(str8, Global.TORVAVIK.components.con)
                cmd3.Parameters.AddWithValue("@osno", list.Items(II).SubItems(13).Text)
                cmd3.Parameters.AddWithValue("@tno", list.Items(II).SubItems(12).Text)
                dr3 = cmd3.ExecuteReader
                Do While dr3.Read
                    st = st + dr3.GetString(0)
                Loop
                dr3.Close()
                Try
                    ' The total is written by osno alone, summed over all of its tnos.
                    str = "update ordersheet set issueqnty=@issueqnty where osno=@osno "
                    Dim cmd As MySqlCommand
                    cmd = New MySqlCommand(str, Global.TORVAVIK.components.con)
                    cmd.Parameters.AddWithValue("@issueqnty", CStr(st))
                    cmd.Parameters.AddWithValue("@osno", list.Items(II).SubItems(13).Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("unable to save data in ordersheet", MsgBoxStyle.Information)
                    failed = True
                End Try

            End If

        Next
        ' This message is skipped when any update failed. The list is then emptied, so
        ' the rows must be reloaded before another edit.
        If Not failed Then
            MsgBox("Stock Updated Successfully.", MsgBoxStyle.Information, "Update")
        End If
        list.Items.Clear()
    End Function

    ''' <summary>
    ''' Runs the update without using its return value.
    ''' </summary>
    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        update_Data()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim rpt As New issueorderReport
        rpt.ShowDialog()
        rpt.Focus()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Switches from the issue-order panel to the print panel. It also enables CheckBox1,
        ' Button2 and the add button.
        panelprint.Visible = True
        CheckBox1.Enabled = True

        Pnlissuorder.Visible = False
        Button2.Enabled = True
        btnadd.Enabled = True


    End Sub

    Private Sub list_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles list.ItemChecked
        ' Every check or uncheck of a list row reruns ValidateGuchi.
        ValidateGuchi()
    End Sub

    Private Sub DateTimePicker2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ddat.KeyDown
        ' Enter in the ddat picker moves focus to txtordersheet.
        If e.KeyCode = Keys.Enter Then
            txtordersheet.Focus()

        End If
    End Sub

    Private Sub txtComission_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComission.TextChanged
        ' Copies the commission text into SubItems 11 of every selected row on each keystroke.
        ' This is the value update_Data writes to isumasterrate.
        For Each rowindex As Integer In Me.list.SelectedIndices
            Me.list.Items(rowindex).SubItems(11).Text = Me.txtComission.Text
        Next
    End Sub

    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnadd.Click
        ' Reads every issueorder row for this slip, keeping the slip number and id from the last
        ' row read. With no match, str1 still holds the query text, so the comparison below fails
        ' and no prompt appears.
        Dim str1 As String = "select distinct (slipno),id from issueorder where slipno=@slipno"
        Dim str3 As MySqlCommand
        Dim dr3 As MySqlDataReader
        Dim idcheck As String
        str3 = New MySqlCommand(str1, Global.TORVAVIK.components.con)
        str3.Parameters.AddWithValue("@slipno", Me.txtSlipNo.Text)
        dr3 = str3.ExecuteReader
        Do While dr3.Read
            str1 = dr3.GetString(0)
            idcheck = dr3.GetString(1)
        Loop
        Dim slipno As String
        slipno = Me.txtSlipNo.Text
        If str1 = slipno Then
            ' Declining the re-issue closes the reader before leaving. Without that, the shared
            ' connection would be left with an open reader for the next command.
            If MsgBox("This Slip No Allready Issue To '" & idcheck & "' Do You Want To Issue", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Me.txtSlipNo.Focus()
                dr3.Close()
                Exit Sub
            End If

        End If
        dr3.Close()
        Dim cntr As Integer = 0
        ' Counts checked rows. More than one blocks the add, while zero is allowed through.
        For pp As Integer = 0 To Me.list.Items.Count - 1
            If list.Items(pp).Checked = True Then
                cntr = cntr + 1
            End If
        Next
        If cntr > 1 Then
            MsgBox("At a Time only one item can be added.Please unmark the others.")
            Exit Sub
        End If
        If Me.txtquantity.Text = "" Then
            MsgBox("please fill quantity text.")
            Exit Sub
        End If
        ' The order-status check only runs while CheckBox8 is checked.
        If Me.CheckBox8.Checked Then
            If check_orderStatus() = False Then
                Exit Sub
            End If
        End If

        ' Stores the quantity and lot text in form fields. auto_lc later builds STORE_LC from
        ' these fields.
        strqnty = Me.txtquantity.Text
        strlc = Me.txtLcno.Text

        ' For a new entry, CHK_CNO must succeed and cno_exst must not be 1.
        If rdbtnNew.Checked = True Then
            If CHK_CNO() = False Then
                Exit Sub
            Else
                If cno_exst = 1 Then
                    Exit Sub
                End If
            End If
        End If

        ' The size and contract-rate records below are stored only after the row was added.
        If AddToIssueList() = False Then
            Exit Sub
        End If
        list.Focus()
        If Me.txtmastersize.Text <> "" Then
            Dim fg As Integer = 0
            Dim uu As String = 0
            Dim str As String
            ' fg becomes 1 only when a sizesetting row has exactly this master size. With no row,
            ' str keeps the query text and fg stays 0.
            str = "select ms from sizesetting where ms=@ms"
            Dim cmd As MySqlCommand
            Dim dr As MySqlDataReader
            cmd = New MySqlCommand(str, Global.TORVAVIK.components.con)
            cmd.Parameters.AddWithValue("@ms", txtmastersize.Text)
            dr = cmd.ExecuteReader
            Do While dr.Read
                str = dr.GetString(0)
            Loop
            uu = txtmastersize.Text
            If str = uu Then
                fg = 1
            End If

            dr.Close()
            Dim unit_srch As String
            ' The first checked unit button wins. If none is checked, unit_srch stays Nothing and
            ' an empty string is stored.
            If RadioButton1.Checked = True Then
                unit_srch = "Meter"
            ElseIf RadioButton2.Checked = True Then
                unit_srch = "Feet"
            ElseIf Me.RadioButton5.Checked = True Then
                unit_srch = "Yard"
            ElseIf Me.RadioButton4.Checked Then
                unit_srch = "Inch"
            ElseIf Me.rbPcs.Checked = True Then
                unit_srch = "Piece"
            End If
            If fg = 0 Then
                Dim str4 As Object
                Try
                    ' The insert has no column list, so it depends on sizesetting having five
                    ' columns in this order: master size, issue size repeated, then unit. Any
                    ' failure is dropped without a message.
                    str4 = "insert into sizesetting values(@ms,@is,@ms,@is,@unit)"
                    Dim cmd1 As MySqlCommand
                    cmd1 = New MySqlCommand(str4, Global.TORVAVIK.components.con)
                    cmd1.Parameters.AddWithValue("@ms", txtmastersize.Text)
                    cmd1.Parameters.AddWithValue("@is", txtissuesize.Text)
                    cmd1.Parameters.AddWithValue("@unit", If(unit_srch, ""))
                    cmd1.ExecuteNonQuery()
                Catch ex As Exception

                End Try
            End If
        End If

        If Me.txtId.Text <> "" Then
            Dim fg As Integer = 0
            Dim id_check As String
            Dim qlt_check As String
            Dim dzgn_check As String
            Dim uu As String = 0
            Dim tt As String = 0
            Dim ttt As String = 0
            ' Scans every contract rate for this id and stops at the first one whose quality and
            ' design equal txtqltchng and txtdsgnchng. A rate with the same id but another quality
            ' or design does not count as a match.
            Dim str5 As String = "select cid,quality,design from contractrate where cid=@cid"
            Dim cmd5 As MySqlCommand
            Dim dr5 As MySqlDataReader
            cmd5 = New MySqlCommand(str5, Global.TORVAVIK.components.con)
            cmd5.Parameters.AddWithValue("@cid", Me.txtId.Text)
            dr5 = cmd5.ExecuteReader
            Do While dr5.Read
                id_check = dr5.GetString(0)
                qlt_check = dr5.GetString(1)
                dzgn_check = dr5.GetString(2)

                uu = txtId.Text
                ttt = txtqltchng.Text
                tt = txtdsgnchng.Text


                If id_check = uu And qlt_check = ttt And dzgn_check = tt Then
                    fg = 1
                    Exit Do
                End If

            Loop

            dr5.Close()
            If fg = 0 Then

                Try
                    Dim str As Object
                    ' Inserts a new rate with the current rate and commission. The fifth column
                    ' gets a fixed literal rather than a parameter. As with the size insert,
                    ' errors are swallowed.
                    str = "insert into contractrate values(@cid, @quality, @design, @rate,'""',@comission)"
                    Dim cmd As MySqlCommand
                    cmd = New MySqlCommand(str, Global.TORVAVIK.components.con)
                    cmd.Parameters.AddWithValue("@cid", Me.txtId.Text)
                    cmd.Parameters.AddWithValue("@quality", Me.txtqltchng.Text)
                    cmd.Parameters.AddWithValue("@design", Me.txtdsgnchng.Text)
                    cmd.Parameters.AddWithValue("@rate", Me.txtrate.Text)
                    cmd.Parameters.AddWithValue("@comission", Me.txtComission.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception

                End Try
            End If

        End If

    End Sub

    ''' <summary>
    ''' Builds STORE_LC from strlc by adding strqnty to the number on each side of a "-". On each
    ''' side, the digits concatenate into one number and the last other non-space character becomes
    ''' the prefix. For example, strlc "A 10-A 19" with strqnty 10 gives "A 20-A 29". The loop does
    ''' not stop at the first "-", so with several hyphens the last one decides the split. With no
    ''' "-", pd and val stay Nothing and STORE_LC becomes just "-".
    ''' </summary>
    Public Function auto_lc()
        Dim pd, hghg As String

        ' Clears the lot text box before rebuilding.
        Me.txtLcno.Text = ""

        Dim word_qnty As String = 0
        Dim val As String
        Dim i As Integer
        Dim word As String
        Dim lenn As Integer
        Dim c As Integer
        Dim chk As Boolean

        word = ""
        lenn = Me.strlc.Length
        For ind2 As Integer = 1 To lenn
            If Mid(Me.strlc, ind2, 1) = "-" Then
                'First Quantity
                For i = 1 To ind2 - 1
                    chk = IsNumeric(Mid(Me.strlc, i, 1))
                    If chk = True Then
                        word_qnty = (CDbl(word_qnty) * 10) + CDbl(Mid(Me.strlc, i, 1))
                    ElseIf Mid(Me.strlc, i, 1) <> " " Then
                        word = Mid(Me.strlc, i, 1)
                    End If
                Next
                ' The digits before the hyphen form one number wherever they appear. For example,
                ' "A1B2-" reads as 12 with prefix "B". word_qnty is reset afterwards so the second
                ' side starts from zero.
                pd = word & " " & CStr(CDbl(word_qnty) + Me.strqnty)
                hghg = ""
                word_qnty = 0
                'Second Quantity
                For c = ind2 + 1 To lenn
                    chk = IsNumeric(Mid(Me.strlc, c, 1))
                    If chk = True Then
                        word_qnty = (CDbl(word_qnty) * 10) + CDbl(Mid(Me.strlc, c, 1))
                    ElseIf Mid(Me.strlc, c, 1) <> " " Then
                        hghg = Mid(Me.strlc, c, 1)
                    End If
                Next
                'built loacel lc no of this chalan 
                val = hghg & " " & CStr(CDbl(word_qnty) + Me.strqnty)

            End If
        Next
        'Built string for text of lc
        Me.STORE_LC = pd & "-" & val
    End Function


End Class
