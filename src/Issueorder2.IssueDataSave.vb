' Writes each staged line of List1 to MySQL as an issued order, and keeps the working grid, its
' bale-range column and the sub-material rate list in step while the user edits. For each line,
' saveData adds the issued quantity to the running totals in sheetdetails and ordersheet. It then
' inserts the issue, detail, master-rate and matching sub-material rate rows, and can also record
' carpet and bale-tracking numbers. The bale range it splits is the "first-last" text that
' txtquantity_LostFocus writes into column 1. ValidateGuchi gathers quality, design and color from
' checked rows into shared lists, and distinctMaterial turns them into a de-duplicated
' sub-material list whose rates are edited through txtGucchiRate. All queries run on the form's
' connection con, which must already be open.
Imports MySql.Data.MySqlClient

Partial Public Class Issueorder2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False through an explicit Return only when reading sheetdetails or ordersheet fails;
    ''' the other paths reach End Function without a Return, which in VB yields the Boolean default
    ''' False. A failure on one line stops the loop, but rows already written for earlier lines stay
    ''' written, because no transaction is opened here.
    ''' </summary>
    Public Function saveData() As Boolean
        Dim tbl As Integer
        Dim Lottobl As Integer
        Dim tbl1 As Integer
        Dim intEnd As Integer
        Dim tmatorder As Integer
        Dim temp As Boolean = False
        Dim cnt As MySqlDataReader
        Dim cmd3 As MySqlCommand

        Dim clearQuantity As String
        ' With an empty list only a warning is shown and nothing is written.
        If Me.List1.Items.Count = 0 Then
            MsgBox("Please Add Any Record To Issue.", MsgBoxStyle.Exclamation, "Add Record")
        Else
            ' Lines are processed one at a time in list order. Column 0 is the quantity, column 1
            ' the bale range "first-last", columns 13 and 14 the tno and osno keys, and column 16
            ' the value stored as len.
            For i = 0 To Me.List1.Items.Count - 1


                'issue TMATORDER
                tmatorder = (Me.List1.Items(i).Text)
                Dim temp1 As Integer
                ' Reads the current issued total and the stored tno for this order-sheet line.
                ' Only the first matching row is used, and a missing row makes GetValue throw,
                ' which ends the save with False.
                Dim sldtl As String = "select isueqnty, quantity, startbale, endbale, tno, maxissuebale from sheetdetails where osno=@osno and tno=@tno"
                Dim dtldtl As New MySqlCommand(sldtl, con)
                dtldtl.Parameters.AddWithValue("@osno", Me.List1.Items(i).SubItems(14).Text)
                dtldtl.Parameters.AddWithValue("@tno", Me.List1.Items(i).SubItems(13).Text)
                Try

                    cnt = dtldtl.ExecuteReader
                    cnt.Read()
                    tbl1 = (cnt.GetValue(0))
                    temp1 = (cnt.GetValue(4))

                    tbl1 = tbl1 + tmatorder
                    intEnd = intEnd + CDbl(cnt.GetString(2))
                    clearQuantity = cnt.GetString(5)

                    ' intEnd is replaced by the new issued total, so the startbale value added
                    ' above does not reach maxissuebale. Example: isueqnty 10 and a quantity of 5
                    ' give isueqnty 15 and maxissuebale "14".
                    intEnd = tbl1
                    ' The reader must be closed before the next command runs on con, since a MySQL
                    ' connection allows only one open reader at a time; the second Close in
                    ' Finally has no further effect.
                    cnt.Close()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                    Return False
                Finally
                    cnt.Close()
                End Try

                ' Writes the incremented total back. This and the later writes sit outside any
                ' Try, so a database error here propagates to the caller.
                Dim str = "update sheetdetails set isueqnty=@isueqnty, maxissuebale=@maxissuebale where osno=@osno and tno=@tno"
                cmd3 = New MySqlCommand(str, con)
                cmd3.Parameters.AddWithValue("@isueqnty", tbl1)
                cmd3.Parameters.AddWithValue("@maxissuebale", CStr(intEnd - 1))
                cmd3.Parameters.AddWithValue("@osno", Me.List1.Items(i).SubItems(14).Text)
                cmd3.Parameters.AddWithValue("@tno", Me.List1.Items(i).SubItems(13).Text)
                cmd3.ExecuteNonQuery()

                ' Same read-add-write pattern for the order sheet as a whole, keyed only by osno,
                ' so several lines of one order sheet accumulate into a single issueqnty.
                Dim sl1 As String = "select issueqnty from ordersheet where osno=@osno"
                Dim dtl1 As New MySqlCommand(sl1, con)
                dtl1.Parameters.AddWithValue("@osno", Me.List1.Items(i).SubItems(14).Text)
                ' ExecuteReader sits outside the Try, so an error raised by it leaves the method
                ' without the message box.
                cnt = dtl1.ExecuteReader
                Try

                    cnt.Read()
                    Lottobl = (cnt.GetValue(0))

                    Lottobl = Lottobl + tmatorder
                    cnt.Close()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                    Return False
                Finally
                    cnt.Close()
                End Try


                Dim str2 = "update ordersheet set issueqnty=@issueqnty where osno=@osno"
                Dim cmd As New MySqlCommand(str2, con)
                cmd.Parameters.AddWithValue("@issueqnty", Lottobl)
                cmd.Parameters.AddWithValue("@osno", Me.List1.Items(i).SubItems(14).Text)
                cmd.ExecuteNonQuery()


                Dim tb2() As String = New String(2) {}

                Dim m As Integer
                Dim n As Integer
                Dim o As Integer
                Dim p, q, str_final As String

                Dim tasnid As String = Me.List1.Items(i).SubItems(16).Text
                ' Column 1 holds "first-last", e.g. "101-105" gives n = 101 and m = 105; a value
                ' without a hyphen makes tb2(1) out of range, and that exception leaves the method
                ' uncaught.
                tb2 = Me.List1.Items(i).SubItems(1).Text.Split("-")
                n = tb2(0)
                m = tb2(1)


                ' The quantity column receives the raw text of column 0, while tno comes from the
                ' sheetdetails row read above rather than from the grid.
                Dim str1 As String = "insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@id, @osno, @dt, @quantity, @tno, @slipno, @tasnid, @firstbale, @lastbale, @ddat, @sub6)"
                Dim cmd1 As New MySqlCommand(str1, con)
                cmd1.Parameters.AddWithValue("@id", Me.txtId.Text)
                cmd1.Parameters.AddWithValue("@osno", Me.List1.Items(i).SubItems(14).Text)
                cmd1.Parameters.AddWithValue("@dt", Me.dt.Text)
                cmd1.Parameters.AddWithValue("@quantity", Me.List1.Items(i).Text)
                cmd1.Parameters.AddWithValue("@tno", temp1)
                cmd1.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                cmd1.Parameters.AddWithValue("@tasnid", tasnid)
                cmd1.Parameters.AddWithValue("@firstbale", CStr(n))
                cmd1.Parameters.AddWithValue("@lastbale", CStr(m))
                cmd1.Parameters.AddWithValue("@ddat", Me.ddat.Text)
                cmd1.Parameters.AddWithValue("@sub6", Me.List1.Items(i).SubItems(6).Text)
                cmd1.ExecuteNonQuery()

                n = n + 1

                ' Values are inserted by column position, so their order must match the isudetails
                ' table's column order; the same holds for isumasterrate and isumatrate below.
                Dim str3 As String = "insert into isudetails values(@id, @osno, @slipno, @sub3, @sub4, @sub6, @tno, @sub9, @sub11)"
                Dim cmd4 As New MySqlCommand(str3, con)
                cmd4.Parameters.AddWithValue("@id", Me.txtId.Text)
                cmd4.Parameters.AddWithValue("@osno", Me.List1.Items(i).SubItems(14).Text)
                cmd4.Parameters.AddWithValue("@slipno", Me.txtSlipNo.Text)
                cmd4.Parameters.AddWithValue("@sub3", Me.List1.Items(i).SubItems(3).Text)
                cmd4.Parameters.AddWithValue("@sub4", Me.List1.Items(i).SubItems(4).Text)
                cmd4.Parameters.AddWithValue("@sub6", Me.List1.Items(i).SubItems(6).Text)
                cmd4.Parameters.AddWithValue("@tno", CStr(temp1))
                cmd4.Parameters.AddWithValue("@sub9", Me.List1.Items(i).SubItems(9).Text)
                cmd4.Parameters.AddWithValue("@sub11", Me.List1.Items(i).SubItems(11).Text)
                cmd4.ExecuteNonQuery()


                Dim str4 As String = "insert into isumasterrate values(@id, @osno, @slipno, @sub9, @sub15, @sub11, @sub3, @sub4, @sub6)"
                Dim cmd2 As New MySqlCommand(str4, con)
                cmd2.Parameters.AddWithValue("@id", Me.txtId.Text)
                cmd2.Parameters.AddWithValue("@osno", Me.List1.Items(i).SubItems(14).Text)
                cmd2.Parameters.AddWithValue("@slipno", Me.txtSlipNo.Text)
                cmd2.Parameters.AddWithValue("@sub9", Me.List1.Items(i).SubItems(9).Text)
                cmd2.Parameters.AddWithValue("@sub15", Me.List1.Items(i).SubItems(15).Text)
                cmd2.Parameters.AddWithValue("@sub11", Me.List1.Items(i).SubItems(11).Text)
                cmd2.Parameters.AddWithValue("@sub3", Me.List1.Items(i).SubItems(3).Text & " ")
                cmd2.Parameters.AddWithValue("@sub4", Me.List1.Items(i).SubItems(4).Text)
                cmd2.Parameters.AddWithValue("@sub6", Me.List1.Items(i).SubItems(6).Text)
                cmd2.ExecuteNonQuery()


                ' Copies each hidden sub-material rate row that belongs to this line, matched on
                ' bale-range text, osno, slip number and id; any number of rows, including none,
                ' may match.
                For o = 0 To Me.listGuchhiHidden.Items.Count - 1
                    If Me.List1.Items(i).SubItems(1).Text = Me.listGuchhiHidden.Items(o).SubItems(3).Text And Me.List1.Items(i).SubItems(14).Text = Me.listGuchhiHidden.Items(o).SubItems(6).Text And Me.txtSlipNo.Text = Me.listGuchhiHidden.Items(o).SubItems(5).Text And Me.txtId.Text = Me.listGuchhiHidden.Items(o).SubItems(4).Text Then
                        Dim stc As String = "insert into isumatrate values(@id, @osno, @slipno, @sub0, @sub1, @sub2)"
                        Dim cmd8 As New MySqlCommand(stc, con)
                        cmd8.Parameters.AddWithValue("@id", Me.txtId.Text)
                        cmd8.Parameters.AddWithValue("@osno", Me.List1.Items(i).SubItems(14).Text)
                        cmd8.Parameters.AddWithValue("@slipno", Me.txtSlipNo.Text)
                        cmd8.Parameters.AddWithValue("@sub0", Me.listGuchhiHidden.Items(o).SubItems(0).Text)
                        cmd8.Parameters.AddWithValue("@sub1", Me.listGuchhiHidden.Items(o).SubItems(1).Text)
                        cmd8.Parameters.AddWithValue("@sub2", Me.listGuchhiHidden.Items(o).SubItems(2).Text)
                        cmd8.ExecuteNonQuery()
                    End If
                Next

                ' p is the last bale and q the first, and trackbale receives them in that
                ' positional order.
                tb2 = Me.List1.Items(i).SubItems(1).Text.Split("-")
                p = tb2(1)
                q = tb2(0)

                ' With CheckBox4 checked, the last bale is stored as a carpet number and the pair
                ' goes into trackbale. Errors here are swallowed, so a failed insert neither stops
                ' the save nor shows a message, and a failed carpetno insert skips the trackbale
                ' insert.
                If CheckBox4.Checked = True Then
                    Try
                        str_final = "insert into carpetno values(@carpetno)"
                        Dim cmd9 As New MySqlCommand(str_final, con)
                        cmd9.Parameters.AddWithValue("@carpetno", p)
                        cmd9.ExecuteNonQuery()

                        Dim stc1 As String = "insert into trackbale values(@lastbale, @firstbale)"
                        Dim cmd10 As New MySqlCommand(stc1, con)
                        cmd10.Parameters.AddWithValue("@lastbale", p)
                        cmd10.Parameters.AddWithValue("@firstbale", q)
                        cmd10.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                End If
            Next
            ' Reached only after every line has been processed without an exception leaving the
            ' loop.
            temp = True
            If temp = True Then
                MsgBox("Order Issued Successfully", MsgBoxStyle.Information, "Issued")

            End If
        End If
    End Function

    ''' <summary>
    ''' Enter moves along the entry chain quantity, rate, commission.
    ''' </summary>
    Private Sub txtrate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtrate.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtComission.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the typed rate into column 9 of every selected row on each change, so the grid holds
    ''' whatever text the box holds, numeric or not.
    ''' </summary>
    Private Sub txtrate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrate.TextChanged
        Dim x As Integer
        For Each x In Me.list.SelectedIndices
            list.Items(x).SubItems(9).Text = txtrate.Text
        Next
    End Sub

    ''' <summary>
    ''' Sets the rate-basis column 10 of all selected rows; rbPcs below writes the other value into
    ''' the same column.
    ''' </summary>
    Private Sub rbPerSq_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim x As Integer
        For Each x In Me.list.SelectedIndices
            list.Items(x).SubItems(10).Text = "Per Square"
        Next
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, so the text is written whenever this
    ''' button's state changes.
    ''' </summary>
    Private Sub rbPcs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPcs.CheckedChanged
        Dim x As Integer
        For Each x In list.SelectedIndices
            list.Items(x).SubItems(10).Text = "Pieces"
        Next

    End Sub

    ''' <summary>
    ''' When CheckBox4 is checked, column 1 of the selected rows becomes one number: txtLcno plus
    ''' the quantity, e.g. 500 and 3 give 503. If the quantity is not numeric, only txtLcno is used.
    ''' KeyDown runs before the pressed key reaches the text, so the value reflects the text before
    ''' this keystroke, and LostFocus below recomputes it.
    ''' </summary>
    Private Sub txtquantity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtquantity.KeyDown
        Dim a As Double
        If CheckBox4.Checked = True Then
            Dim X As Integer
            Try
                Try
                    a = (txtLcno.Text * 1) + txtquantity.Text
                Catch ex As Exception
                    a = txtLcno.Text * 1
                End Try
                Dim b As Integer = listFirstBale + (txtquantity.Text - 1)
                For Each X In Me.list.SelectedIndices
                    list.Items(X).SubItems(1).Text = a
                Next
            Catch ex As Exception

            End Try
        End If
        If e.KeyCode = Keys.Enter Then
            txtrate.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds listMaterials on each toggle. When checked, it shows the name and value pairs from
    ''' matArr1 up to the first empty name; when unchecked, transferMaterials refills it for the
    ''' current quality, design and color.
    ''' </summary>
    Private Sub cbShowDetails_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbShowDetails.CheckedChanged
        Dim k As Integer
        Me.listMaterials.Items.Clear()
        If Me.cbShowDetails.Checked = True Then
            ' Before any line is selected there are no totals to show.
            If matArr1 Is Nothing Then Exit Sub
            For k = 0 To matArr1.GetUpperBound(0)
                If matArr1(k, 0) = "" Then
                    Exit For
                End If
                ' Items(k) addresses the row just added because the list was cleared first and
                ' rows are appended in order.
                Me.listMaterials.Items.Add(matArr1(k, 0))
                listMaterials.Items(k).SubItems.Add(matArr1(k, 1))
            Next
        ElseIf cbShowDetails.Checked = False Then
            transferMaterials(quality, design, color)
        End If
    End Sub

    ''' <summary>
    ''' With several rows selected, the last selected index wins. Setting txtGucchiRate.Text
    ''' triggers its TextChanged handler, which writes the same value back into that row.
    ''' </summary>
    Private Sub listGucchi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listGucchi.SelectedIndexChanged
        Dim x As Integer
        For Each x In Me.listGucchi.SelectedIndices
            Me.indexGucchi = x
            Me.txtGucchiRate.Text = listGucchi.Items(indexGucchi).SubItems(1).Text
        Next
        Me.txtGucchiRate.Focus()
    End Sub

    ''' <summary>
    ''' Writes the typed rate into column 1 of the row last picked. An invalid index, e.g. after the
    ''' list was rebuilt with fewer rows, is ignored silently.
    ''' </summary>
    Private Sub txtGucchiRate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGucchiRate.TextChanged
        Try
            Me.listGucchi.Items(indexGucchi).SubItems(1).Text = Me.txtGucchiRate.Text
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Only letters are blocked; digits, punctuation, spaces and control keys such as Backspace
    ''' pass through, so the rate text is not guaranteed to be numeric.
    ''' </summary>
    Private Sub txtGucchiRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGucchiRate.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sleeps 100 ms on the UI thread before moving focus, so the form does not respond during that
    ''' time.
    ''' </summary>
    Private Sub listGucchi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listGucchi.Click
        System.Threading.Thread.Sleep(100)
        txtGucchiRate.Focus()
    End Sub

    Private Sub btnValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidate.Click
        ValidateGuchi()
    End Sub

    ''' <summary>
    ''' Clears and refills the three shared lists in parallel, one entry per checked row, so index i
    ''' in each list refers to the same row, and unchecked rows are skipped. The function never sets
    ''' a return value, so it yields False on both the empty-grid path and the normal path.
    ''' </summary>
    Public Function ValidateGuchi() As Boolean
        gloDesignL.Clear()
        gloQltyL.Clear()
        gloCol.Clear()
        If list.Items.Count = 0 Then
            MsgBox("Please Select Record(s) in List", MsgBoxStyle.Exclamation, "No Record Found")
            Exit Function
        End If
        For i = 0 To list.Items.Count - 1
            If list.Items(i).Checked = True Then
                gloQltyL.Add(list.Items(i).SubItems(3).Text)
                gloDesignL.Add(list.Items(i).SubItems(4).Text)
                gloCol.Add(list.Items(i).SubItems(5).Text)
            End If

        Next
        ' distinctMaterial reads those lists; if no row is checked they are empty and listGucchi
        ' ends up cleared.
        distinctMaterial()

    End Function

    ''' <summary>
    ''' Queries sub-materials for each quality, design and color triple, keeps the first occurrence
    ''' of each name in query order, and lists them with a starting rate of "0.00". Example: results
    ''' A, B, A from two rows give A and B. Rates already typed into listGucchi are lost when it is
    ''' rebuilt.
    ''' </summary>
    Public Function distinctMaterial() As Boolean
        Dim tempList As New List(Of String)
        Dim distinctList As New List(Of String)
        Dim j As Integer

        'Check if Duplicate
        Dim availability As Boolean = False

        'Assemble Materials
        For i = 0 To gloDesignL.Count - 1
            Dim str As String = "select submaterial from materialsetting where quality=@quality and design=@design and color=@color"

            Dim cmd As New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@quality", gloQltyL(i).ToString)
            cmd.Parameters.AddWithValue("@design", gloDesignL(i).ToString)
            cmd.Parameters.AddWithValue("@color", gloCol(i))

            ' Each reader is closed before the next iteration's query, because a connection allows
            ' only one open reader. A read error is swallowed, so that triple simply contributes
            ' no names.
            Dim Read As MySqlDataReader = cmd.ExecuteReader

            'Taking Details of Record 
            Try
                While Read.Read
                    tempList.Add(Read.GetValue(0))
                End While
                Read.Close()
            Catch ex As Exception
            Finally
                Read.Close()
            End Try
        Next

        ' Linear de-duplication. availability becomes True only on an exact match and otherwise
        ' holds the result of the last comparison. While distinctList is empty, the inner loop
        ' does not run and availability keeps its False start, so the first name is always added.
        For i = 0 To tempList.Count - 1

            For j = 0 To distinctList.Count - 1
                If distinctList(j) = tempList(i) Then
                    availability = True
                    Exit For
                Else
                    availability = False
                End If
            Next

            If availability = False Then
                distinctList.Add(tempList(i))
            End If

        Next

        'Show In List
        listGucchi.Items.Clear()
        For i = 0 To distinctList.Count - 1
            Me.listGucchi.Items.Add(distinctList(i).ToString)
            Me.listGucchi.Items(i).SubItems.Add("0.00")
        Next
    End Function


    ''' <summary>
    ''' With CheckBox4 off, column 1 of the selected rows becomes "first-last" from listFirstBale
    ''' and the quantity, e.g. 101 and 5 give "101-105", the format saveData splits. With it on, the
    ''' single-number rule from KeyDown applies. A non-numeric quantity throws, the exception is
    ''' swallowed, and the rows keep their old text.
    ''' </summary>
    Private Sub txtquantity_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtquantity.LostFocus
        If CheckBox4.Checked = True Then
            Dim X As Integer
            Try
                Dim a As Double
                Try
                    a = (txtLcno.Text * 1) + txtquantity.Text
                Catch ex As Exception
                    a = txtLcno.Text * 1
                End Try
                Dim b As Integer = listFirstBale + (txtquantity.Text - 1)
                For Each X In Me.list.SelectedIndices
                    list.Items(X).SubItems(1).Text = a
                Next
            Catch ex As Exception
            End Try
        Else
            Dim X As Integer
            Try
                Dim b As Integer = listFirstBale + (txtquantity.Text - 1)
                For Each X In Me.list.SelectedIndices
                    list.Items(X).SubItems(1).Text = listFirstBale & "-" & b
                Next
            Catch ex As Exception
            End Try
        End If
    End Sub


End Class
