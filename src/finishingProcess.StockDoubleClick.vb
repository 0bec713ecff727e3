' Handles a double-click on a stock row in lishMain by copying that carpet into the issue list
' ListView1, looking up its unit and area rate, and updating the running totals. The double-click
' handler first calls show_to_issue_carpet_dclick. That function checks the finishing type and
' finisher id, rejects a carpet already issued, adds the row, fills TextBox3 with the size,
' queries a rate table over the connection con and totals column 7 into Label36. For BINDING and
' KHATTI the handler then parses TextBox3 as width x length and replaces column 7 of the last row
' with an edge length chosen by cmblenopt. The fields dclick_indexes and idclick carry the current
' selection between loops.
Imports MySql.Data.MySqlClient
Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds whichever ListView's SelectedIndices is being walked, and is reassigned before every
    ''' loop.
    ''' </summary>
    Private dclick_indexes As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Serves as a For Each control variable, so after a loop it keeps the last index visited.
    ''' show_to_issue_carpet_dclick relies on this to know which lishMain row to add.
    ''' </summary>
    Private idclick As Integer
    Private Sub lishMain_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lishMain.MouseDoubleClick
        Dim l, b, hs As String
        Dim w, h As Decimal
        Dim x, c, i As Integer
        ' With CheckBox2 ticked, the finishing type and finisher checks are skipped in
        ' show_to_issue_carpet_dclick, and the stock source list is disabled.
        If CheckBox2.Checked = True Then
            listFin.Enabled = False
        End If

        ComboBox2.Text = ""
        ' This must run first because it adds the row and sets TextBox3 from the stock size, which
        ' the parsing below reads. Column 7 is then rewritten and Label36 is totalled again.
        If Not show_to_issue_carpet_dclick() Then Exit Sub
        ' Only BINDING and KHATTI replace column 7 with an edge length. Any other finishing type
        ' keeps column 7 as show_to_issue_carpet_dclick left it.
        If fi_type = "BINDING" Then
            l = TextBox3.Text
            ' The loop keeps going after a match, so b and hs split at the last x. For "5.6x8.2",
            ' b is "5.6" and hs is "8.2".
            For i = 1 To l.Length
                If Mid(l, i, 1) = "x" Or Mid(l, i, 1) = "X" Then
                    b = Mid(l, 1, i - 1)
                    hs = Mid(l, i + 1, l.Length)
                End If
            Next
            ' Without an x the size cannot be split, and column 7 keeps the value already set.
            If b Is Nothing Then Exit Sub
            x = 0
            ' The digits after '.' are read as a whole number and rounded in half steps: 0 to 3
            ' add nothing, 4 to 9 add 0.5, and 10 and 11 add 1. So "5.6" gives 5.5, "5.03" gives 5
            ' and "5.10" gives 6, while 12 or more adds nothing to the whole part.
            For c = 1 To b.Length
                If Mid(b, c, 1) = "." Then
                    w = Mid(b, 1, c - 1)
                    x = Mid(b, c + 1, b.Length)
                    If x >= 0 And x <= 3 Then
                        w = w + 0.0
                    ElseIf x > 3 And x <= 9 Then
                        w = w + 0.5
                    ElseIf x > 9 And x < 12 Then
                        w = w + 1.0
                    End If
                End If
            Next

            ' h starts from the length text as a whole number, and the loop below can still
            ' replace it. w is taken from the width text only while it is still zero, such as
            ' when the width had no '.'.
            h = hs
            If w = 0 Then
                w = b
            End If
            ' Uses the same rounding as the width, so "8.2" gives h = 8.
            For c = 1 To hs.Length
                If Mid(hs, c, 1) = "." Then
                    h = Mid(hs, 1, c - 1)
                    x = Mid(hs, c + 1, hs.Length)
                    If x >= 0 And x <= 3 Then
                        h = h + 0.0
                    ElseIf x > 3 And x <= 9 Then
                        h = h + 0.5
                    ElseIf x > 9 And x < 12 Then
                        h = h + 1.0
                    End If
                End If
            Next

            ' VB string comparison treats Nothing and "" as equal, so this branch runs whenever
            ' cmblenopt holds text.
            If Not cmblenopt.Text = Nothing Or Not cmblenopt.Text = "" Then
                Dim selindx1 As Integer
                Dim ans1 As Decimal
                ' selindx1 - 1 addresses the last row of ListView1, which is the row
                ' show_to_issue_carpet_dclick appends when it adds one.
                selindx1 = ListView1.Items.Count

                If cmblenopt.Text = "Length 1" Then
                    ans1 = h

                    ListView1.Items(selindx1 - 1).SubItems(7).Text = ans1

                ElseIf cmblenopt.Text = "Length 2" Then
                    ans1 = 2 * h

                    ListView1.Items(selindx1 - 1).SubItems(7).Text = ans1
                ElseIf cmblenopt.Text = "Width 1" Then
                    ans1 = w

                    ListView1.Items(selindx1 - 1).SubItems(7).Text = ans1
                ElseIf cmblenopt.Text = "Width 2" Then
                    ans1 = 2 * w

                    ListView1.Items(selindx1 - 1).SubItems(7).Text = ans1
                Else
                    ' Any option text not matched above gives the perimeter. With w 5.5 and h 8,
                    ' that is 2*5.5 + 2*8 = 27.
                    ans1 = (2 * w) + (2 * h)

                    ListView1.Items(selindx1 - 1).SubItems(7).Text = ans1
                End If
                ' Column 7 was rewritten after Label36 was totalled, so the total is built again.
                sumColumn7()

            End If

        ElseIf fi_type = "KHATTI" Then
            ' Repeats the BINDING parsing and edge-length choice with its own variables, so a
            ' change to one branch does not carry over to the other.
            Dim l1, b1, hs1 As String
            Dim w1, h1 As Decimal
            Dim x1, c1, i1 As Integer

            l1 = TextBox3.Text
            For i1 = 1 To l1.Length
                If Mid(l1, i1, 1) = "x" Or Mid(l1, i1, 1) = "X" Then
                    b1 = Mid(l1, 1, i1 - 1)
                    hs1 = Mid(l1, i1 + 1, l1.Length)
                End If
            Next
            If b1 Is Nothing Then Exit Sub
            x1 = 0
            For c1 = 1 To b1.Length
                If Mid(b1, c1, 1) = "." Then
                    w1 = Mid(b1, 1, c1 - 1)
                    x1 = Mid(b1, c1 + 1, b1.Length)
                    If x1 >= 0 And x1 <= 3 Then
                        w1 = w1 + 0.0
                    ElseIf x1 > 3 And x1 <= 9 Then
                        w1 = w1 + 0.5
                    ElseIf x1 > 9 And x1 < 12 Then
                        w1 = w1 + 1.0
                    End If
                End If
            Next

            h1 = hs1
            If w1 = 0 Then
                w1 = b1
            End If
            For c1 = 1 To hs1.Length
                If Mid(hs1, c1, 1) = "." Then
                    h1 = Mid(hs1, 1, c1 - 1)
                    x1 = Mid(hs1, c1 + 1, hs1.Length)
                    If x1 >= 0 And x1 <= 3 Then
                        h1 = h1 + 0.0
                    ElseIf x1 > 3 And x1 <= 9 Then
                        h1 = h1 + 0.5
                    ElseIf x1 > 9 And x1 < 12 Then
                        h1 = h1 + 1.0
                    End If
                End If
            Next

            If Not cmblenopt.Text = Nothing Or Not cmblenopt.Text = "" Then

                Dim selindx1 As Integer
                Dim ans1 As Decimal
                selindx1 = ListView1.Items.Count

                If cmblenopt.Text = "Length 1" Then
                    ans1 = h1

                    ListView1.Items(selindx1 - 1).SubItems(7).Text = ans1

                ElseIf cmblenopt.Text = "Length 2" Then
                    ans1 = 2 * h1

                    ListView1.Items(selindx1 - 1).SubItems(7).Text = ans1
                ElseIf cmblenopt.Text = "Width 1" Then
                    ans1 = w1

                    ListView1.Items(selindx1 - 1).SubItems(7).Text = ans1
                ElseIf cmblenopt.Text = "Width 2" Then
                    ans1 = 2 * w1

                    ListView1.Items(selindx1 - 1).SubItems(7).Text = ans1
                Else
                    ans1 = (2 * w1) + (2 * h1)

                    ListView1.Items(selindx1 - 1).SubItems(7).Text = ans1
                End If
                sumColumn7()

            End If


        End If


    End Sub

    ''' <summary>
    ''' Returns False only when the finishing type or finisher check fails. After those checks it
    ''' returns True even for a duplicate carpet or a reported error, so the caller still goes on to
    ''' parse TextBox3.
    ''' </summary>
    Public Function show_to_issue_carpet_dclick() As Boolean
        If CheckBox2.Checked = False Then
            If fi_type = Nothing Or fi_type = "" Then
                MsgBox("Please Select Finishing Type.", vbInformation)
                Exit Function
            ElseIf cmbFinId.Text = Nothing Or cmbFinId.Text = "" Then
                MsgBox("Please Select Finisher Id.", vbInformation)
                Exit Function
            End If
        End If

        show_to_issue_carpet_dclick = True
        ' Any exception inside is shown to the user and skips the remaining steps.
        Try
            Dim selewt1, aa1 As Integer
            ' With an empty issue list there is nothing to compare against. The empty loop only
            ' leaves idclick on the last selected index.
            If ListView1.Items.Count = 0 Then
                dclick_indexes = lishMain.SelectedIndices
                For Each idclick In dclick_indexes
                Next
            Else
                ' Compares every selected stock row with every issued row by item text. A match
                ' shows a message and leaves through Exit Try, so nothing is added.
                For aa1 = 0 To ListView1.Items.Count - 1
                    dclick_indexes = lishMain.SelectedIndices
                    For Each idclick In dclick_indexes
                        If lishMain.Items(idclick).Selected = True Then
                            If lishMain.Items(idclick).Text = ListView1.Items(aa1).Text Then
                                MsgBox("This Carpet already selected !", vbExclamation, "Selection Error")
                                Exit Try
                            End If

                        End If
                    Next
                Next
            End If
            ' iissue is the index the new row will receive.
            iissue = ListView1.Items.Count()
            Label31.Text = ""

            If lishMain.Items(idclick).Selected = True Then

                ' Column layout of the new row: 1 to 5 copy stock columns 1 to 5, and 6 repeats
                ' the size from column 5. Columns 7 and 8 start at 0.00 and are filled below.
                ' Columns 9 and 10 copy stock columns 7 and 8, 11 gets the stock source below, 12
                ' is '-' and 13 copies stock column 9.
                ListView1.Items.Add(lishMain.Items(idclick).Text)
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(1).Text)
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(2).Text)
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(3).Text)
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(4).Text)
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(5).Text)
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(5).Text)

                ListView1.Items(iissue).SubItems.Add("0.00")
                ListView1.Items(iissue).SubItems.Add("0.00")
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(7).Text)
                If CheckBox2.Checked = False Then
                    ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(8).Text)

                Else
                    ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(8).Text)

                End If
                ListView1.Items(iissue).SubItems.Add("")
                ListView1.Items(iissue).SubItems.Add("-")
                ListView1.Items(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(9).Text)


                totalcount += 1
                Label31.Text = CStr(totalcount)

                ' TextBox3 receives the size text that the double-click handler parses after this
                ' function returns.
                TextBox3.Text = lishMain.Items(idclick).SubItems(5).Text
                TextBox1.Text = lishMain.Items(idclick).SubItems(7).Text
                txtRate1.Text = "0.00"

                ComboBox1.Text = lishMain.Items(idclick).SubItems(0).Text

            End If

            ' Tags column 11 with the source chosen in listFin; with several selected, the last
            ' match wins. This loop also overwrites idclick, which the rate loop reassigns.
            dclick_indexes = listFin.SelectedIndices
            For Each idclick In dclick_indexes
                If listFin.Items(idclick).Text = "Raw Stock" Then
                    ListView1.Items(iissue).SubItems(11).Text = "rawstock"
                ElseIf listFin.Items(idclick).Text = "Finished Stock" Then
                    ListView1.Items(iissue).SubItems(11).Text = "finishedstock"
                ElseIf listFin.Items(idclick).Text = "Temp Stock" Then
                    ListView1.Items(iissue).SubItems(11).Text = "tempstock"
                End If
            Next

            Dim sr, arearate As String
            Dim slno As Integer

            sr = ""

            ' slno - 1 is the last row, which the unit, area and rate updates below write to.
            slno = ListView1.Items.Count
            dclick_indexes = lishMain.SelectedIndices
            For Each idclick In dclick_indexes
                Dim scmd As MySqlCommand
                Dim dr As MySqlDataReader
                ' When FinsgRat is ticked, the finishingrate table is matched by quality and
                ' finishing type; otherwise finisherrate must also match the design. Quality comes
                ' from stock column 2 and design from stock column 3.
                If FinsgRat.Checked = True Then
                    scmd = New MySqlCommand("select * from finishingrate where qulty=@quality and fintype=@fintype ", con)
                Else
                    scmd = New MySqlCommand("select * from finisherrate where quality=@quality and design=@design and fintype=@fintype ", con)
                    scmd.Parameters.AddWithValue("@design", lishMain.Items(idclick).SubItems(3).Text)
                End If
                scmd.Parameters.AddWithValue("@quality", lishMain.Items(idclick).SubItems(2).Text)
                ' If() turns a Nothing fi_type into an empty string for the parameter.
                scmd.Parameters.AddWithValue("@fintype", If(fi_type, ""))

                dr = scmd.ExecuteReader
                Try
                ' Column 3 of the rate row becomes sr, which is used as the unit, and column 4
                ' becomes the area rate. If several rows match, the last one read is kept.
                Do While dr.Read

                    If CheckBox2.Checked = False Then
                        sr = dr.GetString(3)
                        arearate = dr.GetString(4)
                    Else
                        sr = dr.GetString(3)
                        arearate = dr.GetString(4)
                    End If

                Loop
                Finally
                    ' Closing the reader in Finally frees the connection for the next selected
                    ' row's command, even if reading throws.
                    dr.Close()
                End Try
            Next


            ras()
            ' The area is recalculated only when ksz has text. The unit is sr from the rate table
            ' when one was found, and sr then also overwrites column 10; otherwise the unit in
            ' column 10, copied from stock, is used.
            If Not ksz = Nothing Or Not ksz = "" Then
                ListView1.Items(slno - 1).SubItems(6).Text = ksz

                If sr = Nothing Or sr = "" Then
                    calculateArea(ListView1.Items(slno - 1).SubItems(6).Text, unitName(ListView1.Items(slno - 1).SubItems(10).Text))
                Else
                    calculateArea(ListView1.Items(slno - 1).SubItems(6).Text, unitName(sr))
                    ListView1.Items(slno - 1).SubItems(10).Text = sr
                End If
                ' Column 7 takes cAREA as it stands after the calculateArea call, formatted to two
                ' decimals.
                ListView1.Items(slno - 1).SubItems(7).Text = Format(cAREA, "0.00")

            End If
            ' With no matching rate row, arearate stays Nothing and column 8 keeps 0.00.
            If Not arearate = Nothing Or Not arearate = "" Then
                ListView1.Items(slno - 1).SubItems(8).Text = arearate
            End If

            Dim sum As Double
            sum = 0
            ' Each column 7 text converts implicitly to Double. Text that will not convert throws,
            ' and the Catch shows its message instead of updating Label36.
            For aa1 = 0 To ListView1.Items.Count - 1
                sum += ListView1.Items(aa1).SubItems(7).Text
            Next
            Label36.Text = Format(sum, "0.00")

        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
        End Try
    End Function

    ''' <summary>
    ''' Totals column 7 into Label36 after an edge length replaced it. Text that will not convert
    ''' leaves Label36 as it was.
    ''' </summary>
    Private Sub sumColumn7()
        Dim sum As Double
        sum = 0
        Try
            For aa1 As Integer = 0 To ListView1.Items.Count - 1
                ' An empty cell also fails the String-to-Double conversion, which ends the loop
                ' before Label36 is set.
                sum += ListView1.Items(aa1).SubItems(7).Text
            Next
            Label36.Text = Format(sum, "0.00")
        Catch ex As Exception
        End Try
    End Sub

End Class
