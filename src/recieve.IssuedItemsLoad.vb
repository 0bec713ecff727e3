' Loads the issued rows for the order sheet, id and slip number typed on the form into ListView1,
' one row per issued entry, and then nets each row against what has already been received.
' lod_data and loadData both fill the same subitem layout from issueorder, complete it from
' sheetdetails and collection, and end by calling updateQnty, which rewrites the quantity and the
' first subitem and drops settled rows. The loop counter i, the strsz size list and the indexes
' selection are shared by the methods and handlers here, so each method resets them before use.
' The remaining handlers copy typed penalty, remarks and received weight into the selected rows
' and move focus between fields and panels.
Imports System.Security.Cryptography
Imports MySql.Data.MySqlClient

Imports System.Text
Imports Num2Alpha

Partial Public Class recieve
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the grid with one issueorder query for the whole slip, then looks up details per row
    ''' by the tno kept in subitem 11. Local variables such as str2, fno, tmpDiaWt, the two integer
    ''' lists and seek are declared but never read here.
    ''' </summary>
    Function lod_data()
        Dim remarks As String
        ' i is shared with the other methods rather than local, so it must be reset before it
        ' serves as the row index.
        i = 0
        ListView1.Items.Clear()
        Dim cmd, cmd1 As MySqlCommand
        Dim r, r1 As MySqlDataReader
        Dim str, str1, str2 As String
        Dim found As Boolean = False
        Dim tmpIndex As Integer
        Dim fno As Integer
        Dim tmpDiaWt As Integer

        Dim arrayList As New List(Of Integer)
        Dim arrayListKhap As New List(Of Integer)
        Dim seek As Integer
        arrayListKhap.Clear()
        arrayList.Clear()
        found = False
        seek = 0

        Label11.Visible = True
        Label3.Visible = True
        Label16.Visible = False

        ' strsz is refilled below with one size per matching sheetdetails row, not one per grid
        ' row.
        strsz.Clear()
        chk_found = False

        str = "select len from issueorder where osno=@osno and id=@id and slipno=@slipno"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        r = cmd.ExecuteReader

        If r.Read() Then
            chk_found = True

            If r.GetValue(0) = "M" Then
                RadioButton4.Checked = True
            ElseIf r.GetValue(0) = "F" Then
                RadioButton3.Checked = True
            ElseIf r.GetValue(0) = "Y" Then
                RadioButton5.Checked = True
            ElseIf r.GetValue(0) = "I" Then
                RadioButton6.Checked = True
            ElseIf r.GetValue(0) = "P" Then
                rbPcs.Checked = True
            End If
        End If
        r.Close()

        chk_found = False
        seek = 0
        found = False

        i = 0

        ' Every issueorder row for the slip becomes one ListView item. Because items are added in
        ' reader order, i equals the index of the item just added.
        str = "select * from issueorder where id=@id and osno=@osno and slipno=@slipno"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
        cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        r = cmd.ExecuteReader
        While r.Read = True
            ' remarks is taken from column 7 of the first row only and reused in subitem 12 of
            ' every later row.
            If found = False Then
                remarks = r.GetValue(7)
                found = True
            End If

            str1 = r.GetValue(8)
            ' The item text is issueorder column 3, which updateQnty later treats as the issued
            ' quantity. Subitem 1 is "column7-column8", which updateQnty splits on "-" into two
            ' integers, so both parts must be numeric.
            ListView1.Items.Add(r.GetString(3))
            ListView1.Items.Item(i).SubItems.Add(r.GetString(7) & "-" & r.GetString(8))
            ListView1.Items.Item(i).SubItems.Add(" ")
            ListView1.Items.Item(i).SubItems.Add(" ")
            ListView1.Items.Item(i).SubItems.Add(" ")

            ListView1.Items.Item(i).SubItems.Add(r.GetString(10))

            ListView1.Items.Item(i).SubItems.Add(" ")
            ListView1.Items.Item(i).SubItems.Add(r.GetValue(6))
            ListView1.Items.Item(i).SubItems.Add("0.00")
            ListView1.Items.Item(i).SubItems.Add("0.00")

            ListView1.Items.Item(i).SubItems.Add("---")

            ListView1.Items.Item(i).SubItems.Add(r.GetString(4))
            ListView1.Items.Item(i).SubItems.Add(remarks & "-" & str1)
            ListView1.Items.Item(i).SubItems.Add(" ")
            ListView1.Items.Item(i).SubItems.Add(" ")
            ListView1.Items.Item(i).SubItems.Add(txtOrderSheet.Text)
            ListView1.Items.Item(i).SubItems.Add(r.GetValue(2))
            ListView1.Items.Item(i).SubItems.Add(r.GetValue(9))


            i = i + 1
        End While
        ' dtpDD and lblIssueDate are set only when at least one row was added.
        If i > 0 Then
            dtpDD.Text = r.GetValue(9)
            lblIssueDate.Text = r.GetValue(2)
        End If
        r.Close()

        tmpIndex = 0
        ' Fills quality, design, color and shape into subitems 2, 3, 4 and 6. If several
        ' sheetdetails rows share the tno, the last one's values remain, and each of them still
        ' adds a size to strsz.
        For tmpIndex = 0 To ListView1.Items.Count - 1
            str = "select quality, design, color, siz, shape from sheetdetails where osno=@osno and tno=@tno"
            cmd1 = New MySqlCommand(str, con)
            cmd1.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmd1.Parameters.AddWithValue("@tno", ListView1.Items(tmpIndex).SubItems(11).Text)
            r1 = cmd1.ExecuteReader
            While r1.Read = True
                strsz.Add(r1.GetString(3))
                ListView1.Items(tmpIndex).SubItems(2).Text = r1.GetValue(0)
                ListView1.Items(tmpIndex).SubItems(3).Text = r1.GetValue(1)
                ListView1.Items(tmpIndex).SubItems(4).Text = r1.GetString(2)
                ListView1.Items(tmpIndex).SubItems(6).Text = r1.GetString(4)

            End While
            r1.Close()
        Next
        ' When no collection row matches, r.Read() returns False, GetValue throws, and the catch
        ' leaves subitem 13 empty instead of stopping the load.
        For i = 0 To ListView1.Items.Count - 1
            str = "select collectionno from collection where quality=@quality and design=@design and color=@color"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@quality", ListView1.Items(i).SubItems(2).Text)
            cmd.Parameters.AddWithValue("@design", ListView1.Items(i).SubItems(3).Text)
            cmd.Parameters.AddWithValue("@color", ListView1.Items(i).SubItems(4).Text)
            r = cmd.ExecuteReader
            r.Read()
            Try
                ListView1.Items(i).SubItems(13).Text = r.GetValue(0)
            Catch ex As Exception
                ListView1.Items(i).SubItems(13).Text = ""
            End Try
            r.Close()
        Next
        ' Must run last, because it rewrites the item text and subitem 1 and may remove rows,
        ' which would misalign the index-based lookups above.
        updateQnty()
    End Function

    ''' <summary>
    ''' Builds the same layout as lod_data, but first gathers the (tno, startbale) pairs for the
    ''' slip and then queries each pair on its own, so item i belongs to pair i. It also fills
    ''' subitem 5 from sizesetting, which lod_data takes straight from issueorder.
    ''' </summary>
    Function loadData() As Boolean
        Dim remarks As String
        i = 0
        ListView1.Items.Clear()
        Dim cmd, cmd1 As MySqlCommand
        Dim r, r1 As MySqlDataReader
        Dim str, str1, str2 As String
        Dim found As Boolean = False
        Dim tmpIndex As Integer
        Dim fno As Integer
        Dim tmpDiaWt As Integer


        Dim arrayList As New List(Of Integer)
        Dim arrayListKhap As New List(Of Integer)
        Dim seek As Integer

        found = False
        seek = 0

        Label11.Visible = True
        Label3.Visible = True
        Label16.Visible = False
        strsz.Clear()

        str = "select len from issueorder where osno=@osno and id=@id and slipno=@slipno"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        r = cmd.ExecuteReader

        ' If the slip has no row, Read returns False and GetValue throws. The empty catch skips
        ' the radio update, and Finally closes the reader either way.
        Try
            r.Read()

            If r.GetValue(0) = "M" Then
                RadioButton4.Checked = True
            ElseIf r.GetValue(0) = "F" Then
                RadioButton3.Checked = True
            ElseIf r.GetValue(0) = "Y" Then
                RadioButton5.Checked = True
            ElseIf r.GetValue(0) = "I" Then
                RadioButton6.Checked = True
            ElseIf r.GetValue(0) = "P" Then
                rbPcs.Checked = True
            End If
            r.Close()


        Catch ex As Exception

        Finally
            r.Close()

        End Try

        ' The pairs are read into two parallel lists first, because the connection cannot run
        ' another query while this reader is open.
        str = "select tno,startbale from issueorder where id=@id and osno=@osno and slipno=@slipno "
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
        cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        r = cmd.ExecuteReader
        While r.Read = True
            arrayList.Add(r.GetValue(0))
            arrayListKhap.Add(r.GetValue(1))

        End While
        r.Close()
        ' seek counts the rows returned for the pair, but nothing reads it afterwards.
        For i = 0 To arrayList.Count - 1
            seek = 0
            found = False
            str = "select * from issueorder where id=@id and osno=@osno and slipno=@slipno and tno=@tno and startbale=@startbale"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@id", txtId.Text)
            cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmd.Parameters.AddWithValue("@tno", CStr(arrayList(i)))
            cmd.Parameters.AddWithValue("@startbale", CStr(arrayListKhap(i)))
            r = cmd.ExecuteReader
            While r.Read = True
                seek = seek + 1
                If found = False Then
                    remarks = r.GetValue(7)
                    found = True
                End If

                str1 = r.GetValue(8)
                ListView1.Items.Add(r.GetString(3))
                ' Here subitem 1 starts with startbale instead of column 7, so the part before "-"
                ' that updateQnty adds to comes from the pair.
                ListView1.Items.Item(i).SubItems.Add(arrayListKhap(i) & "-" & r.GetString(8))
                ListView1.Items.Item(i).SubItems.Add(" ")
                ListView1.Items.Item(i).SubItems.Add(" ")
                ListView1.Items.Item(i).SubItems.Add(" ")
                ListView1.Items.Item(i).SubItems.Add(" ")
                ListView1.Items.Item(i).SubItems.Add(" ")
                ListView1.Items.Item(i).SubItems.Add(r.GetValue(6))
                ListView1.Items.Item(i).SubItems.Add("0.00")
                ListView1.Items.Item(i).SubItems.Add("0.00")

                ListView1.Items.Item(i).SubItems.Add("---")

                ' Subitem 11 holds the pair's tno. updateQnty reads it back as the key for the
                ' recieved lookup.
                ListView1.Items.Item(i).SubItems.Add(arrayList(i))

                ListView1.Items.Item(i).SubItems.Add(remarks & "-" & str1)
                ListView1.Items.Item(i).SubItems.Add(" ")
                ListView1.Items.Item(i).SubItems.Add(" ")
                ListView1.Items.Item(i).SubItems.Add(txtOrderSheet.Text)
                ListView1.Items.Item(i).SubItems.Add(r.GetValue(2))

                ListView1.Items.Item(i).SubItems.Add(r.GetValue(9))

            End While
            ' These run after each pair's reader, so the values left shown are the ones set during
            ' the last pair.
            dtpDD.Text = r.GetValue(9)
            lblIssueDate.Text = r.GetValue(2)
            r.Close()

        Next

        tmpIndex = 0
        ' tmpIndex follows the pair, and strsz keeps one size per pair. When several detail rows
        ' match, the last row's values remain.
        For i = 0 To arrayList.Count - 1
            tmpIndex = i
            str = "select quality, design, color, siz, shape from sheetdetails where osno=@osno and tno=@tno"
            cmd1 = New MySqlCommand(str, con)
            cmd1.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmd1.Parameters.AddWithValue("@tno", CStr(arrayList(i)))
            r1 = cmd1.ExecuteReader
            Dim sz As String = ""
            While r1.Read = True
                sz = r1.GetString(3)
                ListView1.Items(tmpIndex).SubItems(2).Text = r1.GetValue(0)
                ListView1.Items(tmpIndex).SubItems(3).Text = r1.GetValue(1)
                ListView1.Items(tmpIndex).SubItems(4).Text = r1.GetString(2)
                ListView1.Items(tmpIndex).SubItems(6).Text = r1.GetString(4)

            End While
            r1.Close()
            strsz.Add(sz)
        Next

        ' Maps each pair's size to its khap through sizesetting. An empty size from a pair without
        ' details is still queried.
        For i = 0 To arrayList.Count - 1
            Dim ms1 As String
            Dim msValue As String
            ' If strsz has fewer entries than pairs, the index throws. The catch then leaves
            ' msValue and ms1 unassigned for this pass.
            Try
                msValue = strsz(i)
                ms1 = "select  distinct(khap) from sizesetting where ms=@ms"
            Catch ex As Exception
            End Try

            cmd1 = New MySqlCommand(ms1, con)
            cmd1.Parameters.AddWithValue("@ms", msValue)
            r1 = cmd1.ExecuteReader
            While r1.Read = True
                ' With several distinct khap values for the same size, the last one read is the
                ' one shown.
                ListView1.Items(i).SubItems(5).Text = r1.GetString(0)
            End While
            r1.Close()
        Next

        ' Same collection lookup as in lod_data. A missing match leaves subitem 13 empty.
        For i = 0 To arrayList.Count - 1


            str = "select collectionno from collection where quality=@quality and design=@design and color=@color"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@quality", ListView1.Items(i).SubItems(2).Text)
            cmd.Parameters.AddWithValue("@design", ListView1.Items(i).SubItems(3).Text)
            cmd.Parameters.AddWithValue("@color", ListView1.Items(i).SubItems(4).Text)
            r = cmd.ExecuteReader
            r.Read()
            Try
                ListView1.Items(i).SubItems(13).Text = r.GetValue(0)
            Catch ex As Exception
                ListView1.Items(i).SubItems(13).Text = ""
            End Try
            r.Close()
        Next

        updateQnty()

    End Function

    ''' <summary>
    ''' For each row, it sums the quantities already entered in recieved for the same id, sheet, tno
    ''' and date, and shows the remaining balance. Unless CheckBox2 is ticked, rows with nothing
    ''' left are removed.
    ''' </summary>
    Function updateQnty() As Boolean
        Dim idx As Integer = ListView1.Items.Count - 1
        ' A VB For loop evaluates its upper bound once, so idx is kept by hand and the guard below
        ' stops the loop once removals have shortened the list.
        For i = 0 To idx
            If i > idx Then
                Exit For
            End If
            Dim tno As String = ListView1.Items.Item(i).SubItems(11).Text

            Dim chk As String = ListView1.Items.Item(i).Text


            Dim testsz() As String
            Dim diaweight As Integer
            Dim diaSize As Integer
            ' Subitem 1 is expected to hold "number-number", for example "2-7" gives diaweight 2
            ' and diaSize 7. A non-numeric part throws, and nothing here catches it.
            Dim sz As String = ListView1.Items.Item(i).SubItems(1).Text
            testsz = sz.Split("-")
            diaweight = testsz(0)
            diaSize = testsz(1)

            Dim str As String = ""
            ' An empty slip number drops the slipno condition, so receipts from every slip for
            ' that tno and date are counted.
            If txtSlipNo.Text = "" Then
                str = "select quantity from recieved where id=@id and osno=@osno and tno=@tno and ddat=@ddat"
            Else
                str = "select quantity from recieved where id=@id and osno=@osno and slipno=@slipno and tno=@tno and ddat=@ddat"
            End If
            Dim totalChecked As Integer
            Dim totalDiaWeight As Integer
            Try
                totalChecked = 0
                Dim cmd As New MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@id", txtId.Text)
                cmd.Parameters.AddWithValue("@osno", ListView1.Items(i).SubItems(15).Text)
                cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                cmd.Parameters.AddWithValue("@tno", tno)
                cmd.Parameters.AddWithValue("@ddat", ListView1.Items(i).SubItems(17).Text)
                Dim r As MySqlDataReader = cmd.ExecuteReader
                While r.Read = True
                    ' Several recieved rows for the same key add up into one total.
                    totalChecked = totalChecked + r.GetInt32(0)
                End While
                r.Close()

            Catch exr As Exception
                totalChecked = 0

            End Try


            ' The issued quantity in the item text minus everything received. Example: 10 issued
            ' and 4 received gives balance 6.
            Dim balance As Integer = chk - totalChecked

            ' chk minus balance equals totalChecked, so the first part of subitem 1 grows by the
            ' received total. In the example above, "2-7" becomes "6-7".
            diaweight = diaweight + (chk - balance)
            ListView1.Items.Item(i).Text = balance
            ListView1.Items.Item(i).SubItems(1).Text = diaweight & "-" & diaSize
            ' With CheckBox2 unchecked, rows that are fully or over-received are removed from the
            ' grid.
            If CheckBox2.Checked = False Then
                If balance = 0 Or balance < 0 Then
                    ListView1.Items.RemoveAt((i))
                    idx = idx - 1
                    ' After RemoveAt, the next row shifts into index i. Stepping i back makes the
                    ' loop visit that row, and idx shrinks to match the shorter list.
                    i = i - 1
                End If
            End If
        Next
    End Function


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' FadeClose is given this form.
        FadeClose(Me)
    End Sub

    Private Sub txtPenalty_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPenalty.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtcno2.Focus()
        End If
    End Sub

    Private Sub txtPenalty_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPenalty.KeyPress
        ' Only letters are blocked, so digits, punctuation and control keys such as Backspace
        ' still reach the box.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtPenalty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPenalty.TextChanged
        Try

            ' Writes the penalty into subitem 9 of every selected row as it is typed.
            indexes = ListView1.SelectedIndices
            i = 0
            For Each itm In indexes
                i = itm
                If rbincntv.Checked = True Then
                    ' With rbincntv checked, the value is stored negated. Text that cannot
                    ' convert, such as an empty box, throws before any row changes, and the catch
                    ' ignores it.
                    ListView1.Items.Item(i).SubItems(9).Text = -txtPenalty.Text
                Else
                    ListView1.Items.Item(i).SubItems(9).Text = txtPenalty.Text
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtRemarks_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRemarks.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSize.Focus()
        End If
    End Sub

    Private Sub txtRemarks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemarks.TextChanged
        Try

            ' Every selected row gets the same remark in subitem 10, overwriting its previous
            ' text.
            indexes = ListView1.SelectedIndices
            i = 0
            For Each itm In indexes
                i = itm
                ListView1.Items.Item(i).SubItems(10).Text = txtRemarks.Text
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtRecievedWt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRecievedWt.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPenalty.Focus()
        End If
    End Sub

    Private Sub txtRecievedWt_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRecievedWt.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True

        End If
    End Sub

    Private Sub txtRecievedWt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRecievedWt.TextChanged
        ' Writes the received weight into subitem 8 of the selected rows. With neither
        ' RadioButton1 nor RadioButton2 checked, nothing changes.
        indexes = ListView1.SelectedIndices
        i = 0
        Dim netwt As Decimal
        Try
            ' Each selected row gets the full typed weight. Under RadioButton2, for example, 9
            ' across 2 selected rows gives 4.5 each.
            If RadioButton1.Checked = True Then
                For Each itm In indexes
                    i = itm
                    ListView1.Items.Item(i).SubItems(8).Text = txtRecievedWt.Text
                Next
            ElseIf RadioButton2.Checked = True Then
                ' The typed weight is divided evenly among the selected rows.
                netwt = txtRecievedWt.Text / indexes.Count
                For Each itm In indexes
                    i = itm
                    ListView1.Items.Item(i).SubItems(8).Text = netwt
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub listID_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles listID.KeyDown
        ' Enter confirms the chosen id: the id panel is hidden and disabled, and the order sheet
        ' list is loaded and shown. Escape only hides the panel and leaves it enabled.
        If e.KeyCode = Keys.Enter Then
            panelID.Visible = False
            panelID.Enabled = False
            loadOrdersheet()
            panelOrdersheet.Visible = True
        ElseIf e.KeyCode = Keys.Escape Then
            panelID.Visible = False
        End If
    End Sub

    Private Sub listID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listID.SelectedIndexChanged
        Try
            ' With several items selected, txtId ends up holding the text of the last one.
            indexes = listID.SelectedIndices
            i = 0
            For Each itm In indexes
                i = itm
                txtId.Text = listID.Items.Item(i).Text
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub listOrdersheet_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles listOrdersheet.KeyDown
        ' Either key closes the order sheet panel and switches the form to receiving, with
        ' btnRecieve enabled and btnUpdate disabled.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Then
            panelOrdersheet.Visible = False
            btnRecieve.Enabled = True
            btnUpdate.Enabled = False
        End If
    End Sub

End Class
