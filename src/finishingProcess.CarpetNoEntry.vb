' Loads in-stock finishing records from the table named by tableRec, joins each one by bale number
' to rawstock, and shows the result in listMainRec. It can reload that list in a chosen sort order
' and export it to an Excel template. It also handles the issue list: a carpet typed into
' ComboBox1 is copied from lishMain into ListView1. On Enter, a size typed into TextBox3 becomes a
' length that is written into column 7 of the last ListView1 row. The sortrec field and the column
' order that sortshowrec builds are shared with printRecieve, which totals subitem 7 as area.
Imports System.Math
Imports MySql.Data.MySqlClient
Imports excel = Microsoft.Office.Interop.Excel
Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the column name that sortshowrec places straight into its ORDER BY. It stays Nothing
    ''' until an option is picked, and Button3_Click's comparison with "" treats that as empty.
    ''' </summary>
    Dim sortrec As String
    ''' <summary>
    ''' Only these three captions change sortrec; any other text leaves the previous column in
    ''' place.
    ''' </summary>
    Private Sub cmbSortRec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSortRec.SelectedIndexChanged
        If cmbSortRec.Text = "Bale No" Then sortrec = "baleno"
        If cmbSortRec.Text = "OSNO" Then sortrec = "osno"
        If cmbSortRec.Text = "Id" Then sortrec = "id"
    End Sub
    ''' <summary>
    ''' Copies listMainRec into the finishingRecieve.xls template, adds a count and area total, and
    ''' saves a timestamped copy, with Excel left visible to the user.
    ''' </summary>
    Public Function printRecieve() As Boolean
        Dim app As excel.Application
        Dim workbook As excel.Workbook
        Dim worksheet As excel.Worksheet
        Dim i As Integer
        Dim j As Integer
        Dim cnt As Integer
        Dim tArea As Double
        Try
            app = New Microsoft.Office.Interop.Excel.Application
            workbook = app.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\finishingRecieve.xls")
            worksheet = workbook.Worksheets("sheet1")
            app.Application.Visible = True
            ' Data rows start at row 7, below the template's header rows; the title goes in row 4
            ' and the company name in row 1.
            i = 7
            cnt = 0
            tArea = 0.0
            worksheet.Cells(4, 1) = "Finishing Report Of " & tableRec

            worksheet.Cells(1, 1) = CompanyNam

            For j = 0 To listMainRec.Items.Count - 1
                worksheet.Cells(i, 2) = listMainRec.Items(j).Text
                worksheet.Cells(i, 3) = listMainRec.Items(j).SubItems(1).Text
                worksheet.Cells(i, 4) = " " & listMainRec.Items(j).SubItems(2).Text
                worksheet.Cells(i, 5) = " " & listMainRec.Items(j).SubItems(3).Text
                worksheet.Cells(i, 6) = " " & listMainRec.Items(j).SubItems(4).Text
                worksheet.Cells(i, 7) = listMainRec.Items(j).SubItems(5).Text
                worksheet.Cells(i, 8) = listMainRec.Items(j).SubItems(6).Text
                cnt = cnt + 1
                worksheet.Cells(i, 9) = listMainRec.Items(j).SubItems(7).Text
                worksheet.Cells(i, 10) = listMainRec.Items(j).SubItems(8).Text
                worksheet.Cells(i, 11) = listMainRec.Items(j).SubItems(9).Text
                ' Subitem 7 is the area that sortshowrec fills from cAREA. The text is converted
                ' to Double implicitly, so a non-numeric entry throws and ends in the outer Catch
                ' with its message.
                tArea = tArea + listMainRec.Items(j).SubItems(7).Text
                i = i + 1
            Next
            ' Totals go two rows below the last data row: with three items, rows 7 to 9 are
            ' filled, i ends at 10, and the totals land in row 12.
            worksheet.Cells(i + 2, 2) = "Total"
            worksheet.Cells(i + 2, 5) = "Quantity:"
            worksheet.Cells(i + 2, 6) = cnt
            worksheet.Cells(i + 2, 7) = "Area:"
            worksheet.Cells(i + 2, 8) = tArea

            Try
                ' The file name carries the time only down to the minute, so two exports within
                ' the same minute get the same name.
                workbook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ finishing_Report_Recieve_" & Format(Date.Now, "d_M_yyyy H_m"), , , , , _
                , excel.XlSaveAsAccessMode.xlNoChange, , , , , )
                ' The COM objects are passed to releaseObject only when the save succeeds; a
                ' failed save is dropped silently.
                releaseObject(app)
                releaseObject(workbook)
                releaseObject(worksheet)
            Catch ex As Exception

            End Try
        Catch ex As Exception
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds listMainRec from the database in the order given by sortrec, adding one item for
    ''' each rawstock row whose bale number matches an in-stock record.
    ''' </summary>
    Public Function sortshowrec() As Boolean

        listMainRec.Items.Clear()
        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        Dim reader2 As MySqlDataReader
        Dim cnt As Integer = 0
        Dim qu As String
        Dim t As String

        ' tableRec and sortrec are joined into the SQL text as they stand, so sortrec must hold
        ' one of the column names set in cmbSortRec_SelectedIndexChanged.
        qu = "select * from " & tableRec & " where instock=1" & " order by " & sortrec & ""
        cmd = New MySqlCommand(qu, con)
        reader = cmd.ExecuteReader
        Try

        While reader.Read

            ' con1 is closed, with any error ignored, and reopened for each outer row. The outer
            ' reader keeps con busy, and a MySQL connection serves only one open reader at a time.
            Try
                con1.Close()
            Catch ex As Exception

            End Try
            con1.Open()

            Try


                Dim qa As String
                qa = "select * from rawstock where baleno=@baleno"
                cmd = New MySqlCommand(qa, con1)
                ' Outer column 2 is the bale number that links the row to rawstock, and it also
                ' becomes the item text.
                cmd.Parameters.AddWithValue("@baleno", reader.GetValue(2))
                reader2 = cmd.ExecuteReader
                While reader2.Read
                    ' Subitems 1 to 9 end up as outer columns 0 and 1, rawstock columns 2, 3, 5
                    ' and 4, the area, rawstock column 10, and the unit name. printRecieve writes
                    ' them in that order into sheet columns 3 to 11.
                    listMainRec.Items.Add(reader.GetValue(2))
                    listMainRec.Items.Item(cnt).SubItems.Add(reader.GetValue(0))
                    listMainRec.Items.Item(cnt).SubItems.Add(reader.GetValue(1))
                    listMainRec.Items.Item(cnt).SubItems.Add(reader2.GetValue(2))
                    listMainRec.Items.Item(cnt).SubItems.Add(reader2.GetValue(3))
                    listMainRec.Items.Item(cnt).SubItems.Add(reader2.GetValue(5))
                    listMainRec.Items.Item(cnt).SubItems.Add(reader2.GetValue(4))

                    ' Rawstock column 8 holds a unit code, and only M, F and Y choose a unit. Any
                    ' other code leaves t and cAREA as they were for the previous row, and t is
                    ' Nothing on the first.
                    If reader2.GetValue(8) = "M" Then
                        t = "Meter"
                        calculateArea(reader2.GetValue(4), "Meter")


                    ElseIf reader2.GetValue(8) = "F" Then
                        t = "Feet"
                        calculateArea(reader2.GetValue(4), "Feet")

                    ElseIf reader2.GetValue(8) = "Y" Then
                        t = "yard"
                        calculateArea(reader2.GetValue(4), "Yard")
                    End If


                    ' cAREA is read right after calculateArea and becomes subitem 7, the column
                    ' that printRecieve totals.
                    listMainRec.Items.Item(cnt).SubItems.Add(cAREA)
                    listMainRec.Items.Item(cnt).SubItems.Add(reader2.GetValue(10))
                    listMainRec.Items.Item(cnt).SubItems.Add(t)

                    ' cnt is always the index of the next item, so Items.Item(cnt) above addresses
                    ' the item just added.
                    cnt = cnt + 1

                End While
                reader2.Close()
                con1.Close()
            Catch ex As Exception
                ' If a read fails after Add but before cnt advances, the half-filled item at index
                ' cnt is removed. This keeps cnt in step with the list, and the outer loop goes on
                ' with the next record.
                If listMainRec.Items.Count > cnt Then listMainRec.Items.RemoveAt(cnt)
                reader2.Close()
                con1.Close()
            End Try


        End While
        Finally
            ' The outer reader is closed even after an exception, which frees con for later
            ' commands.
            reader.Close()
        End Try
    End Function

    ''' <summary>
    ''' Sorting reads the data again from the database instead of reordering the items. It needs a
    ''' list that was loaded before and a chosen sort option.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If listMainRec.Items.Count = 0 Then
            MsgBox("No Record To Sort", MsgBoxStyle.Exclamation, "Selection Error")
            Exit Sub
        ElseIf sortrec = "" Then
            MsgBox("Please Select Sort Option", MsgBoxStyle.Exclamation, "Selection Error")
            Exit Sub
        Else
            sortshowrec()

        End If
    End Sub


    Private Sub txtChallanNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtChallanNo.KeyDown
        ' Enter moves focus on to the date picker dtp.
        If e.KeyCode = Keys.Enter Then dtp.Focus()
    End Sub

    Private Sub txtChallanNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtChallanNo.KeyPress
        ' Only letters are blocked; digits, dots, spaces and control keys still get through.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtChallanNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtChallanNo.TextChanged

    End Sub

    Private Sub gbFinId_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbFinId.Enter

    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    ''' <summary>
    ''' On Enter, tidies the carpet text, runs fin_issue, and then, for BINDING or KHATTI work,
    ''' turns a size typed as width x length into a value written into column 7 of the last
    ''' ListView1 row, as chosen by cmblenopt.
    ''' </summary>
    Private Sub ComboBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim L As String
            Dim b1, ci As String
            Dim c1, c2 As Decimal
            Dim sno As Integer
            ksz = ""


            Try
                ComboBox1.Text = Trim(ComboBox1.Text).ToUpper
            Catch


            End Try


            ' A checked CheckBox2 locks listFin and btnIssue before the issue step, and nothing in
            ' this handler enables them again.
            If CheckBox2.Checked Then
                listFin.Enabled = False
                btnIssue.Enabled = False
            End If
            ' When fin_issue returns False the whole handler ends, so the KHATTI block below is
            ' reached only after fin_issue has returned True.
            If fin_issue() = False Then Exit Sub
            If fi_type = "BINDING" Then

                L = TextBox3.Text
                Dim z, ar As Integer
                ' The last x or X splits the size into width (b1) and length (ci). The text must
                ' contain one, or no length is worked out.
                For z = 1 To L.Length
                    If Mid(L, z, 1) = "x" Or Mid(L, z, 1) = "X" Then
                        b1 = Mid(L, 1, z - 1)
                        ci = Mid(L, z + 1, L.Length)
                    End If
                Next z
                ' Without any x, b1 stays Nothing and the handler ends without touching the list.
                If b1 Is Nothing Then Exit Sub
                sno = 0
                ' The number after the dot is rounded into the width: "5.6" gives 5 + 0.5 = 5.5,
                ' "5.10" gives 6, and "5.2" gives 5. A number of 12 or more after the dot adds
                ' nothing.
                For ar = 1 To b1.Length
                    If Mid(b1, ar, 1) = "." Then
                        c2 = CDec(Mid(b1, 1, ar - 1))
                        sno = CInt(Mid(b1, ar + 1, b1.Length))
                        If sno >= 0 And sno <= 3 Then
                            c2 = c2 + 0.0
                        ElseIf sno > 3 And sno <= 9 Then
                            c2 = c2 + 0.5
                        ElseIf sno > 9 And sno < 12 Then
                            c2 = c2 + 1.0
                        End If
                    End If
                Next ar
                ' c2 is still 0 here only when the width has no dot, and c1 is always still 0, so
                ' the length is read whole, and the width too when it has no dot. The loop below
                ' replaces c1 when the length has a dot.
                ' For example, "5x8" gives c1 = 8 and c2 = 5.
                If c1 = 0 Then
                    c1 = CDec(ci)
                End If
                If c2 = 0 Then
                    c2 = CDec(b1)
                End If

                Dim pq As Integer
                ' The same rounding applies to the length. For "8.10", the whole-value read above
                ' first sets c1 to 8.1, and this loop replaces it with 8 + 1 = 9.
                For pq = 1 To ci.Length
                    If Mid(ci, pq, 1) = "." Then
                        c1 = CDec(Mid(ci, 1, pq - 1))
                        sno = CInt(Mid(ci, pq + 1, ci.Length))
                        If sno >= 0 And sno <= 3 Then
                            c1 = c1 + 0.0
                        ElseIf sno > 3 And sno <= 9 Then
                            c1 = c1 + 0.5
                        ElseIf sno > 9 And sno < 12 Then
                            c1 = c1 + 1.0
                        End If
                    End If
                Next pq


                ' Both tests are true for any non-empty text, because VB compares Nothing and ""
                ' as equal. With no option chosen, the list is left unchanged.
                If cmblenopt.Text <> Nothing Or cmblenopt.Text <> "" Then
                    Dim a As Integer
                    Dim r1 As Decimal
                    a = ListView1.Items.Count
                    If cmblenopt.Text = "Length 1" Then
                        r1 = c1
                        ' The value goes into subitem 7 of the last ListView1 row, the column that
                        ' show_to_issue_carpet copied from lishMain. An empty ListView1 gives
                        ' index -1, which throws.
                        ListView1.Items(a - 1).SubItems(7).Text = r1
                    ElseIf cmblenopt.Text = "Length 2" Then
                        r1 = 2 * c1
                        ListView1.Items(a - 1).SubItems(7).Text = r1
                    ElseIf cmblenopt.Text = "Width 1" Then
                        r1 = c2
                        ListView1.Items(a - 1).SubItems(7).Text = r1
                    ElseIf cmblenopt.Text = "Width 2" Then
                        r1 = 2 * c2
                        ListView1.Items(a - 1).SubItems(7).Text = r1
                    Else
                        ' Any other option gives the full perimeter: "5.6x8.10" gives 2 × 5.5 + 2
                        ' × 9 = 29.
                        r1 = (2 * c2) + (2 * c1)
                        ListView1.Items(a - 1).SubItems(7).Text = r1
                    End If
                    sumColumn7()
                End If
            End If
            TextBox3.Focus()
        End If

        '.....................................For Carpet.................................
        If e.KeyCode = Keys.Enter And fi_type = "KHATTI" Then
            Dim L As String
            Dim b1, ci As String
            Dim c1, c2 As Decimal
            Dim sno As Integer
            L = TextBox3.Text
            Dim z, ar As Integer
            For z = 1 To L.Length
                If Mid(L, z, 1) = "x" Or Mid(L, z, 1) = "X" Then
                    b1 = Mid(L, 1, z - 1)
                    ci = Mid(L, z + 1, L.Length)
                End If
            Next z
            If b1 Is Nothing Then Exit Sub


            sno = 0
            For ar = 1 To b1.Length
                If Mid(b1, ar, 1) = "." Then
                    c2 = CDec(Mid(b1, 1, ar - 1))
                    sno = CInt(Mid(b1, ar + 1, b1.Length))
                    If sno >= 0 And sno <= 3 Then
                        c2 = c2 + 0.0
                    ElseIf sno > 3 And sno <= 9 Then
                        c2 = c2 + 0.5
                    ElseIf sno > 9 And sno < 12 Then
                        c2 = c2 + 1.0
                    End If
                End If
            Next ar
            If c1 = 0 Then
                c1 = CDec(ci)
            End If
            If c2 = 0 Then
                c2 = CDec(b1)
            End If

            Dim pq As Integer
            For pq = 1 To ci.Length
                If Mid(ci, pq, 1) = "." Then
                    c1 = CDec(Mid(ci, 1, pq - 1))
                    sno = CInt(Mid(ci, pq + 1, ci.Length))
                    If sno >= 0 And sno <= 3 Then
                        c1 = c1 + 0.0
                    ElseIf sno > 3 And sno <= 9 Then
                        c1 = c1 + 0.5
                    ElseIf sno > 9 And sno < 12 Then
                        c1 = c1 + 1.0
                    End If
                End If
            Next pq
            ' As above, an empty option leaves ListView1 unchanged; otherwise the last row's
            ' column 7 is replaced.
            If cmblenopt.Text <> Nothing Or cmblenopt.Text <> "" Then
                Dim a As Integer
                Dim r1 As Decimal
                a = ListView1.Items.Count
                If cmblenopt.Text = "Length 1" Then
                    r1 = c1
                    ListView1.Items(a - 1).SubItems(7).Text = r1
                ElseIf cmblenopt.Text = "Length 2" Then
                    r1 = 2 * c1
                    ListView1.Items(a - 1).SubItems(7).Text = r1
                ElseIf cmblenopt.Text = "Width 1" Then
                    r1 = c2
                    ListView1.Items(a - 1).SubItems(7).Text = r1
                ElseIf cmblenopt.Text = "Width 2" Then
                    r1 = 2 * c2
                    ListView1.Items(a - 1).SubItems(7).Text = r1
                Else
                    r1 = (2 * c2) + (2 * c1)
                    ListView1.Items(a - 1).SubItems(7).Text = r1
                End If
                sumColumn7()
            End If
            TextBox3.Focus()
        End If
    End Sub


    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    ''' <summary>
    ''' iissue is the index that the next ListView1 row will take. totalcount counts the rows added,
    ''' only grows in this code, and is shown in Label31.
    ''' </summary>
    Dim iissue, totalcount As Integer
    ''' <summary>
    ''' Appends the lishMain row whose text matches ComboBox1 to ListView1, unless that carpet is
    ''' already listed. Any exception is ignored.
    ''' </summary>
    Public Function show_to_issue_carpet() As Boolean
        Try
            For i As Integer = 0 To ListView1.Items.Count - 1
                If ComboBox1.Text = ListView1.Items.Item(i).Text Then
                    MsgBox("This Carpet already selected !", MsgBoxStyle.Exclamation, "Selection Error")
                    ' Exit Try skips the copy entirely, so a carpet appears only once in
                    ' ListView1.
                    Exit Try

                End If
            Next

            iissue = ListView1.Items.Count
            For i As Integer = 0 To lishMain.Items.Count - 1

                If ComboBox1.Text = lishMain.Items.Item(i).Text Then
                    ' Copies the item text and subitems 1 to 8. Subitem 7 is the column that
                    ' ComboBox1_KeyDown later overwrites with the worked-out length.
                    ListView1.Items.Add(lishMain.Items.Item(i).Text)
                    ListView1.Items(iissue).SubItems.Add(lishMain.Items.Item(i).SubItems(1).Text)
                    ListView1.Items(iissue).SubItems.Add(lishMain.Items.Item(i).SubItems(2).Text)
                    ListView1.Items(iissue).SubItems.Add(lishMain.Items.Item(i).SubItems(3).Text)
                    ListView1.Items(iissue).SubItems.Add(lishMain.Items.Item(i).SubItems(4).Text)
                    ListView1.Items(iissue).SubItems.Add(lishMain.Items.Item(i).SubItems(5).Text)
                    ListView1.Items(iissue).SubItems.Add(lishMain.Items.Item(i).SubItems(6).Text)
                    ListView1.Items(iissue).SubItems.Add(lishMain.Items.Item(i).SubItems(7).Text)
                    ListView1.Items(iissue).SubItems.Add(lishMain.Items.Item(i).SubItems(8).Text)
                    totalcount = totalcount + 1
                    Label31.Text = totalcount
                End If

            Next

        Catch ex As Exception

        End Try
    End Function
End Class
