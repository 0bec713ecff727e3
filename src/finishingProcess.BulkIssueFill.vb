' Moves carpets from the source lists into the finishing form's two working lists, one for issuing
' and one for receiving, and works out each issued row's size, area, rate and edge length.
' fill_list takes the requested number of rows from the top of lishMain and copies each into
' ListView1. It then looks up the finishing values in the database and removes the source row, so
' the next pass reads the new top item. show_to_rec_carpet_dclick copies the selected listMainRec
' row into ListView2 after a duplicate check. Both depend on form-level state (idclick,
' dclick_indexes, fi_type, ksz, cAREA, rt and the counters) and on con being open.
Imports System.Math
Imports MySql.Data.MySqlClient

Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index of the listMainRec row last picked. The double-click handler and
    ''' show_to_rec_carpet_dclick both set it by walking the selected indices, so it ends as the
    ''' last selected row and keeps its old value when nothing is selected.
    ''' </summary>
    Private i_rec_dclick As Integer

    ''' <summary>
    ''' Issues as many carpets as TextBox7 asks for, converting its text to a number implicitly, so
    ''' non-numeric text throws before the loop starts. A duplicate ends the whole call at once and
    ''' leaves that carpet and the later ones in lishMain.
    ''' </summary>
    Function fill_list()

        ' With CheckBox2 ticked both checks are skipped, so fi_type may be empty and the rate
        ' query then runs with an empty type.
        If CheckBox2.Checked = False Then
            If fi_type = Nothing Or fi_type = "" Then
                MsgBox("Please Select Finishing Type.", vbInformation)
                Exit Function
            ElseIf cmbFinId.Text = Nothing Or cmbFinId.Text = "" Then
                MsgBox("Please Select Finisher Id.", vbInformation)
                Exit Function
            End If
        End If
        ' idclick stays 0 for the whole loop. Each pass reads the top row of lishMain, and the
        ' removal at the end of the pass brings the next carpet to the top.
        idclick = 0

        For id As Integer = 0 To TextBox7.Text - 1
            ' Any exception from here to the column total (an empty lishMain, a missing column, a
            ' non-numeric value) is swallowed, and the pass still goes on to the edge length and
            ' the removal.
            Try
                ' Compares item text only, against every row already issued, including rows added
                ' earlier in this same call.
                For i = 0 To ListView1.Items.Count - 1
                    If lishMain.Items.Item(idclick).Text = ListView1.Items(i).Text Then
                        MsgBox("This Carpet already selected !", MsgBoxStyle.Exclamation, "Selection Error")
                        Exit Function
                    End If
                Next i

                iissue = ListView1.Items.Count

                Label31.Text = ""
                ' Row layout: 0 item text, 1 to 5 copied, 6 a second copy of source column 5, 7
                ' and 8 placeholders of 0.00, 9 source column 7, 10 source column 8, 11 empty, 12
                ' a dash, 13 source column 9. The later steps write columns 6, 7, 8, 10 and 11 by
                ' position, so keep this order.
                ListView1.Items.Add(lishMain.Items.Item(idclick).Text)
                ListView1.Items.Item(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(1).Text) 'Appno
                ListView1.Items.Item(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(2).Text) 'quality
                ListView1.Items.Item(iissue).SubItems.Add(lishMain.Items.Item(idclick).SubItems(3).Text) 'design
                ListView1.Items.Item(iissue).SubItems.Add(lishMain.Items.Item(idclick).SubItems(4).Text) 'Width
                ListView1.Items.Item(iissue).SubItems.Add(lishMain.Items.Item(idclick).SubItems(5).Text) 'length
                ListView1.Items.Item(iissue).SubItems.Add(lishMain.Items.Item(idclick).SubItems(5).Text)
                ListView1.Items(iissue).SubItems.Add("0.00")
                ListView1.Items(iissue).SubItems.Add("0.00")
                ListView1.Items.Item(iissue).SubItems.Add(lishMain.Items(idclick).SubItems(7).Text) 'area

                If CheckBox2.Checked = False Then
                    ListView1.Items.Item(iissue).SubItems.Add(lishMain.Items.Item(idclick).SubItems(8).Text) 'rate
                Else
                    ListView1.Items.Item(iissue).SubItems.Add(lishMain.Items.Item(idclick).SubItems(8).Text) 'rate
                End If
                ListView1.Items(iissue).SubItems.Add("")
                ListView1.Items(iissue).SubItems.Add("-")
                ListView1.Items(iissue).SubItems.Add(lishMain.Items.Item(idclick).SubItems(9).Text)
                totalcount += 1
                Label31.Text = totalcount
                ' TextBox3 takes source column 5, which the edge-length step below parses as width
                ' x length.
                TextBox3.Text = lishMain.Items(idclick).SubItems(5).Text
                TextBox1.Text = lishMain.Items(idclick).SubItems(7).Text
                txtRate1.Text = "0.00"
                ComboBox1.Text = lishMain.Items(idclick).SubItems(0).Text
                ' When several listFin entries are selected the last match wins, and a selection
                ' with none of the three names leaves column 11 empty.
                dclick_indexes = listFin.SelectedIndices()
                Dim ifin As Integer
                For Each ifin In dclick_indexes
                    If listFin.Items(ifin).Text = "Raw Stock" Then
                        ListView1.Items.Item(iissue).SubItems(11).Text = "rawstock"
                    ElseIf listFin.Items(ifin).Text = "Finished Stock" Then
                        ListView1.Items.Item(iissue).SubItems(11).Text = "finishedstock"
                    ElseIf listFin.Items(ifin).Text = "Temp Stock" Then
                        ListView1.Items.Item(iissue).SubItems(11).Text = "tempstock"
                    End If
                Next ifin

                Dim fs As String = ""
                Dim rate As String

                Dim rowcount As Integer
                rowcount = ListView1.Items.Count

                dclick_indexes = lishMain.SelectedIndices()
                Dim sql As String

                ' When FinsrRat is checked the query uses the per-finisher table, keyed on
                ' quality, design and type. Otherwise it uses the general table, keyed on quality
                ' and type, whose quality column is spelled qulty.
                If FinsrRat.Checked = True Then
                    sql = "select * from finisherrate where quality=@quality and design=@design and fintype=@fintype "
                Else
                    sql = "select * from finishingrate where qulty=@quality and fintype=@fintype "
                End If
                Dim cmd As New MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@quality", lishMain.Items(idclick).SubItems(2).Text)
                If FinsrRat.Checked = True Then
                    cmd.Parameters.AddWithValue("@design", lishMain.Items(idclick).SubItems(3).Text)
                End If
                ' If() turns a Nothing fi_type into an empty string, so the parameter always has a
                ' value.
                cmd.Parameters.AddWithValue("@fintype", If(fi_type, ""))
                Dim rdr As MySqlDataReader
                rdr = cmd.ExecuteReader

                ' If several rows match, the last one read decides fs and rate. An error reading a
                ' row is ignored and the values already read are kept. Column 10 is overwritten
                ' here only when CheckBox2 is clear.
                While rdr.Read()

                    Try

                        If CheckBox2.Checked = True Then
                            fs = rdr.GetString(3)
                            rate = rdr.GetString(4)
                        Else
                            fs = rdr.GetString(3)
                            rate = rdr.GetString(4)
                            ListView1.Items.Item(iissue).SubItems(10).Text = fs
                        End If

                    Catch ex As Exception

                    End Try
                End While

                ' The reader must be closed before the same connection can run another command.
                rdr.Close()

                ' The row's size and rate are then taken from ksz and rt as they stand after
                ' ras().
                ras()
                ' In VB an empty string equals Nothing, so this test just means ksz is not empty.
                ' The unit for the area comes from fs when the lookup found one, else from column
                ' 10, and the result is read back from cAREA.
                If ksz <> Nothing Or ksz <> "" Then
                    ListView1.Items(iissue).SubItems(6).Text = ksz
                    If fs = Nothing Or fs = "" Then
                        calculateArea(ListView1.Items(iissue).SubItems(6).Text, unitName(ListView1.Items(iissue).SubItems(10).Text))
                    Else
                        calculateArea(ksz, unitName(fs))
                        ListView1.Items(iissue).SubItems(10).Text = fs
                    End If

                    ListView1.Items(iissue).SubItems(7).Text = cAREA
                End If

                ' rowcount was taken after the Add, so rowcount - 1 is this pass's row, the same
                ' as iissue. A zero rt leaves the 0.00 placeholder.
                If rt <> 0 Then
                    ListView1.Items(rowcount - 1).SubItems(8).Text = rt
                End If

                ' Column 7 must be numeric on every row. Otherwise the conversion throws, the
                ' Catch swallows it and Label36 keeps its old value. For BINDING and KHATTI this
                ' total is taken again after column 7 is replaced by the edge length below.
                Dim d As Double = 0
                For s = 0 To ListView1.Items.Count - 1
                    d = d + ListView1.Items(s).SubItems(7).Text
                Next
                Label36.Text = Format$((d), "0.00")

            Catch ex As Exception

            End Try

            ' TextBox3 must contain an x separating width and length, or no edge length is worked
            ' out. The split is made at the last x in the text.
            If fi_type = "BINDING" And InStr(TextBox3.Text, "x", CompareMethod.Text) > 0 Then
                ' This branch sits outside the Try, so text that fails to convert below throws out
                ' of fill_list.
                Dim txt As String = TextBox3.Text
                Dim f As Decimal
                Dim can As String
                Dim ri As String
                For l As Integer = 1 To txt.Length
                    If Mid(txt, l, 1) = "x" Or Mid(txt, l, 1) = "X" Then
                        can = Mid(txt, 1, l - 1)
                        ri = Mid(txt, l + 1, txt.Length)
                    End If
                Next

                Dim clf As Decimal

                ' A dotted width is rounded on the digits after the dot, read as a whole number: 0
                ' to 3 add nothing, 4 to 9 add 0.5, 10 or 11 add 1. So 5.7 gives 5.5, 5.10 gives 6
                ' and 5.2 gives 5, while twelve or more adds nothing. A width without a dot leaves
                ' clf at 0.
                Dim m As Integer = 0
                For l1 As Integer = 1 To can.Length
                    If Mid(can, l1, 1) = "." Then
                        clf = Mid(can, 1, l1 - 1)
                        m = Mid(can, l1 + 1, can.Length)
                        If m >= 0 And m <= 3 Then
                            clf = clf + 0.0
                        ElseIf m > 3 And m <= 9 Then
                            clf = clf + 0.5
                        ElseIf m > 9 And m < 12 Then
                            clf = clf + 1.0
                        End If
                    End If
                Next

                ' The length is first converted as a plain number, and a dotted length is redone
                ' below. When the width has no dot, it is converted as a plain number too.
                f = CDec(ri)
                ' A dotted width that rounds to 0, such as 0.2, is also reconverted here and keeps
                ' its plain value.
                If clf = 0 Then
                    clf = CDec(can)
                End If
                ' The length is rounded the same way as the width; "5.7x8.2" ends with clf 5.5 and
                ' f 8.
                For l2 As Integer = 1 To ri.Length
                    If Mid(ri, l2, 1) = "." Then
                        f = Mid(ri, 1, l2 - 1)
                        m = Mid(ri, l2 + 1, ri.Length)
                        If m >= 0 And m <= 3 Then
                            f = f + 0.0
                        ElseIf m > 3 And m <= 9 Then
                            f = f + 0.5
                        ElseIf m > 9 And m < 12 Then
                            f = f + 1.0
                        End If
                    End If
                Next

                ' Any non-empty option other than the four named ones gives the full perimeter, 2
                ' * width + 2 * length, which is 27 for 5.5 by 8. The result overwrites column 7
                ' of the newest row, and an empty option leaves that column as it was.
                If cmblenopt.Text <> Nothing Or cmblenopt.Text <> "" Then
                    Dim se As Integer
                    Dim nl As Decimal
                    se = ListView1.Items.Count
                    If cmblenopt.Text = "Length 1" Then
                        nl = f
                        ListView1.Items(se - 1).SubItems(7).Text = nl
                    ElseIf cmblenopt.Text = "Length 2" Then
                        nl = 2 * f
                        ListView1.Items(se - 1).SubItems(7).Text = nl
                    ElseIf cmblenopt.Text = "Width 1" Then
                        nl = clf
                        ListView1.Items(se - 1).SubItems(7).Text = nl
                    ElseIf cmblenopt.Text = "Width 2" Then
                        nl = 2 * clf
                        ListView1.Items(se - 1).SubItems(7).Text = nl
                    Else
                        nl = 2 * clf + 2 * f
                        ListView1.Items(se - 1).SubItems(7).Text = nl
                    End If
                    sumColumn7()
                End If

            ElseIf fi_type = "KHATTI" And InStr(TextBox3.Text, "x", CompareMethod.Text) > 0 Then
                ' KHATTI repeats the BINDING steps exactly, so a change to the rounding or the
                ' length options must be made in both branches.
                Dim txt As String = TextBox3.Text
                Dim f As Decimal
                Dim can As String
                Dim ri As String
                For i1 As Integer = 1 To txt.Length
                    If Mid(txt, i1, 1) = "x" Or Mid(txt, i1, 1) = "X" Then
                        can = Mid(txt, 1, i1 - 1)
                        ri = Mid(txt, i1 + 1, txt.Length)
                    End If
                Next

                Dim clf As Decimal

                Dim k As Integer = 0
                For i As Integer = 1 To can.Length
                    If Mid(can, i, 1) = "." Then
                        clf = Mid(can, 1, i - 1)
                        k = Mid(can, i + 1, can.Length)
                        If k >= 0 And k <= 3 Then
                            clf = clf + 0.0
                        ElseIf k > 3 And k <= 9 Then
                            clf = clf + 0.5
                        ElseIf k > 9 And k < 12 Then
                            clf = clf + 1.0
                        End If
                    End If
                Next

                f = CDec(ri)
                If clf = 0 Then
                    clf = CDec(can)
                End If
                For i As Integer = 1 To ri.Length
                    If Mid(ri, i, 1) = "." Then
                        f = Mid(ri, 1, i - 1)
                        k = Mid(ri, i + 1, ri.Length)
                        If k >= 0 And k <= 3 Then
                            f = f + 0.0
                        ElseIf k > 3 And k <= 9 Then
                            f = f + 0.5
                        ElseIf k > 9 And k < 12 Then
                            f = f + 1.0
                        End If
                    End If
                Next

                If cmblenopt.Text <> Nothing Or cmblenopt.Text <> "" Then
                    Dim se As Integer
                    Dim nl As Decimal
                    se = ListView1.Items.Count
                    If cmblenopt.Text = "Length 1" Then
                        nl = f
                        ListView1.Items(se - 1).SubItems(7).Text = nl
                    ElseIf cmblenopt.Text = "Length 2" Then
                        nl = 2 * f
                        ListView1.Items(se - 1).SubItems(7).Text = nl
                    ElseIf cmblenopt.Text = "Width 1" Then
                        nl = clf
                        ListView1.Items(se - 1).SubItems(7).Text = nl
                    ElseIf cmblenopt.Text = "Width 2" Then
                        nl = 2 * clf
                        ListView1.Items(se - 1).SubItems(7).Text = nl
                    Else
                        nl = 2 * clf + 2 * f
                        ListView1.Items(se - 1).SubItems(7).Text = nl
                    End If
                    sumColumn7()
                End If
            End If
            ' Removing the top row is what moves the loop on. It runs even when the pass failed
            ' inside the Try, so a carpet that could not be issued is still dropped from lishMain,
            ' while a duplicate exits earlier and keeps its row.
            If lishMain.Items.Count > 0 Then lishMain.Items.RemoveAt(0)
        Next

    End Function

    ''' <summary>
    ''' Left empty; fill_list reads lishMain by position, not through this event.
    ''' </summary>
    Private Sub lishMain_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lishMain.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The last selected row sets ComboBox2 from its text and cmbFinRec from source column 2 before
    ''' load_data() runs, and Label32 then shows ListView2's row count.
    ''' </summary>
    Private Sub listMainRec_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles listMainRec.MouseDoubleClick
        ComboBox1.Text = ""
        dclick_indexes = listMainRec.SelectedIndices()
        Dim isource As Integer
        For Each isource In dclick_indexes
            i_rec_dclick = isource
            ComboBox2.Text = listMainRec.Items(i_rec_dclick).SubItems(0).Text
            cmbFinRec.Text = listMainRec.Items(i_rec_dclick).SubItems(2).Text
        Next
        load_data()
        Label32.Text = ListView2.Items.Count
    End Sub

    ''' <summary>
    ''' Adds the selected listMainRec carpet to ListView2 unless its text is already there. Every
    ''' error is swallowed by the outer Catch, so a failure leaves the lists as far as they got.
    ''' </summary>
    Function show_to_rec_carpet_dclick() As Boolean

        Try
            ' With ListView2 empty the loop only sets i_rec_dclick to the last selected index. The
            ' other branch sets it the same way while checking every selected row against every
            ' row already received.
            If ListView2.Items.Count = 0 Then
                dclick_indexes = listMainRec.SelectedIndices()
                For Each i_rec_dclick In dclick_indexes
                Next
            Else
                For k As Integer = 0 To ListView2.Items.Count - 1

                    dclick_indexes = listMainRec.SelectedIndices()

                    For Each i_rec_dclick In dclick_indexes
                        If listMainRec.Items.Item(i_rec_dclick).Selected = True Then
                            If listMainRec.Items.Item(i_rec_dclick).Text = ListView2.Items.Item(k).Text Then
                                MsgBox("This Carpet already selected !", MsgBoxStyle.Exclamation, "Selection Error")
                                Exit Function
                            End If
                        End If

                    Next
                Next
            End If

            irec = ListView2.Items.Count
            Label32.Text = ""
            ' A row is added only if the remembered index is still selected, so an index left over
            ' from an earlier pick adds nothing once it is deselected.
            If listMainRec.Items.Item(i_rec_dclick).Selected = True Then
                ListView2.Items.Add(listMainRec.Items.Item(i_rec_dclick).Text)
                ListView2.Items.Item(irec).SubItems.Add(listMainRec.Items(i_rec_dclick).SubItems(1).Text)
                ListView2.Items.Item(irec).SubItems.Add(listMainRec.Items(i_rec_dclick).SubItems(2).Text)
                ListView2.Items.Item(irec).SubItems.Add(listMainRec.Items(i_rec_dclick).SubItems(3).Text)
                ListView2.Items.Item(irec).SubItems.Add(listMainRec.Items(i_rec_dclick).SubItems(4).Text)
                ListView2.Items.Item(irec).SubItems.Add(listMainRec.Items(i_rec_dclick).SubItems(5).Text)
                ListView2.Items.Item(irec).SubItems.Add(listMainRec.Items(i_rec_dclick).SubItems(6).Text)
                ListView2.Items.Item(irec).SubItems.Add(listMainRec.Items(i_rec_dclick).SubItems(7).Text)
                ListView2.Items.Item(irec).SubItems.Add(listMainRec.Items(i_rec_dclick).SubItems(8).Text)
                ListView2.Items.Item(irec).SubItems.Add(listMainRec.Items(i_rec_dclick).SubItems(9).Text)
                ' After the text and source columns 1 to 9, the row gets 0.00, an empty column 11
                ' for the finishing type, and 0.00.
                ListView2.Items.Item(irec).SubItems.Add("0.00")
                ListView2.Items.Item(irec).SubItems.Add("")
                ListView2.Items.Item(irec).SubItems.Add("0.00")
                totalrec_count += 1
                Label32.Text = totalrec_count
                ComboBox2.Text = listMainRec.Items(i_rec_dclick).Text
                cmbFinId.Text = listMainRec.Items(i_rec_dclick).SubItems(2).Text
            End If
            ' Both loops reuse i_rec_dclick as their variable, so afterwards it holds a listFinRec
            ' index. The last selected finishing type fills column 11 and becomes fi_type. If no
            ' row was added, irec is past the end, the write throws into the Catch and fi_type is
            ' not updated.
            dclick_indexes = listFinRec.SelectedIndices()
            For Each i_rec_dclick In dclick_indexes
                ListView2.Items.Item(irec).SubItems(11).Text = listFinRec.Items(i_rec_dclick).Text
            Next
            dclick_indexes = listFinRec.SelectedIndices
            For Each i_rec_dclick In dclick_indexes
                fi_type = listFinRec.Items(i_rec_dclick).Text
            Next

            ' Unlike fill_list, this total is not formatted to two decimals and sums ListView2's
            ' column 7, which holds source column 7.
            Dim d As Double = 0
            For i As Integer = 0 To ListView2.Items.Count - 1
                d = d + ListView2.Items(i).SubItems(7).Text
            Next
            Label36.Text = d

        Catch ex As Exception

        End Try

    End Function

    Private Sub listMainRec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listMainRec.SelectedIndexChanged

    End Sub

    Private Sub rdate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

    End Sub

    Private Sub sb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sb.SelectedIndexChanged

    End Sub

    Private Sub txtRate1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtRate1.MouseDoubleClick

    End Sub

    Private Sub txtRate1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRate1.TextChanged

    End Sub

    Private Sub gbLenSub_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbLenSub.Enter

    End Sub

    ''' <summary>
    ''' ShowDialog blocks this form until the size settings dialog closes.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim ss As New Sizesetting
        ss.ShowDialog()
        ss.Focus()
    End Sub

    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint

    End Sub

    Private Sub GroupBox7_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox7.Enter

    End Sub
End Class
